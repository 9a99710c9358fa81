' Stand-in for the payment site that TestForm's Button5 reads (the real site can't be had here).
' It serves a plain card payment page for a cart key at
' /ui/valvanor/faxpayment/cardPayment.html?merchantcartkey=K; a missing or empty key answers 400,
' any other path 404.
Imports System.Net
Imports System.Text

Public Module PaymentSite
    Public Const PagePath As String = "/ui/valvanor/faxpayment/cardPayment.html"

    ' Starts listening at address (such as http://localhost:8765/) and answers on a background thread.
    Public Function Start(address As String) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add(address)
        listener.Start()
        Dim serving As New Threading.Thread(Sub() Serve(listener))
        serving.IsBackground = True
        serving.Start()
        Return listener
    End Function

    Private Sub Serve(listener As HttpListener)
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception When Not listener.IsListening
                Return
            End Try
            Answer(context)
        Loop
    End Sub

    Private Sub Answer(context As HttpListenerContext)
        Dim cartKey As String = context.Request.QueryString("merchantcartkey")
        Dim status As Integer = 200
        Dim body As String
        If context.Request.Url.AbsolutePath <> PagePath Then
            status = 404
            body = "<html><body><h1>Not found</h1></body></html>"
        ElseIf String.IsNullOrEmpty(cartKey) Then
            status = 400
            body = "<html><body><h1>Bad request: no merchantcartkey</h1></body></html>"
        Else
            body = "<html><head><title>Card payment</title></head><body>" & vbLf &
                "<h1>Card payment for cart " & WebUtility.HtmlEncode(cartKey) & "</h1>" & vbLf &
                "<form method=""post"">" & vbLf &
                "<label>Card number <input name=""cardnumber""></label>" & vbLf &
                "<label>Expiry <input name=""expiry""></label>" & vbLf &
                "<button type=""submit"">Pay</button>" & vbLf &
                "</form></body></html>"
        End If
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
        context.Response.StatusCode = status
        context.Response.ContentType = "text/html; charset=utf-8"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

    ' mono PaymentSite.exe [address]: serves until the process is ended.
    Sub Main(args As String())
        Dim address As String = If(args.Length > 0, args(0), "http://localhost:8765/")
        Start(address)
        Console.WriteLine("Payment site stand-in listening at " & address)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
