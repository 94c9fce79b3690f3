''' <summary>
''' Drives the two import paths, the address book's import screen and the send screen's import
''' panel, over an Excel and a CSV file that must give the same results. Each loop pass opens
''' frmMain, works through the screens reached from its menu and disposes frmMain at the end, so the
''' next file starts on fresh forms. The last case reads a CSV holding only numbers.
''' </summary>
Public Class ImportTests
    Inherits ProgramTest

    ''' <summary>
    ''' Both files must hold the same columns and rows, because every assertion inside the loops is
    ''' shared by both.
    ''' </summary>
    Private Shared ReadOnly Files As String() = {"contacts.xls", "contacts.csv"}

    Private Shared Function DataFile(ByVal name As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name)
    End Function

    <Fact>
    Sub AddressBookImportAddsContactsAndSkipsEmptyBadAndDuplicateNumbers()
        For Each file In Files
            ClearTables()
            SaveQuery("INSERT INTO AddressBook (Name, MobileNo) VALUES ('Old', '9876500002')")
            OpenMain().mnuAddressBook.PerformClick()
            MyProject.Forms.frmAddressBook.btnImport.PerformClick()
            Dim import = MyProject.Forms.frmImport
            ' Chooses the CSV option only for the .csv file before browsing.
            import.rbtnCSV.Checked = file.EndsWith(".csv")
            ChooseFile(import.FileDlg, DataFile(file), Sub() import.btnBrowse.PerformClick())
            Assert.Equal({"Name", "City", "Mobile"}, import.cmbMobileNo.Items.Cast(Of String))
            import.cmbName.SelectedIndex = 0
            ' Only a name column is chosen, so the import is refused for want of a mobile column.
            Assert.Equal({"Please select the field which has Mobile Numbers"}, Answer(Sub() import.btnImport.PerformClick()))
            import.cmbCity.SelectedIndex = 1
            import.cmbMobileNo.SelectedIndex = 2
            ' Of the file's rows, only two are added, and the message reports that count.
            Assert.Equal({"2 Contacts Imported"}, Answer(Sub() import.btnImport.PerformClick()))
            Assert.True(import.IsDisposed)
            Assert.True(MyProject.Forms.frmAddressBook.Visible)
            ' The existing contact stays first with an empty city between the bars, imported rows
            ' follow in AddressID order, and a number with a plus is stored as written.
            Assert.Equal({"Old||9876500002", "Alice|Pune|9876500001", "Gina|Ooty|+919876500004"},
                         Query("select Name || '|' || ifnull(City, '') || '|' || MobileNo from AddressBook order by AddressID").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
            ' Disposing frmMain lets the next pass open the screens anew.
            MyProject.Forms.frmMain.Dispose()
        Next
    End Sub

    <Fact>
    Sub SendSmsImportDataPutsTheColumnsNumbersInTheNumbersBox()
        For Each file In Files
            OpenMain().mnuSendSMS.PerformClick()
            Dim send = MyProject.Forms.frmSendSMS
            send.btnImport.PerformClick()
            send.rbtnCSV.Checked = file.EndsWith(".csv")
            ChooseFile(send.FileDlg, DataFile(file), Sub() send.btnBrowse.PerformClick())
            send.cmbFields.SelectedIndex = 0
            ' Index 0 is the Name column, which holds no valid numbers.
            Assert.Equal({"Please select the field which has Valid Mobile Numbers"}, Answer(Sub() send.btnFileOk.PerformClick()))
            ' The last number is good, but 98765x00 above it is not.
            send.cmbFields.SelectedIndex = 2
            Assert.Equal({"Please select the field which has Valid Mobile Numbers"}, Answer(Sub() send.btnFileOk.PerformClick()))
            ' A refused column leaves the numbers box empty rather than partly filled.
            Assert.Equal("", send.txtMobNos.Text)
            MyProject.Forms.frmMain.Dispose()
        Next
        ' A column of numbers whose last cell is blank.
        OpenMain().mnuSendSMS.PerformClick()
        Dim screen = MyProject.Forms.frmSendSMS
        screen.btnImport.PerformClick()
        screen.rbtnCSV.Checked = True
        ChooseFile(screen.FileDlg, DataFile("numbers.csv"), Sub() screen.btnBrowse.PerformClick())
        ' Index 1 is this file's numbers column; the blank last cell raises no message.
        screen.cmbFields.SelectedIndex = 1
        Assert.Empty(Answer(Sub() screen.btnFileOk.PerformClick()))
        ' The numbers are joined with commas and the blank cell adds no trailing comma.
        Assert.Equal("9876500001,+919876500004", screen.txtMobNos.Text)
    End Sub

End Class
