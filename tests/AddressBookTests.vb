''' <summary>
''' Rows for the address book screens and the mouse actions on them that a button can't give.
''' </summary>
Public MustInherit Class AddressBookTest
    Inherits ProgramTest

    ''' <summary>
    ''' The values are pasted into the SQL as they are; an omitted city or address is stored as an
    ''' empty string, not NULL.
    ''' </summary>
    Protected Shared Function AddContact(ByVal name As String, ByVal mobile As String, Optional ByVal city As String = "", Optional ByVal address As String = "") As Long
        SaveQuery("INSERT INTO AddressBook (Name, Address, City, MobileNo) VALUES ('" & name & "', '" & address & "', '" & city & "', '" & mobile & "')")
        ' The new id is read back as the largest AddressID, which is the row just inserted as long
        ' as ids grow with each insert.
        Return Query("SELECT max(AddressID) FROM AddressBook").Rows(0)(0)
    End Function

    ''' <summary>
    ''' With no members the group has no GroupDetail rows, which the screens show as an AddressCount
    ''' of 0.
    ''' </summary>
    Protected Shared Function AddGroup(ByVal name As String, ByVal ParamArray members() As Long) As Long
        SaveQuery("INSERT INTO GroupMaster (GroupName) VALUES ('" & name & "')")
        Dim id As Long = Query("SELECT max(GroupID) FROM GroupMaster").Rows(0)(0)
        ' Each member is an AddressID, as returned by AddContact, and gets one detail row linking
        ' it to the new group.
        For Each member In members
            SaveQuery("INSERT INTO GroupDetail (GroupID, AddressID) VALUES (" & id & ", " & member & ")")
        Next
        Return id
    End Function

    ''' <summary>The rows of an SQLite query, each as its values joined by commas.</summary>
    Protected Shared Function Rows(ByVal sql As String) As String()
        ' ItemArray keeps each column's value, so SQLite flags come out as True or False, as in
        ' "Bob,True,True".
        Return Query(sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)).ToArray()
    End Function

    ''' <summary>The values of one column of a grid, top to bottom.</summary>
    Protected Shared Function Column(ByVal grid As DataGridView, ByVal name As String) As String()
        ' Convert.ToString turns a null or DBNull cell into an empty string and numbers into their
        ' text, e.g. "0" and "2".
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells(name).Value)).ToArray()
    End Function

    ''' <summary>
    ''' The form is taken from the default form instances, which is where the menu click showed it.
    ''' </summary>
    Protected Shared Function OpenAddressBook() As frmAddressBook
        OpenMain().mnuAddressBook.PerformClick()
        Return MyProject.Forms.frmAddressBook
    End Function

    ''' <summary>A mouse double-click on a cell: release, CellDoubleClick, DoubleClick.</summary>
    Protected Shared Sub DoubleClick(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As Integer)
        ' Setting the current cell first makes handlers that read the grid's current row see the
        ' one double-clicked.
        grid.CurrentCell = grid.Rows(row).Cells(col)
        ' The mouse point is placed two pixels inside the cell's top-left corner, so a hit test on
        ' it lands in that cell.
        Dim cell = grid.GetCellDisplayRectangle(col, row, False)
        Raise(grid, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0))
        Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(col, row))
        Raise(grid, "OnDoubleClick", EventArgs.Empty)
    End Sub

    Protected Shared Sub ClickLink(ByVal link As LinkLabel)
        ' Links(0) is the label's first link area; the click is raised on it as the user's click
        ' would be.
        Raise(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        ' GetMethod looks for a protected or private instance method whose one parameter is
        ' exactly e's runtime type, e.g. OnDoubleClick(EventArgs). Invoking it runs the control's
        ' own handling and then its subscribers, without any real input on screen.
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    ''' <summary>A click on a button: it takes the focus (validating the box left), then clicks.</summary>
    Protected Shared Function Press(ByVal button As Button, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        ' Unless a reply is given, each message box during the focus change and the click is
        ' answered with OK.
        Return Answer(Sub()
                          button.Focus()
                          button.PerformClick()
                      End Sub, reply)
    End Function

End Class

Public Class AddressBookTests
    Inherits AddressBookTest

    <Fact>
    Sub ListShowsContactsOrGroupsByTheRadioButtons()
        ClearTables()
        Dim bob = AddContact("Bob", "111")
        Dim ann = AddContact("Ann", "222")
        ' A contact marked deleted must not be listed.
        SaveQuery("INSERT INTO AddressBook (Name, MobileNo, IsDeleted) VALUES ('Gone', '333', 1)")
        Dim friends = AddGroup("Friends", bob, ann)
        ' A deleted link to address 99 must not count toward Friends' members.
        SaveQuery("INSERT INTO GroupDetail (GroupID, AddressID, IsDeleted) VALUES (" & friends & ", 99, 1)")
        AddGroup("Empty")
        ' A deleted group must not be listed.
        SaveQuery("INSERT INTO GroupMaster (GroupName, IsDeleted) VALUES ('Old', 1)")
        Dim book = OpenAddressBook()
        ' Bob was added first but Ann is listed first, so the list is sorted by name; the numbers
        ' follow their rows.
        Assert.Equal({"Ann", "Bob"}, Column(book.dtgInbox, "Name"))
        Assert.Equal({"222", "111"}, Column(book.dtgInbox, "MobileNo"))

        book.rbtnGroup.PerformClick()
        Assert.Equal({"Empty", "Friends"}, Column(book.dtgInbox, "GroupName"))
        ' Empty has no links and Friends counts only its two live links, not the deleted one.
        Assert.Equal({"0", "2"}, Column(book.dtgInbox, "AddressCount"))
        Assert.Equal(Drawing.Color.Blue, book.dtgInbox.Rows(0).Cells("GroupName").Style.ForeColor)
        ' Adding a contact is offered only in the individual view; it is switched back on below.
        Assert.False(book.btnAdd.Enabled)

        book.rbtnIndividual.PerformClick()
        Assert.Equal({"Ann", "Bob"}, Column(book.dtgInbox, "Name"))
        Assert.True(book.btnAdd.Enabled)
    End Sub

    <Fact>
    Sub LetterLinksFilterContactsAndGroupsByFirstLetter()
        ClearTables()
        Dim bob = AddContact("Bob", "111")
        AddContact("Bea", "222")
        AddContact("Ann", "333")
        AddGroup("Bees", bob)
        AddGroup("Ants", bob)
        Dim book = OpenAddressBook()
        ' lnk2 keeps the names starting with B; lnk26 matches none of these names and lnk0 shows
        ' them all again.
        ClickLink(book.lnk2)
        Assert.Equal({"Bea", "Bob"}, Column(book.dtgInbox, "Name"))
        ClickLink(book.lnk26)
        Assert.Equal(0, book.dtgInbox.RowCount)
        Assert.True(book.lblNoData.Visible)
        Assert.Equal("No Contacts Available", book.lblNoData.Text)
        ClickLink(book.lnk0)
        Assert.Equal({"Ann", "Bea", "Bob"}, Column(book.dtgInbox, "Name"))

        ' In the group view the letter filters group names, not members: Bob belongs to both
        ' groups but only Bees starts with B.
        book.rbtnGroup.PerformClick()
        ClickLink(book.lnk2)
        Assert.Equal({"Bees"}, Column(book.dtgInbox, "GroupName"))
        ClickLink(book.lnk26)
        Assert.Equal("No Groups Available", book.lblNoData.Text)
        ClickLink(book.lnk0)
        Assert.Equal({"Ants", "Bees"}, Column(book.dtgInbox, "GroupName"))
    End Sub

    <Fact>
    Sub DeleteAsksThenRemovesTheCurrentTheTickedOrAllContacts()
        ClearTables()
        ' Five contacts, each with a number made of its name and "1", all members of one group.
        Dim ids = {"Ann", "Bob", "Cat", "Dan", "Eve"}.Select(Function(n) AddContact(n, n & "1")).ToArray()
        Dim team = AddGroup("Team", ids)
        Dim book = OpenAddressBook()
        ' Row 1 is Bob, because the list is sorted by name.
        book.dtgInbox.CurrentCell = book.dtgInbox.Rows(1).Cells("Name")
        ' Answering No leaves every row in place.
        Assert.Equal({"Do you want to Delete Current Address?"}, Answer(Sub() book.btnDelete.PerformClick(), DialogResult.No))
        Assert.Equal(5, book.dtgInbox.RowCount)
        Assert.Equal({"Do you want to Delete Current Address?"}, Answer(Sub() book.btnDelete.PerformClick(), DialogResult.Yes))
        Assert.Equal({"Ann", "Cat", "Dan", "Eve"}, Column(book.dtgInbox, "Name"))
        ' A deleted contact leaves its groups too.
        Assert.Equal({"Bob,True,True"}, Rows("SELECT A.Name, A.IsDeleted, D.IsDeleted FROM AddressBook A JOIN GroupDetail D ON D.AddressID = A.AddressID WHERE A.IsDeleted OR D.IsDeleted"))

        ' Cells(1) is the tick column; after Bob's removal rows 0 and 2 are Ann and Dan.
        book.dtgInbox.Rows(0).Cells(1).Value = True
        book.dtgInbox.Rows(2).Cells(1).Value = True
        Assert.Equal({"Do you want to Delete All Selected Addresses?"}, Answer(Sub() book.btnDelete.PerformClick(), DialogResult.Yes))
        Assert.Equal({"Cat", "Eve"}, Column(book.dtgInbox, "Name"))

        ' With every row ticked through chkAll, the question asks about all addresses.
        book.chkAll.Checked = True
        Assert.Equal({"Do you want to Delete All Addresses?"}, Answer(Sub() book.btnDelete.PerformClick(), DialogResult.Yes))
        Assert.Equal(0, book.dtgInbox.RowCount)
        Assert.Equal("No Contacts Available", book.lblNoData.Text)
        ' With the list empty, the button only says so and asks nothing.
        Assert.Equal({"There is no Address to Delete"}, Answer(Sub() book.btnDelete.PerformClick(), DialogResult.Yes))
        ' Every contact and every link is only marked deleted, so they are counted through the
        ' flags rather than by absence.
        Assert.Equal({"0"}, Rows("SELECT count(*) FROM AddressBook A JOIN GroupDetail D ON D.AddressID = A.AddressID WHERE NOT A.IsDeleted OR NOT D.IsDeleted"))
        ' The group itself stays live after all its contacts are deleted.
        Assert.Equal({"Team,False"}, Rows("SELECT GroupName, IsDeleted FROM GroupMaster"))
    End Sub

    <Fact>
    Sub DeleteAsksThenRemovesTheCurrentTheTickedOrAllGroupsWithoutTheirContacts()
        ClearTables()
        Dim ann = AddContact("Ann", "111")
        For Each name In {"A", "B", "C", "D"}
            AddGroup(name, ann)
        Next
        Dim book = OpenAddressBook()
        book.rbtnGroup.PerformClick()
        ' Groups are listed A to D, so row 1 is B.
        book.dtgInbox.CurrentCell = book.dtgInbox.Rows(1).Cells("GroupName")
        Assert.Equal({"Do you want to Delete Current Group?"}, Answer(Sub() book.btnDelete.PerformClick(), DialogResult.Yes))
        Assert.Equal({"A", "C", "D"}, Column(book.dtgInbox, "GroupName"))
        ' After B's removal the rows are A, C, D, so row 2 is D.
        book.dtgInbox.Rows(2).Cells(1).Value = True
        Assert.Equal({"Do you want to Delete All Selected Groups?"}, Answer(Sub() book.btnDelete.PerformClick(), DialogResult.Yes))
        Assert.Equal({"A", "C"}, Column(book.dtgInbox, "GroupName"))
        book.chkAll.Checked = True
        Assert.Equal({"Do you want to Delete All Groups?"}, Answer(Sub() book.btnDelete.PerformClick(), DialogResult.Yes))
        Assert.Equal("No Groups Available", book.lblNoData.Text)
        Assert.Equal({"There is no Group to Delete"}, Answer(Sub() book.btnDelete.PerformClick(), DialogResult.Yes))
        ' Every group and its link to Ann is marked deleted.
        Assert.Equal({"A,True,True", "B,True,True", "C,True,True", "D,True,True"}, Rows("SELECT GroupName, M.IsDeleted, D.IsDeleted FROM GroupMaster M JOIN GroupDetail D ON D.GroupID = M.GroupID ORDER BY GroupName"))
        ' Deleting groups never marks their contacts.
        Assert.Equal({"Ann,False"}, Rows("SELECT Name, IsDeleted FROM AddressBook"))
    End Sub

    <Fact>
    Sub SendToTickedContactsOpensSendSmsWithTheirNumbers()
        ClearTables()
        AddContact("Ann", "111")
        AddContact("Bob", "222")
        AddContact("Cat", "333")
        Dim book = OpenAddressBook()
        ' Without a ticked row nothing is sent and the screen explains why.
        Assert.Equal({"Please Select any one Address to Send SMS"}, Answer(Sub() book.btnSend.PerformClick()))
        book.dtgInbox.Rows(0).Cells(1).Value = True
        book.dtgInbox.Rows(2).Cells(1).Value = True
        Assert.Empty(Answer(Sub() book.btnSend.PerformClick()))
        ' Ticked rows 0 and 2 are Ann and Cat; the send screen replaces the address book and gets
        ' their numbers joined by commas.
        Dim send = MyProject.Forms.frmSendSMS
        Assert.True(send.Visible)
        Assert.False(book.Visible)
        Assert.Equal("111,333", send.txtMobNos.Text)
    End Sub

    <Fact>
    Sub SendToTickedGroupsGivesEachNumberOnceAndRefusesAGroupWithoutMembers()
        ClearTables()
        ' Groups are listed by name as Empty, G1, G2.
        Dim ann = AddContact("Ann", "111")
        Dim bob = AddContact("Bob", "222")
        Dim cat = AddContact("Cat", "333")
        AddGroup("Empty")
        AddGroup("G1", ann, bob)
        AddGroup("G2", bob, cat)
        Dim book = OpenAddressBook()
        book.rbtnGroup.PerformClick()
        Assert.Equal({"Please Select any one to Send SMS"}, Answer(Sub() book.btnSend.PerformClick()))
        book.dtgInbox.Rows(0).Cells(1).Value = True
        book.dtgInbox.Rows(1).Cells(1).Value = True
        ' A ticked group with no members refuses the whole send, and the address book stays shown.
        Assert.Equal({"Empty Group does not have Mobile Numbers"}, Answer(Sub() book.btnSend.PerformClick()))
        Assert.True(book.Visible)
        book.dtgInbox.Rows(0).Cells(1).Value = False
        book.dtgInbox.Rows(2).Cells(1).Value = True
        Assert.Empty(Answer(Sub() book.btnSend.PerformClick()))
        ' G1 gives 111 and 222, G2 gives 222 and 333; the shared 222 appears only once.
        Assert.Equal("111,222,333", MyProject.Forms.frmSendSMS.txtMobNos.Text)
    End Sub

End Class
