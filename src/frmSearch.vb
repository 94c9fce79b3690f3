Imports System.Data.OleDb
Imports System.Data.Common
Public Class frmSearch
    Dim AddLoad As Boolean '  This Boolean variable is used to detect load or unload condition in the CheckedChanged handler  
    Private Sub frmSearch_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        FrmSettings(Me)
        'Auto Command Execute for New Contact (Newly Added Contact will be Reflect for CurrentListEdit Status)
        If strPreForm = "NewContact" Then
            ' Reruns the search so the grid reflects the current data. With a blank search box
            ' this shows the blank-criteria warning. The marker is then cleared, so later
            ' activations leave the results and their ticks alone.
            btnSearch_Click(sender, e)
            strPreForm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clearing the marker on close stops a later activation from rerunning the search.
    ''' </summary>
    Private Sub frmSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        strPreForm = Nothing
    End Sub

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            FrmSettings(Me)
            ' Selecting the first field raises cmbField_SelectedIndexChanged, so the form opens
            ' with an empty grid, a hidden select-all box and a blank search box.
            cmbField.SelectedIndex = 0
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Search", MessageBoxButtons.OK, MessageBoxIcon.Stop)

        End Try

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            If Trim(txtSearch.Text) <> "" Then
                ' The user's text must be free of the LIKE wildcard and bracket characters, so it
                ' is matched literally and the only wildcard is the "%" added below.
                If txtSearch.Text.Contains("_") = False And txtSearch.Text.Contains("%") = False And txtSearch.Text.Contains("[") = False And txtSearch.Text.Contains("]") = False Then
                    Dim SearchCommand As String
                    ' Only the search value goes through the positional "?" parameter; the column
                    ' name is spliced in from the combo box, so every item in cmbField must be an
                    ' AddressBook column name. The column order fixes the indices used by
                    ' GridSetup and btnOk_Click: 0 AddressID, 1 IsDeleted, 2 Name, 3 City, 4
                    ' MobileNo. Deleted rows are excluded and results are sorted by Name.
                    SearchCommand = "SELECT AddressID, IsDeleted  , Name, City,MobileNo FROM AddressBook where " & cmbField.SelectedItem & " like ? and Isdeleted = 0 order by Name "
                    Dim Ada As New OleDbDataAdapter(SearchCommand, cn)
                    ' The trimmed text becomes a prefix match: "  Ra " is sent as "Ra%" and
                    ' matches values starting with "Ra".
                    Ada.SelectCommand.Parameters.AddWithValue("@Search", Trim(txtSearch.Text) & "%")
                    Dim Ds As New DataSet
                    Ada.Fill(Ds)
                    If Ds.Tables(0).Rows.Count > 0 Then
                        lblNoData.Visible = False
                        chkAll.Visible = True
                        dtgSearch.DataSource = Ds.Tables(0)
                        ' GridSetup indexes the generated columns, so it must run after the
                        ' DataSource is assigned.
                        GridSetup()
                    Else
                        lblNoData.Visible = True
                        dtgSearch.DataSource = Nothing
                        chkAll.Visible = False
                    End If
                Else
                    MessageBox.Show("Enter valid Search Criteria", "Search", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("Can not Search Blank Criteria", "Search", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Search", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the search text contains none of "%", "[", "]" or "_", which is the
    ''' same test btnSearch_Click makes inline.
    ''' </summary>
    Private Function ValidateCriteria() As Boolean
        If Trim(txtSearch.Text.Contains("%")) Or Trim(txtSearch.Text.Contains("[")) Or Trim(txtSearch.Text.Contains("]")) Or Trim(txtSearch.Text.Contains("_")) Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Column 1 (IsDeleted) serves as the tick column. Every returned row has it at 0, so all rows
    ''' start unticked, and it is the only visible column left editable.
    ''' </summary>
    Private Sub GridSetup()
        With dtgSearch
            .Columns(0).Visible = False
            .Columns(1).Width = 30
            .Columns(2).Width = 200
            .Columns(3).Width = 125
            .Columns(4).Width = 125
            .Columns(1).HeaderText = ""
            .Columns(4).HeaderText = "Mobile No"

            .Columns(2).ReadOnly = True
            .Columns(3).ReadOnly = True
            .Columns(4).ReadOnly = True
            .Columns(1).Resizable = DataGridViewTriState.False
        End With
    End Sub
    ''' <summary>
    ''' Clears the shared markers and returns to the address book, disposing this form rather than
    ''' hiding it.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        strPreForm = Nothing
        Actfrm = Nothing
        frmAddressBook.MdiParent = frmMain
        frmAddressBook.Show()
        Me.Dispose()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' Builds a comma-separated list from the MobileNo of each ticked row. For example,
            ' ticks on numbers A and C give "A,C," and the Mid call trims it to "A,C". The list is
            ' set before frmSendSMS is shown.
            If dtgSearch.Rows.Count > 0 Then
                strMobNo = ""
                For i As Integer = 0 To dtgSearch.RowCount - 1
                    If dtgSearch.Rows(i).Cells(1).Value = True Then
                        strMobNo = strMobNo & dtgSearch.Rows(i).Cells("MobileNo").Value & ","
                    End If
                Next
                If strMobNo <> "" Then
                    strMobNo = Mid(strMobNo, 1, Len(strMobNo) - 1)
                    frmSendSMS.MdiParent = frmMain
                    frmSendSMS.Show()
                    Me.Dispose()
                Else
                    MessageBox.Show("Please Select any one for Send SMS", "Search", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("There is no Address for Send SMS", "Search", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Search", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnSearch_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.MouseEnter
        ToolTip1.SetToolTip(btnSearch, "Search the Criteria")
    End Sub

    Private Sub btnOk_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.MouseEnter
        ToolTip1.SetToolTip(btnOk, "Send SMS to Selected Addresses")
    End Sub

    Private Sub btnCancel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.MouseEnter
        ToolTip1.SetToolTip(btnCancel, "Cancel Search")
    End Sub


    ''' <summary>
    ''' Pushes the select-all state onto every row's tick. It is skipped while AddLoad is set, so
    ''' that when the grid's own handler syncs chkAll, the other rows' ticks are not overwritten.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        If AddLoad <> True Then
            For i As Integer = 0 To dtgSearch.RowCount - 1
                dtgSearch.Rows(i).Cells(1).Value = chkAll.Checked
            Next
        End If
    End Sub

    ''' <summary>
    ''' Committing at once puts the new tick in the cell's Value, so the checks below and
    ''' UnChkTemplate see it. AddLoad brackets the chkAll update. For example, with three ticked
    ''' rows, unticking one clears chkAll while the other two stay ticked.
    ''' </summary>
    Private Sub dtgSearch_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtgSearch.CurrentCellDirtyStateChanged
        If (dtgSearch.IsCurrentCellDirty) Then
            dtgSearch.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
        AddLoad = True
        ' Any unticked cell clears select-all. A newly ticked cell sets it only when UnChkTemplate
        ' finds no unticked row left.
        If dtgSearch.CurrentCell.Value = False Then
            chkAll.Checked = False
        Else
            If UnChkTemplate() Then
                chkAll.Checked = False
            Else
                chkAll.Checked = True
            End If
        End If
        AddLoad = False
    End Sub
    ''' <summary>
    ''' Returns True at the first row whose tick is False, and False when all are ticked or the grid
    ''' has no rows. If an exception is logged, the function falls through and returns the default
    ''' False.
    ''' </summary>
    Private Function UnChkTemplate() As Boolean
        Try
            For i As Integer = 0 To dtgSearch.RowCount - 1
                If dtgSearch.Rows(i).Cells(1).Value = False Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Search", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub dtgSearch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgSearch.DoubleClick
        Try

            ' Double-clicks on the tick column are ignored so toggling a tick does not open the
            ' editor, and so are those on a grid with no current cell (no search or no results).
            If dtgSearch.CurrentCell IsNot Nothing AndAlso dtgSearch.CurrentCell.ColumnIndex <> 1 Then
                ' Uses the coordinates stored by dtgSearch_MouseUp, which come from the last mouse
                ' release before this double-click, to find the row under the pointer.
                Dim theRow As DataGridView.HitTestInfo
                theRow = dtgSearch.HitTest(dtgX, dtgY)
                If theRow.RowIndex <> -1 Then ' don't blow up the program in case the use clicks the header, blank space, etc.
                    ' Edit mode and the hidden AddressID of the current row are set before the
                    ' editor is shown. This form is only hidden, so it keeps its results for when
                    ' it is activated again.
                    AddMode = "EDIT"
                    EditNewContact = dtgSearch.CurrentRow.Cells(0).Value
                    Me.Hide()
                    frmNewAddress.MdiParent = frmMain
                    frmNewAddress.Show()
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Search", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Last mouse-release position in the grid, read by dtgSearch_DoubleClick's hit test.
    ''' </summary>
    Dim dtgX As Integer
    Dim dtgY As Integer
    Private Sub dtgSearch_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtgSearch.MouseUp
        dtgX = e.X
        dtgY = e.Y
    End Sub

    ''' <summary>
    ''' Results and text typed for one column are meaningless for another, so changing the field
    ''' resets the grid, the no-data label, select-all and the search box.
    ''' </summary>
    Private Sub cmbField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbField.SelectedIndexChanged
        lblNoData.Visible = False
        dtgSearch.DataSource = Nothing
        chkAll.Visible = False
        txtSearch.Text = ""
    End Sub
End Class
