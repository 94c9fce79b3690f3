''' <summary>
''' Tests the send screen from input to queued Outbox rows: typed numbers, number ranges, picking
''' contacts or groups, templates, flash and signature options, two-segment messages and the input
''' checks. Each test opens the screen through frmMain's menu, fills its boxes, presses Send through
''' the Send helper with a chosen reply, and reads the Outbox back as pipe-joined rows. Row builds
''' an expected row in the same column order that Outbox selects, so each test states only the
''' number, the message and any flash or signature flag. The template tests also cover handing the
''' message to frmTemplate and back.
''' </summary>
Public Class SendSmsTests
    Inherits ProgramTest

    Private Shared Function OpenSendSms() As frmSendSMS
        OpenMain().mnuSendSMS.PerformClick()
        Return MyProject.Forms.frmSendSMS
    End Function

    Private Shared Function Outbox() As String()
        ' The column order here must match the order in which Row joins its values.
        Return TemplateTests.Rows("select MobileNo, Message, IsFlash, IsSignature, IsRequestDelivery, IsReSet, IsRead, Status, IsSend, IsDeleted from Outbox order by MessageID")
    End Function

    Private Shared Function Row(ByVal mobile As String, ByVal message As String, Optional ByVal flash As Boolean = False, Optional ByVal signature As Boolean = False) As String
        ' The six flags after the signature are all expected False for a newly queued message.
        Return String.Join("|", {mobile, message, flash, signature, False, False, False, False, False, False})
    End Function

    ''' <summary>Sends; the send screen gives way to the Outbox.</summary>
    Private Shared Function Send(ByVal sms As frmSendSMS, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        ' The reply answers any prompt raised during the send; OK is the default.
        Return Answer(Sub() sms.btnSend.PerformClick(), reply)
    End Function

    <Fact>
    Sub TypedNumbersGetOneOutboxRowEach()
        ClearTables()
        Dim sms = OpenSendSms()
        ' Two comma-separated numbers give two rows, and the number with a plus is kept as typed.
        sms.txtMobNos.Text = "9876543210,+447700900123"
        ' The apostrophe and the line break are both stored as typed.
        sms.txtMessage.Text = "It's on" & vbCrLf & "at 5"
        Assert.Empty(Send(sms))
        Assert.Equal({Row("9876543210", "It's on" & vbCrLf & "at 5"), Row("+447700900123", "It's on" & vbCrLf & "at 5")}, Outbox())
        Assert.True(sms.IsDisposed)
        ' After a successful send, the send screen is disposed and the Outbox is shown.
        Assert.True(MyProject.Forms.frmOutbox.Visible)

        ' On a machine that writes dates day first, the time is stored as it is.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            ' The lower bound is one second earlier, so a stored time without fractions of a
            ' second still falls in range.
            Dim before = Now
            sms = OpenSendSms()
            sms.txtMobNos.Text = "9876543210"
            sms.txtMessage.Text = "Later"
            Assert.Empty(Send(sms))
            Assert.InRange(CDate(Query("SELECT SendingTime FROM Outbox WHERE Message = 'Later'").Rows(0)(0)), before.AddSeconds(-1), Now)
        Finally
            ' The culture is restored even when an assertion fails, so later tests keep their date
            ' format.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Sub RangeKeepsLeadingZerosAndPlus()
        ClearTables()
        Dim sms = OpenSendSms()
        sms.btnRange.PerformClick()
        Assert.True(sms.GrpRange.Visible)
        ' Send is disabled while the range box is open.
        Assert.False(sms.btnSend.Enabled)
        sms.txtfromMobNo.Text = "+0712345698"
        sms.txtToMobNo.Text = "+0712345701"
        Assert.Empty(Answer(Sub() sms.btnOk.PerformClick()))
        ' The plus and the leading zero are kept while the last digits step from 698 to 701,
        ' giving four numbers.
        Assert.Equal("+0712345698,+0712345699,+0712345700,+0712345701", sms.txtMobNos.Text)
        Assert.False(sms.GrpRange.Visible)
        sms.txtMessage.Text = "Hi"
        Send(sms)
        ' Each number in the range gets its own row, in order.
        Assert.Equal({"+0712345698", "+0712345699", "+0712345700", "+0712345701"}, Outbox().Select(Function(r) r.Split("|"c)(0)))
    End Sub

    <Fact>
    Sub RangeRefusesMissingReversedAndUnevenEnds()
        Dim sms = OpenSendSms()
        sms.btnRange.PerformClick()
        ' Both ends are blank.
        Assert.Equal({"Please write From and To Mobile Numbers"}, Answer(Sub() sms.btnOk.PerformClick()))
        sms.txtfromMobNo.Text = "9800000010"
        sms.txtToMobNo.Text = "9800000001"
        ' The start is above the end.
        Assert.Equal({"Please Enter Valid Mobile Numbers Series"}, Answer(Sub() sms.btnOk.PerformClick()))
        sms.txtToMobNo.Text = "98000000100"
        ' The end has one digit more than the start, so the lengths differ.
        Assert.Equal({"Please Enter Valid Range"}, Answer(Sub() sms.btnOk.PerformClick()))
        ' "+" on one end only: the raw lengths differ.
        sms.txtToMobNo.Text = "+9800000011"
        Assert.Equal({"Please Enter Valid Range"}, Answer(Sub() sms.btnOk.PerformClick()))
        Assert.True(sms.GrpRange.Visible)
        ' A refused range keeps the box open and adds no numbers.
        Assert.Equal("", sms.txtMobNos.Text)
        sms.btnRangeCancel.PerformClick()
        Assert.False(sms.GrpRange.Visible)
        ' Cancel closes the box and re-enables Send.
        Assert.True(sms.btnSend.Enabled)
    End Sub

    Private Shared Sub AddContact(ByVal name As String, ByVal mobile As String, Optional ByVal deleted As Integer = 0)
        ' IsDeleted defaults to 0, so a contact is live unless stated.
        SaveQuery("INSERT INTO AddressBook (Name, MobileNo, IsDeleted) VALUES ('" & name & "', '" & mobile & "', " & deleted & ")")
    End Sub

    Private Shared Sub AddGroup(ByVal name As String, ByVal ParamArray members() As String)
        SaveQuery("INSERT INTO GroupMaster (GroupName) VALUES ('" & name & "')")
        For Each member In members
            ' Links each member by name through a join of GroupMaster and AddressBook; with no
            ' members the group stays empty.
            SaveQuery("INSERT INTO GroupDetail (GroupID, AddressID) SELECT GroupID, AddressID FROM GroupMaster, AddressBook WHERE GroupName='" & name & "' AND Name='" & member & "'")
        Next
    End Sub

    Private Shared Sub Tick(ByVal sms As frmSendSMS, ByVal ParamArray rows() As Integer)
        For Each r In rows
            ' Cells(1) is the tick column of the selection grid.
            sms.dtgAddBook.Rows(r).Cells(1).Value = True
        Next
    End Sub

    <Fact>
    Sub TickedContactsAreTheNumbers()
        ClearTables()
        AddContact("Ravi", "9800000002")
        AddContact("Anil", "9800000001")
        ' The deleted contact must not be listed.
        AddContact("Gone", "9800000003", 1)
        Dim sms = OpenSendSms()
        sms.btnTo.PerformClick()
        Assert.True(sms.GroupBox1.Visible)
        ' Contacts are listed by name, not by insertion order; cells 2 and 3 hold the name and the
        ' number.
        Assert.Equal({"Anil|9800000001", "Ravi|9800000002"}, sms.dtgAddBook.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value & "|" & r.Cells(3).Value))
        Tick(sms, 0, 1)
        Assert.Empty(Answer(Sub() sms.btnSelect.PerformClick()))
        ' Selecting closes the box and fills the numbers in grid order.
        Assert.Equal("9800000001,9800000002", sms.txtMobNos.Text)
        Assert.False(sms.GroupBox1.Visible)
        sms.txtMessage.Text = "Hi"
        Send(sms)
        Assert.Equal({Row("9800000001", "Hi"), Row("9800000002", "Hi")}, Outbox())
    End Sub

    <Fact>
    Sub TickedGroupsGiveTheirMembersOnce()
        ClearTables()
        AddContact("Anil", "9800000001")
        AddContact("Ravi", "9800000002")
        AddContact("Sita", "9800000003")
        AddGroup("Family", "Anil", "Ravi")
        ' One contact belongs to both groups.
        AddGroup("Friends", "Ravi", "Sita")
        Dim sms = OpenSendSms()
        sms.btnTo.PerformClick()
        sms.rbtnGroup.PerformClick()
        Assert.Equal({"Family", "Friends"}, sms.dtgAddBook.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)))
        Tick(sms, 0, 1)
        Assert.Empty(Answer(Sub() sms.btnSelect.PerformClick()))
        ' The two groups give three numbers, and the shared member appears once.
        Assert.Equal("9800000001,9800000002,9800000003", sms.txtMobNos.Text)
        sms.txtMessage.Text = "Hi"
        Send(sms)
        ' Three numbers give three queued rows.
        Assert.Equal(3, Outbox().Length)
    End Sub

    <Fact>
    Sub SelectionRefusesNothingTickedAndEmptyGroups()
        ClearTables()
        Dim sms = OpenSendSms()
        sms.btnTo.PerformClick()
        Assert.Equal("No Contacts Available", sms.lblNoData.Text)
        ' With no contacts at all, Select names that case.
        Assert.Equal({"No Contacts are available"}, Answer(Sub() sms.btnSelect.PerformClick()))
        AddContact("Anil", "9800000001")
        AddGroup("Family", "Anil")
        AddGroup("Empty")
        ' Switching back to individuals lists the contact added since.
        sms.rbtnIndividual.PerformClick()
        Assert.Equal({"Please Select any one to Send SMS"}, Answer(Sub() sms.btnSelect.PerformClick()))
        sms.rbtnGroup.PerformClick()
        ' The first group's name cell is drawn in blue.
        Assert.Equal(Drawing.Color.Blue, sms.dtgAddBook.Rows(0).Cells(2).Style.ForeColor)
        Tick(sms, 0, 1)
        ' One ticked group has no members, so the whole selection is refused and no number is
        ' added.
        Assert.Equal({"Empty Group does not have Mobile Numbers"}, Answer(Sub() sms.btnSelect.PerformClick()))
        Assert.Equal("", sms.txtMobNos.Text)
        sms.btnCancel.PerformClick()
        Assert.False(sms.GroupBox1.Visible)
        ' Cancel closes the box and re-enables Send.
        Assert.True(sms.btnSend.Enabled)
    End Sub

    Private Shared Sub AddTemplates()
        SaveQuery("INSERT INTO CategoryMaster (CategoryName) VALUES ('Wishes')")
        SaveQuery("INSERT INTO CategoryMaster (CategoryName) VALUES ('Offers')")
        For Each t In {"Sale|Half price", "Stock|Last pieces"}
            ' Both templates go under Offers; Wishes has none.
            SaveQuery("INSERT INTO TemplateMast (TemplateName, TemplateMessage, CategoryID) VALUES ('" & t.Split("|"c)(0) & "', '" & t.Split("|"c)(1) & "', " & TemplateTests.CategoryID("Offers") & ")")
        Next
    End Sub

    <Fact>
    Sub ChosenTemplateIsTheMessage()
        ClearTables()
        AddTemplates()
        Dim sms = OpenSendSms()
        sms.chkTemplate.Checked = True
        ' Ticking the template option enables the template group.
        Assert.True(sms.GroupBox2.Enabled)
        sms.cmbCategory.SelectedIndex = 0
        ' Offers is at index 0 although it was added second.
        Assert.Equal("Offers", sms.cmbCategory.Text)
        Assert.Equal({"Sale", "Stock"}, sms.cmbTemplate.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("TemplateName"))))
        sms.cmbTemplate.SelectedIndex = 1
        ' Picking a template puts its text in the message box.
        Assert.Equal("Last pieces", sms.txtMessage.Text)
        sms.txtMobNos.Text = "9800000001"
        Send(sms)
        Assert.Equal({Row("9800000001", "Last pieces")}, Outbox())
    End Sub

    <Fact>
    Sub SaveAsTemplateStoresTheMessageAndComesBack()
        ClearTables()
        AddTemplates()
        Dim sms = OpenSendSms()
        sms.txtMobNos.Text = "9800000001"
        sms.chkTemplate.Checked = True
        sms.txtMessage.Text = "See you"
        ' With a message typed, Save opens frmTemplate to store it as a new template.
        sms.btnSave.PerformClick()
        Dim tpl = MyProject.Forms.frmTemplate
        ' The new-template panel opens with the message already filled in.
        Assert.True(tpl.Panel1.Visible)
        Assert.Equal("See you", tpl.txtMessage.Text)
        ' No category was chosen on the send screen.
        tpl.txtTemplateName.Text = "Meet"
        Assert.Equal({"Please Select Category Name"}, Answer(Sub() tpl.btnSave.PerformClick()))
        ' Index 1 is Wishes, as the stored CategoryID below shows.
        tpl.cmbCategory.SelectedIndex = 1
        Assert.Equal({"Template Save Successfully"}, Answer(Sub() tpl.btnSave.PerformClick()))
        ' A successful save closes the template screen.
        Assert.True(tpl.IsDisposed)
        Assert.Equal({"Meet|See you|" & TemplateTests.CategoryID("Wishes")}, TemplateTests.Rows("select TemplateName, TemplateMessage, CategoryID from TemplateMast where TemplateName='Meet'"))
        ' The saved category and template name are handed back to the send screen.
        Assert.Equal("1", sms.GetCategory)
        Assert.Equal("Meet", sms.GetTemplete)
        ' Windows activates the send screen when the template screen goes.
        RaiseActivated(sms)
        Assert.Equal("9800000001", sms.txtMobNos.Text)
        ' The typed numbers are kept, and the shared strMobNo is left empty.
        Assert.Equal("", MdlSettings.strMobNo)
        Assert.Equal("Wishes", sms.cmbCategory.Text)
        Assert.Equal("Meet", sms.cmbTemplate.Text)
        ' The new template is selected back on the send screen, with its text as the message.
        Assert.Equal("See you", sms.txtMessage.Text)
        Send(sms)
        Assert.Equal({Row("9800000001", "See you")}, Outbox())
    End Sub

    <Fact>
    Sub HandOverEndsWhenTheScreensGo()
        ClearTables()
        AddTemplates()
        Dim sms = OpenSendSms()
        sms.txtMobNos.Text = "9800000001"
        sms.txtMessage.Text = "See you"
        sms.btnSave.PerformClick()
        Dim main = MyProject.Forms.frmMain
        main.mnuHome.PerformClick()
        main.mnuTemplate.PerformClick()
        Dim tpl = MyProject.Forms.frmTemplate
        Assert.True(tpl.grpOpen.Visible)
        Assert.False(tpl.Panel1.Visible)
        Assert.Equal("", tpl.txtMessage.Text)
        main.mnuSendSMS.PerformClick()
        Assert.Equal("", MyProject.Forms.frmSendSMS.txtMobNos.Text)
    End Sub

    <Fact>
    Sub FlashMessageIsHeldTo70Characters()
        ClearTables()
        Dim sms = OpenSendSms()
        sms.txtMobNos.Text = "9800000001"
        sms.txtMessage.Text = New String("a"c, 71)
        ' A 71-character text cannot be flashed, so the box is unticked again.
        Assert.Equal({"Length of Flash Message should not be greater than 70 Character"}, Answer(Sub() sms.chkFlashMsg.Checked = True))
        Assert.False(sms.chkFlashMsg.Checked)
        ' With the two-character CRLF this text is 71 characters long, yet flash is accepted.
        sms.txtMessage.Text = New String("a"c, 68) & vbCrLf & "b"
        sms.chkFlashMsg.Checked = True
        ' MaxLength is then 71, not 70.
        Assert.Equal(71, sms.txtMessage.MaxLength)
        Assert.Empty(Send(sms))
        Assert.Equal({Row("9800000001", New String("a"c, 68) & vbCrLf & "b", flash:=True)}, Outbox())
    End Sub

    <Fact>
    Sub SignatureIsAddedOnANewLine()
        ClearTables()
        SaveQuery("INSERT INTO Signature (Signature) VALUES ('Regards, Ravi')")
        Dim sms = OpenSendSms()
        sms.txtMobNos.Text = "9800000001"
        ' Trailing spaces are trimmed before the signature is added.
        sms.txtMessage.Text = "See you  "
        sms.chkSignature.Checked = True
        Send(sms)
        Assert.Equal({Row("9800000001", "See you" & vbCrLf & "Regards, Ravi", signature:=True)}, Outbox())

        ' Declining the second segment leaves the message as typed, so the signature goes once.
        ClearTables()
        SaveQuery("INSERT INTO Signature (Signature) VALUES ('Regards, Ravi')")
        sms = OpenSendSms()
        sms.txtMobNos.Text = "9800000001"
        sms.txtMessage.Text = New String("a"c, 200)
        sms.chkSignature.Checked = True
        ' Two hundred characters plus the signature need a second segment, so No sends nothing.
        Send(sms, DialogResult.No)
        Assert.Equal(New String("a"c, 200), sms.txtMessage.Text)
        Send(sms, DialogResult.Yes)
        ' Yes splits at 160: the first row gets 160 characters, and the second gets the other 40
        ' with the signature, both flagged.
        Assert.Equal({Row("9800000001", New String("a"c, 160), signature:=True), Row("9800000001", New String("a"c, 40) & vbCrLf & "Regards, Ravi", signature:=True)}, Outbox())
    End Sub

    <Fact>
    Sub LongMessageGoesInTwoRowsWhenAgreed()
        ClearTables()
        ' Counting CRLF as one character, this text is 150 + 1 + 49 = 200 characters.
        Dim text = New String("a"c, 150) & vbCrLf & New String("b"c, 49)
        Dim sms = OpenSendSms()
        sms.txtMobNos.Text = "9800000001"
        sms.txtMessage.Text = text
        Assert.Equal({"Do you want to Send SMS in 2 Segment?"}, Send(sms, DialogResult.No))
        Assert.Empty(Outbox())
        ' No queues nothing and keeps the screen open.
        Assert.False(sms.IsDisposed)
        Assert.Equal({"Do you want to Send SMS in 2 Segment?"}, Send(sms, DialogResult.Yes))
        ' The first segment is 150 + 1 + 9 = 160 characters, and the 40 remaining b's fill the
        ' second row.
        Assert.Equal({Row("9800000001", New String("a"c, 150) & vbCrLf & New String("b"c, 9)), Row("9800000001", New String("b"c, 40))}, Outbox())
    End Sub

    <Fact>
    Sub SendRefusesMissingNumbersMessagesTemplatesAndLongNumbers()
        ClearTables()
        Dim sms = OpenSendSms()
        ' Save is refused while no category exists.
        Assert.Equal({"Please Create Category first"}, Answer(Sub() sms.btnSave.PerformClick()))
        AddTemplates()
        ' The screen is reopened after categories are added.
        MyProject.Forms.frmMain.mnuHome.PerformClick()
        sms = OpenSendSms()
        sms.txtMessage.Text = "Hi"
        Assert.Equal({"Please Enter Mobile Number"}, Send(sms))
        sms.txtMobNos.Text = "9800000001"
        sms.txtMessage.Text = " "
        ' A message of spaces alone counts as missing.
        Assert.Equal({"Please write Message to Send"}, Send(sms))
        sms.chkTemplate.Checked = True
        Assert.Equal({"Please select Category"}, Send(sms))
        sms.cmbCategory.SelectedIndex = 0
        ' Once the template option is on, both a category and a template must be chosen.
        Assert.Equal({"Please select Template"}, Send(sms))
        sms.txtMobNos.Text = "9800000001,12345678901234567"
        sms.txtMessage.Text = "Hi"
        Assert.Equal({"Please Correct the Select Number and then try again"}, Send(sms))
        ' A 17-digit number is refused and selected in the box, and the valid number before it is
        ' not queued either.
        Assert.Equal("12345678901234567", sms.txtMobNos.SelectedText)
        Assert.Empty(Outbox())
    End Sub

End Class
