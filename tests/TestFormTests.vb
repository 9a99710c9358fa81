Imports IISLogsReader

' TestForm's jobs, each driven by a click on a shown form.
Public Class TestFormTests
    ''' <summary>
    ''' A new form is created and shown before each test and disposed after it, so no test sees
    ''' another test's state.
    ''' </summary>
    Private form As TestForm

    <SetUp>
    Public Sub ShowForm()
        form = New TestForm()
        ' PerformClick raises Click only when the button can be selected, which needs the form to
        ' be visible.
        form.Show()
    End Sub

    <TearDown>
    Public Sub CloseForm()
        form.Dispose()
    End Sub

    ' Clicks the button and returns the text of the message box it shows, closing that box.
    Private Function MessageShownBy(button As Button) As String
        Dim message As String = Nothing
        ' MessageBox.Show runs a modal loop, so this timer still ticks on the UI thread while
        ' PerformClick waits. Each tick finds the framework's message box form by type name, reads
        ' its text through a non-public property and closes it, which lets PerformClick return.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick,
            Sub()
                ' The open forms are copied first because closing a form changes the collection.
                For Each shown As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If shown.GetType().Name = "MessageBoxForm" Then
                        message = CStr(shown.GetType().GetProperty("UIAMessage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(shown))
                        shown.Close()
                    End If
                Next
            End Sub
        closer.Start()
        button.PerformClick()
        ' The message stays Nothing if the button showed no box.
        closer.Dispose()
        Return message
    End Function

    <Test>
    Public Sub StartMakesTestFormTheMainForm()
        Dim hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim application As Global.My.MyApplication = Global.My.Application
        ' Calling OnCreateMainForm directly sets MainForm without starting the application's
        ' message loop.
        GetType(Global.My.MyApplication).GetMethod("OnCreateMainForm", hidden).Invoke(application, Nothing)
        Assert.That(GetType(Global.My.MyApplication).GetProperty("MainForm", hidden).GetValue(application), [Is].InstanceOf(Of TestForm)())
    End Sub

    <TestCase("1", "ERROR")>
    <TestCase("10", "ERROR")>
    <TestCase("0", "GOOD")>
    <TestCase("11", "GOOD")>
    Public Sub Button1SaysErrorForANumberInTheRangeBothEndsIncluded(number As String, expected As String)
        ' TextBox2 and TextBox3 set the range 1 to 10. The cases 1 and 10 expect ERROR and 0 and
        ' 11 expect GOOD, so both ends count as inside the range.
        form.TextBox1.Text = number
        form.TextBox2.Text = "1"
        form.TextBox3.Text = "10"
        Assert.That(MessageShownBy(form.Button1), [Is].EqualTo(expected))
    End Sub

    <Test>
    Public Sub Button4TurnsADottedAddressIntoItsNumber()
        ' 10 × 16777216 + 0 × 65536 + 1 × 256 + 4 = 167772420.
        form.TextBox4.Text = "10.0.1.4"
        form.Button4.PerformClick()
        Assert.That(form.TextBox6.Text, [Is].EqualTo("167772420"))
    End Sub

    <Test>
    Public Sub Button2LoadsTheRangesFromTestTxt()
        form.Button2.PerformClick()
        Assert.That(form.ListView1.Items.Count, [Is].EqualTo(3))
        Dim second As ListViewItem = form.ListView1.Items(1)
        Assert.That({second.Text, second.SubItems(1).Text, second.SubItems(2).Text, second.SubItems(3).Text},
                    [Is].EqualTo({"2000", "2999", "BB", "Beta/Two"}))
    End Sub

    <Test>
    Public Sub Button3ShowsTheCodeAndBitmapOfTheRangeHoldingTheNumber()
        form.Button2.PerformClick()
        ' 2999 is the upper end of the second range that Button2 loads, so the match includes the
        ' range's top end.
        form.TextBox5.Text = "2999"
        form.Button3.PerformClick()
        Assert.That(form.Label1.Text, [Is].EqualTo("BB"))
        Assert.That(CType(form.PictureBox1.BackgroundImage, Bitmap).GetPixel(8, 8).ToArgb(), [Is].EqualTo(Color.Green.ToArgb()))
    End Sub

    <Test>
    Public Sub Button3LeavesLabelAndPictureAsTheyWereForANumberInNoRange()
        form.Button2.PerformClick()
        ' The expected values are the fresh form's: an empty label and no background image.
        form.TextBox5.Text = "4000"
        form.Button3.PerformClick()
        Assert.That(form.Label1.Text, [Is].Empty)
        Assert.That(form.PictureBox1.BackgroundImage, [Is].Null)
    End Sub

    <Test>
    Public Sub Button5ShowsThePaymentPageForTheCartKey()
        ' The form's request for the cart key in TextBox4 goes to the configured base address,
        ' where PaymentSite answers. The heading it returns contains the HTML-encoded key.
        Dim site As Net.HttpListener = Stubs.PaymentSite.Start(Global.App.Bootstrap.SettingsAccessor.Settings.SiteBaseAddress)
        Try
            form.TextBox4.Text = "CART42"
            form.Button5.PerformClick()
            Assert.That(form.TextBox7.Text, Does.Contain("Card payment for cart CART42"))
        Finally
            ' Closing stops the listener. Its serving thread's GetContext then throws while
            ' IsListening is false and the thread returns, which frees the address for later
            ' tests.
            site.Close()
        End Try
    End Sub
End Class
