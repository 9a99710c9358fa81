' Provides test buttons that check an id against an inclusive numeric range, load range rows from
' a text file into a list view, find the row whose range holds an id and show its image, turn a
' dotted four-part number into one integer, and download a page relative to a configured base
' address. Button2 fills ListView1, which Button3 then searches.
Imports System.Text
Imports System.Net
Imports System.IO

Namespace IISLogsReader
Public Class TestForm
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim iFrom As Integer = TextBox2.Text
        Dim iTo As Integer = TextBox3.Text
        Dim id As Integer = TextBox1.Text

        ' Both ends are inclusive: with range 10 to 20, ids 10 and 20 both show ERROR and 21 shows
        ' GOOD.
        If iFrom <= id AndAlso id <= iTo Then
            MessageBox.Show("ERROR")
        Else
            MessageBox.Show("GOOD")
        End If

    End Sub

    Private Sub TestForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim source As String() = System.IO.File.ReadAllLines(Path.Combine(My.Application.Info.DirectoryPath, "TEST.txt"))
        For Each lline As String In source
            Dim lvi As New ListViewItem

            ' Tabs become "/" before the comma split, so a tab never starts a new field; lines
            ' with fewer than four fields are skipped.
            Dim entries As String() = lline.Replace(vbTab, "/").Split(",")
            If entries.Length < 4 Then Continue For
            lvi.Text = entries(0)
            lvi.SubItems.Add(entries(1))
            lvi.SubItems.Add(entries(2))
            lvi.SubItems.Add(entries(3))
            ListView1.Items.Add(lvi)

        Next


    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim id As Integer
        For i As Integer = 0 To ListView1.Items.Count - 1
            Dim item As ListViewItem = ListView1.Items(i)
            ' Column one is the range start, column two the range end, and column three the name
            ' of a bitmap in the application folder.
            Dim iFrom As Integer = item.Text

            Dim iTo As Integer = item.SubItems(1).Text
            id = TextBox5.Text

            If iFrom <= id AndAlso id <= iTo Then
                ' Appends rather than replaces the label text, and Exit For keeps only the first
                ' matching row.
                Label1.Text += item.SubItems(2).Text
                PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromFile(Path.Combine(My.Application.Info.DirectoryPath, item.SubItems(2).Text & ".bmp"))
                Exit For


            End If
        Next
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim sLongNum As String()
        Dim lPart1, lPart2, lPart3 As Long
        sLongNum = TextBox4.Text.Split(".")
        lPart1 = CType(sLongNum(0), Double) * (256 ^ 3)
        lPart2 = CType(sLongNum(1), Double) * (256 ^ 2)
        lPart3 = CType(sLongNum(2), Double) * 256
        TextBox6.Text = lPart1 + lPart2 + lPart3 + CType(sLongNum(3), Double)
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        TextBox7.Text = LoadSiteContent("ui/valvanor/faxpayment/cardPayment.html?merchantcartkey=" + TextBox4.Text)
    End Sub

    Public Function LoadSiteContent(ByVal siteURI As String) As String
        Using PageReader As New WebClient()
            ' The relative siteURI is resolved against this base address, and the returned bytes
            ' are decoded as UTF-8.
            PageReader.BaseAddress = App.Bootstrap.SettingsAccessor.Settings.SiteBaseAddress
            Dim buffer As Byte() = PageReader.DownloadData(siteURI)
            Return New UTF8Encoding().GetString(buffer)
        End Using
    End Function


End Class
End Namespace
