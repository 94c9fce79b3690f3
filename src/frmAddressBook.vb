''' <summary>
''' Shows the address book in one grid, dtgInbox, that switches between active contacts and active
''' groups, and lets the user tick rows to hand on to the send, delete, edit and import screens.
''' FillGrid and FillGroup query the OleDb connection cn, bind the result to the grid and call
''' GridSetup, which relies on a fixed column order: ID, then tick, then name, then city and mobile
''' number or member count. Column 1 is the tick column. chkAll pushes its state down to every row,
''' and the grid's dirty-state handler pushes row ticks back up to chkAll, with AddLoad keeping the
''' two from feeding each other. State passes to other forms through shared variables such as
''' AddressBook, EditNewContact, AddMode and strMobNo, which are set here before another form is
''' shown and this one is hidden; Activated reads AddressBook and EditNewContact back to choose the
''' view and the row to select. Deletes never remove rows; they set IsDeleted to 1 on the contact or
''' group and on its GroupDetail rows.
''' </summary>
Public Class frmAddressBook
    ''' <summary>
    ''' Filled by dtgInbox_MouseUp on each mouse release and hit-tested in dtgInbox_CellDoubleClick,
    ''' so a double-click on a data row opens it, while one on the header, where the hit-test row
    ''' index is -1, does nothing.
    ''' </summary>
    Dim dtgX As Integer, dtgY As Integer 'For Selecting Row without Clicking on Checkbox
    ''' <summary>
    ''' Set True only while dtgInbox_CurrentCellDirtyStateChanged adjusts chkAll;
    ''' chkAll_CheckedChanged exits while it is set, so matching the header box to the rows does not
    ''' in turn overwrite every row's tick.
    ''' </summary>
    Dim AddLoad As Boolean
    Private Sub frmAddressBook_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' AddressBook is a shared flag raised by the group double-click before frmGroup is shown.
        ' Seeing it here means the group list should come back, and clearing it makes the next
        ' activation fall back to contacts.
        If AddressBook = True Then
            AddressBook = False
            rbtnGroup.Checked = True 'For Add New Contact
            FillGroup("All") 'For Add New Contact
            ' Cleared only after FillGroup has run, because FillGroup selects the row whose
            ' GroupID equals EditNewContact; resetting it first would lose that selection.
            EditNewContact = 0 'For Add New Contact
        Else
            ' Any other activation reloads the full contact list, so a letter filter chosen before
            ' the form was hidden is not kept.
            rbtnIndividual.Checked = True
            FillGrid("All")
        End If
        ' Add, Import and Search are for contacts only, as rbtnGroup_Click leaves them.
        btnAdd.Enabled = rbtnIndividual.Checked
        btnImport.Enabled = rbtnIndividual.Checked
        btnSearch.Enabled = rbtnIndividual.Checked
        chkAll.Checked = False
    End Sub
    Private Sub frmAddressBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FrmSettings(Me)
        ' The list filled here depends on which radio button is already checked when the form
        ' loads.
        If rbtnIndividual.Checked = True Then
            FillGrid("All")
        ElseIf rbtnGroup.Checked = True Then
            FillGroup("All")
        End If
    End Sub
    ''' <summary>
    ''' Returns True as soon as any row's tick cell holds True. If none does, it returns False and
    ''' moves focus to the grid; btnDelete_Click takes False to mean that only the current row is
    ''' deleted. If reading a cell throws, the error is logged and shown and the function returns
    ''' False, the default for a Boolean function.
    ''' </summary>
    Private Function ChkTemplate() As Boolean
        Try
            For i = 0 To dtgInbox.RowCount - 1
                If dtgInbox.Rows(i).Cells(1).Value = (True) Then
                    Return True
                End If
            Next
            ChkTemplate = False
            dtgInbox.Select()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Loads active contacts into dtgInbox. strChr is either "All" for the whole list or a letter
    ''' from the letter links; for "B" the parameter becomes "B%", so only names starting with B are
    ''' returned, ordered by Name. An empty result unbinds the grid and shows lblNoData instead.
    ''' Errors are logged and shown, and the grid keeps what it held.
    ''' </summary>
    Private Sub FillGrid(ByVal strChr As String)
        Try
            Dim da As OleDb.OleDbDataAdapter
            If strChr = "All" Then
                ' IsDeleted is selected under an empty alias to serve as the tick column. Since
                ' only rows with IsDeleted = 0 are read, every tick starts off unset. The SELECT
                ' order fixes the indexes that GridSetup and btnSend_Click use: 0 AddressID, 1
                ' tick, 2 Name, 3 City, 4 MobileNo.
                da = New OleDb.OleDbDataAdapter("SELECT AddressID, IsDeleted as '' , Name, City, MobileNo " & _
                                                "FROM AddressBook where IsDeleted = 0 order by Name ", cn)
            Else
                da = New OleDb.OleDbDataAdapter("SELECT AddressID, IsDeleted as '' , Name, City, MobileNo " & _
                                                "FROM AddressBook where IsDeleted = 0 and Name like ? order by Name", cn)
                ' OleDb binds parameters by position, so the name given here is only a label for
                ' the single ? in the query.
                da.SelectCommand.Parameters.AddWithValue("@Name", strChr & "%")
            End If
            Dim ds As New DataSet
            da.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                lblNoData.Visible = False
                chkAll.Visible = True
                ' GridSetup freezes columns 0 and 1. They are unfrozen before the new table is
                ' bound, and GridSetup freezes them again afterwards. The count check skips this
                ' when the grid has no columns yet, as on the first fill or after an empty result
                ' unbound it.
                If dtgInbox.Columns.Count >= 2 Then
                    dtgInbox.Columns(0).Frozen = False
                    dtgInbox.Columns(1).Frozen = False
                End If
                dtgInbox.DataSource = ds.Tables(0)
                GridSetup()
            Else
                ' The wording follows the radio button, not the query, so FillGrid and FillGroup
                ' share the same empty-list messages.
                If rbtnGroup.Checked = True Then
                    lblNoData.Text = "No Groups Available"
                Else
                    lblNoData.Text = "No Contacts Available"
                End If
                lblNoData.Visible = True
                dtgInbox.DataSource = Nothing
                chkAll.Visible = False
            End If
            ' Every reload starts with the header box cleared, matching the new rows, which all
            ' arrive unticked.
            chkAll.Checked = False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Sizes and locks columns by index, so it must run only after a table with the expected column
    ''' order is bound. Contacts show the tick, Name, City and Mobile No; groups show the tick and
    ''' Group Name. Of the visible columns only the tick column stays editable, and it and the
    ''' hidden ID column are frozen so they stay in place when the grid scrolls sideways.
    ''' </summary>
    Private Sub GridSetup()
        If rbtnIndividual.Checked = True Then
            With dtgInbox
                .Columns(0).Visible = False
                .Columns(1).Width = 30
                .Columns(2).Width = 200
                .Columns(3).Width = 150
                .Columns(4).Width = 130
                .Columns(1).HeaderText = ""
                .Columns(4).HeaderText = "Mobile No"
                .Columns(2).ReadOnly = True
                .Columns(3).ReadOnly = True
                .Columns(4).ReadOnly = True
            End With
        Else
            With dtgInbox
                .Columns(0).Visible = False
                .Columns(1).Width = 30
                .Columns(2).Width = 200
                .Columns(1).HeaderText = ""
                .Columns(2).HeaderText = "Group Name"
                .Columns(2).ReadOnly = True
                ' AddressCount stays in the bound table because FillGroup and
                ' dtgInbox_CellFormatting read it to colour empty groups, but it is not shown.
                .Columns(3).Visible = False
            End With
        End If
        dtgInbox.Columns(1).Resizable = DataGridViewTriState.False
        dtgInbox.Columns(0).Frozen = True
        dtgInbox.Columns(1).Frozen = True
    End Sub
    ''' <summary>
    ''' Returns True if strMobileNo already appears as an item of the comma-separated list
    ''' StrFromString, which btnSend_Click builds with a trailing comma.
    ''' </summary>
    Private Function checkExistingMob(ByVal StrFromString As String, ByVal strMobileNo As String) As Boolean
        Dim arr() As String

        arr = Split(StrFromString, ",")
        ' The loop stops one short of UBound because the item after the trailing comma is empty.
        ' For "111,222," the array is {"111","222",""}, UBound is 2, and only indexes 0 and 1 are
        ' compared. An empty list splits into one empty item, so UBound is 0, nothing is compared
        ' and the result is False.
        For i = 0 To UBound(arr) - 1
            If arr(i) = strMobileNo Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Loads active groups the same way FillGrid loads contacts, with the same "All" or
    ''' leading-letter rule applied to GroupName. Each row also carries AddressCount, the number of
    ''' active GroupDetail rows for that group, counted by the correlated subquery. After binding,
    ''' groups with no active members get a blue name, and the row whose GroupID equals
    ''' EditNewContact is selected, which highlights the group last opened from the double-click.
    ''' </summary>
    Private Sub FillGroup(ByVal strChr As String)
        Try
            Dim da As OleDb.OleDbDataAdapter
            If strChr = "All" Then
                ' Column order is 0 GroupID, 1 tick, 2 GroupName, 3 AddressCount; GridSetup,
                ' btnSend_Click and the colouring loop below index into it.
                da = New OleDb.OleDbDataAdapter("SELECT GM.GroupID, GM.IsDeleted AS '', GM.GroupName, " & _
                                   "(Select count(GD.AddressId) from GroupDetail GD where GD.GroupId=GM.GroupID and GD.Isdeleted=0) AS AddressCount " & _
                                    "FROM GroupMaster AS GM WHERE GM.IsDeleted = 0 order by GM.GroupName ", cn)
            Else
                da = New OleDb.OleDbDataAdapter("SELECT GM.GroupID, GM.IsDeleted AS '', GM.GroupName ," & _
                                   "(Select count(GD.AddressId) from GroupDetail GD where GD.GroupId=GM.GroupID and GD.Isdeleted=0) AS AddressCount " & _
                                   "FROM GroupMaster AS GM where GM.IsDeleted = 0 and GM.GroupName like ? order by GM.GroupName", cn)
                da.SelectCommand.Parameters.AddWithValue("@GroupName", strChr & "%")
            End If
            Dim ds As New DataSet
            da.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                lblNoData.Visible = False
                chkAll.Visible = True
                If dtgInbox.Columns.Count >= 2 Then
                    dtgInbox.Columns(0).Frozen = False
                    dtgInbox.Columns(1).Frozen = False
                End If
                dtgInbox.DataSource = ds.Tables(0)
                For i = 0 To dtgInbox.Rows.Count - 1
                    ' Item(3, i) is AddressCount; a count of 0 marks a group with no active
                    ' members.
                    If dtgInbox.Item(3, i).Value <= 0 Then
                        dtgInbox.Rows(i).Cells(2).Style.ForeColor = Color.Blue
                    End If
                    ' EditNewContact is reset to 0 on other paths, and the > 0 test keeps it from
                    ' matching any row then. ClearSelection drops the grid's default selection so
                    ' that only the matched group stays selected.
                    If EditNewContact > 0 And dtgInbox.Item(0, i).Value = EditNewContact Then
                        dtgInbox.ClearSelection()
                        dtgInbox.Rows(i).Selected = True
                    End If
                Next
                GridSetup()
            Else
                If rbtnGroup.Checked = True Then
                    lblNoData.Text = "No Groups Available"
                Else
                    lblNoData.Text = "No Contacts Available"
                End If
                lblNoData.Visible = True
                dtgInbox.DataSource = Nothing
                chkAll.Visible = False
            End If
            chkAll.Checked = False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmNewAddress for a new contact. Resetting EditNewContact to 0 clears any ID left by
    ''' an earlier edit or group round trip.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        AddMode = "ADD"
        EditNewContact = 0
        frmNewAddress.MdiParent = frmMain
        frmNewAddress.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Opens the double-clicked row. Double-clicks on the tick column are ignored so that ticking a
    ''' box twice quickly does not open a form. The row test uses the position saved by
    ''' dtgInbox_MouseUp, while the ID comes from CurrentRow, which the first click has already
    ''' moved to that row.
    ''' </summary>
    Private Sub dtgInbox_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgInbox.CellDoubleClick
        Try
            If e.ColumnIndex <> 1 Then
                dtgInbox.HitTest(dtgX, dtgY)
                If dtgInbox.HitTest(dtgX, dtgY).RowIndex <> -1 Then
                    AddMode = "EDIT"
                    If rbtnIndividual.Checked = True Then
                        EditNewContact = dtgInbox.CurrentRow.Cells(0).Value
                        Me.Hide()
                        frmNewAddress.MdiParent = frmMain
                        frmNewAddress.Show()
                    ElseIf rbtnGroup.Checked = True Then
                        ' A group can only be opened while at least one active contact exists; the
                        ' whole active contact table is loaded just to count its rows.
                        Dim da As OleDb.OleDbDataAdapter
                        da = New OleDb.OleDbDataAdapter("SELECT AddressID, IsDeleted as '' , Name, City, MobileNo " & _
                                                        "FROM AddressBook where IsDeleted = 0 ", cn)
                        Dim ds As New DataSet
                        da.Fill(ds)
                        If ds.Tables(0).Rows.Count > 0 Then
                            EditNewContact = dtgInbox.CurrentRow.Cells(0).Value
                            ' Raising AddressBook makes frmAddressBook_Activated show the group
                            ' list again and reselect this GroupID, still held in EditNewContact,
                            ' when this form is next activated.
                            AddressBook = True
                            Me.Hide()
                            frmGroup.MdiParent = frmMain
                            frmGroup.Show()
                        Else
                            MessageBox.Show("No Contacts available in Address Book", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when a tick box is clicked. A checkbox cell would otherwise stay dirty until the
    ''' current cell changes, so the edit is committed at once to make CurrentCell.Value hold the
    ''' new tick. The header box is then matched to the rows: any untick clears it, and a tick sets
    ''' it only when UnChkTemplate finds no row left unticked.
    ''' </summary>
    Private Sub dtgInbox_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgInbox.CurrentCellDirtyStateChanged
        If dtgInbox.IsCurrentCellDirty Then
            dtgInbox.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
        ' While AddLoad is set, chkAll_CheckedChanged does not copy chkAll's new state back into
        ' every row. Without it, unticking one row after a select-all would untick all of them.
        AddLoad = True
        If dtgInbox.CurrentCell.Value = False Then
            chkAll.Checked = False
        Else
            If UnChkTemplate() = True Then
                chkAll.Checked = False
            Else
                chkAll.Checked = True
            End If
        End If
        AddLoad = False
    End Sub
    Private Sub dtgInbox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgInbox.DoubleClick

    End Sub
    ''' <summary>
    ''' Builds the shared comma-separated list strMobNo from the ticked rows and, if it is not
    ''' empty, shows frmSendSMS. The active contact table is read only to choose which warning to
    ''' show when nothing is ticked. Contact mode takes column 4 of each ticked row as it is; group
    ''' mode reads each ticked group's active members and adds each number once.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            ' Cleared first so that numbers from an earlier send do not carry over into this one.
            strMobNo = ""
            Dim da As OleDb.OleDbDataAdapter
            da = New OleDb.OleDbDataAdapter("SELECT AddressID, IsDeleted as '' , Name, City, MobileNo " & _
                                            "FROM AddressBook where IsDeleted = 0 ", cn)
            Dim ds As New DataSet
            da.Fill(ds)
            If rbtnIndividual.Checked = True Then
                If dtgInbox.RowCount > 0 Then
                    For i = 0 To dtgInbox.RowCount - 1
                        If dtgInbox.Rows(i).Cells(1).Value = (True) Then
                            ' There is no duplicate check in contact mode: two ticked contacts
                            ' with the same number put it in the list twice.
                            strMobNo = strMobNo & dtgInbox.Rows(i).Cells(4).Value & ","
                        End If
                    Next
                    If strMobNo <> "" Then
                        ' Drops the trailing comma left by the loop, so "111,222," becomes
                        ' "111,222".
                        strMobNo = Mid(strMobNo, 1, Len(strMobNo) - 1)
                        frmSendSMS.MdiParent = frmMain
                        frmSendSMS.Show()
                        Me.Hide()
                    Else
                        If ds.Tables(0).Rows.Count > 0 Then
                            MessageBox.Show("Please Select any one Address to Send SMS", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show("No Contacts available in Address Book", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If
                Else
                    MessageBox.Show("No Contacts are available", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else '############## Group ##################
                If dtgInbox.RowCount > 0 Then
                    For i = 0 To dtgInbox.RowCount - 1
                        If dtgInbox.Rows(i).Cells(1).Value = (True) Then
                            ' Joins the group's active GroupDetail rows to AddressBook for their
                            ' numbers. Deleting a contact also marks its GroupDetail rows deleted,
                            ' which keeps deleted contacts out of this result.
                            Dim da1 As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("SELECT GroupDetail.GroupID, " & _
                            "GroupDetail.AddressID, AddressBook.MobileNo FROM GroupDetail INNER JOIN AddressBook ON" & _
                            " GroupDetail.AddressID = AddressBook.AddressID WHERE (((GroupDetail.GroupID)=?) AND ((GroupDetail.IsDeleted)=0))", cn)
                            da1.SelectCommand.Parameters.AddWithValue("@GroupID", dtgInbox.Rows(i).Cells(0).Value)
                            Dim ds1 As DataSet = New DataSet()
                            da1.Fill(ds1)
                            If ds1.Tables(0).Rows.Count > 0 Then
                                For j = 0 To ds1.Tables(0).Rows.Count - 1
                                    ' Item(2) is MobileNo. checkExistingMob skips a number already
                                    ' added by this or an earlier ticked group, so a contact who
                                    ' belongs to two ticked groups appears once.
                                    If checkExistingMob(strMobNo, ds1.Tables(0).Rows(j).Item(2)) = False Then
                                        strMobNo = strMobNo & ds1.Tables(0).Rows(j).Item(2) & ","
                                    End If
                                Next
                            Else
                                ' One ticked group with no active members stops the whole send,
                                ' even when other ticked groups had numbers; none of them stay in
                                ' strMobNo.
                                MessageBox.Show(dtgInbox.Rows(i).Cells(2).Value & " Group does not have Mobile Numbers", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                strMobNo = ""
                                Exit Sub
                            End If
                        End If
                    Next
                Else
                    MessageBox.Show("No Groups are available", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' Trimmed the same way as in contact mode; the list is empty here only when no
                ' group was ticked.
                If strMobNo <> "" Then
                    strMobNo = Mid(strMobNo, 1, Len(strMobNo) - 1)
                    frmSendSMS.MdiParent = frmMain
                    frmSendSMS.Show()
                    Me.Hide()
                Else
                    MessageBox.Show("Please Select any one to Send SMS", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the header box's state into every row's tick cell. It is skipped while AddLoad is
    ''' set, when the header box is only being matched to the rows.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        If AddLoad = True Then Exit Sub
        For i = 0 To dtgInbox.RowCount - 1
            dtgInbox.Rows(i).Cells(1).Value = chkAll.Checked
        Next
    End Sub
    ''' <summary>
    ''' Soft-deletes contacts or groups by setting IsDeleted to 1, and also sets it on GroupDetail,
    ''' so deleted contacts drop out of their groups and deleted groups lose their members. Which
    ''' rows go depends on the ticks: with none ticked only CurrentRow is deleted; with chkAll set
    ''' the ticked IDs are gathered into one IN list; otherwise each ticked row gets its own pair of
    ''' updates. The list is reloaded after each confirmed delete.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim i As Integer
        Dim strAddressIDs As String
        Dim j As Integer
        Dim strGroupIDs As String
        Try
            If dtgInbox.Rows.Count > 0 Then
                ' ChkTemplate returning False means no row is ticked, so the delete applies to the
                ' highlighted current row.
                If ChkTemplate() = False Then
                    If rbtnIndividual.Checked = True Then
                        If MessageBox.Show("Do you want to Delete Current Address?", "Address Book", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            SaveQuery("Update AddressBook set Isdeleted=1 where AddressID=" & dtgInbox.CurrentRow.Cells(0).Value & "")
                            SaveQuery("Update GroupDetail set isdeleted =1 where AddressID=" & dtgInbox.CurrentRow.Cells(0).Value & "")
                            FillGrid("All")
                        End If
                    ElseIf rbtnGroup.Checked = True Then
                        ChkTemplate()
                        If MessageBox.Show("Do you want to Delete Current Group?", "Address Book", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            SaveQuery("Update GroupMaster set Isdeleted=1 where GroupID=" & dtgInbox.CurrentRow.Cells(0).Value & "")
                            SaveQuery("Update GroupDetail set Isdeleted=1 where GroupID=" & dtgInbox.CurrentRow.Cells(0).Value & "")
                            FillGroup("All")
                        End If
                    End If
                ElseIf chkAll.Checked = True Then
                    If rbtnIndividual.Checked = True Then
                        If MessageBox.Show("Do you want to Delete All Addresses?", "Address Book", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            strAddressIDs = ""
                            For i = 0 To dtgInbox.RowCount - 1
                                If dtgInbox.Rows(i).Cells(1).Value = True Then
                                    strAddressIDs = strAddressIDs + (dtgInbox.Rows(i).Cells(0).Value & ",")
                                End If
                            Next
                            ' IDs are joined as "3,7,9," and the trailing comma is removed, giving
                            ' AddressID in (3,7,9) in both updates.
                            strAddressIDs = Mid(strAddressIDs, 1, Len(strAddressIDs) - 1)
                            SaveQuery("Update AddressBook set Isdeleted=1 where AddressID in (" & strAddressIDs & ")")
                            SaveQuery("Update GroupDetail set isdeleted =1 where AddressID in (" & strAddressIDs & ")")
                            FillGrid("All")
                        End If
                    ElseIf rbtnGroup.Checked = True Then
                        If MessageBox.Show("Do you want to Delete All Groups?", "Address Book", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            strGroupIDs = ""
                            For j = 0 To dtgInbox.RowCount - 1
                                If dtgInbox.Rows(j).Cells(1).Value = True Then
                                    strGroupIDs = strGroupIDs + (dtgInbox.Rows(j).Cells(0).Value & ",")
                                End If
                            Next
                            strGroupIDs = Mid(strGroupIDs, 1, Len(strGroupIDs) - 1)
                            ' The extra isdeleted = 0 test limits both updates to rows not already
                            ' deleted.
                            SaveQuery("Update GroupMaster set Isdeleted=1 where isdeleted = 0 and GroupID in (" & strGroupIDs & ")")
                            SaveQuery("Update GroupDetail set Isdeleted=1 where ISDeleted = 0 and GroupID in (" & strGroupIDs & ")")
                            FillGroup("All")
                        End If
                    End If
                Else
                    If rbtnIndividual.Checked = True Then
                        If MessageBox.Show("Do you want to Delete All Selected Addresses?", "Address Book", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            For i = 0 To dtgInbox.RowCount - 1
                                If dtgInbox.Rows(i).Cells(1).Value = True Then
                                    SaveQuery("Update AddressBook set Isdeleted=1 where AddressID=" & dtgInbox.Rows(i).Cells(0).Value & "")
                                    SaveQuery("Update GroupDetail set isdeleted =1 where AddressID=" & dtgInbox.Rows(i).Cells(0).Value & "")
                                End If
                            Next
                            FillGrid("All")
                        End If
                    ElseIf rbtnGroup.Checked = True Then
                        If MessageBox.Show("Do you want to Delete All Selected Groups?", "Address Book", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            For i = 0 To dtgInbox.RowCount - 1
                                If dtgInbox.Rows(i).Cells(1).Value = True Then
                                    SaveQuery("Update GroupMaster set Isdeleted=1 where GroupID=" & dtgInbox.Rows(i).Cells(0).Value & "")
                                    SaveQuery("Update GroupDetail set Isdeleted=1 where GroupID=" & dtgInbox.Rows(i).Cells(0).Value & "")
                                End If
                            Next
                            FillGroup("All")
                        End If
                    End If
                End If
                ' In group mode rbtnGroup_Click runs again to reset the buttons and the header box
                ' and to reload the groups.
                If rbtnGroup.Checked = True Then
                    rbtnGroup_Click(sender, e)
                End If
            Else
                ' Reached when the grid has no rows, including after an empty result unbound it.
                If rbtnIndividual.Checked = True Then
                    MessageBox.Show("There is no Address to Delete", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf rbtnGroup.Checked = True Then
                    MessageBox.Show("There is no Group to Delete", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Function ChkSelected() As Boolean
        Try
            For i = 0 To dtgInbox.RowCount - 1
                If dtgInbox.Rows(i).Cells(1).Value = (True) Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        frmImport.MdiParent = frmMain
        frmImport.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Add, Import and Search work on contacts, so they are enabled here and disabled by
    ''' rbtnGroup_Click. These handlers use Click, which setting Checked from code does not raise,
    ''' so Activated sets the buttons itself.
    ''' </summary>
    Private Sub rbtnIndividual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnIndividual.Click
        lblNoData.Visible = False
        btnAdd.Enabled = True
        btnImport.Enabled = True
        btnSearch.Enabled = True
        chkAll.Checked = False
        FillGrid("All")
    End Sub
    Private Sub rbtnGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnGroup.Click
        lblNoData.Visible = False
        btnAdd.Enabled = False
        btnImport.Enabled = False
        btnSearch.Enabled = False
        chkAll.Checked = False
        FillGroup("All")
    End Sub
    ''' <summary>
    ''' Each letter link filters the current list to contact or group names starting with that
    ''' letter. LinkChangeColor first clears the visited state of every link, and then the clicked
    ''' link is marked visited, so only the active filter shows in the visited colour.
    ''' </summary>
    Private Sub LnkA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Lnk1.LinkClicked
        LinkChangeColor()
        Me.Lnk1.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("A")
        Else
            FillGroup("A")
        End If
    End Sub
    Private Sub lnkB_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk2.LinkClicked
        LinkChangeColor()
        Me.lnk2.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("B")
        Else
            FillGroup("B")
        End If
    End Sub
    Private Sub lnkC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk3.LinkClicked
        LinkChangeColor()
        Me.lnk3.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("C")
        Else
            FillGroup("C")
        End If
    End Sub
    Private Sub lnkD_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk4.LinkClicked
        LinkChangeColor()
        Me.lnk4.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("D")
        Else
            FillGroup("D")
        End If
    End Sub
    Private Sub lnkE_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk5.LinkClicked
        LinkChangeColor()
        Me.lnk5.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("E")
        Else
            FillGroup("E")
        End If
    End Sub
    Private Sub lnkF_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk6.LinkClicked
        LinkChangeColor()
        Me.lnk6.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("F")
        Else
            FillGroup("F")
        End If
    End Sub
    Private Sub lnkG_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk7.LinkClicked
        LinkChangeColor()
        Me.lnk7.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("G")
        Else
            FillGroup("G")
        End If
    End Sub
    Private Sub lnkH_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk8.LinkClicked
        LinkChangeColor()
        Me.lnk8.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("H")
        Else
            FillGroup("H")
        End If
    End Sub
    Private Sub lnkI_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk9.LinkClicked
        LinkChangeColor()
        Me.lnk9.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("I")
        Else
            FillGroup("I")
        End If
    End Sub
    Private Sub lnkJ_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk10.LinkClicked
        LinkChangeColor()
        Me.lnk10.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("J")
        Else
            FillGroup("J")
        End If
    End Sub
    Private Sub lnkK_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk11.LinkClicked
        LinkChangeColor()
        Me.lnk11.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("K")
        Else
            FillGroup("K")
        End If
    End Sub
    Private Sub lnkL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk12.LinkClicked
        LinkChangeColor()
        Me.lnk12.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("L")
        Else
            FillGroup("L")
        End If
    End Sub
    Private Sub lnkM_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk13.LinkClicked
        LinkChangeColor()
        Me.lnk13.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("M")
        Else
            FillGroup("M")
        End If
    End Sub
    Private Sub lnkN_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk14.LinkClicked
        LinkChangeColor()
        Me.lnk14.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("N")
        Else
            FillGroup("N")
        End If
    End Sub
    Private Sub lnkO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk15.LinkClicked
        LinkChangeColor()
        Me.lnk15.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("O")
        Else
            FillGroup("O")
        End If
    End Sub
    Private Sub LnkP_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Lnk16.LinkClicked
        LinkChangeColor()
        Me.Lnk16.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("P")
        Else
            FillGroup("P")
        End If
    End Sub
    Private Sub lnkQ_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk17.LinkClicked
        LinkChangeColor()
        Me.lnk17.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("Q")
        Else
            FillGroup("Q")
        End If
    End Sub
    Private Sub lnkR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk18.LinkClicked
        LinkChangeColor()
        Me.lnk18.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("R")
        Else
            FillGroup("R")
        End If
    End Sub
    Private Sub lnkS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk19.LinkClicked
        LinkChangeColor()
        Me.lnk19.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("S")
        Else
            FillGroup("S")
        End If
    End Sub
    Private Sub lnkT_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk20.LinkClicked
        LinkChangeColor()
        Me.lnk20.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("T")
        Else
            FillGroup("T")
        End If
    End Sub
    Private Sub lnkU_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk21.LinkClicked
        LinkChangeColor()
        Me.lnk21.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("U")
        Else
            FillGroup("U")
        End If
    End Sub
    Private Sub lnkV_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk22.LinkClicked
        LinkChangeColor()
        Me.lnk22.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("V")
        Else
            FillGroup("V")
        End If
    End Sub
    Private Sub lnkW_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk23.LinkClicked
        LinkChangeColor()
        Me.lnk23.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("W")
        Else
            FillGroup("W")
        End If
    End Sub
    Private Sub lnkX_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk24.LinkClicked
        LinkChangeColor()
        Me.lnk24.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("X")
        Else
            FillGroup("X")
        End If
    End Sub
    Private Sub lnkY_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk25.LinkClicked
        LinkChangeColor()
        Me.lnk25.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("Y")
        Else
            FillGroup("Y")
        End If
    End Sub
    Private Sub lnkZ_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk26.LinkClicked
        LinkChangeColor()
        Me.lnk26.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("Z")
        Else
            FillGroup("Z")
        End If
    End Sub
    ''' <summary>
    ''' The All link removes the letter filter and reloads the whole list in the current mode.
    ''' </summary>
    Private Sub lnkAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnk0.LinkClicked
        LinkChangeColor()
        Me.lnk0.LinkVisited = True
        If rbtnIndividual.Checked = True Then
            FillGrid("All")
        Else
            FillGroup("All")
        End If
    End Sub
    ''' <summary>
    ''' Resets all letter links and the All link to the unvisited colour; each link handler calls it
    ''' before marking its own link.
    ''' </summary>
    Private Sub LinkChangeColor()
        lnk0.LinkVisited = False
        Lnk1.LinkVisited = False
        lnk2.LinkVisited = False
        lnk3.LinkVisited = False
        lnk4.LinkVisited = False
        lnk5.LinkVisited = False
        lnk6.LinkVisited = False
        lnk7.LinkVisited = False
        lnk8.LinkVisited = False
        lnk9.LinkVisited = False
        lnk0.LinkVisited = False
        lnk10.LinkVisited = False
        lnk11.LinkVisited = False
        lnk12.LinkVisited = False
        lnk13.LinkVisited = False
        lnk14.LinkVisited = False
        lnk15.LinkVisited = False
        Lnk16.LinkVisited = False
        lnk17.LinkVisited = False
        lnk18.LinkVisited = False
        lnk19.LinkVisited = False
        lnk20.LinkVisited = False
        lnk21.LinkVisited = False
        lnk22.LinkVisited = False
        lnk23.LinkVisited = False
        lnk24.LinkVisited = False
        lnk25.LinkVisited = False
        lnk26.LinkVisited = False
    End Sub
    ''' <summary>
    ''' Keeps the last mouse-up position, in grid coordinates, for the hit-test in
    ''' dtgInbox_CellDoubleClick.
    ''' </summary>
    Private Sub dtgInbox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtgInbox.MouseUp
        dtgX = e.X
        dtgY = e.Y
    End Sub
    ''' <summary>
    ''' Unlike the group double-click, this leaves AddressBook and EditNewContact unchanged before
    ''' frmGroup is shown.
    ''' </summary>
    Private Sub btnGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroup.Click
        frmGroup.MdiParent = Me.MdiParent
        frmGroup.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' The tooltip text is assigned each time the pointer enters the button.
    ''' </summary>
    Private Sub btnAdd_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.MouseEnter
        ToolTip1.SetToolTip(btnAdd, "Add New Address")
    End Sub
    Private Sub btnGroup_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroup.MouseEnter
        ToolTip1.SetToolTip(btnGroup, "Add New Group")
    End Sub
    Private Sub btnDelete_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseEnter
        ToolTip1.SetToolTip(btnDelete, "Delete Selected Address")
    End Sub
    Private Sub btnImport_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.MouseEnter
        ToolTip1.SetToolTip(btnImport, "Import Excel/CSV File")
    End Sub
    Private Sub btnSearch_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.MouseEnter
        ToolTip1.SetToolTip(btnSearch, "Search Addresses")
    End Sub
    Private Sub btnSend_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSend.MouseEnter
        ToolTip1.SetToolTip(btnSend, "Send SMS to Selected Address")
    End Sub
    ''' <summary>
    ''' Actfrm is set to "Search" before frmSearch opens. As with the other navigation buttons, this
    ''' form is hidden rather than closed, and frmAddressBook_Activated refills the grid when it is
    ''' activated again.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Actfrm = "Search"
        frmSearch.MdiParent = frmMain
        frmSearch.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Returns True when any row's tick cell holds False, meaning not every row is ticked; the
    ''' dirty-state handler uses this to decide whether the header box may be set. An empty grid
    ''' returns False.
    ''' </summary>
    Private Function UnChkTemplate() As Boolean
        Try
            For i = 0 To dtgInbox.RowCount - 1
                If dtgInbox.Rows(i).Cells(1).Value = (False) Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Applies the same blue rule as FillGroup as each GroupName cell is formatted for display.
    ''' Cells are looked up by the column names GroupName and AddressCount that FillGroup's SQL
    ''' gives them; a contact table has no GroupName column, so nothing is coloured in contact mode.
    ''' </summary>
    Private Sub dtgInbox_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dtgInbox.CellFormatting
        If rbtnGroup.Checked = True Then
            If dtgInbox.Columns.Item(e.ColumnIndex).Name = "GroupName" Then
                If dtgInbox.Rows(e.RowIndex).Cells("AddressCount").Value <= 0 Then
                    dtgInbox.Rows(e.RowIndex).Cells("GroupName").Style.ForeColor = Color.Blue
                End If
            End If
        End If
    End Sub
End Class
