<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelp))
        Me.lnk0 = New System.Windows.Forms.LinkLabel
        Me.lnk26 = New System.Windows.Forms.LinkLabel
        Me.rbtnGroup = New System.Windows.Forms.RadioButton
        Me.rbtnIndividual = New System.Windows.Forms.RadioButton
        Me.lnk25 = New System.Windows.Forms.LinkLabel
        Me.lblNoData = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lnk24 = New System.Windows.Forms.LinkLabel
        Me.lnk23 = New System.Windows.Forms.LinkLabel
        Me.lnk22 = New System.Windows.Forms.LinkLabel
        Me.lnk21 = New System.Windows.Forms.LinkLabel
        Me.lnk20 = New System.Windows.Forms.LinkLabel
        Me.lnk19 = New System.Windows.Forms.LinkLabel
        Me.lnk18 = New System.Windows.Forms.LinkLabel
        Me.lnk17 = New System.Windows.Forms.LinkLabel
        Me.Lnk16 = New System.Windows.Forms.LinkLabel
        Me.lnk15 = New System.Windows.Forms.LinkLabel
        Me.lnk14 = New System.Windows.Forms.LinkLabel
        Me.lnk13 = New System.Windows.Forms.LinkLabel
        Me.lnk12 = New System.Windows.Forms.LinkLabel
        Me.lnk11 = New System.Windows.Forms.LinkLabel
        Me.lnk10 = New System.Windows.Forms.LinkLabel
        Me.lnk9 = New System.Windows.Forms.LinkLabel
        Me.lnk8 = New System.Windows.Forms.LinkLabel
        Me.lnk7 = New System.Windows.Forms.LinkLabel
        Me.lnk6 = New System.Windows.Forms.LinkLabel
        Me.lnk5 = New System.Windows.Forms.LinkLabel
        Me.lnk4 = New System.Windows.Forms.LinkLabel
        Me.lnk3 = New System.Windows.Forms.LinkLabel
        Me.lnk2 = New System.Windows.Forms.LinkLabel
        Me.Lnk1 = New System.Windows.Forms.LinkLabel
        Me.btnSend = New System.Windows.Forms.Button
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.dtgInbox = New System.Windows.Forms.DataGridView
        Me.btnAdd = New System.Windows.Forms.Button
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMnuGroup = New System.Windows.Forms.ToolStripMenuItem
        Me.contextmnuContact = New System.Windows.Forms.ToolStripMenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgInbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnk0
        '
        Me.lnk0.AutoSize = True
        Me.lnk0.Location = New System.Drawing.Point(17, 5)
        Me.lnk0.Name = "lnk0"
        Me.lnk0.Size = New System.Drawing.Size(17, 14)
        Me.lnk0.TabIndex = 26
        Me.lnk0.TabStop = True
        Me.lnk0.Text = "All"
        '
        'lnk26
        '
        Me.lnk26.AutoSize = True
        Me.lnk26.Location = New System.Drawing.Point(355, 5)
        Me.lnk26.Name = "lnk26"
        Me.lnk26.Size = New System.Drawing.Size(12, 14)
        Me.lnk26.TabIndex = 25
        Me.lnk26.TabStop = True
        Me.lnk26.Text = "Z"
        '
        'rbtnGroup
        '
        Me.rbtnGroup.AutoSize = True
        Me.rbtnGroup.Location = New System.Drawing.Point(75, 5)
        Me.rbtnGroup.Name = "rbtnGroup"
        Me.rbtnGroup.Size = New System.Drawing.Size(50, 18)
        Me.rbtnGroup.TabIndex = 38
        Me.rbtnGroup.Text = "&Group"
        Me.rbtnGroup.UseVisualStyleBackColor = True
        '
        'rbtnIndividual
        '
        Me.rbtnIndividual.AutoSize = True
        Me.rbtnIndividual.Checked = True
        Me.rbtnIndividual.Location = New System.Drawing.Point(6, 5)
        Me.rbtnIndividual.Name = "rbtnIndividual"
        Me.rbtnIndividual.Size = New System.Drawing.Size(63, 18)
        Me.rbtnIndividual.TabIndex = 37
        Me.rbtnIndividual.TabStop = True
        Me.rbtnIndividual.Text = "&Individual"
        Me.rbtnIndividual.UseVisualStyleBackColor = True
        '
        'lnk25
        '
        Me.lnk25.AutoSize = True
        Me.lnk25.Location = New System.Drawing.Point(342, 5)
        Me.lnk25.Name = "lnk25"
        Me.lnk25.Size = New System.Drawing.Size(13, 14)
        Me.lnk25.TabIndex = 24
        Me.lnk25.TabStop = True
        Me.lnk25.Text = "Y"
        '
        'lblNoData
        '
        Me.lblNoData.AutoSize = True
        Me.lblNoData.BackColor = System.Drawing.Color.White
        Me.lblNoData.Font = New System.Drawing.Font("Swis721 Cn BT", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoData.ForeColor = System.Drawing.Color.Silver
        Me.lblNoData.Location = New System.Drawing.Point(249, 110)
        Me.lblNoData.Name = "lblNoData"
        Me.lblNoData.Size = New System.Drawing.Size(85, 15)
        Me.lblNoData.TabIndex = 52
        Me.lblNoData.Text = "No Data Available"
        Me.lblNoData.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbtnGroup)
        Me.Panel1.Controls.Add(Me.rbtnIndividual)
        Me.Panel1.Location = New System.Drawing.Point(8, 77)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(136, 28)
        Me.Panel1.TabIndex = 50
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lnk0)
        Me.Panel2.Controls.Add(Me.lnk26)
        Me.Panel2.Controls.Add(Me.lnk25)
        Me.Panel2.Controls.Add(Me.lnk24)
        Me.Panel2.Controls.Add(Me.lnk23)
        Me.Panel2.Controls.Add(Me.lnk22)
        Me.Panel2.Controls.Add(Me.lnk21)
        Me.Panel2.Controls.Add(Me.lnk20)
        Me.Panel2.Controls.Add(Me.lnk19)
        Me.Panel2.Controls.Add(Me.lnk18)
        Me.Panel2.Controls.Add(Me.lnk17)
        Me.Panel2.Controls.Add(Me.Lnk16)
        Me.Panel2.Controls.Add(Me.lnk15)
        Me.Panel2.Controls.Add(Me.lnk14)
        Me.Panel2.Controls.Add(Me.lnk13)
        Me.Panel2.Controls.Add(Me.lnk12)
        Me.Panel2.Controls.Add(Me.lnk11)
        Me.Panel2.Controls.Add(Me.lnk10)
        Me.Panel2.Controls.Add(Me.lnk9)
        Me.Panel2.Controls.Add(Me.lnk8)
        Me.Panel2.Controls.Add(Me.lnk7)
        Me.Panel2.Controls.Add(Me.lnk6)
        Me.Panel2.Controls.Add(Me.lnk5)
        Me.Panel2.Controls.Add(Me.lnk4)
        Me.Panel2.Controls.Add(Me.lnk3)
        Me.Panel2.Controls.Add(Me.lnk2)
        Me.Panel2.Controls.Add(Me.Lnk1)
        Me.Panel2.Location = New System.Drawing.Point(150, 77)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(385, 28)
        Me.Panel2.TabIndex = 51
        '
        'lnk24
        '
        Me.lnk24.AutoSize = True
        Me.lnk24.Location = New System.Drawing.Point(330, 5)
        Me.lnk24.Name = "lnk24"
        Me.lnk24.Size = New System.Drawing.Size(12, 14)
        Me.lnk24.TabIndex = 23
        Me.lnk24.TabStop = True
        Me.lnk24.Text = "X"
        '
        'lnk23
        '
        Me.lnk23.AutoSize = True
        Me.lnk23.Location = New System.Drawing.Point(314, 5)
        Me.lnk23.Name = "lnk23"
        Me.lnk23.Size = New System.Drawing.Size(16, 14)
        Me.lnk23.TabIndex = 22
        Me.lnk23.TabStop = True
        Me.lnk23.Text = "W"
        '
        'lnk22
        '
        Me.lnk22.AutoSize = True
        Me.lnk22.Location = New System.Drawing.Point(301, 5)
        Me.lnk22.Name = "lnk22"
        Me.lnk22.Size = New System.Drawing.Size(13, 14)
        Me.lnk22.TabIndex = 21
        Me.lnk22.TabStop = True
        Me.lnk22.Text = "V"
        '
        'lnk21
        '
        Me.lnk21.AutoSize = True
        Me.lnk21.Location = New System.Drawing.Point(288, 5)
        Me.lnk21.Name = "lnk21"
        Me.lnk21.Size = New System.Drawing.Size(13, 14)
        Me.lnk21.TabIndex = 20
        Me.lnk21.TabStop = True
        Me.lnk21.Text = "U"
        '
        'lnk20
        '
        Me.lnk20.AutoSize = True
        Me.lnk20.Location = New System.Drawing.Point(276, 5)
        Me.lnk20.Name = "lnk20"
        Me.lnk20.Size = New System.Drawing.Size(12, 14)
        Me.lnk20.TabIndex = 19
        Me.lnk20.TabStop = True
        Me.lnk20.Text = "T"
        '
        'lnk19
        '
        Me.lnk19.AutoSize = True
        Me.lnk19.Location = New System.Drawing.Point(263, 5)
        Me.lnk19.Name = "lnk19"
        Me.lnk19.Size = New System.Drawing.Size(13, 14)
        Me.lnk19.TabIndex = 18
        Me.lnk19.TabStop = True
        Me.lnk19.Text = "S"
        '
        'lnk18
        '
        Me.lnk18.AutoSize = True
        Me.lnk18.Location = New System.Drawing.Point(250, 5)
        Me.lnk18.Name = "lnk18"
        Me.lnk18.Size = New System.Drawing.Size(13, 14)
        Me.lnk18.TabIndex = 17
        Me.lnk18.TabStop = True
        Me.lnk18.Text = "R"
        '
        'lnk17
        '
        Me.lnk17.AutoSize = True
        Me.lnk17.Location = New System.Drawing.Point(237, 5)
        Me.lnk17.Name = "lnk17"
        Me.lnk17.Size = New System.Drawing.Size(13, 14)
        Me.lnk17.TabIndex = 16
        Me.lnk17.TabStop = True
        Me.lnk17.Text = "Q"
        '
        'Lnk16
        '
        Me.Lnk16.AutoSize = True
        Me.Lnk16.Location = New System.Drawing.Point(224, 5)
        Me.Lnk16.Name = "Lnk16"
        Me.Lnk16.Size = New System.Drawing.Size(13, 14)
        Me.Lnk16.TabIndex = 15
        Me.Lnk16.TabStop = True
        Me.Lnk16.Text = "P"
        '
        'lnk15
        '
        Me.lnk15.AutoSize = True
        Me.lnk15.Location = New System.Drawing.Point(211, 5)
        Me.lnk15.Name = "lnk15"
        Me.lnk15.Size = New System.Drawing.Size(13, 14)
        Me.lnk15.TabIndex = 14
        Me.lnk15.TabStop = True
        Me.lnk15.Text = "O"
        '
        'lnk14
        '
        Me.lnk14.AutoSize = True
        Me.lnk14.Location = New System.Drawing.Point(198, 5)
        Me.lnk14.Name = "lnk14"
        Me.lnk14.Size = New System.Drawing.Size(13, 14)
        Me.lnk14.TabIndex = 13
        Me.lnk14.TabStop = True
        Me.lnk14.Text = "N"
        '
        'lnk13
        '
        Me.lnk13.AutoSize = True
        Me.lnk13.Location = New System.Drawing.Point(183, 5)
        Me.lnk13.Name = "lnk13"
        Me.lnk13.Size = New System.Drawing.Size(15, 14)
        Me.lnk13.TabIndex = 12
        Me.lnk13.TabStop = True
        Me.lnk13.Text = "M"
        '
        'lnk12
        '
        Me.lnk12.AutoSize = True
        Me.lnk12.Location = New System.Drawing.Point(171, 5)
        Me.lnk12.Name = "lnk12"
        Me.lnk12.Size = New System.Drawing.Size(12, 14)
        Me.lnk12.TabIndex = 11
        Me.lnk12.TabStop = True
        Me.lnk12.Text = "L"
        '
        'lnk11
        '
        Me.lnk11.AutoSize = True
        Me.lnk11.LinkColor = System.Drawing.Color.Blue
        Me.lnk11.Location = New System.Drawing.Point(158, 5)
        Me.lnk11.Name = "lnk11"
        Me.lnk11.Size = New System.Drawing.Size(13, 14)
        Me.lnk11.TabIndex = 10
        Me.lnk11.TabStop = True
        Me.lnk11.Text = "K"
        '
        'lnk10
        '
        Me.lnk10.AutoSize = True
        Me.lnk10.Location = New System.Drawing.Point(146, 5)
        Me.lnk10.Name = "lnk10"
        Me.lnk10.Size = New System.Drawing.Size(12, 14)
        Me.lnk10.TabIndex = 9
        Me.lnk10.TabStop = True
        Me.lnk10.Text = "J"
        '
        'lnk9
        '
        Me.lnk9.AutoSize = True
        Me.lnk9.Location = New System.Drawing.Point(137, 5)
        Me.lnk9.Name = "lnk9"
        Me.lnk9.Size = New System.Drawing.Size(9, 14)
        Me.lnk9.TabIndex = 8
        Me.lnk9.TabStop = True
        Me.lnk9.Text = "I"
        '
        'lnk8
        '
        Me.lnk8.AutoSize = True
        Me.lnk8.Location = New System.Drawing.Point(124, 5)
        Me.lnk8.Name = "lnk8"
        Me.lnk8.Size = New System.Drawing.Size(13, 14)
        Me.lnk8.TabIndex = 7
        Me.lnk8.TabStop = True
        Me.lnk8.Text = "H"
        '
        'lnk7
        '
        Me.lnk7.AutoSize = True
        Me.lnk7.Location = New System.Drawing.Point(110, 5)
        Me.lnk7.Name = "lnk7"
        Me.lnk7.Size = New System.Drawing.Size(14, 14)
        Me.lnk7.TabIndex = 6
        Me.lnk7.TabStop = True
        Me.lnk7.Text = "G"
        '
        'lnk6
        '
        Me.lnk6.AutoSize = True
        Me.lnk6.Location = New System.Drawing.Point(98, 5)
        Me.lnk6.Name = "lnk6"
        Me.lnk6.Size = New System.Drawing.Size(12, 14)
        Me.lnk6.TabIndex = 5
        Me.lnk6.TabStop = True
        Me.lnk6.Text = "F"
        '
        'lnk5
        '
        Me.lnk5.AutoSize = True
        Me.lnk5.Location = New System.Drawing.Point(86, 5)
        Me.lnk5.Name = "lnk5"
        Me.lnk5.Size = New System.Drawing.Size(12, 14)
        Me.lnk5.TabIndex = 4
        Me.lnk5.TabStop = True
        Me.lnk5.Text = "E"
        '
        'lnk4
        '
        Me.lnk4.AutoSize = True
        Me.lnk4.Location = New System.Drawing.Point(73, 5)
        Me.lnk4.Name = "lnk4"
        Me.lnk4.Size = New System.Drawing.Size(13, 14)
        Me.lnk4.TabIndex = 3
        Me.lnk4.TabStop = True
        Me.lnk4.Text = "D"
        '
        'lnk3
        '
        Me.lnk3.AutoSize = True
        Me.lnk3.Location = New System.Drawing.Point(60, 5)
        Me.lnk3.Name = "lnk3"
        Me.lnk3.Size = New System.Drawing.Size(13, 14)
        Me.lnk3.TabIndex = 2
        Me.lnk3.TabStop = True
        Me.lnk3.Text = "C"
        '
        'lnk2
        '
        Me.lnk2.AutoSize = True
        Me.lnk2.Location = New System.Drawing.Point(47, 5)
        Me.lnk2.Name = "lnk2"
        Me.lnk2.Size = New System.Drawing.Size(13, 14)
        Me.lnk2.TabIndex = 1
        Me.lnk2.TabStop = True
        Me.lnk2.Text = "B"
        '
        'Lnk1
        '
        Me.Lnk1.AutoSize = True
        Me.Lnk1.Location = New System.Drawing.Point(34, 5)
        Me.Lnk1.Name = "Lnk1"
        Me.Lnk1.Size = New System.Drawing.Size(13, 14)
        Me.Lnk1.TabIndex = 0
        Me.Lnk1.TabStop = True
        Me.Lnk1.Text = "A"
        '
        'btnSend
        '
        Me.btnSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSend.Font = New System.Drawing.Font("Swis721 Cn BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSend.Image = CType(resources.GetObject("btnSend.Image"), System.Drawing.Image)
        Me.btnSend.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSend.Location = New System.Drawing.Point(261, 31)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(57, 40)
        Me.btnSend.TabIndex = 49
        Me.btnSend.Text = "&Send"
        Me.btnSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(13, 110)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(15, 14)
        Me.chkAll.TabIndex = 48
        Me.chkAll.UseVisualStyleBackColor = True
        Me.chkAll.Visible = False
        '
        'btnSearch
        '
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("Swis721 Cn BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSearch.Location = New System.Drawing.Point(198, 31)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(57, 40)
        Me.btnSearch.TabIndex = 47
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect.Font = New System.Drawing.Font("Swis721 Cn BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.Image = CType(resources.GetObject("btnSelect.Image"), System.Drawing.Image)
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSelect.Location = New System.Drawing.Point(324, 31)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(64, 40)
        Me.btnSelect.TabIndex = 45
        Me.btnSelect.Text = "&Template"
        Me.btnSelect.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSelect.UseVisualStyleBackColor = True
        Me.btnSelect.Visible = False
        '
        'btnImport
        '
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.Font = New System.Drawing.Font("Swis721 Cn BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.Image = CType(resources.GetObject("btnImport.Image"), System.Drawing.Image)
        Me.btnImport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImport.Location = New System.Drawing.Point(135, 31)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(57, 40)
        Me.btnImport.TabIndex = 46
        Me.btnImport.Text = "&Import"
        Me.btnImport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Swis721 Cn BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDelete.Location = New System.Drawing.Point(72, 31)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 40)
        Me.btnDelete.TabIndex = 44
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'dtgInbox
        '
        Me.dtgInbox.AllowUserToAddRows = False
        Me.dtgInbox.AllowUserToDeleteRows = False
        Me.dtgInbox.AllowUserToOrderColumns = True
        Me.dtgInbox.AllowUserToResizeRows = False
        Me.dtgInbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dtgInbox.BackgroundColor = System.Drawing.Color.White
        Me.dtgInbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtgInbox.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dtgInbox.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dtgInbox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgInbox.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dtgInbox.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dtgInbox.Location = New System.Drawing.Point(8, 109)
        Me.dtgInbox.Name = "dtgInbox"
        Me.dtgInbox.RowHeadersVisible = False
        Me.dtgInbox.Size = New System.Drawing.Size(609, 331)
        Me.dtgInbox.TabIndex = 41
        '
        'btnAdd
        '
        Me.btnAdd.ContextMenuStrip = Me.ContextMenuStrip1
        Me.btnAdd.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Swis721 Cn BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAdd.Location = New System.Drawing.Point(9, 31)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(57, 40)
        Me.btnAdd.TabIndex = 43
        Me.btnAdd.Text = "&New"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMnuGroup, Me.contextmnuContact})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(124, 48)
        '
        'ContextMnuGroup
        '
        Me.ContextMnuGroup.Name = "ContextMnuGroup"
        Me.ContextMnuGroup.Size = New System.Drawing.Size(123, 22)
        Me.ContextMnuGroup.Text = "Group"
        '
        'contextmnuContact
        '
        Me.contextmnuContact.Name = "contextmnuContact"
        Me.contextmnuContact.Size = New System.Drawing.Size(123, 22)
        Me.contextmnuContact.Text = "Contact"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Swis721 Cn BT", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(617, 16)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Address Book"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmHelp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(619, 448)
        Me.Controls.Add(Me.lblNoData)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.dtgInbox)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Swis721 Cn BT", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmHelp"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dtgInbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnk0 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk26 As System.Windows.Forms.LinkLabel
    Friend WithEvents rbtnGroup As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents lnk25 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNoData As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lnk24 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk23 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk22 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk21 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk20 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk19 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk18 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk17 As System.Windows.Forms.LinkLabel
    Friend WithEvents Lnk16 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk15 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk14 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk13 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk12 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk11 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk10 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk9 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk8 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk7 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk6 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk5 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Lnk1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents dtgInbox As System.Windows.Forms.DataGridView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMnuGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextmnuContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
