''' <summary>
''' Lists sent messages from the Outbox table in a grid that refreshes on a timer, and lets the user
''' tick rows, open one in a detail panel, forward it, or mark messages deleted. Timer1_Tick is the
''' central refresh: it queries, rebinds, calls SetOutboxGrid to hide and size columns, then
''' reapplies the tick-all box and any saved ticks. It skips the refresh while a row is ticked,
''' because rebinding would clear the ticks. The delete handler calls it directly after writing. The
''' Checked and Fwd columns are added once at load and outlive every rebind, and CellFormatting
''' supplies each row's Fwd image.
''' </summary>
Public Class frmSentBox
    ''' <summary>
    ''' MessageID of the row last opened in the detail panel; btnForward_Click hands it to
    ''' frmSendSMS, so forwarding acts on that message even after a refresh rebinds the grid.
    ''' </summary>
    Private SelectedMsg As Integer = 0
    ''' <summary>
    ''' Comma-separated MessageIDs that SetSelectedGrid ticks after a refresh; it is cleared once
    ''' applied, so each list acts only once.
    ''' </summary>
    Private strChecked As String
    ''' <summary>
    ''' True only while dtgOutbox_CurrentCellDirtyStateChanged sets chkAll, so that
    ''' chkAll_CheckedChanged returns early and does not push the box's value back into every row.
    ''' </summary>
    Dim AddLoad As Boolean
    Dim sentCount As Integer = 0
    ''' <summary>
    ''' Set after a delete of ticked rows so the next Timer1_Tick gets past its any-row-ticked
    ''' guard; that tick resets it, so it forces exactly one refresh.
    ''' </summary>
    Dim fDel As Boolean = False

    ''' <summary>
    ''' Position of the latest mouse-up in grid coordinates, set by dtgOutbox_MouseUp and hit-tested
    ''' by dtgOutbox_CellDoubleClick to ignore double-clicks that land on no row.
    ''' </summary>
    Dim dtgX As Integer, dtgY As Integer

    ''' <summary>
    ''' Starting column widths. dtgOutbox_ColumnWidthChanged overwrites them when the user resizes a
    ''' column, and SetOutboxGrid reapplies the first three after each rebind so those sizes persist
    ''' across refreshes.
    ''' </summary>
    Dim ChkWidth As Integer = 25
    Dim FwdWidth As Integer = 35
    Dim MessageWidth As Integer = 230
    Dim MobileWidth As Integer = 80
    Dim DateWidth As Integer = 120
    Dim StatusWidth As Integer = 70

    ''' <summary>
    ''' Stays False until SetOutboxGrid first applies the widths, so width changes made during the
    ''' first column setup do not overwrite the defaults above.
    ''' </summary>
    Dim wChange As Boolean = False

    ' The Fwd column's two images, read from disk for the first cell that shows each and shared
    ' by every row and repaint after that.
    Dim imgFwd, imgSpacer As Image

    ''' <summary>
    ''' Shared by every instance of this form and reset to 0 on Load. The first tick runs at the
    ''' designer interval, and each later tick runs at 10000 ms, or 10 seconds.
    ''' </summary>
    Private Shared start As Short = 0

    ''' <summary>
    ''' Enabling the timer before the columns exist is harmless, because a forms timer ticks on the
    ''' UI thread and so cannot run until Load has returned.
    ''' </summary>
    Private Sub frmSentBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FrmSettings(Me)
            Timer1.Enabled = True
            AddColumns()
            start = 0
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the unbound Checked and Fwd columns before any DataSource is set, so the columns
    ''' generated from the query are appended after them. CellDoubleClick relies on Checked being
    ''' column 0. Checked is frozen so it stays visible when the grid scrolls sideways.
    ''' </summary>
    Private Sub AddColumns()
        Try
            Dim chkB As DataGridViewCheckBoxColumn
            chkB = New DataGridViewCheckBoxColumn
            chkB.Name = "Checked"
            chkB.HeaderText = ""
            chkB.Frozen = True
            dtgOutbox.Columns.Add(chkB)
            chkB.Dispose()

            ' Takes the executable's folder, including its trailing separator, and appends
            ' "images". For example, C:\App\x.exe becomes C:\App\images\.
            Dim appPath As String = Application.ExecutablePath
            appPath = appPath.Substring(0, appPath.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "images" & IO.Path.DirectorySeparatorChar
            Dim col As New DataGridViewImageColumn

            col.HeaderText = "Fwd"
            col.Name = "Fwd"
            col.Width = 30
            ' A column's Image is drawn in cells that have no value of their own, so rows show the
            ' spacer until CellFormatting supplies a value.
            col.Image = System.Drawing.Image.FromFile(appPath & "spacer.gif")
            dtgOutbox.Columns.Add(col)
            col.Dispose()

            dtgOutbox.Columns.Item("Fwd").Resizable = DataGridViewTriState.False
            dtgOutbox.Columns.Item("Checked").Resizable = DataGridViewTriState.False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Also called directly by btnDelete_Click after it writes, with the button's sender and event
    ''' args.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If start = 0 Then
            start = 1
            Me.Timer1.Interval = 10000
        End If

        ' Ticks live only in the unbound Checked column and are lost on rebind, so the refresh is
        ' skipped while any row is ticked. For example, with three rows and only the second
        ' ticked, the loop exits at i = 1 and no query runs. An empty grid or a raised fDel
        ' reaches the Else branch, which clears fDel.
        If dtgOutbox.Rows.Count > 0 And fDel = False Then
            For i As Integer = 0 To dtgOutbox.Rows.Count - 1
                If dtgOutbox.Rows(i).Cells("Checked").Value = True Then
                    Exit Sub
                End If
            Next
        Else
            If fDel Then
                fDel = False
            End If
        End If
        Try

            ' Returns only rows that are not deleted and have Status and IsRead set to Yes, newest
            ' first. The IIF turns IsSend into the text SUCCESS or FAILED, and Date comes back as
            ' an already formatted string, which the detail panel shows as-is.
            Dim oDa As New OleDb.OleDbDataAdapter("select MessageID,MobileNo, Message, format(SendingTime,'dd/MM/yyyy HH:MM:SS AMPM') as [Date],IsFlash,IsSignature,IsRequestDelivery, " & _
                                                   " IIF(Outbox.IsSend,'SUCCESS','FAILED') AS Status,IsForwarded from Outbox where isdeleted=No and Outbox.Status = YES and IsRead = YES order by SendingTime desc", cn)
            Dim oDs As New DataSet
            ' Each tick fills a new DataSet and binds the grid to its table, which rebuilds every
            ' row.
            oDa.Fill(oDs)
            If oDs.Tables(0).Rows.Count > 0 Then
                lblNoData.Visible = False
                chkAll.Visible = True
                dtgOutbox.DataSource = oDs.Tables(0)
                SetOutboxGrid()
                ' View and Delete stay disabled while the detail panel is open.
                BtnEnable(Not grpDetail.Visible)
                ' Fresh rows start unticked, so a ticked chkAll is pushed into them again. After a
                ' forced refresh, this ticks every row that remains.
                If chkAll.Checked = True Then
                    chkAll_CheckedChanged(sender, e)
                End If
            Else
                ' With nothing to show, the two unbound columns are hidden, because they would
                ' otherwise be the only columns left. SetOutboxGrid makes them visible again on
                ' the next non-empty refresh.
                lblNoData.Visible = True
                dtgOutbox.DataSource = Nothing
                dtgOutbox.Columns("Checked").Visible = False
                dtgOutbox.Columns("Fwd").Visible = False
                chkAll.Visible = False
                BtnEnable(False)
            End If
            ' Runs on both branches; with strChecked empty it returns at once.
            SetSelectedGrid(strChecked)
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            ' The timer waits while the box is open, so a failing refresh shows one box at a time.
            Timer1.Stop()
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Timer1.Start()
        End Try

    End Sub
    ''' <summary>
    ''' Covers only View and Delete. ChangeCtrlStatus also switches the grid and chkAll.
    ''' </summary>
    Private Sub BtnEnable(ByVal bool As Boolean)
        btnView.Enabled = bool
        btnDelete.Enabled = bool
    End Sub
    ''' <summary>
    ''' Splits the list on commas and, for each piece, ticks the first row whose MessageID equals
    ''' Val of that piece; the GoTo moves on to the next ID after the first match. For example,
    ''' "12,40" ticks the rows with IDs 12 and 40, and IDs that are not in the grid are skipped.
    ''' </summary>
    Private Sub SetSelectedGrid(ByVal strCheckID As String)
        Try
            If strCheckID = "" Then
                Exit Sub
            End If
            Dim strID() As String
            strID = Split(strCheckID, ",")
            For i As Integer = 0 To UBound(strID)
                For Each rowd As DataGridViewRow In dtgOutbox.Rows
                    If rowd.Cells("MessageID").Value = Val(strID(i)) Then
                        rowd.Cells("Checked").Value = True
                        GoTo NextStep
                    End If
                Next
NextStep:
            Next
            strChecked = ""
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stores a Fwd image in each row's cell, read from disk once per row. At paint time,
    ''' dtgOutbox_CellFormatting replaces the shown value with its own image.
    ''' </summary>
    Private Sub SetFwdColumn()

        dtgOutbox.Columns("Checked").Visible = True
        dtgOutbox.Columns("Fwd").Visible = True
        dtgOutbox.Columns("Isforwarded").Visible = False

        Dim appPath As String = Application.ExecutablePath

        appPath = appPath.Substring(0, appPath.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "images" & IO.Path.DirectorySeparatorChar

        Try
            dtgOutbox.Columns("IsForwarded").Visible = False
            For i As Integer = 0 To dtgOutbox.Rows.Count - 1
                ' A Boolean True becomes "True" and lowercases to "true"; a DBNull becomes an
                ' empty string and gets the spacer.
                If dtgOutbox.Rows(i).Cells("Isforwarded").Value.ToString.ToLower = "true" Then
                    dtgOutbox.Rows(i).Cells("Fwd").Value = System.Drawing.Image.FromFile(appPath & "fwd.ico")
                Else
                    dtgOutbox.Rows(i).Cells("Fwd").Value = System.Drawing.Image.FromFile(appPath & "spacer.gif")
                End If
            Next
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Runs after each non-empty bind. It hides MessageID and the flag columns, which stay in the
    ''' rows for the detail panel and the delete code, and restores the saved widths.
    ''' </summary>
    Private Sub SetOutboxGrid()
        Try
            With dtgOutbox

                ' These column names must match the Timer1_Tick query's columns as the table names them
                ' (Isforwarded). A name that matches no column throws, and the catch below reports it.
                .Columns("MessageID").Visible = False
                .Columns("IsFlash").Visible = False
                .Columns("IsSignature").Visible = False
                .Columns("IsRequestDelivery").Visible = False
                .Columns("Isforwarded").Visible = False

                .Columns("MobileNo").HeaderText = "Mobile No"

                .Columns("Checked").Width = ChkWidth
                .Columns("Checked").Resizable = DataGridViewTriState.False
                .Columns("Fwd").Width = FwdWidth
                .Columns("Fwd").Resizable = DataGridViewTriState.False
                .Columns("Message").Width = MessageWidth
                ' On the first call, the width assignments above raise ColumnWidthChanged while
                ' wChange is still False, so they are not recorded; width changes after this point
                ' are recorded.
                wChange = True

                ' Makes these text cells read-only so clicking them does not start an edit.
                .Columns("MobileNo").ReadOnly = True
                .Columns("Message").ReadOnly = True
                .Columns("Date").ReadOnly = True
                dtgOutbox.Columns("Checked").Visible = True
                dtgOutbox.Columns("Fwd").Visible = True
                dtgOutbox.Columns("Isforwarded").Visible = False

            End With
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Column 0 is Checked, so double-clicking a tick box does not open the detail panel. HitTest
    ''' at the last mouse-up gives RowIndex -1 on the header row or on empty grid space.
    ''' </summary>
    Private Sub dtgOutbox_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgOutbox.CellDoubleClick
        Try
            If e.ColumnIndex = 0 Then
                Exit Sub
            End If
            dtgOutbox.HitTest(dtgX, dtgY)
            If dtgOutbox.HitTest(dtgX, dtgY).RowIndex = -1 Then
                Exit Sub
            End If

            ChangeCtrlStatus(False)
            txtSMSFrom.Text = dtgOutbox.CurrentRow.Cells("MobileNo").Value
            txtDetailMsg.Text = dtgOutbox.CurrentRow.Cells("Message").Value
            txtDateTime.Text = dtgOutbox.CurrentRow.Cells("Date").Value
            If dtgOutbox.CurrentRow.Cells("IsFlash").Value = True Then
                chkFlashMsg.Checked = True
            Else
                chkFlashMsg.Checked = False
            End If
            If dtgOutbox.CurrentRow.Cells("IsSignature").Value = True Then
                chkSignature.Checked = True
            Else
                chkSignature.Checked = False
            End If
            If dtgOutbox.CurrentRow.Cells("IsRequestDelivery").Value = True Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
            ' While the panel is visible the grid is disabled, and Timer1_Tick keeps View and
            ' Delete off through BtnEnable(Not grpDetail.Visible).
            SelectedMsg = CInt(dtgOutbox.CurrentRow.Cells("MessageId").Value)
            dtgOutbox.Enabled = False
            grpDetail.Visible = True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Commits the checkbox edit at once so CurrentCell.Value already holds the new tick state. The
    ''' handler then syncs chkAll: any unticked row clears it, and all rows ticked sets it. A row
    ''' never ticked holds Nothing, which VB compares as equal to False. For example, ticking the
    ''' third of three rows when the first two are already ticked sets chkAll.
    ''' </summary>
    Private Sub dtgOutbox_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgOutbox.CurrentCellDirtyStateChanged
        If dtgOutbox.IsCurrentCellDirty Then
            dtgOutbox.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

        AddLoad = True
        If dtgOutbox.CurrentCell.Value = False Then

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

    Private Sub dtgOutbox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgOutbox.DoubleClick
    End Sub

    ''' <summary>
    ''' Has three paths. With no row ticked, only the current row is deleted; with chkAll ticked,
    ''' every grid row is; otherwise only the ticked rows are. Deleting sets IsDeleted to 1 and
    ''' refreshes.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If dtgOutbox.Rows.Count > 0 Then
                If Not ChkTemplate() Then
                    If dtgOutbox.CurrentRow.Index = -1 Then
                        MessageBox.Show("Please select any one to Delete", "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    If MessageBox.Show("Do you want to Delete Current Message?", "Sentbox", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        SaveQuery("Update Outbox set Isdeleted=1 where MessageID=" & dtgOutbox.CurrentRow.Cells("MessageId").Value & "")
                        ' fDel is not needed here, because no row is ticked, so the refresh guard
                        ' does not stop it.
                        Timer1_Tick(sender, e)
                    End If
                ElseIf chkAll.Checked Then
                    If MessageBox.Show("Do you want to Delete All Messages?", "Sentbox", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        ' Walks the rows currently shown in the grid, not the whole Outbox table.
                        For i As Integer = 0 To dtgOutbox.Rows.Count - 1
                            SaveQuery("Update Outbox set Isdeleted=1 where MessageID =" & dtgOutbox.Rows(i).Cells("MessageId").Value & "")
                        Next
                        ' The ticked rows would otherwise make Timer1_Tick return without
                        ' refreshing.
                        fDel = True
                        Timer1_Tick(sender, e)
                    End If
                Else
                    If MessageBox.Show("Do you want to Delete All Selected Messages?", "Sentbox", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        For i As Integer = 0 To dtgOutbox.RowCount - 1
                            If dtgOutbox.Rows(i).Cells("Checked").Value = True Then
                                SaveQuery("Update Outbox set Isdeleted=1 where MessageID=" & dtgOutbox.Rows(i).Cells("MessageId").Value & "")
                            End If
                        Next
                        fDel = True
                        Timer1_Tick(sender, e)
                    End If
                End If
            Else
                MessageBox.Show("There is no Message to Delete", "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True at the first ticked row and False for an empty grid. After an exception is
    ''' reported, it returns the default, False.
    ''' </summary>
    Private Function ChkTemplate() As Boolean
        Try
            For i As Integer = 0 To dtgOutbox.RowCount - 1
                If dtgOutbox.Rows(i).Cells("Checked").Value = True Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Writes the box's state into every row's Checked cell. Timer1_Tick also calls it to re-tick
    ''' fresh rows.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try

            If AddLoad = True Then
                Exit Sub
            End If

            For i As Integer = 0 To dtgOutbox.RowCount - 1
                dtgOutbox.Rows(i).Cells("Checked").Value = chkAll.Checked
            Next
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Records the point that dtgOutbox_CellDoubleClick hit-tests.
    ''' </summary>
    Private Sub dtgOutbox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtgOutbox.MouseUp
        dtgX = e.X
        dtgY = e.Y
    End Sub

    Private Sub btnDelete_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.MouseEnter
        ToolTip1.SetToolTip(btnDelete, "Delete Selected SMS")
    End Sub

    ''' <summary>
    ''' Works like a double-click, but on the current row with no hit test.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click

        Try
            If dtgOutbox.Rows.Count = 0 Then
                MessageBox.Show("There is no Message to View", "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ChangeCtrlStatus(False)
            txtSMSFrom.Text = dtgOutbox.CurrentRow.Cells("MobileNo").Value
            txtDetailMsg.Text = dtgOutbox.CurrentRow.Cells("Message").Value
            txtDateTime.Text = dtgOutbox.CurrentRow.Cells("Date").Value
            If dtgOutbox.CurrentRow.Cells("IsFlash").Value = True Then
                chkFlashMsg.Checked = True
            Else
                chkFlashMsg.Checked = False
            End If
            If dtgOutbox.CurrentRow.Cells("IsSignature").Value = True Then
                chkSignature.Checked = True
            Else
                chkSignature.Checked = False
            End If
            If dtgOutbox.CurrentRow.Cells("IsRequestDelivery").Value = True Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If


            SelectedMsg = CInt(dtgOutbox.CurrentRow.Cells("MessageId").Value)
            dtgOutbox.Enabled = False
            grpDetail.Visible = True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the panel's message text and SelectedMsg to a new frmSendSMS, closes the panel, and
    ''' re-enables the grid. The current Actfrm value is passed to disposeall before Actfrm is
    ''' replaced.
    ''' </summary>
    Private Sub btnForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.Click
        Try
            Dim frm As New frmSendSMS

            frm.txtMessage.Text = txtDetailMsg.Text
            frm.Isforwarded = 2
            frm.MessageId = SelectedMsg

            frm.MdiParent = Me.MdiParent
            grpDetail.Visible = False
            dtgOutbox.Enabled = True
            disposeall(Actfrm)
            Actfrm = "SendSMS"
            frm.Show()
            ChangeCtrlStatus(True)
            Exit Sub
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Called with False while the detail panel is open, and with True when Cancel or Forward
    ''' closes it.
    ''' </summary>
    Private Sub ChangeCtrlStatus(ByVal bool As Boolean)
        btnDelete.Enabled = bool
        btnView.Enabled = bool
        dtgOutbox.Enabled = bool
        chkAll.Enabled = bool
    End Sub

    Private Sub btnView_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.MouseEnter
        ToolTip1.SetToolTip(btnView, "View Detail Message")
    End Sub

    Private Sub btngroupCancel_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngroupCancel.MouseEnter
        ToolTip1.SetToolTip(btngroupCancel, "Back to Sendbox")

    End Sub

    Private Sub btnForward_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForward.MouseEnter
        ToolTip1.SetToolTip(btnForward, "Forward this Message")
    End Sub

    ''' <summary>
    ''' Returns True at the first unticked row, counting rows whose value is still Nothing; an empty
    ''' grid gives False.
    ''' </summary>
    Private Function UnChkTemplate() As Boolean
        Try
            For i As Integer = 0 To dtgOutbox.RowCount - 1
                If dtgOutbox.Rows(i).Cells("Checked").Value = False Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Sentbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Acts only once wChange is set. The saved widths are what SetOutboxGrid reapplies on the next
    ''' refresh.
    ''' </summary>
    Private Sub dtgOutbox_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dtgOutbox.ColumnWidthChanged
        With Me.dtgOutbox
            If wChange = True Then
                ChkWidth = .Columns("Checked").Width
                FwdWidth = .Columns("Fwd").Width
                MessageWidth = .Columns("Message").Width
                MobileWidth = .Columns("MobileNo").Width
                DateWidth = .Columns("Date").Width
                StatusWidth = .Columns("Status").Width
            End If
        End With
    End Sub

    ''' <summary>
    ''' Replaces line breaks only in the displayed text, not in the bound data. For example, "Hi"
    ''' &amp; vbCrLf &amp; "there" shows as "Hi there"; the detail panel still reads the original
    ''' value.
    ''' </summary>
    Private Sub dtgOutbox_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dtgOutbox.CellFormatting
        If dtgOutbox.Columns(e.ColumnIndex).Name = "Message" Then
            e.Value = e.Value.Replace(vbCrLf, " ")
        End If
        ' The forward icon is chosen per row from IsForwarded each time the cell is painted, so it
        ' follows every rebind without a separate pass; the image itself is read only once.
        If dtgOutbox.Columns(e.ColumnIndex).Name = "Fwd" Then
            Dim appPath As String = Application.ExecutablePath

            appPath = appPath.Substring(0, appPath.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "images" & IO.Path.DirectorySeparatorChar

            If dtgOutbox.Rows(e.RowIndex).Cells("Isforwarded").Value.ToString.ToLower = "true" Then
                If imgFwd Is Nothing Then imgFwd = System.Drawing.Image.FromFile(appPath & "fwd.ico")
                e.Value = imgFwd
            Else
                If imgSpacer Is Nothing Then imgSpacer = System.Drawing.Image.FromFile(appPath & "spacer.gif")
                e.Value = imgSpacer
            End If

        End If

    End Sub

    ''' <summary>
    ''' Closes the panel and re-enables the controls. The next tick re-enables View and Delete
    ''' through BtnEnable.
    ''' </summary>
    Private Sub btngroupCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngroupCancel.Click
        dtgOutbox.Enabled = True
        grpDetail.Visible = False
        ChangeCtrlStatus(True)
    End Sub
End Class
