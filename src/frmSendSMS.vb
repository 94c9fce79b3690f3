' Lets the user compose an SMS and queue it in the Outbox table of an OLE DB database, as one row
' for each number and each 160-character part. Recipients reach txtMobNos as a comma-separated
' list from four sources: typing, ticked contacts or groups in dtgAddBook, a numeric range
' expanded by btnOk_Click, or one column of a spreadsheet or CSV file read by GetData. The message
' can be typed or loaded from a category and template chosen in the two combo boxes. The shared
' strMobNo carries the numbers out to the template form and back in through Activated. The addLoad
' flag is raised while code fills or resets controls, so the change handlers skip their database
' lookups.
Imports System.Data.OleDb
Public Class frmSendSMS


    ''' <summary>
    ''' True while the form fills or clears its own controls. The handlers for cmbCategory,
    ''' cmbTemplate, chkTemplate, chkAll and txtMessage return at once while it is set, so every
    ''' place that raises it must lower it again or those handlers stay silent.
    ''' </summary>
    Dim addLoad As Boolean
    ''' <summary>
    ''' Holds the rows of the last imported file. GetData fills it, then ChkMobileField and
    ''' btnFileOk_Click read the chosen column from it. Several methods declare a local dts that
    ''' hides this one.
    ''' </summary>
    Dim dts As New DataSet
    ''' <summary>
    ''' When this equals 2, btnSend_Click also flags the Outbox row whose MessageId is MessageId as
    ''' forwarded.
    ''' </summary>
    Public Isforwarded As Integer
    ''' <summary>
    ''' Outbox key that the forwarded flag is written to; it is read only when Isforwarded is 2.
    ''' </summary>
    Public MessageId As Integer = 0
    ''' <summary>
    ''' List position kept as text, which Activated turns into cmbCategory.SelectedIndex through
    ''' CInt. An empty string means no preset. Activated clears it and _getTemplete after use, so a
    ''' later activation does not apply them again.
    ''' </summary>
    Private _getCategory As String = ""
    Private _getTemplete As String = ""
    ''' <summary>
    ''' Number of carriage returns in txtMessage, recounted by txtMessage_TextChanged and
    ''' chkFlashMsg_CheckedChanged. MaxLength and the flash check add or subtract it, so each
    ''' two-character line break costs one. For example, three flash lines have two breaks, so cnt
    ''' is 2 and MaxLength is 72.
    ''' </summary>
    Dim cnt As Int16 = 0
    Dim isEnterPressed As Boolean
#Region "Events"
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the category list and the address book are queried again each
    ''' time the user comes back from another form.
    ''' </summary>
    Private Sub frmSendSMS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try

            ' Keeps the combo handlers from querying templates while cmbCategory is rebound.
            addLoad = True
            cnt = 0
            FillCategory()
            FillAddressBook()
            If chkTemplate.Checked = True Then
                If Me.GetCategory <> "" Then
                    ' CInt turns the stored text into a list position, so a non-numeric value
                    ' raises and ends in the Catch.
                    cmbCategory.SelectedIndex = CInt(_getCategory)
                    If Me.GetTemplete <> "" Then
                        ' addLoad is lowered before the direct call because
                        ' cmbCategory_SelectedIndexChanged returns at once while it is set. The
                        ' call binds that category's templates, so the stored template name can
                        ' then be matched through Text.
                        addLoad = False
                        cmbCategory_SelectedIndexChanged(sender, e)
                        cmbTemplate.Text = Me.GetTemplete
                    End If
                    Me.GetCategory = ""
                    Me.GetTemplete = ""
                End If
            End If
            addLoad = False
            ' Activated fires each time the form regains focus, so the numbers box is reset every
            ' time. btnSave_Click and btnTemplate_Click put the numbers into strMobNo first, so
            ' they come back after the template form.
            txtMobNos.Text = ""
            If strMobNo <> "" Then
                txtMobNos.Text = strMobNo
                strMobNo = ""
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmSendSMS_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing, Me.Disposed
        ' strMobNo is shared, and clearing it keeps stale numbers out of the next activation of
        ' this form.
        ' The screens are disposed rather than closed, so Disposed runs it as well.
        strMobNo = ""
    End Sub

    Private Sub frmSendSMS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            FrmSettings(Me)

            ' addLoad keeps the binding of cmbCategory from starting a template lookup.
            addLoad = True
            FillCategory()
            FillAddressBook()
            addLoad = False

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the non-deleted contacts, sorted by name, in the column order the rest of the form
    ''' relies on: 0 AddressID, 1 the tick box, 2 Name, 3 MobileNO. SetAddBookGrid lays out these
    ''' positions, and btnSelect_Click reads ticks from column 1 and numbers from column 3, so the
    ''' select list must keep this order.
    ''' </summary>
    Private Sub FillAddressBook()
        Try

            ' The WHERE clause makes IsDeleted 0 on every row, so the tick column, which is bound
            ' to it, starts unticked.
            Dim dta As New OleDbDataAdapter("select AddressID,IsDeleted as '', Name,MobileNO from AddressBook where isdeleted = 0 order by Name", cn)
            Dim dts As New DataSet
            dta.Fill(dts)
            If dts.Tables(0).Rows.Count > 0 Then
                lblNoData.Visible = False
                chkAll.Visible = True
                ' The first two columns are unfrozen before a new source is bound; SetAddBookGrid
                ' freezes them again once the new columns exist.
                If dtgAddBook.Columns.Count >= 2 Then
                    dtgAddBook.Columns(0).Frozen = False
                    dtgAddBook.Columns(1).Frozen = False
                End If
                dtgAddBook.DataSource = dts.Tables(0)
                SetAddBookGrid()
            Else
                lblNoData.Text = "No Contacts Available"
                lblNoData.Visible = True
                chkAll.Visible = False
                dtgAddBook.DataSource = Nothing
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the four columns bound by FillAddressBook or FillGroup. The key column is hidden in
    ''' both modes and column 1 is the narrow tick box. Column 3 shows the mobile number for
    ''' contacts but is hidden for groups, where it holds AddressCount. Only columns 2 and 3 are
    ''' made read-only, so the tick column stays editable.
    ''' </summary>
    Private Sub SetAddBookGrid()
        Try
            If rbtnIndividual.Checked = True Then
                With dtgAddBook
                    .Columns(0).Visible = False
                    .Columns(1).Width = 25
                    .Columns(2).Width = 280
                    .Columns(1).HeaderText = ""
                    .Columns(3).HeaderText = "Mobile No"
                    .Columns(2).ReadOnly = True
                    .Columns(3).ReadOnly = True
                End With

            Else
                With dtgAddBook
                    .Columns(0).Visible = False
                    .Columns(1).Width = 25
                    .Columns(2).Width = 280
                    .Columns(2).HeaderText = "Group Name"
                    .Columns(2).ReadOnly = True
                    .Columns(3).Visible = False
                End With
            End If
            dtgAddBook.Columns(1).Resizable = DataGridViewTriState.[False]
            ' Freezing columns 0 and 1 keeps the tick box in view when the grid scrolls sideways.
            dtgAddBook.Columns(0).Frozen = True
            dtgAddBook.Columns(1).Frozen = True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Binds every CategoryMaster row to cmbCategory. CategoryID is the value that
    ''' cmbCategory_SelectedIndexChanged passes to the template query.
    ''' </summary>
    Private Sub FillCategory()
        Try
            Dim dta As New OleDbDataAdapter("select * from CategoryMaster order by CateGoryName", cn)
            Dim dts As New DataSet
            dta.Fill(dts)
            If dts.Tables(0).Rows.Count > 0 Then
                cmbCategory.ValueMember = "CategoryID"
                cmbCategory.DisplayMember = "CateGoryName"
                cmbCategory.DataSource = dts.Tables(0)
                ' Binding selects the first row. Clearing it when templates are off leaves no
                ' category chosen; with templates on, the first category stays selected unless
                ' Activated sets another.
                If chkTemplate.Checked = False Then
                    cmbCategory.SelectedIndex = -1
                End If

            Else

                cmbCategory.DataSource = Nothing
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Expands the From–To range into a comma-separated list in txtMobNos. For example, From 09810
    ''' and To 09812 give 09810,09811,09812: the leading zero is restored by padding to the typed
    ''' length. A leading plus on either box puts a plus in front of every number.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            If txtfromMobNo.Text <> "" And txtToMobNo.Text <> "" Then

                ' Val compares the two ends as numbers, so From must not be above To.
                If Val(txtfromMobNo.Text) > Val(txtToMobNo.Text) Then
                    MessageBox.Show("Please Enter Valid Mobile Numbers Series", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtfromMobNo.Focus()
                    Exit Sub
                End If

                ' Lengths are checked as typed here and again after plus signs are removed.
                If Len(txtfromMobNo.Text) <> Len(txtToMobNo.Text) Then
                    MessageBox.Show("Please Enter Valid Range", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtfromMobNo.Focus()
                    Exit Sub
                End If

                Dim strMobileNo As String = ""
                Dim blnIntFound As Boolean = False
                Dim blnWithZero As Boolean = False
                Dim MobLength As Integer = 0
                Dim strfromNo As String = ""
                Dim strtoNo As String = ""
                Dim incmNo As Long
                Dim intTotNos As Integer
                Dim blnZer As Boolean
                Dim strMob As String = ""
                ' A plus on either box alone makes every number in the range start with a plus.
                If Mid(txtfromMobNo.Text, 1, 1) = "+" Or Mid(txtToMobNo.Text, 1, 1) = "+" Then
                    blnIntFound = True
                End If

                strfromNo = Replace(txtfromMobNo.Text, "+", "")
                strtoNo = Replace(txtToMobNo.Text, "+", "")
                ' From +9810 and To 98120 pass the first length check, but after the plus is
                ' removed their lengths are 4 and 5, so they fail here.
                If strfromNo.Length <> strtoNo.Length Then
                    MessageBox.Show("Please Enter Valid Range", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtfromMobNo.Focus()
                    Exit Sub
                End If
                ' Only a leading zero on From triggers padding. Because both ends have the same
                ' length, padding to MobLength restores the zeros that the Int64 conversion drops.
                If Mid(strfromNo, 1, 1) = "0" Then
                    blnZer = True
                Else
                    blnZer = False

                End If
                MobLength = strfromNo.Length

                ' intTotNos is an Integer, so a difference beyond its range raises an overflow,
                ' which the Catch reports. The numbers themselves are handled as Int64.
                intTotNos = Convert.ToInt64(strtoNo) - Convert.ToInt64(strfromNo)

                ' The loop is inclusive, so To minus From plus one numbers are produced; equal
                ' ends give a single number.
                For incmNo = 0 To intTotNos

                    strMob = Convert.ToString((Convert.ToInt64(strfromNo) + incmNo))
                    If blnZer = True Then
                        strMob = strMob.PadLeft(MobLength, "0"c)
                    End If
                    If blnIntFound = True Then
                        strMob = "+" & strMob
                    End If

                    strMobileNo = strMobileNo & strMob & ","
                Next
                ' Cuts the trailing comma. The loop runs at least once because From is not above
                ' To, so the list is not empty here.
                strMobileNo = Mid(strMobileNo, 1, Len(strMobileNo) - 1)
                txtMobNos.Text = strMobileNo
                ' Closing the range panel turns back on the main panel and the Send and Save
                ' buttons that btnRange_Click turned off.
                GrpRange.Visible = False
                Panel1.Enabled = True
                BtnEnableDisable(True)
            Else
                MessageBox.Show("Please write From and To Mobile Numbers", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.txtfromMobNo.Focus()
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtfromMobNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfromMobNo.KeyPress
        ' Characters that TrapKey rejects are dropped before they reach the box.
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub

    ''' <summary>
    ''' A plus is accepted only as the first character. Any later plus, or text that IsNumeric
    ''' rejects, shows a warning and moves focus back; e.Cancel is not set.
    ''' </summary>
    Private Sub txtfromMobNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtfromMobNo.Validating
        Try
            If txtfromMobNo.Text <> "" Then
                If Not txtfromMobNo.Text.Substring(1).Contains("+") Then
                    If Not IsNumeric(txtfromMobNo.Text) Then
                        MessageBox.Show("Please Enter Valid Mobile Numbers Series", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtfromMobNo.Focus()
                        Exit Sub
                    End If
                Else
                    MessageBox.Show("Please Enter Valid Mobile Numbers Series", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.txtfromMobNo.Focus()
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtToMobNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToMobNo.KeyPress
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub

    ''' <summary>
    ''' Same rule as txtfromMobNo_Validating, applied to the upper end of the range.
    ''' </summary>
    Private Sub txtToMobNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtToMobNo.Validating
        Try
            If txtToMobNo.Text <> "" Then
                If Not txtToMobNo.Text.Substring(1).Contains("+") Then
                    If Not IsNumeric(txtToMobNo.Text) Then
                        MessageBox.Show("Please Enter Valid Mobile Numbers Series", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtToMobNo.Focus()
                        Exit Sub
                    End If
                Else
                    MessageBox.Show("Please Enter Valid Mobile Numbers Series", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.txtToMobNo.Focus()
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub optGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtMobNos.Text = ""
    End Sub

    Private Sub optSeprate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtMobNos.Text = ""
    End Sub

    Private Sub optRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        txtMobNos.Text = ""
    End Sub

    ''' <summary>
    ''' The filter follows the chosen file type. FileName is cleared first, so a cancelled dialog
    ''' leaves it empty and GetData runs only for a file that was picked.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            FileDlg.FileName = ""
            If rBtnExcel.Checked = True Then
                FileDlg.Filter = "XLS Files (*.xls)|*.xls"
            ElseIf rbtnCSV.Checked = True Then
                FileDlg.Filter = "CSV Files (*.csv)|*.csv"
            End If
            FileDlg.ShowDialog()
            If FileDlg.FileName <> "" Then
                txtFile.Text = FileDlg.FileName
                GetData()
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub optFromFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtMobNos.Text = ""

    End Sub

    ''' <summary>
    ''' Undoes what btnImport_Click turned off.
    ''' </summary>
    Private Sub btnFileCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileCancel.Click
        Me.GrpFile.Visible = False
        Me.BtnEnableDisable(True)
        Me.Panel1.Enabled = True
    End Sub

    ''' <summary>
    ''' Undoes what btnRange_Click turned off.
    ''' </summary>
    Private Sub btnRangeCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRangeCancel.Click
        Me.GrpRange.Visible = False
        Me.BtnEnableDisable(True)
        Me.Panel1.Enabled = True
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            frmSearch.MdiParent = frmMain
            frmSearch.Show()
            ' The form is hidden, not disposed, so its fields and entries remain for when it is
            ' shown again.
            Me.Hide()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the previous file and field list and opens the import panel. Send, Save and the main
    ''' panel stay off until btnFileOk_Click succeeds or btnFileCancel_Click runs.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        txtFile.Text = ""
        cmbFields.DataSource = Nothing
        cmbFields.Items.Clear()
        Me.BtnEnableDisable(False)
        Me.GrpFile.Visible = True
        Panel1.Enabled = False
    End Sub

    ''' <summary>
    ''' Collects the numbers of ticked rows into strMobNo, then copies the list to txtMobNos. For
    ''' contacts, the number in column 3 is added as it is. For groups, each ticked GroupID is
    ''' looked up in GroupDetail and its members' numbers are added, skipping numbers already
    ''' collected, so a contact in two ticked groups is listed once.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Try
            strMobNo = ""
            If rbtnIndividual.Checked = True Then
                If dtgAddBook.RowCount > 0 Then
                    For r As Integer = 0 To dtgAddBook.RowCount - 1
                        ' Contact rows are added without the duplicate check used for groups, so
                        ' the same number on two ticked contacts appears twice.
                        If dtgAddBook.Rows(r).Cells(1).Value = True Then
                            strMobNo = strMobNo & dtgAddBook.Rows(r).Cells(3).Value & ","
                        End If
                    Next

                Else
                    MessageBox.Show("No Contacts are available", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                If dtgAddBook.RowCount > 0 Then
                    For r As Integer = 0 To dtgAddBook.RowCount - 1
                        If dtgAddBook.Rows(r).Cells(1).Value = True Then
                            Dim dta As New OleDbDataAdapter("SELECT GroupDetail.GroupID, GroupDetail.AddressID, AddressBook.MobileNo " & _
                                                            "FROM GroupDetail INNER JOIN AddressBook ON GroupDetail.AddressID = AddressBook.AddressID " & _
                                                            "WHERE (((GroupDetail.GroupID)=?) AND (GroupDetail.IsDeleted=0))", cn)
                            ' OLE DB uses positional ? markers, so this single parameter fills the
                            ' GroupID slot with the hidden column 0 of the ticked row.
                            dta.SelectCommand.Parameters.AddWithValue("?", dtgAddBook.Rows(r).Cells(0).Value)
                            Dim dts As New DataSet
                            dta.Fill(dts)
                            If dts.Tables(0).Rows.Count > 0 Then
                                For i As Integer = 0 To dts.Tables(0).Rows.Count - 1
                                    ' CStr raises on a DBNull mobile number, which ends in the
                                    ' Catch.
                                    If checkExistingMob(strMobNo, CStr(dts.Tables(0).Rows(i).Item(2))) = False Then
                                        strMobNo = strMobNo & dts.Tables(0).Rows(i).Item(2) & ","
                                    End If
                                Next
                            Else
                                ' One empty selected group aborts the whole selection, and nothing
                                ' is copied to the numbers box or left in strMobNo.
                                MessageBox.Show(dtgAddBook.Rows(r).Cells(2).Value & " Group does not have Mobile Numbers", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                strMobNo = ""
                                Exit Sub
                            End If
                        End If
                    Next

                Else
                    MessageBox.Show("No Groups are available", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
            ' Empty means no row was ticked. Otherwise the trailing comma is cut and the address
            ' panel closed.
            If strMobNo <> "" Then
                ' strMobNo keeps this list afterwards, so the next Activated puts the same numbers
                ' back into txtMobNos.
                strMobNo = Mid(strMobNo, 1, Len(strMobNo) - 1)
                txtMobNos.Text = strMobNo
                ' Panel1 is left alone because btnTo_Click does not turn it off.
                GroupBox1.Visible = False
                Me.BtnEnableDisable(True)

            Else
                MessageBox.Show("Please Select any one to Send SMS", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Splits the collected list on commas and compares whole entries, so 98100 does not match
    ''' 981001. The list passed in ends with a comma, so the last element is empty and the loop
    ''' stops one short of it: for "a,b," the array is a, b and an empty entry, and only a and b are
    ''' compared. An empty list gives one element and no comparisons, so the result is False.
    ''' </summary>
    Private Function checkExistingMob(ByVal StrFromString As String, ByVal strMobileNo As String) As Boolean
        Try
            Dim Arr() As String
            Dim intloop As Integer
            Arr = Split(StrFromString, ",")
            For intloop = 0 To UBound(Arr) - 1
                If Arr(intloop) = strMobileNo Then
                    checkExistingMob = True
                    Exit Function
                End If
            Next
            checkExistingMob = False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Turns the chosen column of the imported rows into the comma list in txtMobNos, skipping
    ''' DBNull cells. cmbFields lists the columns in table order, so its SelectedIndex is also the
    ''' column index.
    ''' </summary>
    Private Sub btnFileOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOk.Click
        Try
            If txtFile.TextLength > 0 Then
                ' This local strMobNo hides the shared one, so a file import leaves alone the
                ' value that Activated restores.
                Dim strMobNo As String = Nothing
                If cmbFields.SelectedIndex <> -1 Then
                    ' ChkMobileField refuses a column holding any value that is neither numeric
                    ' nor DBNull.
                    If ChkMobileField() = True Then

                        For incm As Integer = 0 To dts.Tables(0).Rows.Count - 1

                            If Not IsDBNull(dts.Tables(0).Rows(incm).Item(cmbFields.SelectedIndex)) Then
                                strMobNo = strMobNo & dts.Tables(0).Rows(incm).Item(cmbFields.SelectedIndex) & ","
                            End If
                        Next
                        ' ChkMobileField passes only when at least one cell is a number, so the
                        ' list has content and the last comma can be cut.
                        strMobNo = Mid(strMobNo, 1, Len(strMobNo) - 1)
                        txtMobNos.Text = strMobNo
                        ' Clearing the rows means a second OK without a new Browse finds no rows,
                        ' and ChkMobileField then refuses it.
                        dts.Clear()
                        Me.Panel1.Enabled = True
                        Me.GrpFile.Visible = False
                        Me.BtnEnableDisable(True)
                    Else
                        MessageBox.Show("Please select the field which has Valid Mobile Numbers", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.cmbFields.Focus()
                    End If
                Else
                    MessageBox.Show("Please select the field of Excel File", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.cmbFields.Focus()
                End If
            Else
                If rBtnExcel.Checked = True Then
                    MessageBox.Show("Please Select Excel File to be Import", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Please Select CSV File to be Import", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the list the radio buttons select and shows the address panel. Send and Save stay
    ''' off until btnSelect_Click succeeds or btnCancel_Click runs.
    ''' </summary>
    Private Sub btnTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTo.Click
        Me.BtnEnableDisable(False)
        Me.chkAll.Checked = False
        If rbtnIndividual.Checked = True Then
            Me.FillAddressBook()
            rbtnIndividual_Click(sender, e)
        Else
            Me.FillGroup()
            rbtnGroup_Click(sender, e)
        End If
        Me.GroupBox1.Visible = True


    End Sub
    ''' <summary>
    ''' Send and Save are switched together. Each panel that opens over the form turns them off, and
    ''' that panel's OK or Cancel turns them on again.
    ''' </summary>
    Private Sub BtnEnableDisable(ByVal bolBtn As Boolean)
        btnSend.Enabled = bolBtn
        btnSave.Enabled = bolBtn
    End Sub

    ''' <summary>
    ''' Turning templates on reloads the chosen template's text when both a category and a template
    ''' are selected. Turning them off clears both combos, the template list and the message under
    ''' addLoad, so the combo handlers do not query the database while they are reset.
    ''' </summary>
    Private Sub chkTemplate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTemplate.CheckedChanged
        Try
            If addLoad = True Then Exit Sub

            If chkTemplate.Checked = True Then
                If cmbCategory.SelectedIndex <> -1 Then
                    If cmbTemplate.SelectedIndex <> -1 Then
                        cmbTemplate_SelectedIndexChanged(sender, e)
                    End If
                End If
                Me.GroupBox2.Enabled = True
            Else
                addLoad = True
                cmbTemplate.SelectedIndex = -1
                cmbCategory.SelectedIndex = -1
                cmbTemplate.DataSource = Nothing
                txtMessage.Text = ""
                cnt = 0
                ' The count leaves out carriage returns, so each line break counts as one
                ' character. The message was just emptied, so this shows 0.
                lblChrCount.Text = "Total Message Characters  " & CStr(Len(txtMessage.Text.Replace(vbCr, "")))
                Me.GroupBox2.Enabled = False
                addLoad = False
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False at the first entry longer than 16 characters and selects that entry in
    ''' txtMobNos, so the user sees which one to correct. Entries are measured as split, so spaces
    ''' count toward the 16.
    ''' </summary>
    Private Function ChkAllNoValid(ByVal strArr() As String) As Boolean
        Dim intlup, intNxt As Integer
        For intlup = 0 To UBound(strArr)
            If Len(strArr(intlup)) > 16 Then
                intNxt = txtMobNos.Text.IndexOf(strArr(intlup))
                txtMobNos.SelectionStart = intNxt
                txtMobNos.SelectionLength = Len(strArr(intlup))
                txtMobNos.Focus()
                ChkAllNoValid = False
                Exit Function
            End If

        Next
        ChkAllNoValid = True
    End Function
    ''' <summary>
    ''' Validates, appends the signature, cuts flash messages to 70, then writes one Outbox row for
    ''' each number and part. It then opens the Outbox form and disposes this one.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            ' Panel1 is off while the range or import panel is open, so Send does nothing then.
            If Panel1.Enabled = False Then Exit Sub
            Dim strMobArr() As String
            Dim i As Integer

            If validateSend() Then
                lblMsg.Visible = True
                ' Refresh paints the label at once, before the inserts run on the same thread.
                lblMsg.Refresh()

                'Message Splitting

                Dim intFirstLetter As Long = 0
                Dim intcntr As Double
                Dim intNxtLetter As Long = 155
                Dim incmCnt As Integer
                Dim StrMess As String
                Dim StrMessage As String = ""
                Dim StrMsg As String = ""
                Dim strAddSign As String = ""
                'End of Message Splitting

                strMobArr = Split(txtMobNos.Text, ",")
                ' Every entry is checked, including empty ones left by a trailing or doubled
                ' comma. Empty entries pass here and are skipped in the insert loop.
                If ChkAllNoValid(strMobArr) = False Then
                    MessageBox.Show("Please Correct the Select Number and then try again", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtMobNos.Focus()
                    Exit Sub
                End If
                ' The message as typed, put back when the user declines the second segment below.
                Dim strTypedMsg As String = txtMessage.Text
                If chkSignature.Checked = True Then
                    ' Trim drops trailing spaces and line breaks before AddSignature adds a line
                    ' break and the signature text. The box itself now holds the signed text,
                    ' which the No answer below undoes.
                    txtMessage.Text = Trim(txtMessage.Text) & AddSignature()
                End If

                'msg splitting
                If chkFlashMsg.Checked = True Then
                    ' A flash message over 70 characters is cut to 70. Line breaks are first
                    ' reduced to one line feed, so each counts once, and then restored for the
                    ' box. For example, 60 letters, a break and 15 letters are 77 characters as
                    ' typed and 76 after the swap; 60 letters, the break and 9 letters are kept.
                    If Len(txtMessage.Text) > 70 Then
                        intFirstLetter = 0
                        intNxtLetter = 70
                        StrMessage = ""
                        StrMess = Replace(txtMessage.Text, vbNewLine, Chr(10))
                        StrMessage = Mid(StrMess, intFirstLetter + 1, intNxtLetter)
                        txtMessage.Text = Replace(StrMessage, Chr(10), vbNewLine)
                    End If
                End If
                ' StrMsg is the text that is measured, split and stored, with each line break as a
                ' single line feed.
                StrMsg = Replace(txtMessage.Text, vbNewLine, Chr(10))
                ' Only 160 characters fit in one SMS. The user must agree to a second segment, or
                ' sending stops with nothing queued and the message as it was typed.
                If Len(StrMsg) > 160 Then
                    If MessageBox.Show("Do you want to Send SMS in 2 Segment?", "Send SMS", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        txtMessage.Text = strTypedMsg
                        Me.txtMessage.Focus()
                        Exit Sub
                    End If
                End If

                For i = 0 To UBound(strMobArr)
                    ' Blank entries from doubled or trailing commas are skipped.
                    If Len(Trim(strMobArr(i))) <> 0 Then
                        If Len(StrMsg) > 160 Then

                            intFirstLetter = 0
                            intNxtLetter = 160
                            StrMessage = ""
                            ' The part count is the length divided by 160, rounded up. For 250
                            ' characters that gives 2 parts: Mid takes characters 1 to 160 first,
                            ' then intFirstLetter moves to 160 and intNxtLetter to the full
                            ' length, so the second pass takes 161 to 250. Line feeds are turned
                            ' back into line breaks before each part is stored.
                            intcntr = Len(StrMsg) / 160
                            intcntr = System.Math.Ceiling(intcntr)
                            For incmCnt = 0 To Val(intcntr) - 1
                                StrMessage = Mid(StrMsg, intFirstLetter + 1, intNxtLetter)
                                strAddSign = Replace(StrMessage, Chr(10), vbNewLine)
                                intFirstLetter = intNxtLetter
                                intNxtLetter = Len(StrMsg)
                                ' Each part goes in as its own Outbox row with the same number,
                                ' timestamp and flags. Single quotes are doubled for the SQL
                                ' literal, the time goes between # as an Access date literal in
                                ' year-month-day order, which reads the same whatever the machine's
                                ' date format, and the checkbox values are written as True or False.
                                SaveQuery("INSERT INTO [Outbox] (MobileNo,Message,SendingTime,IsFlash,IsSignature,IsRequestDelivery,IsReSet,IsRead) " & _
                                      "values ('" & strMobArr(i).Replace("'", "''") & "','" & Trim(strAddSign.Replace("'", "''")) & "',#" & _
                                              Now.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#," & chkFlashMsg.Checked & "," & chkSignature.Checked & "," & chkRequestDel.Checked & ",0,0)")
                            Next
                        Else
                            strAddSign = Replace(StrMsg, Chr(10), vbNewLine)
                            SaveQuery("INSERT INTO [Outbox] (MobileNo,Message,SendingTime,IsFlash,IsSignature,IsRequestDelivery,IsReSet,IsRead) " & _
                                        "values ('" & strMobArr(i).Replace("'", "''") & "','" & Trim(strAddSign.Replace("'", "''")) & "',#" & _
                                                Now.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#," & chkFlashMsg.Checked & "," & chkSignature.Checked & "," & chkRequestDel.Checked & ",0,0)")
                        End If
                        ' For a forwarded message, the source Outbox row gets the same update once
                        ' for each number queued.
                        Select Case Isforwarded
                            Case 2
                                SaveQuery("Update [Outbox] Set Isforwarded=Yes WHERE MessageId=" & MessageId.ToString)
                        End Select

                    End If
                Next

                ' ClearAll resets check boxes and combos whose handlers check addLoad. Raising it
                ' first keeps those handlers from querying the database or rewriting the message.
                addLoad = True
                ClearAll()
                strMobNo = ""
                addLoad = False
                frmOutbox.MdiParent = frmMain
                frmOutbox.Show()
                Me.Dispose()
            End If


        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to a blank message with no recipients or options. The caller raises addLoad
    ''' first, so clearing chkTemplate does not also run its reset; the combos are cleared directly
    ''' here instead.
    ''' </summary>
    Private Sub ClearAll()
        txtMobNos.Text = Nothing
        txtMessage.Text = ""
        cnt = 0
        chkFlashMsg.Checked = False
        chkSignature.Checked = False
        chkRequestDel.Checked = False
        chkTemplate.Checked = False
        cmbCategory.SelectedIndex = -1
        cmbCategory.SelectedText = ""
        cmbTemplate.SelectedIndex = -1
        cmbTemplate.SelectedText = ""
    End Sub
    ''' <summary>
    ''' Checks recipients, then the message, then the flash length, and stops at the first failure
    ''' with a warning. With templates on, an empty message passes as long as both combo boxes show
    ''' text.
    ''' </summary>
    Private Function validateSend() As Boolean
        Try
            If Trim(txtMobNos.Text) = "" Then
                MessageBox.Show("Please Enter Mobile Number", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMobNos.Focus()
                Return False
            End If

            If Trim(txtMessage.Text) = "" Then
                If chkTemplate.Checked = True Then
                    If cmbCategory.Text = "" Then
                        MessageBox.Show("Please select Category", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                    If cmbTemplate.Text = "" Then
                        MessageBox.Show("Please select Template", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                Else
                    MessageBox.Show("Please write Message to Send", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
            ' cnt is subtracted so each two-character line break counts once toward the 70.
            If chkFlashMsg.Checked = True And txtMessage.TextLength - cnt > 70 Then
                MessageBox.Show("Length of Flash Message should not be greater than 70 Character", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMessage.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            ' Any exception returns False, so nothing is queued.
            validateSend = False
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Returns a line break followed by the first column of the first row in the signature table.
    ''' It returns an empty string when the box is unticked, the table is empty or the query fails.
    ''' btnSend_Click appends the result directly to the message.
    ''' </summary>
    Private Function AddSignature() As String
        AddSignature = ""
        Dim strSignature As String = ""
        Try
            If chkSignature.Checked = True Then
                Dim dta As New OleDbDataAdapter("select * from signature", cn)
                Dim dts As New DataSet
                dta.Fill(dts)
                If dts.Tables(0).Rows.Count > 0 Then
                    strSignature = vbNewLine & dts.Tables(0).Rows(0).Item(0)
                Else
                    strSignature = ""
                End If

            End If
            Return strSignature
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return strSignature
        End Try
    End Function

    ''' <summary>
    ''' Rebinds cmbTemplate to the non-deleted templates of the selected category, passing
    ''' CategoryID through the positional ? parameter. addLoad is raised around the rebinding, so
    ''' cmbTemplate_SelectedIndexChanged does not load the message of the template that binding
    ''' selects first. The selection is then cleared so the user picks one.
    ''' </summary>
    Private Sub cmbCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategory.SelectedIndexChanged
        Try
            If addLoad = True Then Exit Sub
            Dim dta As New OleDbDataAdapter("Select TemplateID,Templatename from TemplateMast where categoryid = ? and IsDeleted = 0 order by Templatename", cn)
            dta.SelectCommand.Parameters.AddWithValue("?", cmbCategory.SelectedValue)
            Dim dts As New DataSet
            dta.Fill(dts)
            addLoad = True
            If dts.Tables(0).Rows.Count > 0 Then
                cmbTemplate.ValueMember = "TemplateID"
                cmbTemplate.DisplayMember = "TemplateName"
                cmbTemplate.DataSource = dts.Tables(0)
                cmbTemplate.SelectedIndex = -1
                cmbTemplate.Text = ""
            Else
                cmbTemplate.DataSource = Nothing
            End If

            addLoad = False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the address panel without changing txtMobNos.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.BtnEnableDisable(True)
        Me.GroupBox1.Visible = False
    End Sub

    Private Sub rbtnIndividual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnIndividual.Click
        ' Clearing chkAll first keeps the select-all box in step with the freshly loaded, unticked
        ' list.
        chkAll.Checked = False
        FillAddressBook()
    End Sub

    Private Sub rbtnGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnGroup.Click
        chkAll.Checked = False
        FillGroup()
    End Sub

    ''' <summary>
    ''' Binds the non-deleted groups in the same four-column layout as FillAddressBook, so
    ''' SetAddBookGrid and btnSelect_Click work for both: 0 GroupID, 1 the tick box, 2 GroupName, 3
    ''' AddressCount. AddressCount is a subquery that counts the group's non-deleted members.
    ''' </summary>
    Private Sub FillGroup()
        Dim dta As OleDbDataAdapter
        Try
            dta = New OleDbDataAdapter("SELECT GM.GroupID, GM.IsDeleted AS '', GM.GroupName, " & _
                                        "(Select count(GD.AddressId) from GroupDetail GD where GD.GroupId=GM.GroupID and GD.Isdeleted=0) AS AddressCount FROM GroupMaster AS GM " & _
                                       "WHERE GM.IsDeleted = 0 order by GM.GroupName ", cn)
            Dim dts As New DataSet
            dta.Fill(dts)
            If dts.Tables(0).Rows.Count > 0 Then
                lblNoData.Visible = False
                chkAll.Visible = True
                If dtgAddBook.Columns.Count >= 2 Then
                    dtgAddBook.Columns(0).Frozen = False
                    dtgAddBook.Columns(1).Frozen = False
                End If
                dtgAddBook.DataSource = dts.Tables(0)
                Dim i As Integer
                ' Groups with no members get a blue name. dtgAddBook_CellFormatting applies the
                ' same colour on repaint, and btnSelect_Click refuses a ticked empty group.
                For i = 0 To dtgAddBook.Rows.Count - 1
                    If dtgAddBook(3, i).Value <= 0 Then
                        dtgAddBook.Rows(i).Cells(2).Style.ForeColor = Color.Blue
                    End If
                Next

                SetAddBookGrid()
            Else
                If rbtnGroup.Checked = True Then
                    lblNoData.Text = "No Groups Available"
                End If
                lblNoData.Visible = True
                dtgAddBook.DataSource = Nothing
                chkAll.Visible = False
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks or unticks every row to match the box. It is skipped while addLoad is set, which
    ''' dtgAddBook_CurrentCellDirtyStateChanged uses when it updates chkAll from the rows, so
    ''' unticking one row does not clear them all.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            If addLoad = True Then Exit Sub
            Dim i As Integer
            For i = 0 To dtgAddBook.RowCount - 1
                dtgAddBook.Rows(i).Cells(1).Value = chkAll.Checked
            Next
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the TemplateMessage of the selected TemplateID into txtMessage. This runs
    ''' txtMessage_TextChanged, which applies the length limits again. When no row is found, the
    ''' message stays as it was.
    ''' </summary>
    Private Sub cmbTemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTemplate.SelectedIndexChanged
        Try
            If addLoad = True Then Exit Sub
            Dim dta As New OleDbDataAdapter("Select TemplateMessage from TemplateMast where templateID=?", cn)
            dta.SelectCommand.Parameters.AddWithValue("?", Me.cmbTemplate.SelectedValue)
            Dim dts As New DataSet
            dta.Fill(dts)
            If dts.Tables(0).Rows.Count > 0 Then
                txtMessage.Text = dts.Tables(0).Rows(0).Item(0)
            End If

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplate.Click
        ' Does nothing while the range or import panel has Panel1 turned off; the numbers are
        ' saved in strMobNo before the template form opens.
        If Panel1.Enabled = False Then Exit Sub
        strMobNo = Trim(txtMobNos.Text)
        frmTemplate.MdiParent = frmMain
        frmTemplate.Show()
    End Sub

    ''' <summary>
    ''' Reads the chosen file through cn1 into the form-level dts and fills cmbFields with its
    ''' column names in order. btnFileOk_Click and ChkMobileField use these positions as column
    ''' indexes. A spreadsheet is read from the sheet named sheet1, and a CSV file is read with its
    ''' file name as the table name.
    ''' </summary>
    Private Sub GetData()
        Try
            If rBtnExcel.Checked = True Then

                If DBConnect(txtFile.Text, "Excel") = True Then
                    Dim dta As New OleDbDataAdapter("select * from [sheet1$]", cn1)
                    dta.TableMappings.Add("Table", "Attendence")
                    cmbFields.Items.Clear()

                    If cn.State = ConnectionState.Open Then
                        cn.Close()
                    End If
                    dts = New DataSet
                    dta.Fill(dts)
                    For incm As Integer = 0 To dts.Tables(0).Columns.Count - 1
                        cmbFields.Items.Add(dts.Tables(0).Columns(incm).ColumnName)
                    Next
                    dta.Dispose()
                    dts.Dispose()
                End If
            Else
                If rbtnCSV.Checked = True Then
                    If DBConnect(txtFile.Text, "CSV") = True Then
                        ' The table name is the last piece of the path after splitting on
                        ' backslashes; for folder\nums.csv it is nums.csv.
                        Dim ArrData As Object = Split(FileDlg.FileName, "\")
                        Dim dta As New OleDbDataAdapter("select * from [" & ArrData(UBound(ArrData)) & "]", cn1)
                        dta.TableMappings.Add("Table", "Attendence")
                        cmbFields.Items.Clear()

                        If cn.State = ConnectionState.Open Then
                            cn.Close()
                        End If
                        dts = New DataSet
                        dta.Fill(dts)
                        For incm As Integer = 0 To dts.Tables(0).Columns.Count - 1
                            cmbFields.Items.Add(dts.Tables(0).Columns(incm).ColumnName)
                        Next
                        dta.Dispose()
                        dts.Dispose()
                    End If
                End If
            End If
            cn1.Close()
            cn1.Dispose()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function ChkMobileField() As Boolean
        Try
            ' Every filled cell must be a number; blank cells, which btnFileOk_Click skips, decide
            ' nothing, so a column with no number at all is refused too.
            For incm As Integer = 0 To dts.Tables(0).Rows.Count - 1
                ' The column is chosen by cmbFields.SelectedIndex, which matches the order in
                ' which GetData listed the columns.
                If IsNumeric(dts.Tables(0).Rows(incm).Item(cmbFields.SelectedIndex)) Then
                    ChkMobileField = True
                ElseIf Not IsDBNull(dts.Tables(0).Rows(incm).Item(cmbFields.SelectedIndex)) Then
                    Return False
                End If
            Next

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' True when CategoryMaster has at least one row; btnSave_Click needs a category before a
    ''' template can be saved. A failed query shows the error and returns the default False.
    ''' </summary>
    Private Function ValidateTemplate() As Boolean
        Dim dta As OleDbDataAdapter
        Dim dts As DataSet
        Try
            dta = New OleDbDataAdapter("Select * from CategoryMaster", cn)
            dts = New DataSet
            dta.Fill(dts)
            If dts.Tables(0).Rows.Count > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Hands the message, the numbers and a marker naming this form to the template form through
    ''' shared variables. It then preselects the same category position and template name there. The
    ''' category is matched by list position, not by CategoryID.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If ValidateTemplate() = True Then
                If Panel1.Enabled = False Then Exit Sub
                strSaveasTemp = txtMessage.Text
                strMobNo = Trim(txtMobNos.Text)
                strPreForm = "SendSMS"
                frmTemplate.MdiParent = frmMain


                frmTemplate.Show()
                frmTemplate.cmbCategory.SelectedIndex = cmbCategory.SelectedIndex
                frmTemplate.txtTemplateName.Text = cmbTemplate.Text
            Else
                MessageBox.Show("Please Create Category first", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSend_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSend.MouseEnter
        ToolTip1.SetToolTip(btnSend, "Send SMS")
    End Sub
    Private Sub btnSave_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseEnter
        ToolTip1.SetToolTip(btnSave, "Save as Template")
    End Sub

    Private Sub btnTemplate_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTemplate.MouseEnter
        ToolTip1.SetToolTip(btnTemplate, "Add New Template")
    End Sub

    Private Sub btnRange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRange.Click
        txtfromMobNo.Text = ""
        txtToMobNo.Text = ""
        Me.BtnEnableDisable(False)
        Me.GrpRange.Visible = True
        Me.Panel1.Enabled = False
        txtfromMobNo.Focus()
    End Sub

    ''' <summary>
    ''' Handles Ctrl+A, Ctrl+Z and Ctrl+X itself. Ctrl+V is left to the text box, and pasted text is
    ''' checked later by txtMobNos_Validated.
    ''' </summary>
    Private Sub txtMobNos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMobNos.KeyDown
        If (e.Control = True) Then
            If (e.KeyCode = Keys.A) Then
                txtMobNos.SelectAll()
            ElseIf (e.KeyCode = Keys.Z) Then
                txtMobNos.Undo()
            ElseIf (e.KeyCode = Keys.X) Then
                txtMobNos.Cut()
            ElseIf (e.KeyCode = Keys.V) Then
            End If
        End If
    End Sub

    Private Sub txtMobNos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobNos.KeyPress
        ' Same key filter as the range boxes; text pasted into the box is not passed through it.
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub

    ''' <summary>
    ''' Returns True for characters to discard. Digits, backspace, comma and plus are allowed, along
    ''' with the control codes 1, 3 and 22 that Ctrl+A, Ctrl+C and Ctrl+V produce. KCode is declared
    ''' as a String, so each comparison converts it to a number.
    ''' </summary>
    Private Function TrapKey(ByVal KCode As String) As Boolean
        If (KCode >= Asc("0") And KCode <= Asc("9")) Or _
                           KCode = Keys.Back Or _
                           KCode = Asc(",") Or _
                           KCode = Asc("+") Or _
                           KCode = 3 Or _
                           KCode = 22 Or _
                           KCode = 1 Then
            TrapKey = False   ' Don't ignore.
        Else
            TrapKey = True
        End If
    End Function

    Private Sub btnTo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTo.MouseEnter
        ToolTip1.SetToolTip(btnTo, "Send SMS To")
    End Sub

    Private Sub btnImport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.MouseEnter
        ToolTip1.SetToolTip(btnImport, "Mobile Number Import from")
    End Sub

    Private Sub btnRange_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRange.MouseEnter
        ToolTip1.SetToolTip(btnRange, "Mobile Number Range from")
    End Sub

    ''' <summary>
    ''' A typed path is copied to FileDlg.FileName, which GetData uses for the CSV table name. A
    ''' path that does not exist gets a warning and focus back.
    ''' </summary>
    Private Sub txtFile_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFile.Validated
        If Trim(txtFile.Text) <> "" Then
            FileDlg.FileName = txtFile.Text
            If Not DetermineIfFileExists(txtFile.Text) Then
                MessageBox.Show("Please Select Proper Path", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtFile.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False for a file that does not exist. An empty name exits early with the default
    ''' False.
    ''' </summary>
    Private Function DetermineIfFileExists(ByVal strFilename As String) As Boolean
        If strFilename = "" Then
            Exit Function
        End If

        Dim fileName As String = strFilename
        Dim fi As New System.IO.FileInfo(fileName)

        If Not fi.Exists Then
            Return False
        End If
        Return True
    End Function
    Private Sub btnSelect_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.MouseEnter
        ToolTip1.SetToolTip(btnSelect, "Select Addresses for Send SMS")
    End Sub
    Private Sub btnCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseEnter
        ToolTip1.SetToolTip(btnCancel, "Cancel Select Addresses")
    End Sub
    Private Sub btnOk_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.MouseEnter
        ToolTip1.SetToolTip(btnOk, "Select Range")
    End Sub

    Private Sub btnRangeCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRangeCancel.MouseEnter
        ToolTip1.SetToolTip(btnRangeCancel, "Cancel Range")
    End Sub

    Private Sub btnBrowse_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.MouseEnter
        ToolTip1.SetToolTip(btnBrowse, "Browse the Excel or CSV File to Import")
    End Sub
    Private Sub btnFileOk_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFileOk.MouseEnter
        ToolTip1.SetToolTip(btnFileOk, "Selected File to be Import")
    End Sub
    Private Sub btnFileCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFileCancel.MouseEnter
        ToolTip1.SetToolTip(btnFileCancel, "Cancel Import")
    End Sub

    ''' <summary>
    ''' Enter raises MaxLength by one while the message, with each line break counted once, is at
    ''' most 69 characters for flash or 254 otherwise. This lets the new two-character line break
    ''' fit. Ctrl+Z and Ctrl+V are left to the text box.
    ''' </summary>
    Private Sub txtMessage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMessage.KeyDown
        If (e.Control = True) Then
            If (e.KeyCode = Keys.A) Then
                txtMessage.SelectAll()
            ElseIf (e.KeyCode <> Keys.Z) Then
                If (e.KeyCode = Keys.X) Then
                    txtMessage.Cut()
                ElseIf (e.KeyCode = Keys.V) Then
                End If
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            If chkFlashMsg.Checked = True Then
                If Len(Replace(txtMessage.Text, vbNewLine, Chr(10))) <= 69 Then
                    txtMessage.MaxLength = txtMessage.MaxLength + 1
                End If
            Else
                If Len(Replace(txtMessage.Text, vbNewLine, Chr(10))) <= 254 Then
                    txtMessage.MaxLength = txtMessage.MaxLength + 1
                End If
            End If
        End If
    End Sub

    Private Sub txtMessage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMessage.KeyPress
        e.Handled = False
    End Sub
    ''' <summary>
    ''' Recounts carriage returns into cnt on every change, then sets MaxLength so each line break
    ''' counts once toward 70 for flash messages or 255 otherwise.
    ''' </summary>
    Private Sub txtMessage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMessage.TextChanged
        If addLoad = True Then Exit Sub
        Dim strDiv As String
        Dim pos As Int16 = 0
        Dim strMsg As String = ""
        Dim strText As String = ""
        cnt = 0
        Dim intFirstLetter As Long = 0
        Dim intNxtLetter As Long = 155
        strMsg = txtMessage.Text
        ' Each pass cuts the text just after the next carriage return, so a message of three lines
        ' gives two passes that find one and cnt ends at 2.
        While strMsg <> ""

            pos = InStr(strMsg, vbCr)
            If pos > 0 Then

                cnt = cnt + 1
                strMsg = Mid(strMsg, pos + 1, Len(strMsg))

            Else
                strMsg = ""

            End If
        End While
        If chkFlashMsg.Checked = True Then

            txtMessage.MaxLength = 70 + cnt
        Else
            txtMessage.MaxLength = 255 + cnt
            ' Text longer than 255 characters, such as a long paste, is cut to 255 with each line
            ' break counted once. Assigning Text runs this handler again. Flash messages are not
            ' cut here; btnSend_Click cuts them to 70.
            If Len(txtMessage.Text) > 255 Then
                intFirstLetter = 0
                intNxtLetter = 255
                strText = ""
                strDiv = Replace(txtMessage.Text, vbNewLine, Chr(10))
                strText = Mid(strDiv, intFirstLetter + 1, intNxtLetter)
                txtMessage.Text = Replace(strText, Chr(10), vbNewLine)
            End If
        End If


        ' The counter leaves out carriage returns, so it shows the same length the limits use; the
        ' /255 suffix also appears for flash messages.
        lblChrCount.Text = "Total Message Characters  " & CStr(Len(txtMessage.Text.Replace(vbCr, ""))) & "/255"

    End Sub

    Private Sub txtMobNos_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobNos.Validated
        Try
            ' Runs after focus leaves the box. A failure shows a warning and pulls focus back.
            If Not ValidMobNo(txtMobNos.Text) Then
                MessageBox.Show("Please Enter Valid Mobile Number", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMobNos.Focus()
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' An empty string passes. Otherwise every character must pass TrapKey, and every
    ''' comma-separated entry must be non-empty with a plus only at its start. For example,
    ''' +9810,9811 passes, while 9810,,9811, 9810, and 98+10 all fail.
    ''' </summary>
    Private Function ValidMobNo(ByVal strMob As String) As Boolean
        Try

            If strMob <> "" Then
                Dim i As Integer
                For i = 1 To Len(strMob)
                    If TrapKey(Asc(Mid(strMob, i, 1))) Then
                        Return False
                    End If
                Next
                Dim arr() As String
                Dim block As String
                arr = strMob.Split(","c)
                For i = 0 To arr.Length - 1

                    block = arr(i)

                    If block.Length > 0 Then
                        If Not arr(i).Substring(1).Contains("+") = True Then

                        Else
                            Return False
                        End If
                    Else
                        Return False
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Commits the tick at once so the cell value is current before chkAll is updated. chkAll is
    ''' ticked only when no row is left unticked. addLoad is raised so that changing chkAll does not
    ''' rewrite every row.
    ''' </summary>
    Private Sub dtgAddBook_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgAddBook.CurrentCellDirtyStateChanged
        If dtgAddBook.IsCurrentCellDirty Then
            dtgAddBook.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
        addLoad = True
        If dtgAddBook.CurrentCell.Value = False Then
            chkAll.Checked = False
        Else


            If UnChkTemplate() Then
                chkAll.Checked = False
            Else
                chkAll.Checked = True

            End If
        End If
        addLoad = False
    End Sub
    ''' <summary>
    ''' Returns True as soon as any row's tick column is False.
    ''' </summary>
    Private Function UnChkTemplate() As Boolean
        Try
            For r As Integer = 0 To dtgAddBook.RowCount - 1
                If dtgAddBook.Rows(r).Cells(1).Value = False Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Read by Activated only when chkTemplate is ticked.
    ''' </summary>
    Public Property GetCategory() As String
        Get
            Return _getCategory
        End Get
        Set(ByVal Value As String)
            _getCategory = Value
        End Set
    End Property
    ''' <summary>
    ''' Template name that Activated puts into cmbTemplate.Text after binding that category's
    ''' templates; it is used only when GetCategory is also set.
    ''' </summary>
    Public Property GetTemplete() As String
        Get
            Return _getTemplete
        End Get
        Set(ByVal Value As String)
            _getTemplete = Value
        End Set
    End Property


#End Region

    ''' <summary>
    ''' Colours member-less group names blue whenever the grid formats a cell, so the colour holds
    ''' across repaints. It finds columns by name and runs only in group mode, where the
    ''' AddressCount column exists.
    ''' </summary>
    Private Sub dtgAddBook_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dtgAddBook.CellFormatting
        If rbtnGroup.Checked = True Then
            If dtgAddBook.Columns(e.ColumnIndex).Name = "GroupName" Then
                If dtgAddBook.Rows(e.RowIndex).Cells("AddressCount").Value <= 0 Then
                    dtgAddBook.Rows(e.RowIndex).Cells("GroupName").Style.ForeColor = Color.Blue
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recounts line breaks, then refuses the flash option when the message is over 70 characters
    ''' with each break counted once. Unticking the box inside this handler runs it again with
    ''' Checked False, which sets MaxLength back to 255 plus the breaks.
    ''' </summary>
    Private Sub chkFlashMsg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFlashMsg.CheckedChanged
        Dim pos As Int16 = 0
        Dim strMsg As String = ""
        cnt = 0
        strMsg = txtMessage.Text
        While strMsg <> ""
            pos = InStr(strMsg, vbCr)
            If pos > 0 Then

                cnt = cnt + 1
                strMsg = Mid(strMsg, pos + 1, Len(strMsg))

            Else
                strMsg = ""
            End If
        End While
        If chkFlashMsg.Checked = True And txtMessage.TextLength - cnt > 70 Then
            MessageBox.Show("Length of Flash Message should not be greater than 70 Character", "Send SMS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            chkFlashMsg.Checked = False
            txtMessage.Focus()

            Exit Sub
        End If
        If chkFlashMsg.Checked = True Then
            txtMessage.MaxLength = 70 + cnt
        Else
            txtMessage.MaxLength = 255 + cnt
        End If
    End Sub
End Class
