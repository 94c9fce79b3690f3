' Lets the user build, open and edit contact groups: one grid lists live address-book entries, a
' second holds the members being chosen, and a third lists saved groups with their member counts.
' Members move into and out of the member grid through the add and remove handlers, which keep the
' field r equal to the index of the last member row, with Addload telling the RowsRemoved handler
' when a removal has already been counted. Opening a group reloads its name and members from
' GroupMaster and GroupDetail and reuses the add logic. Saving validates, then writes GroupMaster
' and rewrites GroupDetail through SaveQuery, with GrpAddMode choosing insert or update.
Imports System.Data.OleDb
Public Class frmGroup
    ''' <summary>
    ''' Last mouse-up position inside dtgOpen, set by dtgOpen_MouseUp and used by the double-click
    ''' handler to hit-test which row was clicked.
    ''' </summary>
    Dim dtgX As Integer
    Dim dtgY As Integer
    ''' <summary>
    ''' Holds "Add", "Edit" or "" and decides which branch ValidationGroup and btnSave_Click take;
    ''' any other value makes Save report nothing to save.
    ''' </summary>
    Dim GrpAddMode As String
    ''' <summary>
    ''' Id of the group being edited, set by GetGroupData; Edit-mode validation and saving build
    ''' their SQL from it.
    ''' </summary>
    Dim GroupID As Long
    ''' <summary>
    ''' Index of the last row in dtgSelectedAdd, so -1 means the grid is empty; e.g. with two member
    ''' rows r is 1, and the next add increments it to 2 and fills Rows(2).
    ''' </summary>
    Dim r As Integer = -1
    ''' <summary>
    ''' While True, dtgSelectedAdd_RowsRemoved leaves r alone because the caller adjusts or resets r
    ''' itself.
    ''' </summary>
    Dim Addload As Boolean


    ''' <summary>
    ''' FrmSettings is applied again on every activation, not only when the form loads.
    ''' </summary>
    Private Sub frmGroup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        FrmSettings(Me)
    End Sub
    ''' <summary>
    ''' Order matters: GetGroupData needs dtgOpen filled by LoadGroup to pass its row check and
    ''' dtgAddBook filled by GetAddressBook to match members, so both loads run first.
    ''' </summary>
    Private Sub frmGroup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            FrmSettings(Me)
            LoadGroup()
            GetAddressBook()
            GrpAddMode = "Add"
            ' A nonzero EditNewContact opens that group straight into edit mode; ClearAll sets it
            ' back to 0.
            If EditNewContact <> 0 Then
                GetGroupData(EditNewContact)
                GrpAddMode = "Edit"
                Label5.Text = "Edit Group"
            Else
                Label5.Text = "Group"
            End If
            Dim ds As New DataSet
            Dim da As OleDbDataAdapter
            ' Only the row count of this query is used: with no live contacts, creating or opening
            ' a group is disabled.
            da = New OleDbDataAdapter("SELECT AddressID, IsDeleted as '' , Name, City, MobileNo FROM AddressBook where IsDeleted = 0 ", cn)
            da.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                btnNew.Enabled = True
                btnGroupOpen.Enabled = True
            Else
                btnNew.Enabled = False
                btnGroupOpen.Enabled = False
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the group list whenever focus enters the group box.
    ''' </summary>
    Private Sub grpOpen_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpOpen.Enter
        LoadGroup()
    End Sub
    ''' <summary>
    ''' Returns "" both when no live group has this id and after an error, so callers cannot tell
    ''' the two apart.
    ''' </summary>
    Private Function GetGroupName(ByVal lngGroupID As Long) As String
        Try
            Dim rsGrpName As New DataSet
            Dim AC As New OleDbDataAdapter("SELECT Groupname FROM GroupMaster where GroupID = " & lngGroupID & " and Isdeleted =0", cn)
            AC.Fill(rsGrpName)
            If rsGrpName.Tables(0).Rows.Count > 0 Then
                Return rsGrpName.Tables(0).Rows(0).Item("GroupName")
            Else
                Return ""
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Resets the member grid, then fills it with the group's saved members and switches the panels
    ''' to the editing view; does nothing but warn when dtgOpen has no rows.
    ''' </summary>
    Private Sub GetGroupData(ByVal lngGroupID As Long)
        Try
            Dim r As Integer
            Dim intRow As Integer
            If dtgOpen.Rows.Count > 0 Then
                GrpAddMode = "Edit"
                Label5.Text = "Edit Group"
                dtgAddBook.ClearSelection()
                GroupID = lngGroupID
                ' Removes the first row each pass until the list is empty. Me.r follows each removal
                ' here, so Addload keeps RowsRemoved from taking it down a second time.
                Addload = True
                While (dtgSelectedAdd.Rows.Count > 0)
                    If dtgSelectedAdd.Rows.Count > 0 Then
                        For r = 0 To dtgSelectedAdd.Rows.Count - 1
                            dtgSelectedAdd.Rows.Remove(dtgSelectedAdd.Rows(r))
                            Me.r = Me.r - 1
                            Exit For
                        Next
                    End If
                End While
                Addload = False
                ' The name is loaded after the member grid is emptied and before members are
                ' matched against the address book.
                txtGroupName.Text = GetGroupName(lngGroupID)
                Dim rsGrp As New DataSet
                Dim AC As New OleDbDataAdapter("SELECT GroupID,AddressID FROM GroupDetail where GroupID = " & lngGroupID & " and Isdeleted =0", cn)
                AC.Fill(rsGrp)
                ' Only members whose AddressID is still in dtgAddBook get selected; GetAddressBook
                ' loads only contacts with IsDeleted = 0, so detail rows for deleted contacts are
                ' dropped here.
                If rsGrp.Tables(0).Rows.Count > 0 Then
                    For intRow = 0 To rsGrp.Tables(0).Rows.Count - 1
                        For r = 0 To dtgAddBook.Rows.Count - 1
                            If dtgAddBook.Rows(r).Cells("AddressID").Value = rsGrp.Tables(0).Rows(intRow).Item("AddressID") Then
                                dtgAddBook.Rows(r).Selected = True
                            End If
                        Next
                    Next
                    ' Reuses the add button's logic, so each matched contact is copied once and
                    ' ChkNameAvailable stops duplicates. btnAdd_Click reads neither argument.
                    btnAdd_Click(Nothing, Nothing)
                    ' Clears the selection left in dtgAddBook by the matching loop so it does not
                    ' carry over into the user's next Add.
                    ClearSelection()
                End If
                grpOpen.Visible = False
                Panel1.Visible = True
                Panel2.Visible = True
                Panel3.Visible = False
            Else
                MessageBox.Show("There is no Group to Open", "Group", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Both branches bind the table, so an empty address book still gives the grid its columns
    ''' before SetAddressBookGrid indexes them.
    ''' </summary>
    Private Sub GetAddressBook()
        Try
            Dim AC As New OleDbDataAdapter("SELECT AddressID, Name, MobileNo FROM AddressBook where IsDeleted = 0", cn)
            Dim rsAddress As New DataSet
            AC.Fill(rsAddress)
            If rsAddress.Tables(0).Rows.Count > 0 Then
                dtgAddBook.DataSource = rsAddress.Tables(0)
                SetAddressBookGrid()
            Else
                dtgAddBook.DataSource = rsAddress.Tables(0)
                SetAddressBookGrid()
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Column positions follow the SELECT order in GetAddressBook: 0 is AddressID, hidden, and 2 is
    ''' MobileNo.
    ''' </summary>
    Private Sub SetAddressBookGrid()
        Try
            With Me.dtgAddBook
                .Columns(0).Visible = False
                .Columns(2).HeaderText = "Mobile No"
            End With
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when AddID is already in column 0 of dtgSelectedAdd and selects that row as a
    ''' side effect; with an empty grid, no match or an error, the function's default False is
    ''' returned.
    ''' </summary>
    Private Function ChkNameAvailable(ByVal AddID As Long) As Boolean
        Try
            Dim I As Integer
            If dtgSelectedAdd.Rows.Count > 0 Then
                ChkNameAvailable = False
                For I = 0 To dtgSelectedAdd.Rows.Count - 1
                    If dtgSelectedAdd.Rows(I).Cells(0).Value = AddID Then
                        dtgSelectedAdd.Rows(I).Selected = True
                        ChkNameAvailable = True
                        Exit Function
                    Else
                        ChkNameAvailable = False
                    End If
                Next
            End If
            Exit Function
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when the trimmed name is non-empty, not used by another live group, and at
    ''' least one member row exists; after an error it returns the default False.
    ''' </summary>
    Private Function ValidationGroup() As Boolean
        Try
            If Trim(txtGroupName.Text) = "" Then
                MessageBox.Show("Please Specify Group Name", "Group", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtGroupName.Focus()
                Return False
            End If
            If GrpAddMode = "Add" Then
                ' Quotes in the name are doubled so the SQL string literal stays closed.
                Dim AC As New OleDbDataAdapter("SELECT * FROM GroupMaster where IsDeleted = 0 AND Groupname ='" & Trim(txtGroupName.Text.Replace("'", "''")) & "'", cn)
                Dim rsGrpName As New DataSet
                ' DataAdapter.Fill opens and then closes the connection itself when it starts
                ' closed, so the query runs against a closed connection here.
                If cn.State = ConnectionState.Open Then cn.Close()
                AC.Fill(rsGrpName)
                If rsGrpName.Tables(0).Rows.Count > 0 Then
                    MessageBox.Show("Duplicate Group Name Not Allowed", "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtGroupName.Focus()
                    Return False
                End If
            Else
                ' Excluding the current GroupID lets an edited group keep its own name: editing
                ' group 5 named "Team" and saving "Team" matches no other row and passes.
                Dim AC As New OleDbDataAdapter("SELECT * FROM GroupMaster where IsDeleted = 0 AND Groupname ='" & Trim(txtGroupName.Text.Replace("'", "''")) & "' and groupid<>" & GroupID & "", cn)
                Dim rsGrpName As New DataSet
                If cn.State = ConnectionState.Open Then cn.Close()
                AC.Fill(rsGrpName)
                If rsGrpName.Tables(0).Rows.Count > 0 Then
                    MessageBox.Show("Duplicate Group Name Not Allowed", "Group", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtGroupName.Focus()
                    Return False
                End If
            End If
            If dtgSelectedAdd.Rows.Count = 0 Then
                MessageBox.Show("Please select more than one Address", "Group", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                dtgAddBook.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Addload suppresses RowsRemoved while Rows.Clear runs, because r is reset straight to -1
    ''' here.
    ''' </summary>
    Private Sub ClearAll()
        Addload = True
        EditNewContact = 0
        r = -1
        dtgSelectedAdd.Rows.Clear()
        txtGroupName.Text = ""
        Addload = False
    End Sub
    ''' <summary>
    ''' The aggregate returns a single row, and its value is taken as the id of the group just
    ''' inserted by btnSave_Click; the function starts at 0, so after an error 0 is returned.
    ''' </summary>
    Private Function GetLastGroupID() As Long
        Try
            GetLastGroupID = 0
            ' This depends on the newly inserted row having the highest GroupID among live groups.
            Dim oleCmd As New OleDb.OleDbDataAdapter("SELECT max(GroupID) FROM GroupMaster where IsDeleted = 0", cn)
            Dim rsgrp As New DataSet
            oleCmd.Fill(rsgrp)
            If rsgrp.Tables(0).Rows.Count > 0 Then
                GetLastGroupID = rsgrp.Tables(0).Rows(0).Item(0)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub LoadGroup()
        Try
            Dim intCount As Integer
            ' The correlated subquery counts each group's live GroupDetail rows as AddressCount,
            ' so groups with no members are still listed, with a count of 0.
            Dim AC As New OleDbDataAdapter("SELECT GM.GroupID, GM.GroupName, (Select count(GD.AddressId) from GroupDetail GD where GD.GroupId=GM.GroupID and GD.Isdeleted=0) AS AddressCount FROM GroupMaster AS GM WHERE GM.IsDeleted = 0 ", cn)
            Dim rsGrp As New DataSet
            AC.Fill(rsGrp)
            If rsGrp.Tables(0).Rows.Count > 0 Then
                lblNoData.Visible = False
                dtgOpen.DataSource = rsGrp.Tables(0)
                For intCount = 0 To dtgOpen.Rows.Count - 1
                    ' Column 2 is AddressCount; a group with count 0 gets a blue name and the rest
                    ' black.
                    If dtgOpen.Item(2, intCount).Value <= 0 Then
                        dtgOpen.Rows(intCount).Cells(1).Style.ForeColor = Color.Blue
                    Else
                        dtgOpen.Rows(intCount).Cells(1).Style.ForeColor = Color.Black
                    End If
                Next
                SetOpenGrid()
            Else
                lblNoData.Text = "No Groups Available"
                lblNoData.Visible = True
                dtgOpen.DataSource = Nothing
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Indexes follow LoadGroup's SELECT order: GroupID and AddressCount are hidden, leaving only
    ''' the read-only group name visible.
    ''' </summary>
    Private Sub SetOpenGrid()
        Try
            With Me.dtgOpen
                .Columns(0).Visible = False
                .Columns(1).HeaderText = "Group Name"
                .Columns(2).Visible = False
                .Columns(1).ReadOnly = True
            End With
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ClearSelection()
        Try
            Dim i As Integer
            For i = 0 To dtgAddBook.Rows.Count - 1
                dtgAddBook.Rows(i).Selected = False
            Next
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Copies each chosen address-book row not yet in the member grid, appending it at index r + 1;
    ''' a row counts as chosen when its first cell reports Selected.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Dim I As Integer
            For I = 0 To dtgAddBook.Rows.Count - 1
                ' AndAlso means ChkNameAvailable runs only for chosen rows, so its side effect of
                ' selecting an existing member row happens only for those.
                If dtgAddBook.Rows(I).Cells(0).Selected AndAlso Not ChkNameAvailable(dtgAddBook.Rows(I).Cells(0).Value) Then
                    dtgSelectedAdd.Rows.Add()
                    r = r + 1
                    ' Columns 0 to 2 of both grids are AddressID, Name and MobileNo in that order.
                    dtgSelectedAdd.Rows(r).Cells(0).Value = dtgAddBook.Rows(I).Cells(0).Value
                    dtgSelectedAdd.Rows(r).Cells(1).Value = dtgAddBook.Rows(I).Cells(1).Value
                    dtgSelectedAdd.Rows(r).Cells(2).Value = dtgAddBook.Rows(I).Cells(2).Value
                End If
            Next
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Walks backwards so that RemoveAt does not shift rows that have not been visited yet, and
    ''' removes the rows selected when "<" was pressed: a removal selects the row that becomes current.
    ''' r is decremented here once per row, and Addload keeps RowsRemoved from doing it a second time.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Try
            Dim I As Integer
            Dim selectedRows = dtgSelectedAdd.SelectedRows.Cast(Of DataGridViewRow).ToList()
            For I = dtgSelectedAdd.Rows.Count - 1 To 0 Step -1
                If selectedRows.Contains(dtgSelectedAdd.Rows(I)) Then
                    Addload = True
                    dtgSelectedAdd.Rows.RemoveAt(I)
                    r = r - 1
                    Addload = False
                End If
            Next
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' In both modes the detail rows are written from the current contents of dtgSelectedAdd,
    ''' column 0 giving the AddressID.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim lngGId As Long
            Dim intG As Integer
            If GrpAddMode = "Add" Then
                If ValidationGroup() Then
                    SaveQuery("INSERT INTO GROUPMASTER (GROUPNAME) VALUES ('" & Trim(txtGroupName.Text.Replace("'", "''")) & "')")
                    ' The new group's id is read back after the master insert, since the detail
                    ' inserts need it.
                    lngGId = GetLastGroupID()
                    For intG = 0 To dtgSelectedAdd.Rows.Count - 1
                        SaveQuery("INSERT INTO GROUPDETAIL (GROUPID,ADDRESSID) VALUES (" & lngGId & "," & Val(dtgSelectedAdd.Rows(intG).Cells(0).Value) & ")")
                    Next
                    MessageBox.Show("Group Create Successfully", "Group", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    Exit Sub
                End If
            ElseIf GrpAddMode = "Edit" Then
                If ValidationGroup() Then
                    SaveQuery("Update GROUPMASTER set GroupName='" & Trim(txtGroupName.Text.Replace("'", "''")) & "' where GroupID =" & GroupID & "")
                    ' Edit mode deletes all detail rows of the group and inserts the current
                    ' members again, instead of comparing old and new lists.
                    SaveQuery("Delete from GrouPDetail where GroupID=" & GroupID & "")
                    For intG = 0 To dtgSelectedAdd.Rows.Count - 1
                        SaveQuery("INSERT INTO GROUPDETAIL (GROUPID,ADDRESSID) VALUES (" & GroupID & ",'" & Trim(dtgSelectedAdd.Rows(intG).Cells(0).Value) & "')")
                    Next
                    MessageBox.Show("Group Update Successfully", "Group", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    Exit Sub
                End If
            Else
                ' Reached when GrpAddMode is neither "Add" nor "Edit", e.g. "" after Cancel; with
                ' no Exit Sub here, the view reset below still runs.
                MessageBox.Show("There is Nothing to Save in Group", "Group", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' The global AddressBook flag picks the next view: False returns to the refreshed
            ' group list, True shows frmAddressBook and disposes this form.
            If AddressBook = False Then
                dtgAddBook.ClearSelection()
                ClearAll()
                LoadGroup()
                Panel2.Visible = False
                Panel3.Visible = True
                grpOpen.Visible = True
                Panel1.Visible = False
                dtgOpen.Select()
                Label5.Text = "Group"
            Else
                frmAddressBook.MdiParent = frmMain
                frmAddressBook.Show()
                Me.Dispose()
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Starts an empty group in Add mode; ClearAll also zeroes EditNewContact.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try
            GrpAddMode = "Add"
            ClearAll()
            grpOpen.Visible = False
            Panel1.Visible = True
            Panel2.Visible = True
            Panel3.Visible = False
            txtGroupName.Focus()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Try
            ' Panel1 stays disabled until Cancel enables it again.
            Panel1.Enabled = False
            LoadGroup()
            grpOpen.Visible = True
            Panel1.Visible = False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Leaves editing without saving; GrpAddMode "" makes a later Save only warn.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If AddressBook = False Then
            GrpAddMode = ""
            Label5.Text = "Group"
            ClearAll()
            Panel1.Enabled = True
            Panel2.Visible = False
            Panel3.Visible = True
            grpOpen.Visible = True
            Panel1.Visible = False
            dtgAddBook.ClearSelection()
        Else
            frmAddressBook.MdiParent = frmMain
            frmAddressBook.Show()
            Me.Dispose()
        End If
    End Sub
    Private Sub btngroupCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngroupCancel.Click
        GrpAddMode = ""
        ' Actfrm is set to "Group" before control passes to frmAddressBook.
        Actfrm = "Group"
        frmAddressBook.MdiParent = frmMain
        frmAddressBook.Show()
        Me.Dispose()
    End Sub
    Private Sub btnGroupOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupOpen.Click
        Try
            ' Cells(0) of the current row is the hidden GroupID column.
            If dtgOpen.Rows.Count > 0 Then GetGroupData(dtgOpen.CurrentRow.Cells(0).Value)
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the double-clicked group, but only when the hit test at the last mouse-up point finds
    ''' a row and the address book has live contacts.
    ''' </summary>
    Private Sub dtgOpen_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgOpen.CellDoubleClick
        If e.ColumnIndex = 0 Then Exit Sub
        Debug.Print(System.Windows.Forms.DataGridView.HitTestInfo.Nowhere.ColumnIndex.ToString())
        Debug.Print(System.Windows.Forms.DataGridView.HitTestInfo.Nowhere.RowIndex.ToString)
        dtgOpen.HitTest(dtgX, dtgY)
        ' HitTest returns RowIndex -1 when the point is not on a data row, such as the header or
        ' empty space.
        If dtgOpen.HitTest(dtgX, dtgY).RowIndex <> -1 Then
            Dim rs As New DataSet
            Dim da As OleDbDataAdapter
            da = New OleDbDataAdapter("SELECT AddressID, IsDeleted as '' , Name, City, MobileNo FROM AddressBook where IsDeleted = 0 ", cn)
            da.Fill(rs)
            If rs.Tables(0).Rows.Count > 0 Then
                ' btnGroupOpen_Click opens dtgOpen's current row, which the click has already made
                ' current.
                btnGroupOpen_Click(sender, e)
            Else
                MessageBox.Show("No Contacts available in Address Book", "Group", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Like btnAdd_Click but for every address-book row regardless of selection; contacts already
    ''' in the member grid are skipped by ChkNameAvailable.
    ''' </summary>
    Private Sub btnAddAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddAll.Click
        Try
            Dim I As Integer
            Dim ADID As Long
            For I = 0 To dtgAddBook.Rows.Count - 1
                ADID = dtgAddBook.Rows(I).Cells(0).Value
                If Not ChkNameAvailable(ADID) Then
                    dtgSelectedAdd.Rows.Add()
                    r = r + 1
                    dtgSelectedAdd.Rows(r).Cells(0).Value = dtgAddBook.Rows(I).Cells(0).Value
                    dtgSelectedAdd.Rows(r).Cells(1).Value = dtgAddBook.Rows(I).Cells(1).Value
                    dtgSelectedAdd.Rows(r).Cells(2).Value = dtgAddBook.Rows(I).Cells(2).Value
                End If
            Next
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' The For bound is read once, so the loop runs the original row count of times, each pass
    ''' removing whichever row is current.
    ''' </summary>
    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        Try
            Dim I As Integer
            If dtgSelectedAdd.Rows.Count > 0 Then
                For I = 0 To dtgSelectedAdd.Rows.Count - 1
                    ' Addload is not set, so each removal also decrements r in RowsRemoved.
                    dtgSelectedAdd.Rows.Remove(dtgSelectedAdd.CurrentRow)
                Next
                ' Setting r to -1 after the loop leaves the empty-grid value regardless of how
                ' RowsRemoved adjusted it.
                r = -1
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message())
            MessageBox.Show(ex.Message, "Group", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' A double-click adds the selection to the member list, the same as the add button.
    ''' </summary>
    Private Sub dtgAddBook_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgAddBook.CellDoubleClick
        btnAdd_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Each MouseEnter handler in this group sets its button's tooltip text when the pointer
    ''' arrives.
    ''' </summary>
    Private Sub btnNew_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseEnter
        ToolTip1.SetToolTip(btnNew, "Create New Group")
    End Sub
    Private Sub btnOpen_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.MouseEnter
        ToolTip1.SetToolTip(btnOpen, "Open Existing Group")
    End Sub
    Private Sub btnSave_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseEnter
        ToolTip1.SetToolTip(btnSave, "Save Group")
    End Sub
    Private Sub btngroupCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btngroupCancel.MouseEnter
        ToolTip1.SetToolTip(btngroupCancel, "Cancel Group")
    End Sub
    Private Sub btnGroupOpen_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGroupOpen.MouseEnter
        ToolTip1.SetToolTip(btnGroupOpen, "Open Existing Group")
    End Sub
    Private Sub btnCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseEnter
        ToolTip1.SetToolTip(btnCancel, "Cancel Group")
    End Sub
    Private Sub btnAdd_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.MouseEnter
        ToolTip1.SetToolTip(btnAdd, "Add to Selected List")
    End Sub
    Private Sub btnRemove_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.MouseEnter
        ToolTip1.SetToolTip(btnRemove, "Remove from Selected List")
    End Sub
    Private Sub btnAddAll_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddAll.MouseEnter
        ToolTip1.SetToolTip(btnAddAll, "Add All to Selected List")
    End Sub
    Private Sub btnRemoveAll_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveAll.MouseEnter
        ToolTip1.SetToolTip(btnRemoveAll, "Remove All from Selected List")
    End Sub
    ''' <summary>
    ''' Keeps r in step with removals not counted by their caller, such as those in
    ''' btnRemoveAll_Click; callers that set Addload adjust r themselves.
    ''' </summary>
    Private Sub dtgSelectedAdd_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dtgSelectedAdd.RowsRemoved
        If Addload Then Exit Sub
        If dtgSelectedAdd.Rows.Count >= 0 Then
            r = r - 1
        End If
    End Sub
    ''' <summary>
    ''' Saved so the double-click handler can hit-test the point where the mouse was released.
    ''' </summary>
    Private Sub dtgOpen_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtgOpen.MouseUp
        dtgX = e.X
        dtgY = e.Y
    End Sub
    ''' <summary>
    ''' Applies the blue colour again on each formatting pass for groups whose AddressCount is 0 or
    ''' less; the column names come from the aliases in LoadGroup's query.
    ''' </summary>
    Private Sub dtgOpen_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dtgOpen.CellFormatting
        If dtgOpen.Columns(e.ColumnIndex).Name = "GroupName" Then
            If dtgOpen.Rows(e.RowIndex).Cells("AddressCount").Value <= 0 Then
                dtgOpen.Rows(e.RowIndex).Cells("GroupName").Style.ForeColor = Color.Blue
            End If
        End If
    End Sub
End Class
