''' <summary>
''' Tests the search screen opened from the address book: prefix matching on each field, refusal of
''' blank or wildcard text, sending ticked results to the send screen, and editing a result.
''' OpenSearch seeds three live contacts and one deleted contact, then clears strPreForm so that
''' Search starts as it does at program start. Search picks a field, types the text, presses Search
''' and returns the texts that Answer gives back, which the tests expect to be empty when a search
''' succeeds.
''' </summary>
Public Class SearchTests
    Inherits AddressBookTest

    Private Shared Function OpenSearch() As frmSearch
        ClearTables()
        AddContact("Bob", "9811", "Pune", "Main Rd")
        AddContact("Alice", "9822", "Mumbai", "Hill St")
        AddContact("Carl", "9833", "Pune", "Main Sq")
        ' The deleted row matches Name "b", Address "Main" and City "Pune", so each search below
        ' also checks that it is excluded.
        SaveQuery("INSERT INTO AddressBook (Name, Address, City, MobileNo, IsDeleted) VALUES ('Bill', 'Main St', 'Pune', '9844', 1)")
        ' As at the program's start: no screen has asked Search to search again.
        strPreForm = Nothing
        OpenAddressBook().btnSearch.PerformClick()
        Return MyProject.Forms.frmSearch
    End Function

    Private Shared Function Search(ByVal screen As frmSearch, ByVal field As String, ByVal text As String) As List(Of String)
        screen.cmbField.SelectedItem = field
        screen.txtSearch.Text = text
        Return Answer(Sub() screen.btnSearch.PerformClick())
    End Function

    <Fact>
    Sub SearchFindsContactsByTheStartOfEachField()
        Dim screen = OpenSearch()
        Assert.True(screen.Visible)
        Assert.False(MyProject.Forms.frmAddressBook.Visible)
        Assert.Equal("Name", screen.cmbField.Text)
        ' Only one live name starts with "b", and the search raises no message.
        Assert.Empty(Search(screen, "Name", "b"))
        Assert.Equal({"Bob"}, Column(screen.dtgSearch, "Name"))
        ' "Main" matches the start of two live addresses; "Hill St" does not.
        Search(screen, "Address", "Main")
        Assert.Equal({"Bob", "Carl"}, Column(screen.dtgSearch, "Name"))
        Search(screen, "City", "Mum")
        Assert.Equal({"Alice"}, Column(screen.dtgSearch, "Name"))
        ' Searching by number matches the start of the number too.
        Search(screen, "MobileNo", "983")
        Assert.Equal({"Carl"}, Column(screen.dtgSearch, "Name"))
        Assert.Equal({"9833"}, Column(screen.dtgSearch, "MobileNo"))
        Search(screen, "Name", "x")
        ' A search with no match empties the grid and shows the no-data label.
        Assert.Equal(0, screen.dtgSearch.RowCount)
        Assert.True(screen.lblNoData.Visible)
    End Sub

    <Fact>
    Sub SearchRefusesBlankTextAndWildcards()
        Dim screen = OpenSearch()
        ' Text of spaces alone counts as blank.
        Assert.Equal({"Can not Search Blank Criteria"}, Search(screen, "Name", "  "))
        ' Underscore and percent, plus either square bracket, are each refused as invalid text,
        ' whatever their position.
        For Each criteria In {"B_", "B%", "[B", "B]"}
            Assert.Equal({"Enter valid Search Criteria"}, Search(screen, "Name", criteria))
        Next
        ' Refused searches leave the grid empty.
        Assert.Equal(0, screen.dtgSearch.RowCount)
    End Sub

    <Fact>
    Sub TickedResultsAreSentToSendSms()
        Dim screen = OpenSearch()
        Search(screen, "City", "Pune")
        ' Ok with nothing ticked is refused.
        Assert.Equal({"Please Select any one for Send SMS"}, Answer(Sub() screen.btnOk.PerformClick()))
        ' Cells(1) is the tick column; the Pune results are listed in the order asserted in the
        ' first test.
        screen.dtgSearch.Rows(0).Cells(1).Value = True
        screen.dtgSearch.Rows(1).Cells(1).Value = True
        Assert.Empty(Answer(Sub() screen.btnOk.PerformClick()))
        ' A successful Ok closes the search screen.
        Assert.True(screen.IsDisposed)
        Dim send = MyProject.Forms.frmSendSMS
        Assert.True(send.Visible)
        ' The ticked numbers are joined with commas in row order.
        Assert.Equal("9811,9833", send.txtMobNos.Text)
    End Sub

    <Fact>
    Sub DoubleClickEditsAContactAndComesBackToTheSearchDoneAgain()
        Dim screen = OpenSearch()
        Search(screen, "City", "Pune")
        ' Row 1 of the Pune results is the contact being edited.
        DoubleClick(screen.dtgSearch, 1, 2)
        Dim contact = MyProject.Forms.frmNewAddress
        Assert.True(contact.Visible)
        ' The search screen hides while the contact is edited.
        Assert.False(screen.Visible)
        Assert.Equal("Edit Contact", contact.Label2.Text)
        Assert.Equal("Carl", contact.txtname.Text)
        contact.txtCity.Text = "Goa"
        ' Saving returns to the search screen.
        Assert.Empty(Press(contact.btnSave))
        Assert.True(screen.Visible)
        ' The search is run again on return, so the contact moved to another city drops out of the
        ' Pune results.
        Assert.Equal({"Bob"}, Column(screen.dtgSearch, "Name"))
        Assert.Equal({"Carl,Goa"}, Rows("SELECT Name, City FROM AddressBook WHERE Name = 'Carl'"))
        ' Searched once again, not at each later activation: the tick stays.
        screen.dtgSearch.Rows(0).Cells(1).Value = True
        Assert.Empty(Answer(Sub() RaiseActivated(screen)))
        Assert.Equal(True, screen.dtgSearch.Rows(0).Cells(1).Value)
    End Sub

End Class
