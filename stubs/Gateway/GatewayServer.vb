' Stand-in for the SMS gateway server named by the program's gateway URL
' (http://www.smsgateway.example/gateway/sendsms.php), which can't be had here.
' It listens on 127.0.0.1 and answers /gateway/sendsms.php the way the program expects:
' "OK#SUCCESS" for a good request, "ERROR#..." otherwise; each accepted message is
' appended as one line to a log file and printed to stdout.
'
' Usage: mono Gateway.exe PORT USERID PASSWORD [LOGFILE]   (LOGFILE defaults to ./gateway.log)
' The program reaches it through http_proxy=http://127.0.0.1:PORT, so the request line
' may hold a full URL (GET http://host/path?query HTTP/1.1) or just a path.

Module GatewayServer

    Private acceptedUserId As String
    Private acceptedPassword As String
    Private logPath As String

    Function Main(args As String()) As Integer
        If args.Length < 3 Then
            Console.Error.WriteLine("Usage: Gateway.exe PORT USERID PASSWORD [LOGFILE]")
            Return 2
        End If
        Dim port As Integer = CInt(args(0))
        acceptedUserId = args(1)
        acceptedPassword = args(2)
        logPath = If(args.Length > 3, args(3), Path.Combine(Environment.CurrentDirectory, "gateway.log"))

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.Error.WriteLine("Gateway stand-in listening on 127.0.0.1:" & port & ", log " & logPath)

        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    HandleClient(client)
                Catch ex As Exception
                    Console.Error.WriteLine("Request failed: " & ex.Message)
                End Try
            End Using
        Loop
    End Function

    Private Sub HandleClient(client As TcpClient)
        Dim stream As NetworkStream = client.GetStream()
        Dim reader As New StreamReader(stream, Encoding.UTF8)

        Dim requestLine As String = reader.ReadLine()
        If requestLine Is Nothing Then Return
        ' Skip the headers up to the blank line.
        Dim header As String = reader.ReadLine()
        Do While header IsNot Nothing AndAlso header <> ""
            header = reader.ReadLine()
        Loop

        Dim parts As String() = requestLine.Split(" "c)
        Dim target As String = If(parts.Length > 1, parts(1), "/")

        ' A proxy-style request line holds the full URL: drop scheme and host.
        Dim schemeEnd As Integer = target.IndexOf("://")
        If schemeEnd >= 0 Then
            Dim pathStart As Integer = target.IndexOf("/"c, schemeEnd + 3)
            target = If(pathStart >= 0, target.Substring(pathStart), "/")
        End If

        Dim pathPart As String = target
        Dim query As String = ""
        Dim q As Integer = target.IndexOf("?"c)
        If q >= 0 Then
            pathPart = target.Substring(0, q)
            query = target.Substring(q + 1)
        End If

        If pathPart = "/gateway/sendsms.php" Then
            WriteResponse(stream, "200 OK", SendSms(ParseQuery(query)))
        Else
            WriteResponse(stream, "404 Not Found", "Not found")
        End If
    End Sub

    Private Function ParseQuery(query As String) As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each pair As String In query.Split("&"c)
            If pair = "" Then Continue For
            Dim eq As Integer = pair.IndexOf("="c)
            Dim name As String = If(eq >= 0, pair.Substring(0, eq), pair)
            Dim value As String = If(eq >= 0, pair.Substring(eq + 1), "")
            values(Decode(name)) = Decode(value)
        Next
        Return values
    End Function

    Private Function Decode(s As String) As String
        Return Uri.UnescapeDataString(s.Replace("+", " "))
    End Function

    Private Function SendSms(values As Dictionary(Of String, String)) As String
        Dim userid As String = GetValue(values, "userid")
        Dim password As String = GetValue(values, "password")
        Dim sender As String = GetValue(values, "sender")
        Dim mobileno As String = GetValue(values, "mobileno")
        Dim msg As String = GetValue(values, "msg")

        If userid <> acceptedUserId OrElse password <> acceptedPassword Then Return "ERROR#Invalid userid or password"
        If sender = "" Then Return "ERROR#Empty sender"
        If Not Regex.IsMatch(mobileno, "^\+?[0-9]+$") Then Return "ERROR#Invalid mobileno"
        If msg = "" Then Return "ERROR#Empty msg"

        Dim line As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & sender & vbTab & mobileno & vbTab & msg
        File.AppendAllText(logPath, line & Environment.NewLine)
        Console.WriteLine(line)
        Console.Out.Flush()
        Return "OK#SUCCESS"
    End Function

    Private Function GetValue(values As Dictionary(Of String, String), name As String) As String
        Dim value As String = Nothing
        If values.TryGetValue(name, value) Then Return value
        Return ""
    End Function

    Private Sub WriteResponse(stream As NetworkStream, status As String, body As String)
        Dim bodyBytes As Byte() = Encoding.UTF8.GetBytes(body)
        Dim head As String = "HTTP/1.1 " & status & vbCrLf &
                             "Content-Type: text/plain; charset=utf-8" & vbCrLf &
                             "Content-Length: " & bodyBytes.Length & vbCrLf &
                             "Connection: close" & vbCrLf & vbCrLf
        Dim headBytes As Byte() = Encoding.ASCII.GetBytes(head)
        stream.Write(headBytes, 0, headBytes.Length)
        stream.Write(bodyBytes, 0, bodyBytes.Length)
        stream.Flush()
    End Sub

End Module
