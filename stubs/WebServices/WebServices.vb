' Stand-in for the web services FenveDex calls, on 127.0.0.1 (HttpListener):
' - SMS gateway: send_sms.php?user=&pass=&sender=&message=&number[]= checks the account this
'   stand-in was started with and the number; a good SMS is appended to outbox.txt and answered
'   <state>OK</state>, a bad one gets another state and a <message> telling why.
' - Update server: .../version.txt answers <version>(version.txt of the folder)</version>.
' - Vendor server: the licence address always refuses; .../download/.../NAME serves the file NAME
'   of the folder.
' Start: mono webservices.exe <port> <sms user> <sms password> [folder, default: beside the exe]
Imports System.Net
Imports System.Text
Imports System.Web

Module WebServices
    Private Folder As String
    Private User, Password As String

    Sub Main(args As String())
        If args.Length < 3 Then
            Console.Error.WriteLine("usage: webservices.exe <port> <sms user> <sms password> [folder]")
            Environment.Exit(2)
        End If
        User = args(1)
        Password = args(2)
        Folder = If(args.Length > 3, args(3), AppDomain.CurrentDomain.BaseDirectory)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("webservices: http://127.0.0.1:" & args(0) & "/ serving " & Folder)
        Do
            Dim context = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Answer(context As HttpListenerContext)
        Dim request = context.Request
        Dim query = HttpUtility.ParseQueryString(request.Url.Query, Encoding.UTF8)
        Dim path = request.Url.AbsolutePath
        Dim name = IO.Path.GetFileName(path)
        Dim body As Byte()
        Console.WriteLine(request.HttpMethod & " " & path)
        If name = "send_sms.php" Then
            body = Encoding.UTF8.GetBytes(SendSms(query("user"), query("pass"), query("sender"), query("message"), query("number[]")))
        ElseIf name = "version.txt" Then
            body = Encoding.UTF8.GetBytes("<version>" & File.ReadAllText(IO.Path.Combine(Folder, "version.txt")).Trim() & "</version>")
        ElseIf path.Contains("licence") Then
            body = Encoding.UTF8.GetBytes("<result>Licence refusee</result><message>Aucune licence pour ce client.</message>" &
                "<nbre_licence>0</nbre_licence><sms>0</sms><licence_active>0</licence_active><sms_user></sms_user><sms_pass></sms_pass>")
        ElseIf path.Contains("/download/") AndAlso File.Exists(IO.Path.Combine(Folder, name)) Then
            body = File.ReadAllBytes(IO.Path.Combine(Folder, name))
        Else
            context.Response.StatusCode = 404
            body = Encoding.UTF8.GetBytes("Introuvable : " & path)
        End If
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

    Private Function SendSms(smsUser As String, smsPassword As String, sender As String, message As String, number As String) As String
        If smsUser <> User OrElse smsPassword <> Password Then Return "<state>KO</state><message>Identifiant ou mot de passe incorrect.</message>"
        If number Is Nothing OrElse Not RegularExpressions.Regex.IsMatch(number, "^0[1-9][0-9]{8}$") Then
            Return "<state>KO</state><message>Numero invalide : " & number & "</message>"
        End If
        File.AppendAllText(IO.Path.Combine(Folder, "outbox.txt"), number & vbTab & sender & vbTab & Replace(message, vbCrLf, " ") & vbLf)
        Return "<state>OK</state><message>Message envoye.</message>"
    End Function
End Module
