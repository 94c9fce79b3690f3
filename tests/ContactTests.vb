''' <summary>
''' Exercises the contact form reached from the Address Book, in add mode through the New button and
''' in edit mode through a double-click on a row. Each test seeds the tables, fills the form's boxes
''' and mostly saves with Press, so leaving a box runs its validation as a user's click would. The
''' messages, the grid and the AddressBook rows then show what was kept, including the checks on the
''' name, the number's form and duplicate numbers.
''' </summary>
Public Class ContactTests
    Inherits AddressBookTest

    ''' <summary>The Address Book's New button; the form it opens.</summary>
    Private Shared Function OpenNew(ByVal book As frmAddressBook) As frmNewAddress
        ' Under Mono the MDI activation validates the empty name box, which may show its warning.
        Answer(Sub() book.btnAdd.PerformClick())
        ' The form is taken from the project's default form instances, so the instance the button
        ' showed is the one the test fills.
        Return MyProject.Forms.frmNewAddress
    End Function

    <Fact>
    Sub NewContactIsSavedAndListedInTheAddressBook()
        ClearTables()
        AddContact("Bob", "111")
        Dim book = OpenAddressBook()
        Dim contact = OpenNew(book)
        Assert.True(contact.Visible)
        Assert.False(book.Visible)
        ' Label2's title is how the tests tell add mode ("Add New Contact") from edit mode ("Edit
        ' Contact").
        Assert.Equal("Add New Contact", contact.Label2.Text)
        ' The leading and trailing spaces and the apostrophe test that the saved name is trimmed
        ' and that a quote survives the save, as the row checked below shows.
        contact.txtname.Text = " Dan O'Neil "
        contact.txtAddress.Text = "Main Rd"
        contact.txtCity.Text = "Pune"
        contact.txtMobileNo.Text = "+919876"
        ' A save with no message closes the form and brings the Address Book back, reloaded and
        ' sorted by name.
        Assert.Empty(Press(contact.btnSave))
        Assert.True(contact.IsDisposed)
        Assert.True(book.Visible)
        Assert.Equal({"Bob", "Dan O'Neil"}, Column(book.dtgInbox, "Name"))
        Assert.Equal({"Dan O'Neil,Main Rd,Pune,+919876"}, Rows("SELECT Name, Address, City, MobileNo FROM AddressBook WHERE Name <> 'Bob'"))
    End Sub

    <Fact>
    Sub DoubleClickOnAContactEditsIt()
        ClearTables()
        AddContact("Ann", "111", "Pune", "Hill St")
        AddContact("Bob", "222")
        Dim book = OpenAddressBook()
        ' Row 0 is Ann, because the grid is sorted by name, and column 2 is a cell inside that
        ' row.
        DoubleClick(book.dtgInbox, 0, 2)
        Dim contact = MyProject.Forms.frmNewAddress
        Assert.True(contact.Visible)
        Assert.Equal("Edit Contact", contact.Label2.Text)
        Assert.Equal({"Ann", "Hill St", "Pune", "111"}, {contact.txtname.Text, contact.txtAddress.Text, contact.txtCity.Text, contact.txtMobileNo.Text})
        ' Its own number is no duplicate.
        contact.txtname.Text = "Anna"
        Assert.Empty(Press(contact.btnSave))
        Assert.True(book.Visible)
        Assert.Equal({"Anna", "Bob"}, Column(book.dtgInbox, "Name"))

        ' The second edit changes only the number; the MobileNo column follows the name order
        ' Anna, Bob.
        DoubleClick(book.dtgInbox, 0, 2)
        contact = MyProject.Forms.frmNewAddress
        contact.txtMobileNo.Text = "333"
        Assert.Empty(Press(contact.btnSave))
        Assert.Equal({"333", "222"}, Column(book.dtgInbox, "MobileNo"))
        ' Bob was added without an address or city, and those fields were stored as empty strings,
        ' so they read back as empty fields between the commas.
        Assert.Equal({"Anna,Hill St,Pune,333", "Bob,,,222"}, Rows("SELECT Name, Address, City, MobileNo FROM AddressBook"))
    End Sub

    <Fact>
    Sub SaveRefusesAnEmptyNameOrNumberABadNumberAndADuplicateNumber()
        ClearTables()
        AddContact("Bob", "111")
        SaveQuery("INSERT INTO AddressBook (Name, MobileNo, IsDeleted) VALUES ('Gone', '222', 1)")
        Dim contact = OpenNew(OpenAddressBook())
        contact.txtMobileNo.Text = "333"
        ' The click is raised without moving the focus, and the empty name is reported even though
        ' a number is filled.
        Assert.Equal({"Please Enter Contact Name"}, Answer(Sub() contact.btnSave.PerformClick()))
        contact.txtname.Text = "Dan"
        contact.txtMobileNo.Text = ""
        ' The number is checked only once the name is present.
        Assert.Equal({"Please Enter Mobile Number"}, Press(contact.btnSave))

        ' Leaving the number box checks it.
        contact.txtMobileNo.Focus()
        contact.txtMobileNo.Text = "98+76"
        ' A plus sign inside the number is refused when the focus leaves the box, while the
        ' leading plus in the next case is accepted.
        Assert.Equal({"Please correct Mobile Number"}, Answer(Sub() contact.txtCity.Focus()))
        contact.txtMobileNo.Text = "+9876"
        contact.txtMobileNo.Focus()
        Assert.Empty(Answer(Sub() contact.txtCity.Focus()))

        contact.txtMobileNo.Text = "111"
        ' Bob is a live contact holding 111, so the save is refused and the form stays open for a
        ' correction.
        Assert.Equal({"Duplicate Mobile Number should not allowed"}, Press(contact.btnSave))
        Assert.True(contact.Visible)
        ' A deleted contact's number is free.
        contact.txtMobileNo.Text = "222"
        Assert.Empty(Press(contact.btnSave))
        ' The rows come back in insertion order: the deleted "Gone" keeps 222 while Dan is stored
        ' with the same number.
        Assert.Equal({"Bob,111", "Gone,222", "Dan,222"}, Rows("SELECT Name, MobileNo FROM AddressBook"))
    End Sub

End Class
