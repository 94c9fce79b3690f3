<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTemplate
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTemplate))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTemplateName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.btngroupCancel = New System.Windows.Forms.Button
        Me.grpOpen = New System.Windows.Forms.GroupBox
        Me.btnDeleteCat = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtgTemplate = New System.Windows.Forms.DataGridView
        Me.btnNewCategory = New System.Windows.Forms.Button
        Me.btnNewTemplate = New System.Windows.Forms.Button
        Me.btnDeleteTemp = New System.Windows.Forms.Button
        Me.dtgCategory = New System.Windows.Forms.DataGridView
        Me.btnOpen = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.NewPanel = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.NewCategory = New System.Windows.Forms.Panel
        Me.btnSaveCat = New System.Windows.Forms.Button
        Me.btnCancelCat = New System.Windows.Forms.Button
        Me.txtCategory = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.grpOpen.SuspendLayout()
        CType(Me.dtgTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NewPanel.SuspendLayout()
        Me.NewCategory.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(617, 16)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Template"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtTemplateName)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtMessage)
        Me.Panel1.Controls.Add(Me.cmbCategory)
        Me.Panel1.Location = New System.Drawing.Point(3, 69)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(611, 374)
        Me.Panel1.TabIndex = 23
        Me.Panel1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(108, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Select Category"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(108, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Message"
        '
        'txtTemplateName
        '
        Me.txtTemplateName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTemplateName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemplateName.Location = New System.Drawing.Point(192, 103)
        Me.txtTemplateName.MaxLength = 50
        Me.txtTemplateName.Name = "txtTemplateName"
        Me.txtTemplateName.Size = New System.Drawing.Size(242, 20)
        Me.txtTemplateName.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(108, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Template Name"
        '
        'txtMessage
        '
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMessage.Location = New System.Drawing.Point(192, 138)
        Me.txtMessage.MaxLength = 150
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(242, 154)
        Me.txtMessage.TabIndex = 27
        '
        'cmbCategory
        '
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(192, 67)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(242, 21)
        Me.cmbCategory.TabIndex = 28
        '
        'btngroupCancel
        '
        Me.btngroupCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btngroupCancel.BackgroundImage = CType(resources.GetObject("btngroupCancel.BackgroundImage"), System.Drawing.Image)
        Me.btngroupCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btngroupCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btngroupCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btngroupCancel.Image = CType(resources.GetObject("btngroupCancel.Image"), System.Drawing.Image)
        Me.btngroupCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btngroupCancel.Location = New System.Drawing.Point(64, 1)
        Me.btngroupCancel.Name = "btngroupCancel"
        Me.btngroupCancel.Size = New System.Drawing.Size(57, 40)
        Me.btngroupCancel.TabIndex = 56
        Me.btngroupCancel.Text = "&Cancel"
        Me.btngroupCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btngroupCancel.UseVisualStyleBackColor = False
        '
        'grpOpen
        '
        Me.grpOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grpOpen.Controls.Add(Me.btnDeleteCat)
        Me.grpOpen.Controls.Add(Me.Label6)
        Me.grpOpen.Controls.Add(Me.Label5)
        Me.grpOpen.Controls.Add(Me.dtgTemplate)
        Me.grpOpen.Controls.Add(Me.btnNewCategory)
        Me.grpOpen.Controls.Add(Me.btnNewTemplate)
        Me.grpOpen.Controls.Add(Me.btnDeleteTemp)
        Me.grpOpen.Controls.Add(Me.dtgCategory)
        Me.grpOpen.Location = New System.Drawing.Point(2, 68)
        Me.grpOpen.Name = "grpOpen"
        Me.grpOpen.Size = New System.Drawing.Size(614, 375)
        Me.grpOpen.TabIndex = 55
        Me.grpOpen.TabStop = False
        '
        'btnDeleteCat
        '
        Me.btnDeleteCat.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnDeleteCat.BackgroundImage = CType(resources.GetObject("btnDeleteCat.BackgroundImage"), System.Drawing.Image)
        Me.btnDeleteCat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteCat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteCat.Image = CType(resources.GetObject("btnDeleteCat.Image"), System.Drawing.Image)
        Me.btnDeleteCat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteCat.Location = New System.Drawing.Point(142, 22)
        Me.btnDeleteCat.Name = "btnDeleteCat"
        Me.btnDeleteCat.Size = New System.Drawing.Size(57, 40)
        Me.btnDeleteCat.TabIndex = 57
        Me.btnDeleteCat.Text = "&Delete"
        Me.btnDeleteCat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeleteCat.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(12, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(262, 20)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Category List"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gray
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(327, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(262, 20)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Template List"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtgTemplate
        '
        Me.dtgTemplate.AllowUserToAddRows = False
        Me.dtgTemplate.AllowUserToResizeRows = False
        Me.dtgTemplate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dtgTemplate.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgTemplate.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgTemplate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgTemplate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgTemplate.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgTemplate.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgTemplate.Location = New System.Drawing.Point(327, 90)
        Me.dtgTemplate.Name = "dtgTemplate"
        Me.dtgTemplate.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgTemplate.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dtgTemplate.RowHeadersVisible = False
        Me.dtgTemplate.RowHeadersWidth = 31
        Me.dtgTemplate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgTemplate.Size = New System.Drawing.Size(262, 276)
        Me.dtgTemplate.TabIndex = 51
        '
        'btnNewCategory
        '
        Me.btnNewCategory.BackgroundImage = CType(resources.GetObject("btnNewCategory.BackgroundImage"), System.Drawing.Image)
        Me.btnNewCategory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNewCategory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewCategory.Image = CType(resources.GetObject("btnNewCategory.Image"), System.Drawing.Image)
        Me.btnNewCategory.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNewCategory.Location = New System.Drawing.Point(79, 22)
        Me.btnNewCategory.Name = "btnNewCategory"
        Me.btnNewCategory.Size = New System.Drawing.Size(57, 40)
        Me.btnNewCategory.TabIndex = 49
        Me.btnNewCategory.Text = "New"
        Me.btnNewCategory.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNewCategory.UseVisualStyleBackColor = True
        '
        'btnNewTemplate
        '
        Me.btnNewTemplate.BackgroundImage = CType(resources.GetObject("btnNewTemplate.BackgroundImage"), System.Drawing.Image)
        Me.btnNewTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNewTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewTemplate.Image = CType(resources.GetObject("btnNewTemplate.Image"), System.Drawing.Image)
        Me.btnNewTemplate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNewTemplate.Location = New System.Drawing.Point(394, 22)
        Me.btnNewTemplate.Name = "btnNewTemplate"
        Me.btnNewTemplate.Size = New System.Drawing.Size(57, 40)
        Me.btnNewTemplate.TabIndex = 54
        Me.btnNewTemplate.Text = "New"
        Me.btnNewTemplate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNewTemplate.UseVisualStyleBackColor = True
        '
        'btnDeleteTemp
        '
        Me.btnDeleteTemp.BackgroundImage = CType(resources.GetObject("btnDeleteTemp.BackgroundImage"), System.Drawing.Image)
        Me.btnDeleteTemp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeleteTemp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteTemp.Image = CType(resources.GetObject("btnDeleteTemp.Image"), System.Drawing.Image)
        Me.btnDeleteTemp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteTemp.Location = New System.Drawing.Point(457, 22)
        Me.btnDeleteTemp.Name = "btnDeleteTemp"
        Me.btnDeleteTemp.Size = New System.Drawing.Size(57, 40)
        Me.btnDeleteTemp.TabIndex = 52
        Me.btnDeleteTemp.Text = "Delete"
        Me.btnDeleteTemp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeleteTemp.UseVisualStyleBackColor = True
        '
        'dtgCategory
        '
        Me.dtgCategory.AllowUserToAddRows = False
        Me.dtgCategory.AllowUserToResizeRows = False
        Me.dtgCategory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dtgCategory.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgCategory.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgCategory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dtgCategory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgCategory.ColumnHeadersVisible = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgCategory.DefaultCellStyle = DataGridViewCellStyle5
        Me.dtgCategory.Location = New System.Drawing.Point(12, 90)
        Me.dtgCategory.Name = "dtgCategory"
        Me.dtgCategory.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgCategory.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dtgCategory.RowHeadersVisible = False
        Me.dtgCategory.RowHeadersWidth = 31
        Me.dtgCategory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgCategory.Size = New System.Drawing.Size(262, 276)
        Me.dtgCategory.TabIndex = 48
        '
        'btnOpen
        '
        Me.btnOpen.BackgroundImage = CType(resources.GetObject("btnOpen.BackgroundImage"), System.Drawing.Image)
        Me.btnOpen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOpen.Location = New System.Drawing.Point(1, 1)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(57, 40)
        Me.btnOpen.TabIndex = 53
        Me.btnOpen.Text = "&Open"
        Me.btnOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.ShowAlways = True
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(65, 1)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(57, 40)
        Me.btnCancel.TabIndex = 58
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'NewPanel
        '
        Me.NewPanel.Controls.Add(Me.btnSave)
        Me.NewPanel.Controls.Add(Me.btnCancel)
        Me.NewPanel.Location = New System.Drawing.Point(5, 25)
        Me.NewPanel.Name = "NewPanel"
        Me.NewPanel.Size = New System.Drawing.Size(125, 42)
        Me.NewPanel.TabIndex = 59
        Me.NewPanel.Visible = False
        '
        'btnSave
        '
        Me.btnSave.BackgroundImage = CType(resources.GetObject("btnSave.BackgroundImage"), System.Drawing.Image)
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.Location = New System.Drawing.Point(2, 1)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 40)
        Me.btnSave.TabIndex = 59
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'NewCategory
        '
        Me.NewCategory.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.NewCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NewCategory.Controls.Add(Me.btnSaveCat)
        Me.NewCategory.Controls.Add(Me.btnCancelCat)
        Me.NewCategory.Controls.Add(Me.txtCategory)
        Me.NewCategory.Controls.Add(Me.Label7)
        Me.NewCategory.Location = New System.Drawing.Point(92, 158)
        Me.NewCategory.Name = "NewCategory"
        Me.NewCategory.Size = New System.Drawing.Size(422, 132)
        Me.NewCategory.TabIndex = 60
        Me.NewCategory.Visible = False
        '
        'btnSaveCat
        '
        Me.btnSaveCat.BackgroundImage = CType(resources.GetObject("btnSaveCat.BackgroundImage"), System.Drawing.Image)
        Me.btnSaveCat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnSaveCat.Image = CType(resources.GetObject("btnSaveCat.Image"), System.Drawing.Image)
        Me.btnSaveCat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSaveCat.Location = New System.Drawing.Point(243, 67)
        Me.btnSaveCat.Name = "btnSaveCat"
        Me.btnSaveCat.Size = New System.Drawing.Size(57, 40)
        Me.btnSaveCat.TabIndex = 28
        Me.btnSaveCat.Text = "&Save"
        Me.btnSaveCat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSaveCat.UseVisualStyleBackColor = True
        '
        'btnCancelCat
        '
        Me.btnCancelCat.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnCancelCat.BackgroundImage = CType(resources.GetObject("btnCancelCat.BackgroundImage"), System.Drawing.Image)
        Me.btnCancelCat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancelCat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelCat.Image = CType(resources.GetObject("btnCancelCat.Image"), System.Drawing.Image)
        Me.btnCancelCat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelCat.Location = New System.Drawing.Point(306, 67)
        Me.btnCancelCat.Name = "btnCancelCat"
        Me.btnCancelCat.Size = New System.Drawing.Size(57, 40)
        Me.btnCancelCat.TabIndex = 29
        Me.btnCancelCat.Text = "&Cancel"
        Me.btnCancelCat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelCat.UseVisualStyleBackColor = False
        '
        'txtCategory
        '
        Me.txtCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCategory.Location = New System.Drawing.Point(121, 32)
        Me.txtCategory.MaxLength = 50
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.Size = New System.Drawing.Size(242, 20)
        Me.txtCategory.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(34, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Category Name"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btngroupCancel)
        Me.Panel2.Controls.Add(Me.btnOpen)
        Me.Panel2.Location = New System.Drawing.Point(6, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(139, 43)
        Me.Panel2.TabIndex = 61
        '
        'frmTemplate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(617, 448)
        Me.Controls.Add(Me.NewPanel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.NewCategory)
        Me.Controls.Add(Me.grpOpen)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTemplate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmTemplate"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpOpen.ResumeLayout(False)
        CType(Me.dtgTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NewPanel.ResumeLayout(False)
        Me.NewCategory.ResumeLayout(False)
        Me.NewCategory.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTemplateName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents btngroupCancel As System.Windows.Forms.Button
    Friend WithEvents grpOpen As System.Windows.Forms.GroupBox
    Friend WithEvents btnNewCategory As System.Windows.Forms.Button
    Friend WithEvents btnNewTemplate As System.Windows.Forms.Button
    Friend WithEvents btnDeleteTemp As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dtgTemplate As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteCat As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents NewPanel As System.Windows.Forms.Panel
    Friend WithEvents NewCategory As System.Windows.Forms.Panel
    Friend WithEvents txtCategory As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCancelCat As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnSaveCat As System.Windows.Forms.Button
    Friend WithEvents dtgCategory As System.Windows.Forms.DataGridView
End Class
