Imports System.Data.OleDb

''' <summary>
''' Adds the rows of an Excel or CSV file to the address book, from the columns picked for Name,
''' Address, City and Mobile No.
''' </summary>
Public Class frmImport
    ''' <summary>
    ''' Holds the rows read from the chosen file. It has no tables until GetData fills it, and
    ''' btnImport_Click relies on that to tell whether a file was read.
    ''' </summary>
    Dim dts As New DataSet

    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FrmSettings(Me)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            ' FileName is cleared first, so a cancelled dialog leaves it empty and no file is read.
            FileDlg.FileName = ""
            If rbtnExcel.Checked = True Then
                FileDlg.Filter = "XLS Files (*.xls)|*.xls"
            Else
                FileDlg.Filter = "CSV Files (*.csv)|*.csv"
            End If
            FileDlg.ShowDialog()
            If FileDlg.FileName <> "" Then
                txtFile.Text = FileDlg.FileName
                ' GetData runs as soon as a file is picked, so the column boxes always list the
                ' columns of the file named in txtFile.
                GetData()
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Import", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the file as frmSendSMS's GetData does and lists its columns in each field box, so a
    ''' box's SelectedIndex is the column index.
    ''' </summary>
    Private Sub GetData()
        Try
            Dim dta As OleDbDataAdapter
            ' A new DataSet is made before connecting. If DBConnect or Fill fails, dts then has no
            ' tables and btnImport_Click asks for a file again instead of importing the previous
            ' file's rows.
            dts = New DataSet
            ' Clearing the items also resets each box's SelectedIndex to -1, so picks made for an
            ' earlier file can't point at columns of this one.
            For Each cmb As ComboBox In New ComboBox() {cmbName, cmbAddress, cmbCity, cmbMobileNo}
                cmb.Items.Clear()
            Next
            If rbtnExcel.Checked = True Then
                If DBConnect(txtFile.Text, "Excel") = False Then Exit Sub
                ' Only the sheet named Sheet1 is read; the workbook's other sheets are ignored.
                dta = New OleDbDataAdapter("select * from [sheet1$]", cn1)
            Else
                If DBConnect(txtFile.Text, "CSV") = False Then Exit Sub
                ' For CSV, cn1 is open on the file's folder, so the file name itself serves as the
                ' table name.
                dta = New OleDbDataAdapter("select * from [" & IO.Path.GetFileName(txtFile.Text) & "]", cn1)
            End If
            dta.Fill(dts)
            ' DBConnect left cn1 open, so it is closed here once the rows are in dts.
            cn1.Close()
            For Each cmb As ComboBox In New ComboBox() {cmbName, cmbAddress, cmbCity, cmbMobileNo}
                ' Columns are added in table order, which is what lets CellText use SelectedIndex
                ' as the column index.
                For incm As Integer = 0 To dts.Tables(0).Columns.Count - 1
                    cmb.Items.Add(dts.Tables(0).Columns(incm).ColumnName)
                Next
            Next
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Import", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Gives "" when the box has no pick or the cell is empty, so Address and City may stay
    ''' unpicked. With cmbCity at -1, every row's City is "".
    ''' </summary>
    Private Function CellText(ByVal row As DataRow, ByVal cmb As ComboBox) As String
        If cmb.SelectedIndex = -1 OrElse IsDBNull(row(cmb.SelectedIndex)) Then Return ""
        Return Trim(row(cmb.SelectedIndex).ToString)
    End Function

    ''' <summary>
    ''' The numbers that frmNewAddress takes: digits, with a '+' only in front.
    ''' </summary>
    Private Function ValidMobNo(ByVal strMob As String) As Boolean
        ' The Like pattern fails on any character that is not a digit or '+', and Substring(1)
        ' rejects a '+' after the first place. For example, "+919812" passes but "91+98" fails.
        ' AndAlso checks for "" first, so Substring never runs on an empty string.
        Return strMob <> "" AndAlso Not strMob Like "*[!0-9+]*" AndAlso Not strMob.Substring(1).Contains("+")
    End Function

    Private Function MobileExists(ByVal strMob As String) As Boolean
        ' The lookup runs once per row against the database. A row inserted earlier in the same
        ' run is already there, so a number repeated inside the file is also imported only once.
        ' Contacts with IsDeleted set don't count as matches.
        Dim daMatch As New OleDbDataAdapter("SELECT * FROM AddressBook where IsDeleted = 0 AND MOBILENO=?", cn)
        daMatch.SelectCommand.Parameters.AddWithValue("?", strMob)
        Dim dstMatch As New DataSet
        daMatch.Fill(dstMatch)
        Return dstMatch.Tables(0).Rows.Count > 0
    End Function

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try
            If txtFile.TextLength = 0 OrElse dts.Tables.Count = 0 Then
                If rbtnExcel.Checked = True Then
                    MessageBox.Show("Please Select Excel File to be Import", "Import", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Please Select CSV File to be Import", "Import", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            End If
            If cmbName.SelectedIndex = -1 Then
                MessageBox.Show("Please select the field which has Names", "Import", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cmbName.Focus()
                Exit Sub
            End If
            If cmbMobileNo.SelectedIndex = -1 Then
                MessageBox.Show("Please select the field which has Mobile Numbers", "Import", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cmbMobileNo.Focus()
                Exit Sub
            End If
            ' Counts only the rows actually inserted, not the rows read.
            Dim intCount As Integer = 0
            For Each row As DataRow In dts.Tables(0).Rows
                Dim strName As String = CellText(row, cmbName)
                Dim strMob As String = CellText(row, cmbMobileNo)
                ' Rows without a name, with a number that a new contact could not have, or with a
                ' number already in the address book are skipped.
                If strName <> "" AndAlso ValidMobNo(strMob) AndAlso Not MobileExists(strMob) Then
                    Dim cmd As New OleDbCommand("INSERT INTO AddressBook ([Name],[Address],[City],[MobileNo]) values (?,?,?,?)", cn)
                    cmd.Parameters.AddWithValue("@Name", strName)
                    cmd.Parameters.AddWithValue("@Address", CellText(row, cmbAddress))
                    cmd.Parameters.AddWithValue("@City", CellText(row, cmbCity))
                    cmd.Parameters.AddWithValue("@MobileNo", strMob)
                    ' The Finally closes cn even when the insert throws. The error then reaches
                    ' the outer Catch and ends the import: rows inserted so far stay, and the
                    ' count message is not shown.
                    cn.Open()
                    Try
                        cmd.ExecuteNonQuery()
                    Finally
                        cn.Close()
                    End Try
                    intCount += 1
                End If
            Next
            MessageBox.Show(intCount & " Contacts Imported", "Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' After a successful import the screen goes back to the Address Book, just as the
            ' Cancel button does.
            btnCancel_Click(sender, e)
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Import", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Uses the Address Book's default instance and places it inside frmMain before showing it.
        frmAddressBook.MdiParent = frmMain
        frmAddressBook.Show()
        ' Disposing closes the form, so nothing after this line may touch its controls.
        Dispose()
    End Sub

    Private Sub btnImport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.MouseEnter
        ' The tooltip text is set each time the pointer enters the button.
        ToolTip1.SetToolTip(btnImport, "Import Contacts from the File")
    End Sub

    Private Sub btnCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseEnter
        ToolTip1.SetToolTip(btnCancel, "Back to Address Book")
    End Sub

End Class
