''' <summary>
''' Delivery of the Outbox through the gateway, here the gateway stand-in on loopback, reached as
''' the program reaches it through a proxy setting.
''' </summary>
Public Class DeliveryTests
    Inherits ProgramTest

    Private ReadOnly gateway As Process
    Private ReadOnly port As Integer
    ''' <summary>
    ''' A fresh temp file that the gateway writes one line per message to; the tests split a line on
    ''' tabs, where field 2 is the number and the line ends with sender, number and message.
    ''' </summary>
    Private ReadOnly gatewayLog As String = IO.Path.GetTempFileName()
    ' "&" and "#" mean something in a URL, so the account reaches the gateway only when escaped.
    Private Const GatewayPassword As String = "p&ss#1"

    Public Sub New()
        ' Port 0 asks the system for a free loopback port; the listener only learns that number.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        ' The probe is stopped so that the gateway process can bind the same port.
        probe.Stop()
        ' The arguments are joined with spaces: exe path, port, account "demo", password and log
        ' path. Output and error are redirected so that the gateway does not write into the test
        ' run's console.
        gateway = Process.Start(New ProcessStartInfo("mono", String.Join(" ", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Gateway.exe"), port, "demo", GatewayPassword, gatewayLog)) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        ' The loop polls up to 100 times, sleeping 100 ms after each refused connection, so it
        ' waits about ten seconds for the gateway to listen. If the gateway never listens, the
        ' constructor still finishes and the sends fail later.
        For i = 1 To 100
            Try
                Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        UseGateway(port)
        SetAccount()
    End Sub

    ' Apart from the constructor: Mono would set up MdlSettings when it compiles the constructor,
    ' before ProgramTest has pointed Application.StartupPath at the test's folder.
    Private Shared Sub SetAccount()
        MdlSettings.UserId = "demo"
        MdlSettings.Password = GatewayPassword
        MdlSettings.SenderId = "SNDR"
    End Sub

    Private Shared Sub UseGateway(ByVal port As Integer)
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", port)
    End Sub

    ''' <summary>
    ''' The proxy is reset so that tests run after this class do not route requests to the killed
    ''' gateway's port.
    ''' </summary>
    Public Overrides Sub Dispose()
        gateway.Kill()
        Net.WebRequest.DefaultWebProxy = Nothing
        MyBase.Dispose()
    End Sub

    Private Shared Sub Queue(ByVal mobile As String, ByVal message As String, ByVal minutesAgo As Integer)
        ' SendingTime is set minutesAgo minutes back, so a larger value makes an older row;
        ' apostrophes in the message are doubled for the SQL literal. Every row starts with the
        ' flash, signature, delivery, reset and read flags at zero.
        SaveQuery("INSERT INTO Outbox (MobileNo, Message, SendingTime, IsFlash, IsSignature, IsRequestDelivery, IsReSet, IsRead) VALUES ('" & mobile & "', '" & message.Replace("'", "''") & "', #" & Now.AddMinutes(-minutesAgo) & "#, False, False, False, 0, 0)")
    End Sub

    ''' <summary>One tick of frmMain's send timer, waiting for the bunch to end.</summary>
    Private Shared Sub Send(ByVal main As frmMain)
        ' The 200 ms pump lets the timer's work start the background worker before IsBusy is first
        ' checked; the loop then pumps until the bunch is done.
        Tick(main.tmrSend)
        Pump(200)
        While main.bgwSend.IsBusy
            Pump(50)
        End While
    End Sub

    Private Shared Function Outbox() As String()
        ' Each row becomes the number, a space, then Status, IsRead and IsSend run together, e.g.
        ' "9876500001 111" for a sent row.
        Return Query("select MobileNo || ' ' || Status || IsRead || IsSend from Outbox order by MessageID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray()
    End Function

    <Fact>
    Sub EachTickSendsTheOldestBunchAndHomeCountsIt()
        ClearTables()
        ' With a bunch of 2, the first tick takes the two oldest live rows: 30 and 10 minutes ago.
        ' It skips the deleted 12ab, so the row from 0 minutes ago waits.
        MdlSettings.NOOFTHREAD = 2
        Queue("9876500001", "Hello & welcome, it's 100% #1", 30)
        Queue("12ab", "To a bad number", 20)
        Queue("+919876500003", "Third", 10)
        SaveQuery("UPDATE Outbox SET IsDeleted = 1 WHERE MobileNo = '12ab'")
        Queue("9876500004", "Fourth", 0)
        Dim main = OpenMain()
        Send(main)
        Assert.Equal({"9876500001 111", "12ab 000", "+919876500003 111", "9876500004 000"}, Outbox())
        ' The first logged line ends with the message exactly as queued, so "&", "%" and "#"
        ' reached the gateway escaped.
        Assert.EndsWith(vbTab & "SNDR" & vbTab & "9876500001" & vbTab & "Hello & welcome, it's 100% #1", IO.File.ReadAllLines(gatewayLog)(0))
        ' 12ab is restored with a SendingTime of now, so the second tick's two oldest rows are
        ' 9876500004 and 12ab.
        SaveQuery("UPDATE Outbox SET IsDeleted = 0, SendingTime = #" & Now & "# WHERE MobileNo = '12ab'")
        Send(main)
        ' 12ab ends with status and read set but IsSend 0: the gateway took the request and
        ' refused the bad number.
        Assert.Equal({"9876500001 111", "12ab 110", "+919876500003 111", "9876500004 111"}, Outbox())
        Tick(MyProject.Forms.frmHome.Timer1)
        ' The Home counters are refreshed on their timer's tick: the sent box counts all four
        ' processed rows, the refused one included, and nothing is left in the outbox.
        Assert.Equal("4", MyProject.Forms.frmHome.lblSentBox.Text)
        Assert.Equal("0", MyProject.Forms.frmHome.lblOutBox.Text)
    End Sub

    <Fact>
    Sub WrongPasswordFailsAndAnUnreachableGatewayLeavesTheRowsWaiting()
        ClearTables()
        MdlSettings.NOOFTHREAD = 10
        Queue("9876500001", "One", 2)
        Queue("9876500002", "Two", 1)
        Dim main = OpenMain()
        ' Port 1 has no listener, so each request fails to connect; the rows stay at 000 and an
        ' entry starting "Send SMS: " goes to ErrorLog.txt.
        UseGateway(1)
        Send(main)
        Assert.Equal({"9876500001 000", "9876500002 000"}, Outbox())
        Assert.Contains("Send SMS: ", IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "ErrorLog.txt")))
        UseGateway(port)
        MdlSettings.Password = "wrong"
        Send(main)
        ' A wrong password marks both rows "110", just like a refused number, not left waiting as
        ' with no gateway.
        Assert.Equal({"9876500001 110", "9876500002 110"}, Outbox())
    End Sub

    <Fact>
    Sub NothingIsSentUntilConfigurationHoldsTheAccount()
        ClearTables()
        ' With an empty user id the tick sends nothing; saving the Configuration screen then fills
        ' the account, and the next tick sends both rows.
        MdlSettings.UserId = ""
        Queue("9876500001", "One", 2)
        Queue("9876500002", "Two", 1)
        Dim main = OpenMain()
        Send(main)
        Assert.Equal({"9876500001 000", "9876500002 000"}, Outbox())
        main.mnuConfiguration.PerformClick()
        Dim conf = MyProject.Forms.frmConfiguration
        conf.txtUserId.Text = "demo"
        conf.txtPassword.Text = GatewayPassword
        conf.txtSenderId.Text = "SNDR"
        conf.txtSMS.Text = "10"
        Answer(Sub() conf.btnSave.PerformClick())
        Send(main)
        Assert.Equal({"9876500001 111", "9876500002 111"}, Outbox())
    End Sub

    <Fact>
    Sub TestUrlReportsSuccessAndTheGatewaysRefusal()
        OpenMain().mnuConfiguration.PerformClick()
        Dim conf = MyProject.Forms.frmConfiguration
        conf.txtUserId.Text = "demo"
        conf.txtSenderId.Text = "SNDR"
        conf.txtSMS.Text = "5"
        conf.txtPassword.Text = GatewayPassword
        ' Each Test URL click is answered by typing the number into the prompt titled "Bulk SMS
        ' Sender"; both the plain number and the +91 number are accepted.
        Assert.Equal({"Test URL Successed"}, Answer(Sub() TypeInto("Bulk SMS Sender", "9876543210", Sub() conf.btnTestUrl.PerformClick())))
        Assert.Equal({"Test URL Successed"}, Answer(Sub() TypeInto("Bulk SMS Sender", "+919876543210", Sub() conf.btnTestUrl.PerformClick())))
        conf.txtPassword.Text = "wrong"
        ' The gateway's refusal text is shown to the user as it comes back.
        Assert.Equal({"ERROR#Invalid userid or password"}, Answer(Sub() TypeInto("Bulk SMS Sender", "9876543210", Sub() conf.btnTestUrl.PerformClick())))
        ' The log has only the two accepted tests, so the request with the wrong password was not
        ' logged.
        Assert.Equal({"9876543210", "+919876543210"}, IO.File.ReadAllLines(gatewayLog).Select(Function(line) line.Split(vbTab)(2)))
    End Sub

End Class
