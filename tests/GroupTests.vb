''' <summary>
''' Drives the group screen, opened from the Address Book's Group button or by double-clicking a
''' group there, through creating and editing groups and changing their members. Pick and
''' ClickMember stand in for mouse selection in the two grids, and the Add, AddAll and Remove
''' buttons move contacts into or out of the selected list. Save writes the group, and Members reads
''' its live links back from the tables, so each test checks both the screen and the stored rows.
''' </summary>
Public Class GroupTests
    Inherits AddressBookTest

    ''' <summary>
    ''' The Address Book is opened first because the group screen is reached through its Group
    ''' button.
    ''' </summary>
    Private Shared Function OpenGroups() As frmGroup
        OpenAddressBook().btnGroup.PerformClick()
        Return MyProject.Forms.frmGroup
    End Function

    ''' <summary>Highlights the address book rows of these names, as Ctrl+clicks do.</summary>
    Private Shared Sub Pick(ByVal screen As frmGroup, ByVal ParamArray names() As String)
        ' Clearing first makes the named rows the only ones selected, whatever was selected
        ' before.
        screen.dtgAddBook.ClearSelection()
        For Each row As DataGridViewRow In screen.dtgAddBook.Rows
            ' Each row is selected if its Name cell is one of the given names and cleared
            ' otherwise.
            row.Selected = names.Contains(row.Cells("Name").Value)
        Next
    End Sub

    Private Shared Function Members(ByVal group As String) As String()
        ' Only live links count, and names come sorted, so the order on screen does not matter.
        Return Rows("SELECT A.Name FROM GroupMaster M JOIN GroupDetail D ON D.GroupID = M.GroupID JOIN AddressBook A ON A.AddressID = D.AddressID WHERE M.GroupName = '" & group & "' AND NOT D.IsDeleted ORDER BY A.Name")
    End Function

    <Fact>
    Sub NewGroupIsSavedWithTheChosenContacts()
        ClearTables()
        AddContact("Ann", "111")
        AddContact("Bob", "222")
        AddContact("Cat", "333")
        Dim screen = OpenGroups()
        Assert.True(screen.Visible)
        Assert.Equal("No Groups Available", screen.lblNoData.Text)
        screen.btnNew.PerformClick()
        Assert.True(screen.Panel1.Visible)
        Pick(screen, "Ann", "Cat")
        ' Pressing Add a second time with the same selection still lists Ann and Cat once each.
        screen.btnAdd.PerformClick()
        screen.btnAdd.PerformClick()
        Assert.Equal({"Ann", "Cat"}, Column(screen.dtgSelectedAdd, "dtgName"))
        screen.txtGroupName.Text = "Team"
        ' After the save the open-groups panel lists the new group and the selected list is
        ' emptied for the next one.
        Assert.Equal({"Group Create Successfully"}, Answer(Sub() screen.btnSave.PerformClick()))
        Assert.Equal({"Ann", "Cat"}, Members("Team"))
        Assert.True(screen.grpOpen.Visible)
        Assert.Equal({"Team"}, Column(screen.dtgOpen, "GroupName"))
        Assert.Equal(0, screen.dtgSelectedAdd.RowCount)
    End Sub

    <Fact>
    Sub OpenedGroupIsEditedAndSaved()
        ClearTables()
        Dim ann = AddContact("Ann", "111")
        Dim bob = AddContact("Bob", "222")
        AddContact("Cat", "333")
        AddGroup("Other", bob)
        AddGroup("Team", ann, bob)
        Dim screen = OpenGroups()
        ' The open list keeps insertion order: Other, then Team, so row 1 is Team.
        screen.dtgOpen.CurrentCell = screen.dtgOpen.Rows(1).Cells("GroupName")
        screen.btnGroupOpen.PerformClick()
        Assert.Equal("Edit Group", screen.Label5.Text)
        Assert.Equal("Team", screen.txtGroupName.Text)
        Assert.Equal({"Ann", "Bob"}, Column(screen.dtgSelectedAdd, "dtgName"))
        screen.dtgSelectedAdd.ClearSelection()
        screen.dtgSelectedAdd.Rows(1).Selected = True
        ' Row 1 of the selected list is Bob, so Bob is the one removed.
        screen.btnRemove.PerformClick()
        Pick(screen, "Cat")
        screen.btnAdd.PerformClick()
        Assert.Equal({"Ann", "Cat"}, Column(screen.dtgSelectedAdd, "dtgName"))
        screen.txtGroupName.Text = "Crew"
        Assert.Equal({"Group Update Successfully"}, Answer(Sub() screen.btnSave.PerformClick()))
        Assert.Equal({"Ann", "Cat"}, Members("Crew"))
        ' Removing Bob from Team leaves his link in Other untouched.
        Assert.Equal({"Bob"}, Members("Other"))
        ' The renamed group keeps its place after Other; the list is not sorted by name.
        Assert.Equal({"Other", "Crew"}, Column(screen.dtgOpen, "GroupName"))
    End Sub

    ''' <summary>A click on a member: the row becomes current and the only one selected.</summary>
    Private Shared Sub ClickMember(ByVal screen As frmGroup, ByVal row As Integer)
        ' Clearing first keeps any earlier selection from making Remove take more than one row.
        screen.dtgSelectedAdd.ClearSelection()
        screen.dtgSelectedAdd.CurrentCell = screen.dtgSelectedAdd.Rows(row).Cells("dtgName")
        ' The row is also marked selected, so current row and selection agree as after a real
        ' click.
        screen.dtgSelectedAdd.Rows(row).Selected = True
    End Sub

    <Fact>
    Sub RemoveTakesOnlyTheClickedMember()
        ClearTables()
        For Each name In {"Frank", "Grace", "Hank", "Ivy"}
            ' All four contacts share the number "1"; the group screen does not check numbers.
            AddContact(name, "1")
        Next
        Dim screen = OpenGroups()
        screen.btnNew.PerformClick()
        screen.btnAddAll.PerformClick()
        ' Row 3 is Ivy, the last of the four added by AddAll.
        ClickMember(screen, 3)
        screen.btnRemove.PerformClick()
        Assert.Equal({"Frank", "Grace", "Hank"}, Column(screen.dtgSelectedAdd, "dtgName"))
        ' Row 1 is now Grace; Ivy is added back afterwards and goes to the end of the list.
        ClickMember(screen, 1)
        screen.btnRemove.PerformClick()
        Pick(screen, "Ivy")
        screen.btnAdd.PerformClick()
        Assert.Equal({"Frank", "Hank", "Ivy"}, Column(screen.dtgSelectedAdd, "dtgName"))
        screen.txtGroupName.Text = "Team"
        Answer(Sub() screen.btnSave.PerformClick())
        Assert.Equal({"Frank", "Hank", "Ivy"}, Members("Team"))
    End Sub

    <Fact>
    Sub DoubleClickOnAGroupInTheAddressBookEditsItAndComesBack()
        ClearTables()
        Dim ann = AddContact("Ann", "111")
        AddContact("Bob", "222")
        AddGroup("Team", ann)
        AddGroup("Zeta", ann)
        Dim book = OpenAddressBook()
        book.rbtnGroup.PerformClick()
        ' In the group view, row 0 is Team and column 2 is a cell in that row.
        DoubleClick(book.dtgInbox, 0, 2)
        Dim screen = MyProject.Forms.frmGroup
        Assert.True(screen.Visible)
        Assert.False(book.Visible)
        Assert.Equal("Edit Group", screen.Label5.Text)
        Assert.Equal({"Ann"}, Column(screen.dtgSelectedAdd, "dtgName"))
        ' AddAll adds only Bob, since Ann is already a member; Members shows no duplicate Ann.
        screen.btnAddAll.PerformClick()
        Assert.Equal({"Group Update Successfully"}, Answer(Sub() screen.btnSave.PerformClick()))
        ' Saving an edit started from the Address Book closes the screen and returns to the book
        ' in its group view.
        Assert.True(screen.IsDisposed)
        Assert.True(book.Visible)
        Assert.True(book.rbtnGroup.Checked)
        Assert.Equal({"2", "1"}, Column(book.dtgInbox, "AddressCount"))
        ' Team now has 2 members and Zeta 1, and Team's row is selected again.
        Assert.Equal({"Team"}, book.dtgInbox.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("GroupName").Value))
        Assert.Equal({"Ann", "Bob"}, Members("Team"))
    End Sub

    <Fact>
    Sub SaveRefusesABlankOrTakenNameAndAGroupWithoutMembers()
        ClearTables()
        Dim ann = AddContact("Ann", "111")
        AddGroup("Team", ann)
        AddGroup("Crew", ann)
        Dim screen = OpenGroups()
        screen.btnNew.PerformClick()
        Assert.Equal({"Please Specify Group Name"}, Answer(Sub() screen.btnSave.PerformClick()))
        screen.txtGroupName.Text = "Solo"
        ' Without a selected contact, the name is accepted but the empty member list is refused.
        Assert.Equal({"Please select more than one Address"}, Answer(Sub() screen.btnSave.PerformClick()))
        screen.btnAddAll.PerformClick()
        screen.txtGroupName.Text = "Team"
        ' Team is taken by another group, so the new group is refused.
        Assert.Equal({"Duplicate Group Name Not Allowed"}, Answer(Sub() screen.btnSave.PerformClick()))
        screen.btnCancel.PerformClick()

        ' Editing: another group's name is taken, its own is not.
        screen.dtgOpen.CurrentCell = screen.dtgOpen.Rows(0).Cells("GroupName")
        ' Row 0 of the open list is Team.
        screen.btnGroupOpen.PerformClick()
        screen.txtGroupName.Text = "Crew"
        ' Crew belongs to another group, so the rename is refused.
        Assert.Equal({"Duplicate Group Name Not Allowed"}, Answer(Sub() screen.btnSave.PerformClick()))
        screen.txtGroupName.Text = "Team"
        ' Keeping the group's own name is not counted as a duplicate.
        Assert.Equal({"Group Update Successfully"}, Answer(Sub() screen.btnSave.PerformClick()))
        ' Still only the two groups, both live: the refused saves added no row.
        Assert.Equal({"Team,False", "Crew,False"}, Rows("SELECT GroupName, IsDeleted FROM GroupMaster"))
    End Sub

End Class
