Imports App.Controls

' Draws single entries of an ImageComboBox onto a white bitmap, the entry's bounds starting at x 10.
Public Class ImageComboBoxTests
    ''' <summary>
    ''' Adds the entry last, so its index is Count - 1, and calls the protected OnDrawItem through
    ''' reflection; the 200 by 20 canvas holds the entry's 180-pixel-wide bounds, which end at x
    ''' 190.
    ''' </summary>
    Private Shared Function Drawn(combo As ImageComboBox, entry As Object) As Bitmap
        combo.Items.Add(entry)
        Dim canvas As New Bitmap(200, 20)
        Using surface As Graphics = Graphics.FromImage(canvas)
            surface.Clear(Color.White)
            ' With DrawItemState.None, DrawBackground fills with the white back colour, and the
            ' black fore colour makes the text's pixels dark.
            Dim e As New DrawItemEventArgs(surface, combo.Font, New Rectangle(10, 0, 180, 20), combo.Items.Count - 1,
                                           DrawItemState.None, Color.Black, Color.White)
            GetType(ImageComboBox).GetMethod("OnDrawItem", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(combo, {e})
        End Using
        Return canvas
    End Function

    ''' <summary>
    ''' Returns one all-red 16 by 16 image at index 0, which the Red check below matches exactly.
    ''' </summary>
    Private Shared Function RedImages() As ImageList
        Dim red As New Bitmap(16, 16)
        Using surface As Graphics = Graphics.FromImage(red)
            surface.Clear(Color.Red)
        End Using
        Dim images As New ImageList()
        images.Images.Add(red)
        Return images
    End Function

    ' Whether any pixel in columns fromX to beforeX - 1 matches.
    Private Shared Function Any(canvas As Bitmap, fromX As Integer, beforeX As Integer, match As Func(Of Color, Boolean)) As Boolean
        For x As Integer = fromX To beforeX - 1
            For y As Integer = 0 To canvas.Height - 1
                If match(canvas.GetPixel(x, y)) Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' All three channels must be below 128, so black text counts as dark while white background
    ''' and pure red (R 255) do not.
    ''' </summary>
    Private Shared ReadOnly Dark As Func(Of Color, Boolean) = Function(c) c.R < 128 AndAlso c.G < 128 AndAlso c.B < 128
    Private Shared ReadOnly Red As Func(Of Color, Boolean) = Function(c) c.ToArgb() = Color.Red.ToArgb()

    <Test>
    Public Sub AnImageEntryDrawsItsImageAtTheLeftAndItsText48PixelsRight()
        Dim canvas As Bitmap = Drawn(New ImageComboBox With {.ImageList = RedImages()}, New ComboItem("Entry", 0))
        ' At the default 16 by 16 image size, the image drawn at (10, 0) covers x 10 to 25 and y 0
        ' to 15, so these two pixels are its opposite corners.
        Assert.That(Red(canvas.GetPixel(10, 5)) AndAlso Red(canvas.GetPixel(25, 15)), "image at the left edge")
        ' Text starts at 10 + 48 = 58. Red pixels are not dark, so the image cannot fail this
        ' check.
        Assert.That(Any(canvas, 10, 58, Dark), [Is].False, "no text before x 58")
        Assert.That(Any(canvas, 58, 70, Dark), "text from x 58")
    End Sub

    <Test>
    Public Sub EntriesWithoutAnImageFallBackToTheirTextAtTheLeftEdge()
        ' The three cases reach text-only drawing by different paths: the ImageIndex -1 branch,
        ' the Catch after the missing ImageList throws on Draw, and the Catch after the failed
        ' cast, which draws the string's ToString.
        Dim entries As New Dictionary(Of String, Tuple(Of ImageComboBox, Object)) From {
            {"image index -1", Tuple.Create(New ImageComboBox With {.ImageList = RedImages()}, CObj(New ComboItem("Entry")))},
            {"no ImageList", Tuple.Create(New ImageComboBox(), CObj(New ComboItem("Entry", 0)))},
            {"no ComboItem", Tuple.Create(New ImageComboBox With {.ImageList = RedImages()}, CObj("Entry"))}}
        For Each entry As KeyValuePair(Of String, Tuple(Of ImageComboBox, Object)) In entries
            Dim canvas As Bitmap = Drawn(entry.Value.Item1, entry.Value.Item2)
            ' The whole canvas is searched, so no part of an image may appear anywhere.
            Assert.That(Any(canvas, 0, 200, Red), [Is].False, entry.Key & ": no image")
            ' Text-only drawing starts at bounds.Left, so dark pixels must appear within the first
            ' 10 columns of the entry.
            Assert.That(Any(canvas, 10, 20, Dark), entry.Key & ": text at the left edge")
        Next
    End Sub
End Class
