Public Class frmMain

    ' Opens one screen at a time: every other screen is disposed first.
    Private Sub ShowScreen(ByVal frm As Form)
        Actfrm = frm.Name.Substring(3)
        disposeall(Actfrm)
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowScreen(frmHome)
    End Sub

    Private Sub mnuHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHome.Click
        ShowScreen(frmHome)
    End Sub

    Private Sub mnuSendSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendSMS.Click
        ShowScreen(frmSendSMS)
    End Sub

    Private Sub mnuOutbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOutbox.Click
        ShowScreen(frmOutbox)
    End Sub

    Private Sub mnuSentbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSentbox.Click
        ShowScreen(frmSentBox)
    End Sub

    Private Sub mnuAddressBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddressBook.Click
        ShowScreen(frmAddressBook)
    End Sub

    Private Sub mnuTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTemplate.Click
        ShowScreen(frmTemplate)
    End Sub

    Private Sub mnuConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfiguration.Click
        ShowScreen(frmConfiguration)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowScreen(frmHelp)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ' Every 10 seconds one bunch of the Outbox is sent, unless a bunch is still going or the
    ' account that Configuration requires is not saved yet.
    Private Sub tmrSend_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSend.Tick
        If UserId = "" Or Password = "" Or SenderId = "" Then Exit Sub
        If Not bgwSend.IsBusy Then bgwSend.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Sends the oldest NOOFTHREAD queued messages through the gateway. Each one leaves the Outbox
    ''' for the Sentbox, as SUCCESS when the gateway answers OK#SUCCESS, else as FAILED. When the
    ''' gateway can't be reached the rest of the bunch waits for the next tick.
    ''' </summary>
    Private Sub bgwSend_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwSend.DoWork
        Dim cnSend As New OleDb.OleDbConnection(strConnection)
        Try
            Dim da As New OleDb.OleDbDataAdapter("SELECT MessageID, MobileNo, Message FROM Outbox WHERE IsDeleted = 0 AND Status = 0 ORDER BY SendingTime, MessageID", cnSend)
            Dim ds As New DataSet
            da.Fill(ds)
            For Each row As DataRow In ds.Tables(0).Rows.Cast(Of DataRow).Take(NOOFTHREAD)
                Dim url As String
                url = "http://www.smsgateway.example/gateway/sendsms.php?userid=#USERID#&password=#PASSWORD#&sender=#SENDER#&mobileno=#MOBILENO#&msg=#MSG#"
                url = Replace(url, "#USERID#", Uri.EscapeDataString(UserId))
                url = Replace(url, "#PASSWORD#", Uri.EscapeDataString(Password))
                url = Replace(url, "#SENDER#", Uri.EscapeDataString(SenderId))
                url = Replace(url, "#MOBILENO#", Uri.EscapeDataString(row("MobileNo").ToString))
                url = Replace(url, "#MSG#", Uri.EscapeDataString(row("Message").ToString))
                Dim myStr As String
                Try
                    Dim myWebRequest As Net.WebRequest = Net.WebRequest.Create(url)
                    Using myRes As New IO.StreamReader(myWebRequest.GetResponse().GetResponseStream)
                        myStr = myRes.ReadToEnd
                    End Using
                Catch ex As Net.WebException
                    WriteErrorLog(Now, "Send SMS: " & ex.Message)
                    Exit For
                End Try
                Dim cmd As New OleDb.OleDbCommand("UPDATE Outbox SET IsSend = ?, Status = 1, IsRead = 1 WHERE MessageID = ?", cnSend)
                cmd.Parameters.AddWithValue("@IsSend", myStr.ToUpper.Contains("OK#SUCCESS"))
                cmd.Parameters.AddWithValue("@MessageID", row("MessageID"))
                cnSend.Open()
                cmd.ExecuteNonQuery()
                cnSend.Close()
            Next
        Catch ex As Exception
            WriteErrorLog(Now, "Send SMS: " & ex.Message)
        Finally
            cnSend.Close()
        End Try
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The splash is the application's main form, hidden behind this one.
        SplMatrix.Close()
    End Sub

End Class
