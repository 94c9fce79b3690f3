''' <summary>
''' Drives the sent-messages screen, reached through frmMain's menu, against Outbox rows seeded by
''' AddSent. AddSent builds on OutboxTests.AddRow by also setting Status, IsRead and the gateway
''' result IsSend. Each test clears the tables, seeds rows and opens the screen with OpenSentbox. It
''' then reads back the grid, the detail group and the Outbox table to check listing, viewing,
''' deleting and forwarding. Message boxes are answered through Answer, whose returned texts are
''' compared, so each test also fixes which prompts appear and in what order.
''' </summary>
Public Class SentboxTests
    Inherits ProgramTest

    ' A sent message (Status and IsRead set) that the gateway did or didn't take.
    Private Shared Sub AddSent(ByVal mobile As String, ByVal message As String, ByVal time As String, ByVal isSend As Boolean, Optional ByVal cols As String = "", Optional ByVal vals As String = "")
        ' The extra column and value lists must stay in step, each starting with a comma, and
        ' isSend is written as the text True or False; for example AddSent(m, t, d, True, ",
        ' IsDeleted", ", True") inserts the values True, True, True, True after the message and
        ' time.
        OutboxTests.AddRow(mobile, message, time, ", Status, IsRead, IsSend" & cols, ", True, True, " & isSend & vals)
    End Sub

    ' The screen through frmMain's menu, after its first refresh; it must show no message box.
    Private Shared Function OpenSentbox() As frmSentBox
        ' Answer returns the texts of any message boxes raised while the screen opens, so
        ' Assert.Empty fails the test on any box; Pump(300) lets the screen's first load run
        ' before the grid is read.
        Assert.Empty(Answer(Sub()
                                OpenMain().mnuSentbox.PerformClick()
                                Pump(300)
                            End Sub))
        Return MyProject.Forms.frmSentBox
    End Function

    ''' <summary>
    ''' Only the first two rows have both Status and IsRead set and no IsDeleted, so they alone are
    ''' listed. The 06 Jan row comes before the 05 Jan one, and dates show day first with a 12-hour
    ''' clock. IsSend True shows SUCCESS and False shows FAILED.
    ''' </summary>
    <Fact>
    Sub ListsSentMessagesAsSuccessOrFailedNewestFirst()
        ClearTables()
        AddSent("9000000001", "taken", "2024-01-06 13:45:00", True)
        AddSent("9000000002", "refused", "2024-01-05 00:10:00", False)
        AddSent("9000000003", "deleted", "2024-01-07 10:00:00", True, ", IsDeleted", ", True")
        OutboxTests.AddRow("9000000004", "queued", "2024-01-08 10:00:00")
        OutboxTests.AddRow("9000000005", "status only", "2024-01-08 10:00:00", ", Status", ", True")
        OutboxTests.AddRow("9000000006", "read only", "2024-01-08 10:00:00", ", IsRead", ", True")
        Dim f = OpenSentbox()
        Assert.Equal({"9000000001|taken|06/01/2024 01:45:00 PM|SUCCESS", "9000000002|refused|05/01/2024 12:10:00 AM|FAILED"}, OutboxTests.Shown(f.dtgOutbox))
        Assert.Equal({"", "Fwd", "Mobile No", "Message", "Date", "Status"}, f.dtgOutbox.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
        Assert.False(f.lblNoData.Visible)
    End Sub

    ''' <summary>
    ''' Rows run newest first, so Rows(1) is the 05 Jan message. The grid shows its line break as a
    ''' space, while the detail box keeps it, and IsSignature True ticks chkSignature. Viewing
    ''' disables the grid until cancel enables it again together with Delete and View.
    ''' </summary>
    <Fact>
    Sub ViewShowsTheMessageDetail()
        ClearTables()
        AddSent("9000000001", "Meeting at 5" & vbCrLf & "Be on time", "2024-01-05 15:30:00", True, ", IsSignature", ", True")
        AddSent("9000000002", "other", "2024-01-06 09:05:07", True)
        Dim f = OpenSentbox()
        f.dtgOutbox.CurrentCell = f.dtgOutbox.Rows(1).Cells("Message")
        Assert.Equal("Meeting at 5 Be on time", f.dtgOutbox.CurrentCell.FormattedValue)
        f.btnView.PerformClick()
        Assert.True(f.grpDetail.Visible)
        Assert.False(f.dtgOutbox.Enabled)
        Assert.Equal({"9000000001", "Meeting at 5" & vbCrLf & "Be on time", "05/01/2024 03:30:00 PM"}, {f.txtSMSFrom.Text, f.txtDetailMsg.Text, f.txtDateTime.Text})
        Assert.Equal({False, True, False}, {f.chkFlashMsg.Checked, f.chkSignature.Checked, f.CheckBox1.Checked})
        f.btngroupCancel.PerformClick()
        Assert.False(f.grpDetail.Visible)
        Assert.True(f.dtgOutbox.Enabled AndAlso f.btnDelete.Enabled AndAlso f.btnView.Enabled)
    End Sub

    ''' <summary>
    ''' The five rows list as m5 down to m1, so Rows(2) is m3. With nothing ticked, Delete asks
    ''' about the current row. Ticking Rows(0) and Rows(2), now m5 and m2, switches the prompt to
    ''' the selected rows, and chkAll switches it to all. Deleted rows stay in Outbox with IsDeleted
    ''' set, and an empty list shows lblNoData and hides chkAll.
    ''' </summary>
    <Fact>
    Sub DeleteRemovesTheCurrentThenTheTickedThenAllMessages()
        ClearTables()
        For i = 1 To 5
            AddSent("900000000" & i, "m" & i, "2024-01-0" & i & " 10:00:00", i Mod 2 = 0)
        Next
        Dim f = OpenSentbox()
        f.dtgOutbox.CurrentCell = f.dtgOutbox.Rows(2).Cells("Message")
        Assert.Equal({"Do you want to Delete Current Message?"}, Answer(Sub() f.btnDelete.PerformClick(), DialogResult.Yes))
        Assert.Equal({"m5", "m4", "m2", "m1"}, OutboxTests.Messages(f.dtgOutbox))
        f.dtgOutbox.Rows(0).Cells("Checked").Value = True
        f.dtgOutbox.Rows(2).Cells("Checked").Value = True
        Assert.Equal({"Do you want to Delete All Selected Messages?"}, Answer(Sub() f.btnDelete.PerformClick(), DialogResult.Yes))
        Assert.Equal({"m4", "m1"}, OutboxTests.Messages(f.dtgOutbox))
        Assert.Equal({"m2", "m3", "m5"}, Query("SELECT Message FROM Outbox WHERE IsDeleted ORDER BY Message").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        f.chkAll.Checked = True
        Assert.Equal({"Do you want to Delete All Messages?"}, Answer(Sub() f.btnDelete.PerformClick(), DialogResult.Yes))
        Assert.Equal(0, f.dtgOutbox.Rows.Count)
        Assert.Equal(0L, Query("SELECT count(*) FROM Outbox WHERE NOT IsDeleted").Rows(0)(0))
        Assert.True(f.lblNoData.Visible)
        Assert.False(f.chkAll.Visible OrElse f.btnDelete.Enabled OrElse f.btnView.Enabled)
    End Sub

    ''' <summary>
    ''' View without setting a cell opens row 0, the newest message "hello there". Forward opens
    ''' frmSendSMS as frmMain's MDI child with that text, Isforwarded 2 and the message ID, and
    ''' closes the detail group. Sending then sets Isforwarded on the original row and adds a row
    ''' for the typed number, which the reopened grid does not list. The Fwd column shows the
    ''' 16-pixel icon only for the forwarded row.
    ''' </summary>
    <Fact>
    Sub ForwardOpensSendSmsAndSendingMarksTheMessageForwarded()
        ClearTables()
        AddSent("9000000001", "hello there", "2024-01-05 15:30:00", True)
        AddSent("9000000002", "older", "2024-01-04 15:30:00", False)
        Dim id As Integer = Query("SELECT MessageID FROM Outbox WHERE Message = 'hello there'").Rows(0)(0)
        Dim f = OpenSentbox()
        f.btnView.PerformClick()
        f.btnForward.PerformClick()
        Dim sms = MyProject.Forms.frmMain.MdiChildren.OfType(Of frmSendSMS).Single()
        Assert.True(sms.Visible)
        Assert.Equal({"hello there", "2", id.ToString, "SendSMS"}, {sms.txtMessage.Text, sms.Isforwarded.ToString, sms.MessageId.ToString, Actfrm})
        Assert.True(f.Visible AndAlso f.dtgOutbox.Enabled)
        Assert.False(f.grpDetail.Visible)
        sms.txtMobNos.Text = "9123456780"
        Assert.Empty(Answer(Sub() sms.btnSend.PerformClick()))
        Assert.Equal({"9000000001 True", "9000000002 False", "9123456780 False"}, Query("SELECT MobileNo, Isforwarded FROM Outbox ORDER BY MessageID").Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1)))
        MyProject.Forms.frmMain.mnuHome.PerformClick()
        f = OpenSentbox()
        ' fwd.ico is 16x16, spacer.gif 1x1.
        Assert.Equal({16, 1}, f.dtgOutbox.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.Cells("Fwd").FormattedValue, Drawing.Image).Width))
        ' Painting a cell again reads no new image from disk.
        Assert.Same(f.dtgOutbox.Rows(0).Cells("Fwd").FormattedValue, f.dtgOutbox.Rows(0).Cells("Fwd").FormattedValue)
    End Sub

    ''' <summary>
    ''' Answering No to each of the three prompts leaves IsDeleted unset. With Timer1 set to 50 ms,
    ''' Pump(300) runs several ticks, yet while chkAll is on the new row c stays out and both ticks
    ''' remain. Once chkAll is cleared, the next tick reloads the list with c first.
    ''' </summary>
    <Fact>
    Sub NoDeletesNothingAndTicksHoldTheRefresh()
        ClearTables()
        AddSent("9000000001", "a", "2024-01-01 10:00:00", True)
        AddSent("9000000002", "b", "2024-01-02 10:00:00", True)
        Dim f = OpenSentbox()
        Assert.Equal({"Do you want to Delete Current Message?"}, Answer(Sub() f.btnDelete.PerformClick(), DialogResult.No))
        f.dtgOutbox.Rows(0).Cells("Checked").Value = True
        Assert.Equal({"Do you want to Delete All Selected Messages?"}, Answer(Sub() f.btnDelete.PerformClick(), DialogResult.No))
        f.chkAll.Checked = True
        Assert.Equal({"Do you want to Delete All Messages?"}, Answer(Sub() f.btnDelete.PerformClick(), DialogResult.No))
        Assert.Equal(0L, Query("SELECT count(*) FROM Outbox WHERE IsDeleted").Rows(0)(0))
        AddSent("9000000003", "c", "2024-01-03 10:00:00", True)
        f.Timer1.Interval = 50
        Pump(300)
        Assert.Equal({"b", "a"}, OutboxTests.Messages(f.dtgOutbox))
        Assert.Equal({True, True}, f.dtgOutbox.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Checked").Value))
        f.chkAll.Checked = False
        Pump(300)
        Assert.Equal({"c", "b", "a"}, OutboxTests.Messages(f.dtgOutbox))
    End Sub

End Class
