' Maintains named message templates grouped into categories, reading CategoryMaster and
' TemplateMast through OleDb data adapters and writing through SaveQuery. Clicking, arrowing or
' deleting in the category grid reloads the template grid for that category through GetTemplates.
' Opening or creating a template swaps the list view (grpOpen) for the editor panels, and AddMode
' together with lngTempID decides whether btnSave inserts or updates. Categories are edited the
' same way through lngCatID and btnSaveCat. Templates are hidden by setting IsDeleted to 1, while
' a category row is deleted outright and only when none of its templates is undeleted; when
' strPreForm is "SendSMS", the editor opens prefilled with strSaveasTemp.
Imports System.Data.OleDb
Public Class frmTemplate
    ''' <summary>
    ''' Position of the last mouse release over the template grid, in the grid's own client
    ''' coordinates, written by dtgTemplate_MouseUp.
    ''' </summary>
    Dim dtgX, dtgY As Integer
    ''' <summary>
    ''' Either "ADD" or "EDIT", shared by the template editor and the category editor; btnSave_Click
    ''' and btnSaveCat_Click each branch on it and do nothing for any other value, and every save or
    ''' cancel path sets it back to "ADD".
    ''' </summary>
    Dim AddMode As String
    ''' <summary>
    ''' lngCatID is the category being renamed, set by a double click on the category grid;
    ''' lngTempID is the template being edited and is 0 in add mode, so the duplicate-name query in
    ''' ValidationTemplate then compares against every template whose ID is not 0.
    ''' </summary>
    Dim lngCatID, lngTempID As Long
    ''' <summary>
    ''' Set to True when the user answers No to a delete prompt. The grid raises UserDeletingRow
    ''' once for each selected row on a single Delete key press, and this flag makes the later
    ''' events return without asking again; each delete handler clears it at its start.
    ''' </summary>
    Dim IsDeletionCancelled As Boolean
    Private Sub frmTemplate_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing, Me.Disposed
        ' Clearing the shared strings keeps the next opening of this form from being treated as a
        ' hand-off from the send screen.
        ' The screens are disposed rather than closed, so Disposed runs it as well.
        strPreForm = Nothing
        strSaveasTemp = Nothing
    End Sub

    Private Sub frmTemplate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Clearing the flag on a new key press lets the next Delete press prompt again, even after
        ' the last prompt was refused.
        IsDeletionCancelled = False
    End Sub

    Private Sub frmTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' FillCategory must run before the row-count checks below, because they read the grid
            ' it binds.
            FrmSettings(Me)
            Call FillCategory()
            ' When the send screen opened this form, the editor is shown at once in add mode with
            ' the message carried over in strSaveasTemp; with no categories there is nothing to
            ' file the template under, so the user is warned and left on the list view.
            If strPreForm = "SendSMS" Then
                If dtgCategory.Rows.Count > 0 Then
                    AddMode = "ADD"
                    Call FillCategoryCombo()
                    txtMessage.Text = strSaveasTemp
                    NewPanel.Visible = True
                    Panel1.Visible = True
                    grpOpen.Visible = False
                Else
                    MessageBox.Show("Please Create Category First", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    AddMode = "ADD"
                    NewPanel.Visible = False
                    Panel1.Visible = False
                    grpOpen.Visible = True
                    ' Leaving here skips the template load below, which with an empty category
                    ' grid has no row to read anyway.
                    Exit Sub
                End If
            End If
            ' Loads the templates of the first selected category, which after binding is the first
            ' by name; for example if that row has CategoryID 7, the template grid shows the
            ' undeleted templates of category 7.
            If dtgCategory.Rows.Count > 0 Then
                Call GetTemplates(dtgCategory.SelectedRows(0).Cells("CategoryID").Value)
            End If

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Each hover handler sets the same fixed text again, which replaces the tooltip for that
    ''' button rather than adding a new one.
    ''' </summary>
    Private Sub btnNewCategory_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewCategory.MouseEnter
        Call ToolTip1.SetToolTip(btnNewCategory, "Create New Category")
    End Sub
    Private Sub btnDeleteCat_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteCat.MouseEnter
        Call ToolTip1.SetToolTip(btnDeleteCat, "Delete Existing Category")
    End Sub
    Private Sub btnNewTemplate_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewTemplate.MouseEnter
        Call ToolTip1.SetToolTip(btnNewTemplate, "Create New Template")
    End Sub
    Private Sub btnDeleteTemp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteTemp.MouseEnter
        Call ToolTip1.SetToolTip(btnDeleteTemp, "Delete Existing Template")
    End Sub
    Private Sub btnOpen_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.MouseEnter
        Call ToolTip1.SetToolTip(btnOpen, "Open Existing Template")
    End Sub
    Private Sub btngroupCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btngroupCancel.MouseEnter
        Call ToolTip1.SetToolTip(btngroupCancel, "Cancel Template")
    End Sub
    Private Sub btnNewTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewTemplate.Click
        Try
            ' A template needs a category, so the editor is only opened when at least one exists.
            If dtgCategory.Rows.Count > 0 Then
                AddMode = "ADD"
                Call FillCategoryCombo()
                ' Column 0 is the hidden CategoryID column, so the combo starts on the category
                ' that is current in the grid; the combo must be filled first or there is no item
                ' with that value to select.
                cmbCategory.SelectedValue = dtgCategory.CurrentRow.Cells.Item(0).Value
                NewPanel.Visible = True
                Panel1.Visible = True
                grpOpen.Visible = False
            Else
                MessageBox.Show("Please Create Category First", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Resetting lngTempID to 0 keeps a later add from being checked or saved against the
        ' template that was open.
        AddMode = "ADD"
        lngTempID = 0
        ' Unlike btngroupCancel, this checks Actfrm; when it is "SendSMS", the send screen is
        ' shown and given the combo's index and the template name, and disposing this form also
        ' runs its clean-up handler.
        If Actfrm = "SendSMS" Then
            frmSendSMS.MdiParent = frmMain
            frmSendSMS.Show()
            frmSendSMS.GetCategory = cmbCategory.SelectedIndex
            frmSendSMS.GetTemplete = txtTemplateName.Text
            Dispose()
        Else

            ' Otherwise the editor is emptied and the list view returns.
            ClearTemplate()
            NewPanel.Visible = False
            Panel1.Visible = False
            grpOpen.Visible = True
        End If
    End Sub

    Private Sub btnNewCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewCategory.Click
        AddMode = "ADD"
        ' The list and template panels are disabled so only the category editor takes input until
        ' it is saved or cancelled.
        grpOpen.Enabled = False
        Panel2.Enabled = False
        txtCategory.Text = ""
        NewCategory.Visible = True
        txtCategory.Focus()
    End Sub
    Private Sub btnCancelCat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelCat.Click
        AddMode = "ADD"
        grpOpen.Enabled = True
        Panel2.Enabled = True
        NewCategory.Visible = False
        ' Select puts focus back on the category grid, so keyboard navigation and the Delete key
        ' act on it again.
        dtgCategory.Select()
    End Sub

    Private Sub btngroupCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngroupCancel.Click
        ' Returns to whichever screen opened this form, as recorded in strPreForm, before
        ' disposing it.
        If strPreForm = "SendSMS" Then
            frmSendSMS.MdiParent = frmMain
            frmSendSMS.Show()
        Else
            frmHome.MdiParent = frmMain
            frmHome.Show()
        End If
        Dispose()
    End Sub
    Private Sub FillCategory()
        Try
            Dim CateAdp As OleDbDataAdapter
            Dim CateDs As DataSet
            ' Both branches below bind the same way, so an empty result still binds and SetupGrid
            ' finds its columns. SetupGrid takes column 0 as the ID and column 1 as the name,
            ' relying on the column order that select * returns from CategoryMaster.
            CateAdp = New OleDbDataAdapter("select * from CategoryMaster order by CateGoryName", cn)
            CateDs = New DataSet()
            CateAdp.Fill(CateDs)
            If CateDs.Tables(0).Rows.Count > 0 Then
                dtgCategory.DataSource = CateDs.Tables(0)
                SetupGrid()
            Else
                dtgCategory.DataSource = CateDs.Tables(0)
                SetupGrid()
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub dtgCategory_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgCategory.CellClick
        Try
            ' CurrentRow is already the clicked row when CellClick fires, so the templates shown
            ' follow the click; focus goes back to the category grid because GetTemplates ends by
            ' selecting the template grid.
            Call GetTemplates(dtgCategory.CurrentRow.Cells("CategoryID").Value)
            dtgCategory.Focus()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub GetTemplates(ByVal CategoryID As Integer)
        Try
            Dim TemplateAdp As OleDbDataAdapter
            Dim TemplateDs As DataSet
            ' The ID is joined into the text as a number; for CategoryID 3 the filter reads
            ' "categoryid=3 and IsDeleted =0", so soft-deleted templates never reach the grid.
            TemplateAdp = New OleDbDataAdapter("select TemplateID,TemplateName from TemplateMast where  categoryid=" & CategoryID & "  and IsDeleted =0 order by TemplateName", cn)
            TemplateDs = New DataSet()
            TemplateAdp.Fill(TemplateDs)
            If TemplateDs.Tables(0).Rows.Count > 0 Then
                dtgTemplate.DataSource = TemplateDs.Tables(0)
                SetupTemplateGrid()
            Else
                dtgTemplate.DataSource = TemplateDs.Tables(0)
                SetupTemplateGrid()
            End If
            ' Callers that want focus left on the category grid have to set it again after this
            ' call.
            dtgTemplate.Select()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub SetupGrid()
        ' Hides the ID column by position, so it stays available to code that reads
        ' Cells("CategoryID") while the user sees only names.
        dtgCategory.Columns(0).Visible = False
        dtgCategory.Columns(1).HeaderText = "Category Name"
    End Sub
    Private Sub SetupTemplateGrid()
        dtgTemplate.Columns(0).Visible = False
        dtgTemplate.Columns(1).HeaderText = "Template Name"
    End Sub
    Private Sub dtgTemplate_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgTemplate.CellDoubleClick
        Try
            ' Remembering the ID is what makes the later save an update of this row and lets the
            ' duplicate check skip it.
            lngTempID = dtgTemplate.CurrentRow.Cells("TemplateID").Value
            AddMode = "EDIT"
            ' The combo has to be bound before GetTemplateData sets its SelectedValue, otherwise
            ' there is no item with that category value to select.
            Call FillCategoryCombo()
            Call GetTemplateData()
            NewPanel.Visible = True
            Panel1.Visible = True
            grpOpen.Visible = False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub GetTemplateData()
        Try
            Dim TemplateAdp As OleDbDataAdapter
            Dim TemplateDs As DataSet
            ' The filter on IsDeleted means a template deleted since the grid was loaded returns
            ' no row, and the editor fields then keep whatever they held.
            TemplateAdp = New OleDbDataAdapter("select * from TemplateMast where  TemplateID=" & lngTempID & "  and IsDeleted =0", cn)
            TemplateDs = New DataSet()
            TemplateAdp.Fill(TemplateDs)
            If TemplateDs.Tables(0).Rows.Count > 0 Then
                ' Columns are read by position from select *: 3 as the category, 1 as the name, 2
                ' as the message text, which depends on the column order of TemplateMast.
                cmbCategory.SelectedValue = TemplateDs.Tables(0).Rows(0)(3)
                txtTemplateName.Text = TemplateDs.Tables(0).Rows(0)(1)
                txtMessage.Text = TemplateDs.Tables(0).Rows(0)(2)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dtgCategory_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dtgCategory.UserDeletingRow
        Try
            ' Cancelling every time stops the grid from removing the row itself; deletion goes
            ' through btnDeleteCat_Click instead, which deletes in the database and then rebinds
            ' the grid.
            e.Cancel = True
            ' After a No on the first prompt, the events for the other selected rows of the same
            ' key press end here.
            If IsDeletionCancelled Then
                Exit Sub
            End If
            Call btnDeleteCat_Click(sender, e)
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the category has no undeleted template and so may be deleted; templates
    ''' with IsDeleted = 1 do not block it. If the query throws, the function keeps its default of
    ''' False and the deletion is refused.
    ''' </summary>
    Private Function isCategoryValidation(ByVal CategoryID As Long) As Boolean
        Dim TemplateAdp As OleDbDataAdapter
        Dim TemplateDs As DataSet
        Try
            TemplateAdp = New OleDbDataAdapter("select TemplateID from TemplateMast where  categoryid=" & CategoryID & "  and IsDeleted =0", cn)
            TemplateDs = New DataSet()
            TemplateAdp.Fill(TemplateDs)
            If TemplateDs.Tables(0).Rows.Count > 0 Then
                isCategoryValidation = False
            Else
                isCategoryValidation = True
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub btnDeleteCat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteCat.Click
        Try
            ' With no rows, or with no whole row selected, the handler does nothing.
            If dtgCategory.Rows.Count > 0 Then
                IsDeletionCancelled = False
                If dtgCategory.SelectedRows.Count = 1 Then
                    ' A category that still holds templates is refused with a message instead of a
                    ' prompt.
                    If isCategoryValidation(dtgCategory.CurrentRow.Cells("CategoryID").Value) = True Then
                        If MessageBox.Show("Are you sure you want to Delete this Category?", "Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            SaveQuery("Delete from CategoryMaster where CategoryID=" & dtgCategory.CurrentRow.Cells("CategoryID").Value & "")
                            ' After the delete the grid is rebound and the template grid reloaded
                            ' for the new first selected row, so it never lists templates of the
                            ' removed category.
                            FillCategory()
                            If dtgCategory.Rows.Count > 0 Then
                                Call GetTemplates(dtgCategory.SelectedRows(0).Cells("CategoryID").Value)
                            End If
                            MessageBox.Show("Category Deleted Successfully", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            ' Recording the No stops the remaining UserDeletingRow events of this
                            ' key press from asking again.
                            IsDeletionCancelled = True
                        End If
                    Else
                        MessageBox.Show("Category can not be Deleted. Please remove Template first", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                ElseIf dtgCategory.SelectedRows.Count > 1 Then
                    Dim strDeleteMsg As String

                    ' One confirmation covers every selected row; categories that still hold
                    ' templates are skipped in the loop without a separate notice, as this prompt
                    ' warns.
                    strDeleteMsg = "Are you sure you want to Delete all the selected Categories?" & vbNewLine
                    strDeleteMsg = strDeleteMsg & "Please Note: Categories having Template will not be deleted."
                    If MessageBox.Show(strDeleteMsg, "Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim i As Long
                        ' The grid is only rebound after the loop, so the row indexes stay valid
                        ' while rows are deleted in the database.
                        For i = 0 To dtgCategory.Rows.Count - 1
                            If dtgCategory.Rows(i).Selected = True Then
                                If isCategoryValidation(dtgCategory.Rows(i).Cells("CategoryID").Value) = True Then
                                    SaveQuery("Delete from CategoryMaster where CategoryID=" & dtgCategory.Rows(i).Cells("CategoryID").Value & "")
                                End If
                            End If
                        Next i
                        FillCategory()
                        If dtgCategory.Rows.Count > 0 Then
                            Call GetTemplates(dtgCategory.SelectedRows(0).Cells("CategoryID").Value)
                        End If
                        MessageBox.Show("Categories Deleted Successfully", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        IsDeletionCancelled = True
                        Exit Sub
                    End If
                End If

            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub dtgCategory_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgCategory.CellDoubleClick
        Try
            ' The ID kept here is what the rename update and its duplicate check in
            ' btnSaveCat_Click use.
            lngCatID = dtgCategory.CurrentRow.Cells("CategoryID").Value
            AddMode = "EDIT"
            grpOpen.Enabled = False
            Panel2.Enabled = False
            ' The editor starts with the current name, and because AddMode is "EDIT", saving
            ' renames this category instead of adding one.
            txtCategory.Text = dtgCategory.CurrentRow.Cells("CategoryName").Value
            NewCategory.Visible = True
            txtCategory.Focus()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FillCategoryCombo()
        Try
            Dim CateAdp As OleDbDataAdapter
            Dim CateDs As DataSet
            CateAdp = New OleDbDataAdapter("select * from CategoryMaster order by CateGoryName", cn)
            CateDs = New DataSet()
            CateAdp.Fill(CateDs)
            If CateDs.Tables(0).Rows.Count > 0 Then
                ' ValueMember and DisplayMember are set before the data source so the binding uses
                ' them from the start; with no categories the combo keeps whatever it was bound to
                ' before.
                cmbCategory.ValueMember = "CategoryID"
                cmbCategory.DisplayMember = "CateGoryName"
                cmbCategory.DataSource = CateDs.Tables(0)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ClearTemplate()
        ' Moves the combo to its first category when it has items, else clears its selection, and
        ' empties both text fields.
        If cmbCategory.Items.Count > 0 Then
            cmbCategory.SelectedIndex = 0
        Else
            cmbCategory.SelectedIndex = -1
        End If
        txtTemplateName.Text = ""
        txtMessage.Text = ""
    End Sub
    Private Function ValidationTemplate() As Boolean
        Dim TemplateAdp As OleDbDataAdapter
        Dim TemplateDs As DataSet
        Try
            ' Checks run in order: category chosen, name entered, name not already used in the
            ' same category, message entered; the first failure shows its message, focuses the
            ' control and returns False. Doubling quotes does not change whether the trimmed text
            ' is empty.
            If Trim(cmbCategory.Text.Replace("'", "''")) = "" Then
                MessageBox.Show("Please Select Category Name", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cmbCategory.Focus()
                ValidationTemplate = False
                Exit Function
            ElseIf Trim(txtTemplateName.Text.Replace("'", "''")) = "" Then
                MessageBox.Show("Please Enter Template Name", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtTemplateName.Focus()
                ValidationTemplate = False
                Exit Function
            End If
            ' The duplicate check is per category and skips the template being edited: editing
            ' template 12 named "Promo" in category 3 only fails if another undeleted row in
            ' category 3 is named "Promo". The same name in another category is allowed.
            TemplateAdp = New OleDbDataAdapter("Select * from TemplateMast where Templatename='" & Trim(txtTemplateName.Text.Replace("'", "''")) & "' and Isdeleted = 0 and CategoryID = " & cmbCategory.SelectedValue & " and TemplateID<>" & lngTempID & "", cn)
            TemplateDs = New DataSet()
            TemplateAdp.Fill(TemplateDs)
            If TemplateDs.Tables(0).Rows.Count > 0 Then
                MessageBox.Show("Duplicate Template Name Not Allowed", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtTemplateName.Focus()
                ValidationTemplate = False
                Exit Function
            ElseIf Trim(txtMessage.Text) = "" Then
                MessageBox.Show("Please Enter Message to Save Template", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtMessage.Focus()
                ValidationTemplate = False
                Exit Function
            End If
            ValidationTemplate = True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Sub dtgTemplate_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dtgTemplate.UserDeletingRow
        Try
            ' Same pattern as the category grid: the grid never removes the row itself, and after
            ' a No the rest of the key press's events return here.
            e.Cancel = True
            If IsDeletionCancelled Then
                Exit Sub
            End If
            Call btnDeleteTemp_Click(sender, e)
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnDeleteTemp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteTemp.Click
        Try
            ' With no rows, or with no whole row selected, nothing happens.
            If dtgTemplate.Rows.Count > 0 Then
                IsDeletionCancelled = False
                If dtgTemplate.SelectedRows.Count = 1 Then
                    ' The single-row path also requires the first cell of the current row to be
                    ' selected; otherwise it does nothing and shows no message.
                    If dtgTemplate.CurrentRow.Cells(0).Selected = True Then
                        If MessageBox.Show("Are you sure you want to Delete this Template?", "Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' Deletion only sets IsDeleted to 1, so the row stays in TemplateMast
                            ' but drops out of GetTemplates, GetTemplateData, the duplicate check
                            ' and isCategoryValidation.
                            SaveQuery("UPDATE TemplateMast SET IsDeleted = 1 WHERE TemplateID=" & dtgTemplate.CurrentRow.Cells("TemplateID").Value & "")
                            ' Clearing lngTempID keeps a later save from updating the row just
                            ' deleted.
                            lngTempID = 0
                            ' The template grid is reloaded for the category that is current in
                            ' the category grid.
                            GetTemplates(dtgCategory.CurrentRow.Cells("CategoryID").Value)
                            MessageBox.Show("Template Deleted Successfully", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            IsDeletionCancelled = True
                        End If
                    End If
                ElseIf dtgTemplate.SelectedRows.Count > 1 Then
                    If MessageBox.Show("Are you sure you want to Delete all the selected Templates?", "Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim i As Long
                        ' The grid is reloaded only after the loop, so the row indexes stay valid
                        ' while each selected template is marked.
                        For i = 0 To dtgTemplate.Rows.Count - 1
                            If dtgTemplate.Rows(i).Selected = True Then
                                SaveQuery("UPDATE TemplateMast SET IsDeleted = 1 WHERE TemplateID=" & dtgTemplate.Rows(i).Cells("TemplateID").Value & "")
                                lngTempID = 0
                            End If
                        Next
                        GetTemplates(dtgCategory.CurrentRow.Cells("CategoryID").Value)
                        MessageBox.Show("Templates Deleted Successfully", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        IsDeletionCancelled = True
                    End If
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Try
            ' With an empty template grid the button does nothing; otherwise it works like a
            ' double click on the current row.
            If dtgTemplate.Rows.Count > 0 Then
                Try
                    lngTempID = dtgTemplate.CurrentRow.Cells("TemplateID").Value
                    AddMode = "EDIT"
                    Call FillCategoryCombo()
                    Call GetTemplateData()
                    NewPanel.Visible = True
                    Panel1.Visible = True
                    grpOpen.Visible = False
                Catch ex As Exception
                    WriteErrorLog(Now, ex.Message)
                    MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' AddMode decides between insert and update; when validation fails the editor stays
            ' open with the user's input.
            If AddMode = "ADD" Then
                If ValidationTemplate() = True Then
                    ' Name and message are trimmed and each single quote is doubled before going
                    ' into the literal, so a name typed as "Today's offer" is written as 'Today''s
                    ' offer'. New rows start with IsDeleted = 0.
                    SaveQuery("INSERT INTO TemplateMast (TemplateName,TemplateMessage, CategoryID,IsDeleted) values ('" & Trim(txtTemplateName.Text.Replace("'", "''")) & "','" & Trim(txtMessage.Text.Replace("'", "''")) & "'," & cmbCategory.SelectedValue & ",0)")
                    MessageBox.Show("Template Save Successfully", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    AddMode = "ADD"
                    NewPanel.Visible = False
                    Panel1.Visible = False
                    grpOpen.Visible = True
                    ' The template grid is reloaded for the category selected in the grid, which
                    ' need not be the category the template was saved under.
                    GetTemplates(dtgCategory.SelectedRows(0).Cells("CategoryID").Value)
                    dtgTemplate.Select()
                    ' The send screen gets the combo index and the name before anything clears
                    ' them, which is why ClearTemplate runs only in the other branch.
                    If Actfrm = "SendSMS" Then
                        frmSendSMS.MdiParent = frmMain
                        frmSendSMS.Show()
                        frmSendSMS.GetCategory = cmbCategory.SelectedIndex
                        frmSendSMS.GetTemplete = txtTemplateName.Text
                        Dispose()
                    Else
                        ClearTemplate()
                        cmbCategory.Focus()
                    End If
                    Exit Sub
                Else
                    Exit Sub
                End If
            ElseIf AddMode = "EDIT" Then
                If ValidationTemplate() = True Then
                    ' Trim turns the combo's value into text for the statement. Changing the
                    ' category moves the template, and the reload below then lists it only if the
                    ' grid's category is the new one.
                    SaveQuery("Update TemplateMast set templatename='" & Trim(txtTemplateName.Text.Replace("'", "''")) & "',TemplateMessage='" & Trim(txtMessage.Text.Replace("'", "''")) & "',CategoryID=" & Trim(cmbCategory.SelectedValue) & " where TemplateID=" & lngTempID & "")
                    MessageBox.Show("Template Update Successfully", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Resetting the ID returns the editor to add mode, so the next duplicate check
                    ' no longer skips this template.
                    lngTempID = 0
                    ClearTemplate()
                    cmbCategory.Focus()
                    AddMode = "ADD"
                    NewPanel.Visible = False
                    Panel1.Visible = False
                    grpOpen.Visible = True
                    GetTemplates(dtgCategory.SelectedRows(0).Cells("CategoryID").Value)
                    dtgTemplate.Select()
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSave_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseEnter
        Call ToolTip1.SetToolTip(btnSave, "Save Template")
    End Sub
    Private Sub btnCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseEnter
        Call ToolTip1.SetToolTip(btnCancel, "Cancel Template")
    End Sub
    Private Sub btnCancelCat_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelCat.MouseEnter
        Call ToolTip1.SetToolTip(btnCancelCat, "Cancel Category")
    End Sub
    Private Sub btnSaveCat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveCat.Click
        Try
            If AddMode = "ADD" Then
                ' An empty or all-blank name is refused in both modes before any query runs.
                If Trim(txtCategory.Text) = "" Then
                    MessageBox.Show("Please Enter Category", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCategory.Focus()
                    Exit Sub
                Else
                    Dim CateAdp As OleDbDataAdapter
                    Dim CateDs As DataSet
                    ' In add mode any existing category with the same name, as it is saved (trimmed),
                    ' blocks the insert.
                    CateAdp = New OleDbDataAdapter("select CategoryName from CategoryMaster where Categoryname='" & Trim(txtCategory.Text.Replace("'", "''")) & "'", cn)
                    CateDs = New DataSet()
                    CateAdp.Fill(CateDs)
                    If CateDs.Tables(0).Rows.Count > 0 Then
                        MessageBox.Show("Duplicate Category Not allowed", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtCategory.Focus()
                        Exit Sub
                    Else
                        SaveQuery("INSERT INTO CategoryMaster (CategoryName) VALUES ('" & Trim(txtCategory.Text.Replace("'", "''")) & "')")
                    End If
                End If
            ElseIf AddMode = "EDIT" Then
                If Trim(txtCategory.Text) = "" Then
                    MessageBox.Show("Please Enter Category", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtCategory.Focus()
                    Exit Sub
                Else
                    Dim CateAdp As OleDbDataAdapter
                    Dim CateDs As DataSet
                    ' Excluding lngCatID lets a category keep its own name on rename while still
                    ' blocking a name another category already has.
                    CateAdp = New OleDbDataAdapter("select CategoryName from CategoryMaster where Categoryname='" & Trim(txtCategory.Text.Replace("'", "''")) & "' and CategoryID<>" & lngCatID & "", cn)
                    CateDs = New DataSet()
                    CateAdp.Fill(CateDs)
                    If CateDs.Tables(0).Rows.Count > 0 Then
                        MessageBox.Show("Duplicate Category Not allowed", "Template", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        txtCategory.Focus()
                        Exit Sub
                    Else
                        SaveQuery("Update CategoryMaster set CategoryName='" & Trim(txtCategory.Text.Replace("'", "''")) & "' where CategoryID=" & lngCatID & "")
                    End If
                End If
            End If
            ' Only a successful insert or update reaches here; the editor is reset, the grid
            ' rebound, and the other panels enabled again. The template grid is not reloaded at
            ' this point.
            txtCategory.Text = ""
            AddMode = "ADD"
            Call FillCategory()
            NewCategory.Visible = False
            Panel2.Enabled = True
            grpOpen.Enabled = True
            dtgCategory.Select()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSaveCat_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveCat.MouseEnter
        Call ToolTip1.SetToolTip(btnSaveCat, "Save Category")
    End Sub

    Private Sub dtgCategory_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgCategory.CellContentClick

    End Sub

    Private Sub dtgTemplate_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgTemplate.CellContentClick

    End Sub

    Private Sub txtCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCategory.KeyDown
        ' And here joins two Booleans: Control held and the key being A.
        If e.Control And e.KeyCode = Keys.A Then
            txtCategory.SelectAll()
        End If
    End Sub

    Private Sub txtTemplateName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTemplateName.KeyDown
        If e.Control And e.KeyCode = Keys.A Then
            txtTemplateName.SelectAll()
        End If
    End Sub
    Private Sub txtMessage_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMessage.KeyDown
        If e.Control And e.KeyCode = Keys.A Then
            txtMessage.SelectAll()
        End If
        ' Line breaks are counted as one character here. While that count is at most 149, each key
        ' press raises the limit one above what txtMessage_TextChanged set. For example, with 149
        ' characters and n line breaks the text is 149 + n long and the limit becomes 151 + n, so
        ' an Enter adding CR and LF still fits and brings the count to 150.
        If Len(Replace(txtMessage.Text, vbCrLf, vbLf)) <= 149 Then
            txtMessage.MaxLength = txtMessage.MaxLength + 1
        End If
    End Sub
    ''' <summary>
    ''' By KeyUp, Up and Down have already moved the current row, so the templates loaded belong to
    ''' the newly selected category.
    ''' </summary>
    Private Sub dtgCategory_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgCategory.KeyUp
        Try
            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Enter Then
                Call GetTemplates(dtgCategory.CurrentRow.Cells("CategoryID").Value)
                dtgCategory.Focus()
            ElseIf e.KeyCode = Keys.Delete Then
                IsDeletionCancelled = False
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub dtgTemplate_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtgTemplate.MouseUp
        ' Only stores the release point; no other handler in this form reads it.
        dtgX = e.X
        dtgY = e.Y
    End Sub
    Private Sub txtMessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMessage.TextChanged
        Dim tChar As String = ""
        Dim intEnterCount As Short
        Dim k As Short
        Dim intLen, intStart As Long
        Dim strFullMsg, strpart As String
        strFullMsg = ""
        intEnterCount = 0
        intStart = 0
        intLen = 155

        tChar = Me.txtMessage.Text
        ' Counts the carriage returns: InStr gives the 1-based position of the first CR, or 0 if
        ' there is none, and Mid drops everything up to and including it. For "ab" CR LF "cd", k
        ' is 3, the rest is LF "cd", and the next pass finds none, giving a count of 1.
        Do While tChar <> ""
            k = InStr(tChar, Chr(13))
            If k > 0 Then
                intEnterCount = intEnterCount + 1
                tChar = Mid(tChar, k + 1, Len(tChar))
            Else
                tChar = ""
            End If
        Loop
        ' Each line break is stored as CR and LF, two characters, so adding one per CR to the
        ' limit of 150 makes a line break count as one character.
        txtMessage.MaxLength = 150 + intEnterCount

        ' Pasted or assigned text can exceed the limit, so anything longer is cut. With LF alone
        ' per break, Mid keeps the first 150 characters and each LF is turned back into CR LF. For
        ' 160 letters with no breaks, the first 150 remain; for 140 letters with 6 breaks the text
        ' is 152 long but keeps all 146 counted characters.
        If Len(txtMessage.Text) > 150 Then
            intStart = 0
            intLen = 150

            strpart = ""
            strFullMsg = Replace(txtMessage.Text, vbCrLf, vbLf)
            strpart = Mid(strFullMsg, 1 + intStart, intLen)
            txtMessage.Text = Replace(strpart, vbLf, vbCrLf)
        End If

    End Sub

End Class
