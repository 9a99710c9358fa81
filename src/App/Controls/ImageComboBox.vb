' Draws each entry of a combo box itself. An entry that is a ComboItem with an image index other
' than -1 gets that image from the assigned ImageList at its top-left corner, with its text 48
' pixels to the right. Any other entry gets text only. ComboItem holds each entry's text and image
' index.
Namespace App.Controls
Class ImageComboBox
    Inherits System.Windows.Forms.ComboBox

    Public Sub New()

        ' Owner drawing at a fixed height makes the control call OnDrawItem for every entry, so
        ' the custom painting below runs.
        Me.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed

    End Sub

    Private m_imageList As ImageList

    Public Property ImageList() As ImageList
        Get
            Return m_imageList
        End Get
        Set(ByVal value As ImageList)
            m_imageList = value
        End Set
    End Property

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim foreBrush As New SolidBrush(e.ForeColor)
        Try
            '从Picker中画一个Image.
            e.DrawBackground()
            e.DrawFocusRectangle()

            Dim itemSize As New Size
            ' Only the width is read, as the text offset: an image item at bounds.Left 0 has its
            ' text drawn at x 48.
            itemSize.Height = 48
            itemSize.Width = 48

            Dim bounds As Rectangle = e.Bounds

            Try
                ' A non-ComboItem entry fails this cast, and index -1 fails the lookup; both go to
                ' the Catch. If no ImageList is set, the image Draw call also fails and goes
                ' there.
                Dim item As ComboItem = CType(Me.Items.Item(e.Index), ComboItem)
                If item.ImageIndex <> -1 Then
                    m_imageList.Draw(e.Graphics, bounds.Left, bounds.Top, item.ImageIndex)
                    e.Graphics.DrawString(item.Text, e.Font, foreBrush, _
                                bounds.Left + itemSize.Width, _
                                bounds.Top)
                Else
                    '从Picker中画一个文本.
                    e.Graphics.DrawString(item.Text, e.Font, foreBrush, _
                            bounds.Left, bounds.Top)
                End If
            Catch
                ' Other entries are drawn from ToString. With no entry (index -1), the control's
                ' own Text is drawn.
                If e.Index <> -1 Then 'it really should be, but I still test it to make sure
                    e.Graphics.DrawString(Me.Items.Item(e.Index).ToString(), _
                            e.Font, foreBrush, _
                            bounds.Left, bounds.Top)
                Else 'otherwise there're another proble
                    e.Graphics.DrawString(Me.Text, e.Font, foreBrush, _
                            bounds.Left, bounds.Top)
                End If
            End Try

            MyBase.OnDrawItem(e)
        Catch ex As Exception
            ' On any failure the base drawing is skipped, but Finally still disposes the brush.
            Exit Sub
        Finally
            foreBrush.Dispose()
        End Try
    End Sub
End Class

Class ComboItem
    ''' <summary>
    ''' Text
    ''' </summary>
    Public Property Text As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property
    Private _text As String

    Public Property ImageIndex As Integer
        Get
            Return _imageIndex
        End Get
        Set(ByVal value As Integer)
            _imageIndex = value
        End Set
    End Property
    Private _imageIndex As Integer

    Public Sub New()
        ' The defaults are empty text and image index -1, which OnDrawItem draws as text only.
        MyClass.New("")
    End Sub

    Public Sub New(text As String)
        MyClass.New(text, -1)
    End Sub

    Public Sub New(text As String, imageIndex As Integer)
        _text = text
        _imageIndex = imageIndex
    End Sub

    ''' <summary>
    ''' Returning the text makes the list and the drawing fallback show it.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _text
    End Function
End Class
End Namespace
