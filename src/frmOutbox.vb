' Shows unsent, undeleted outbox messages from the OleDb connection in a grid and refreshes it
' from Timer1 every ten seconds after the first tick. Each tick refills one shared DataSet and
' rebinds it. SetOutboxGrid then lays out the columns, and CellFormatting draws the Fwd icon. Row
' checkboxes, the chkAll box and the AddLoad flag are kept in step with each other so that one
' handler does not undo another's change. Delete marks rows as deleted in the database and
' refreshes at once. View or a double-click opens a detail panel that can forward the message to
' frmSendSMS.
Imports System.Data.OleDb


Public Class frmOutbox

    ''' <summary>
    ''' Refilled in place on every timer tick; the grid binds to the default view of its first
    ''' table.
    ''' </summary>
    Private ds As New DataSet()

    ''' <summary>
    ''' Width the layout applies, which ColumnWidthChanged updates while wChange is True. A column
    ''' the user resizes therefore keeps its width across refreshes.
    ''' </summary>
    Private ChkWidth As Integer = 25
    Private FwdWidth As Integer = 35
    Private MessageWidth As Integer = 230
    Private MobileWidth As Integer = 80
    Private DateWidth As Integer = 120
    Private StatusWidth As Integer = 70
    ''' <summary>
    ''' Set by SetOutboxGrid once its own width changes are done. It gates ColumnWidthChanged so
    ''' that layout passes are not recorded as user resizing.
    ''' </summary>
    Private wChange As Boolean = False

    Private dtgX As Integer
    Private dtgY As Integer

    ''' <summary>
    ''' Shared by every instance and reset to 0 on Load. It marks whether the first tick has already
    ''' set the 10 000 ms interval.
    ''' </summary>
    Private Shared start As Short = 0

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub
    Dim SelectedMsg As Integer = 0 'Store selected message id for forward

    Dim strChecked As String 'Store cheked field value of dtgoutbox
    Dim AddLoad As Boolean 'Check frmoutbox formload 
    Dim sentCount As Integer = 0 'Store sent count 
    ''' <summary>
    ''' Set after a bulk delete so the next tick refreshes even though deleted rows are still
    ''' checked in the grid.
    ''' </summary>
    Dim fDel As Boolean = False
    ' The Fwd column's two images, read from disk for the first cell that shows each and shared
    ' by every row and repaint after that.
    Dim imgFwd, imgSpacer As Image


    ''' <summary>
    ''' Refreshes the grid. While the user has any row checked it skips the refresh, so a rebind
    ''' cannot drop those checks. The only exception is the tick right after a bulk delete, which
    ''' runs once and clears fDel.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Integer
        ' Only the first tick after Load changes the interval; later ticks keep the 10 second
        ' period.
        If start = 0 Then
            start = 1
            Timer1.Interval = 10000
        End If
        Try

            strChecked = ""

            If dtgOutbox.Rows.Count > 0 And Not fDel Then
                For i = 0 To dtgOutbox.Rows.Count - 1
                    If dtgOutbox.Rows(i).Cells("Checked").Value = True Then
                        Exit Sub
                    End If
                Next
            ElseIf fDel Then
                fDel = False
            End If

            ' Returns at most NOOFTHREAD of the newest pending, unread, undeleted rows. Because
            ' the WHERE clause keeps only Status = 0, the IIF shows PENDING on every returned row.
            Dim da As New OleDb.OleDbDataAdapter("select top " & NOOFTHREAD & " " & _
                                                 "MessageID," & _
                                                 "MobileNo, " & _
                                                 "Message, " & _
                                                 "format(SendingTime,'dd/MM/yyyy HH:MM:SS AMPM') as [Date]," & _
                                                 "IsFlash," & _
                                                 "IsSignature," & _
                                                 "IsRequestDelivery," & _
                                                 "  IIF(Outbox.Status,'SUCCESS','PENDING') AS Status," & _
                                                 "Isforwarded" & _
                                                 " from Outbox where isdeleted=0 " & _
                                                 " and OUTBOX.Status = 0 and IsRead = 0 " & _
                                                 "order by SendingTime desc", cn)
            ' Clearing before Fill keeps the table from accumulating rows from earlier ticks.
            ds.Clear()
            da.Fill(ds)

            If ds.Tables(0).Rows.Count > 0 Then

                lblNoData.Visible = False
                chkAll.Visible = True
                dtgOutbox.DataSource = ds.Tables(0).DefaultView
                ' wChange is cleared so the width assignments SetOutboxGrid makes are not recorded
                ' as user widths before it sets wChange again.
                If sentCount = 0 Then
                    wChange = False
                End If

                SetOutboxGrid()
                ' View and Delete stay disabled while the detail panel is open.
                BtnEnable(Not grpDetail.Visible)
                ' Newly loaded rows start unchecked, so an active select-all is applied to them
                ' again.
                If chkAll.Checked = True Then
                    chkAll_CheckedChanged(sender, e)
                End If
            Else
                lblNoData.Visible = True
                dtgOutbox.DataSource = Nothing

                ' The unbound columns would otherwise remain as empty headers after the data
                ' source is removed.
                dtgOutbox.Columns("Checked").Visible = False
                dtgOutbox.Columns("Fwd").Visible = False
                chkAll.Visible = False
                BtnEnable(False)
            End If
            SetSelectedGrid(strChecked)



        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            ' The timer waits while the box is open, so a failing refresh shows one box at a time.
            Timer1.Stop()
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Timer1.Start()
        End Try

    End Sub

    Private Sub BtnEnable(ByVal bool As Boolean)
        btnView.Enabled = bool
        btnDelete.Enabled = bool
    End Sub


    ''' <summary>
    ''' Takes a comma-separated list of MessageIDs and checks each matching row. The GoTo moves to
    ''' the next ID after the first match. For "12,40", the rows with MessageID 12 and 40 get
    ''' ticked. It does nothing during Load or on an empty list, and it clears strChecked when it is
    ''' done.
    ''' </summary>
    Private Sub SetSelectedGrid(ByVal strCheckID As String)

        Dim strArr() As String
        Dim jj As Integer
        Try
            If AddLoad = True Then Exit Sub
            If strCheckID = "" Then Exit Sub
            strArr = Split(strCheckID, ",")

            For jj = 0 To UBound(strArr)

                Dim r As DataGridViewRow
                For Each r In dtgOutbox.Rows
                    ' Val turns each piece into a number, so " 40" still matches ID 40.
                    If r.Cells("MessageID").Value = Val(strArr(jj)) Then
                        r.Cells("Checked").Value = True
                        GoTo NextStep
                    End If

                Next
NextStep:
            Next
            strChecked = ""


        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub


    Private Sub SetFwdColumn()
        Dim i As Integer
        Dim path As String


        Try

            dtgOutbox.Columns("Isforwarded").Visible = False
            dtgOutbox.Columns("Checked").Visible = True
            dtgOutbox.Columns("Fwd").Visible = True

            path = System.Windows.Forms.Application.ExecutablePath
            path = path.Substring(0, path.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "images" & IO.Path.DirectorySeparatorChar

            dtgOutbox.Columns("IsForwarded").Visible = False
            For i = 0 To dtgOutbox.Rows.Count - 1
                If dtgOutbox.Rows(i).Cells("Isforwarded").Value.ToString.ToLower = "true" Then
                    dtgOutbox.Rows(i).Cells("Fwd").Value = Drawing.Image.FromFile(path & "fwd.ico")

                Else
                    dtgOutbox.Rows(i).Cells("Fwd").Value = Drawing.Image.FromFile(path & "spacer.gif")

                End If
            Next

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the ID and flag columns, which stay in the bound table because View and the Fwd
    ''' formatting still read them. It applies the stored widths and makes the text columns
    ''' read-only, so only the Checked column can be edited.
    ''' </summary>
    Private Sub SetOutboxGrid()

        Try
            With dtgOutbox
                .Columns("MessageID").Visible = False
                .Columns("IsFlash").Visible = False
                .Columns("IsSignature").Visible = False
                .Columns("IsRequestDelivery").Visible = False
                .Columns("Isforwarded").Visible = False

                .Columns("Checked").Width = ChkWidth
                .Columns("Checked").Resizable = DataGridViewTriState.False
                .Columns("Fwd").Width = FwdWidth

                .Columns("Fwd").Resizable = DataGridViewTriState.False
                .Columns("Message").Width = MessageWidth
                .Columns("MobileNo").ReadOnly = True
                .Columns("Message").ReadOnly = True

                .Columns("Date").ReadOnly = True
                ' From here on, width changes come from the user and are saved by
                ' ColumnWidthChanged.
                wChange = True

                .Columns("MobileNo").HeaderText = "Mobile No"


            End With
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Works in one of three modes. With no row checked, it deletes only the current row. With
    ''' chkAll on, it deletes every row shown. Otherwise it deletes each checked row. Rows are only
    ''' flagged Isdeleted = 1, and the following refresh removes them from the grid.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim i As Integer
        Dim j As Integer

        Try

            If dtgOutbox.Rows.Count > 0 Then
                If ChkTemplate() = False Then

                    ' Index -1 would mean no current row; the confirmation below needs one to take
                    ' its MessageId from.
                    If dtgOutbox.CurrentRow.Index = -1 Then
                        MessageBox.Show("Please select any one to Delete", "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else

                        If MessageBox.Show("Do you want to Delete Current Messages?", "Outbox", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            SaveQuery("Update Outbox set Isdeleted=1 where MessageID=" & dtgOutbox.CurrentRow.Cells("MessageId").Value & "")
                            Timer1_Tick(sender, e)


                        End If
                    End If

                Else
                    If chkAll.Checked = True Then


                        If MessageBox.Show("Do you want to Delete All Messages?", "Outbox", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            For i = 0 To dtgOutbox.Rows.Count - 1

                                ' One update per row, so three shown rows send three separate
                                ' statements.
                                SaveQuery("Update Outbox set Isdeleted=1 where MessageID =" & dtgOutbox.Rows(i).Cells("MessageId").Value & "")
                            Next

                            ' Without this flag the refresh would stop at the still-checked rows
                            ' and leave the deleted messages on screen.
                            fDel = True
                            Timer1_Tick(sender, e)

                        End If
                    Else


                        If MessageBox.Show("Do you want to Delete All Selected Messages?", "Outbox", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            For j = 0 To dtgOutbox.RowCount - 1
                                If dtgOutbox.Rows(j).Cells("Checked").Value = True Then
                                    SaveQuery("Update Outbox set Isdeleted=1 where MessageID=" & dtgOutbox.Rows(j).Cells("MessageId").Value & "")
                                End If
                            Next
                            fDel = True
                            Timer1_Tick(sender, e)

                        End If
                    End If
                End If
            Else

                MessageBox.Show("There is no Message to Delete", "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True as soon as one row's Checked cell is True. Delete uses it to choose between the
    ''' single-row mode and the checked-rows mode.
    ''' </summary>
    Private Function ChkTemplate() As Boolean
        Dim i As Integer
        Try
            For i = 0 To dtgOutbox.RowCount - 1
                If dtgOutbox.Rows(i).Cells("Checked").Value = True Then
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
    ''' Copies chkAll's state to every row. It exits while AddLoad is set, so that setting chkAll
    ''' from a row change does not overwrite the rows the user just ticked.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim i As Integer
        Try
            If AddLoad = True Then Exit Sub
            For i = 0 To dtgOutbox.RowCount - 1
                dtgOutbox.Rows(i).Cells("Checked").Value = chkAll.Checked
            Next
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnDelete_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseEnter
        ToolTip1.SetToolTip(Me.btnDelete, "Delete Selected Message")
    End Sub

    ''' <summary>
    ''' Copies the current row into the detail panel and keeps its ID for Forward. It disables the
    ''' grid and the main buttons until Forward or Cancel turns them back on.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        Try
            If dtgOutbox.Rows.Count > 0 Then
                ChangeCtrlStatus(False)
                txtSMSFrom.Text = CStr(dtgOutbox.CurrentRow.Cells("MobileNo").Value)
                txtDetailMsg.Text = CStr(dtgOutbox.CurrentRow.Cells("Message").Value)

                txtDateTime.Text = CStr(dtgOutbox.CurrentRow.Cells("Date").Value)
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
            Else

                MessageBox.Show("There is no Message to View", "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' One switch for the controls that must stay locked while the detail panel is open.
    ''' </summary>
    Private Sub ChangeCtrlStatus(ByVal bool As Boolean)
        btnDelete.Enabled = bool
        btnView.Enabled = bool
        dtgOutbox.Enabled = bool
        chkAll.Enabled = bool
    End Sub

    ''' <summary>
    ''' AddLoad is held True during setup so the chkAll handler and SetSelectedGrid do nothing. The
    ''' WinForms timer cannot tick until this handler returns.
    ''' </summary>
    Private Sub frmOutbox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AddLoad = True
            FrmSettings(Me)
            Timer1.Enabled = True
            ' The unbound columns are added before the first tick binds data, so bound columns are
            ' appended after them and Checked stays first.
            AddColumns()
            ' Resets the shared flag so this form's first tick switches to the 10 second interval
            ' again.
            start = 0
            AddLoad = False
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the frozen Checked checkbox column and the Fwd image column. The Fwd column's
    ''' default image is the spacer, which covers cells that have no value yet.
    ''' </summary>
    Private Sub AddColumns()
        Try
            Dim chk As New DataGridViewCheckBoxColumn
            chk.Name = "Checked"
            chk.HeaderText = ""
            chk.Frozen = True
            dtgOutbox.Columns.Add(chk)
            chk.Dispose()

            Dim path As String

            path = System.Windows.Forms.Application.ExecutablePath
            path = path.Substring(0, path.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "images" & IO.Path.DirectorySeparatorChar

            Dim col As New DataGridViewImageColumn
            col.HeaderText = "Fwd"
            col.Name = "Fwd"
            col.Width = 30
            col.Image = Drawing.Image.FromFile(path & "spacer.gif")
            dtgOutbox.Columns.Add(col)
            col.Dispose()

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Opens frmSendSMS with the detail text and the kept message ID, marked with Isforwarded = 2.
    ''' It closes the panel and makes the grid usable again. Actfrm is passed to disposeall before
    ''' it is set to SendSMS.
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

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnForward_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnForward.MouseEnter
        ToolTip1.SetToolTip(Me.btnForward, "Forward this Message")
    End Sub

    Private Sub btngroupCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btngroupCancel.MouseEnter
        ToolTip1.SetToolTip(Me.btngroupCancel, "Back to Outbox")
    End Sub

    Private Sub btnView_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnView.MouseEnter
        ToolTip1.SetToolTip(Me.btnView, "View Detail Message")
    End Sub


    ''' <summary>
    ''' Mirror of ChkTemplate: returns True as soon as any row is not checked. The dirty-state
    ''' handler uses this to decide whether chkAll should be ticked.
    ''' </summary>
    Private Function UnChkTemplate() As Boolean
        Dim i As Integer
        Try
            For i = 0 To dtgOutbox.RowCount - 1
                If dtgOutbox.Rows(i).Cells("Checked").Value = False Then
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
    ''' A double-click outside the first column, where the Checked box sits, opens the detail panel
    ''' just as View does. Column 0 clicks are left for toggling the box.
    ''' </summary>
    Private Sub dtgOutbox_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgOutbox.CellDoubleClick
        Try
            If Not e.ColumnIndex = 0 Then
                dtgOutbox.HitTest(dtgX, dtgY)

                ' The coordinates come from the latest MouseUp. A RowIndex of -1 means the header
                ' or empty grid area, where nothing opens.
                If Not dtgOutbox.HitTest(dtgX, dtgY).RowIndex = -1 Then
                    ChangeCtrlStatus(False)
                    txtSMSFrom.Text = CStr(dtgOutbox.CurrentRow.Cells("MobileNo").Value)
                    txtDetailMsg.Text = CStr(dtgOutbox.CurrentRow.Cells("Message").Value)

                    txtDateTime.Text = CStr(dtgOutbox.CurrentRow.Cells("Date").Value)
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
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Outbox", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Commits a checkbox click at once so the cell value already holds the new state. It then sets
    ''' chkAll to match: cleared when any row is unchecked, ticked when all rows are. AddLoad stays
    ''' True meanwhile so chkAll's handler does not rewrite the rows. Example: two rows are ticked
    ''' and the user ticks the third, so UnChkTemplate returns False and chkAll becomes checked with
    ''' the rows left as they are.
    ''' </summary>
    Private Sub dtgOutbox_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgOutbox.CurrentCellDirtyStateChanged
        If dtgOutbox.IsCurrentCellDirty = True Then
            dtgOutbox.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
        AddLoad = True
        If dtgOutbox.CurrentCell.Value = False Then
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

    ''' <summary>
    ''' Keeps the last mouse position for the HitTest in CellDoubleClick.
    ''' </summary>
    Private Sub dtgOutbox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtgOutbox.MouseUp
        dtgX = e.X
        dtgY = e.Y
    End Sub

    ''' <summary>
    ''' Fires for layout changes as well as user drags. The wChange flag limits saving to after
    ''' SetOutboxGrid has finished.
    ''' </summary>
    Private Sub dtgOutbox_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dtgOutbox.ColumnWidthChanged
        If wChange = True Then

            ChkWidth = dtgOutbox.Columns("Checked").Width
            FwdWidth = dtgOutbox.Columns("Fwd").Width
            MessageWidth = dtgOutbox.Columns("Message").Width
            MobileWidth = dtgOutbox.Columns("MobileNo").Width
            DateWidth = dtgOutbox.Columns("Date").Width
            StatusWidth = dtgOutbox.Columns("Status").Width

        End If
    End Sub

    ''' <summary>
    ''' Formats cells for display only; the bound data keeps its original text.
    ''' </summary>
    Private Sub dtgOutbox_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dtgOutbox.CellFormatting
        Dim path As String

        If dtgOutbox.Columns(e.ColumnIndex).Name = "Message" Then
            ' Line breaks become spaces so a multi-line message fits on one grid line; "Hi" +
            ' newline + "there" shows as "Hi there".
            e.Value = e.Value.Replace(vbNewLine, " ")
        End If


        If dtgOutbox.Columns(e.ColumnIndex).Name = "Fwd" Then
            path = System.Windows.Forms.Application.ExecutablePath
            path = path.Substring(0, path.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1) & "images" & IO.Path.DirectorySeparatorChar

            ' Reads the hidden Isforwarded value as text, so only a value that prints as "true" in
            ' any letter case gets the forward icon.
            If dtgOutbox.Rows(e.RowIndex).Cells("Isforwarded").Value.ToString.ToLower = "true" Then
                If imgFwd Is Nothing Then imgFwd = Drawing.Image.FromFile(path & "fwd.ico")
                e.Value = imgFwd

            Else
                If imgSpacer Is Nothing Then imgSpacer = Drawing.Image.FromFile(path & "spacer.gif")
                e.Value = imgSpacer

            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the detail panel and gives back the grid and buttons that View or a double-click
    ''' disabled.
    ''' </summary>
    Private Sub btngroupCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngroupCancel.Click
        dtgOutbox.Enabled = True
        grpDetail.Visible = False
        ChangeCtrlStatus(True)
    End Sub


End Class
