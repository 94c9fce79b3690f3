<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendSMS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendSMS))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnSend = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.chkTemplate = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbTemplate = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.btnTo = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkSignature = New System.Windows.Forms.CheckBox
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnRange = New System.Windows.Forms.Button
        Me.chkRequestDel = New System.Windows.Forms.CheckBox
        Me.chkFlashMsg = New System.Windows.Forms.CheckBox
        Me.lblChrCount = New System.Windows.Forms.Label
        Me.txtMobNos = New System.Windows.Forms.TextBox
        Me.btnTemplate = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbFields = New System.Windows.Forms.ComboBox
        Me.btnFileCancel = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.btnFileOk = New System.Windows.Forms.Button
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnRangeCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.txtToMobNo = New System.Windows.Forms.TextBox
        Me.txtfromMobNo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.FileDlg = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblNoData = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rbtnGroup = New System.Windows.Forms.RadioButton
        Me.rbtnIndividual = New System.Windows.Forms.RadioButton
        Me.btnSelect = New System.Windows.Forms.Button
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.dtgAddBook = New System.Windows.Forms.DataGridView
        Me.GrpFile = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.rbtnCSV = New System.Windows.Forms.RadioButton
        Me.rBtnExcel = New System.Windows.Forms.RadioButton
        Me.GrpRange = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblMsg = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgAddBook, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpFile.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GrpRange.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSend
        '
        Me.btnSend.BackgroundImage = CType(resources.GetObject("btnSend.BackgroundImage"), System.Drawing.Image)
        Me.btnSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSend.Image = CType(resources.GetObject("btnSend.Image"), System.Drawing.Image)
        Me.btnSend.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSend.Location = New System.Drawing.Point(12, 28)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(57, 40)
        Me.btnSend.TabIndex = 34
        Me.btnSend.Text = "&Send"
        Me.btnSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtMessage)
        Me.Panel1.Controls.Add(Me.chkTemplate)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.btnTo)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.chkSignature)
        Me.Panel1.Controls.Add(Me.btnImport)
        Me.Panel1.Controls.Add(Me.btnRange)
        Me.Panel1.Controls.Add(Me.chkRequestDel)
        Me.Panel1.Controls.Add(Me.chkFlashMsg)
        Me.Panel1.Controls.Add(Me.lblChrCount)
        Me.Panel1.Controls.Add(Me.txtMobNos)
        Me.Panel1.Controls.Add(Me.btnTemplate)
        Me.Panel1.Location = New System.Drawing.Point(17, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(587, 353)
        Me.Panel1.TabIndex = 38
        '
        'txtMessage
        '
        Me.txtMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMessage.Location = New System.Drawing.Point(95, 228)
        Me.txtMessage.MaxLength = 255
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(445, 88)
        Me.txtMessage.TabIndex = 48
        '
        'chkTemplate
        '
        Me.chkTemplate.AutoSize = True
        Me.chkTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTemplate.Location = New System.Drawing.Point(94, 142)
        Me.chkTemplate.Name = "chkTemplate"
        Me.chkTemplate.Size = New System.Drawing.Size(103, 17)
        Me.chkTemplate.TabIndex = 4
        Me.chkTemplate.Text = "Select Template"
        Me.chkTemplate.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.cmbTemplate)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cmbCategory)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(94, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(449, 75)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(231, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "Template"
        '
        'cmbTemplate
        '
        Me.cmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTemplate.FormattingEnabled = True
        Me.cmbTemplate.Location = New System.Drawing.Point(282, 31)
        Me.cmbTemplate.Name = "cmbTemplate"
        Me.cmbTemplate.Size = New System.Drawing.Size(148, 21)
        Me.cmbTemplate.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Category"
        '
        'cmbCategory
        '
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Location = New System.Drawing.Point(65, 31)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(144, 21)
        Me.cmbCategory.TabIndex = 5
        '
        'btnTo
        '
        Me.btnTo.BackgroundImage = CType(resources.GetObject("btnTo.BackgroundImage"), System.Drawing.Image)
        Me.btnTo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTo.CausesValidation = False
        Me.btnTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTo.Location = New System.Drawing.Point(33, 37)
        Me.btnTo.Name = "btnTo"
        Me.btnTo.Size = New System.Drawing.Size(58, 23)
        Me.btnTo.TabIndex = 8
        Me.btnTo.Text = "&To"
        Me.btnTo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTo.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(43, 231)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Message"
        '
        'chkSignature
        '
        Me.chkSignature.AutoSize = True
        Me.chkSignature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSignature.Location = New System.Drawing.Point(94, 113)
        Me.chkSignature.Name = "chkSignature"
        Me.chkSignature.Size = New System.Drawing.Size(93, 17)
        Me.chkSignature.TabIndex = 2
        Me.chkSignature.Text = "Use Signature"
        Me.chkSignature.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.BackgroundImage = CType(resources.GetObject("btnImport.BackgroundImage"), System.Drawing.Image)
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImport.CausesValidation = False
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImport.Location = New System.Drawing.Point(33, 62)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(58, 23)
        Me.btnImport.TabIndex = 9
        Me.btnImport.Text = "&Import Data"
        Me.btnImport.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnRange
        '
        Me.btnRange.BackgroundImage = CType(resources.GetObject("btnRange.BackgroundImage"), System.Drawing.Image)
        Me.btnRange.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRange.CausesValidation = False
        Me.btnRange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRange.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRange.Location = New System.Drawing.Point(33, 87)
        Me.btnRange.Name = "btnRange"
        Me.btnRange.Size = New System.Drawing.Size(58, 23)
        Me.btnRange.TabIndex = 10
        Me.btnRange.Text = "&Range"
        Me.btnRange.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRange.UseVisualStyleBackColor = True
        '
        'chkRequestDel
        '
        Me.chkRequestDel.AutoSize = True
        Me.chkRequestDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRequestDel.Location = New System.Drawing.Point(403, 113)
        Me.chkRequestDel.Name = "chkRequestDel"
        Me.chkRequestDel.Size = New System.Drawing.Size(157, 17)
        Me.chkRequestDel.TabIndex = 3
        Me.chkRequestDel.Text = "Request for Delivery Report"
        Me.chkRequestDel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRequestDel.UseVisualStyleBackColor = True
        Me.chkRequestDel.Visible = False
        '
        'chkFlashMsg
        '
        Me.chkFlashMsg.AutoSize = True
        Me.chkFlashMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFlashMsg.Location = New System.Drawing.Point(94, 113)
        Me.chkFlashMsg.Name = "chkFlashMsg"
        Me.chkFlashMsg.Size = New System.Drawing.Size(139, 17)
        Me.chkFlashMsg.TabIndex = 1
        Me.chkFlashMsg.Text = "Send as Flash Message"
        Me.chkFlashMsg.UseVisualStyleBackColor = True
        Me.chkFlashMsg.Visible = False
        '
        'lblChrCount
        '
        Me.lblChrCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChrCount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblChrCount.Location = New System.Drawing.Point(94, 322)
        Me.lblChrCount.Name = "lblChrCount"
        Me.lblChrCount.Size = New System.Drawing.Size(448, 13)
        Me.lblChrCount.TabIndex = 8
        Me.lblChrCount.Text = "Total Message Characters  0"
        Me.lblChrCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMobNos
        '
        Me.txtMobNos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobNos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobNos.Location = New System.Drawing.Point(94, 36)
        Me.txtMobNos.Multiline = True
        Me.txtMobNos.Name = "txtMobNos"
        Me.txtMobNos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMobNos.Size = New System.Drawing.Size(449, 74)
        Me.txtMobNos.TabIndex = 0
        '
        'btnTemplate
        '
        Me.btnTemplate.BackgroundImage = CType(resources.GetObject("btnTemplate.BackgroundImage"), System.Drawing.Image)
        Me.btnTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTemplate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTemplate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTemplate.Image = CType(resources.GetObject("btnTemplate.Image"), System.Drawing.Image)
        Me.btnTemplate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTemplate.Location = New System.Drawing.Point(573, 3)
        Me.btnTemplate.Name = "btnTemplate"
        Me.btnTemplate.Size = New System.Drawing.Size(13, 13)
        Me.btnTemplate.TabIndex = 46
        Me.btnTemplate.Text = "&New Template"
        Me.btnTemplate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTemplate.UseVisualStyleBackColor = True
        Me.btnTemplate.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(49, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Fields"
        '
        'cmbFields
        '
        Me.cmbFields.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFields.FormattingEnabled = True
        Me.cmbFields.Location = New System.Drawing.Point(94, 81)
        Me.cmbFields.Name = "cmbFields"
        Me.cmbFields.Size = New System.Drawing.Size(144, 21)
        Me.cmbFields.TabIndex = 14
        '
        'btnFileCancel
        '
        Me.btnFileCancel.BackgroundImage = CType(resources.GetObject("btnFileCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnFileCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFileCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFileCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFileCancel.Location = New System.Drawing.Point(485, 84)
        Me.btnFileCancel.Name = "btnFileCancel"
        Me.btnFileCancel.Size = New System.Drawing.Size(58, 23)
        Me.btnFileCancel.TabIndex = 13
        Me.btnFileCancel.Text = "&Cancel"
        Me.btnFileCancel.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.BackgroundImage = CType(resources.GetObject("btnBrowse.BackgroundImage"), System.Drawing.Image)
        Me.btnBrowse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(485, 54)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(58, 23)
        Me.btnBrowse.TabIndex = 12
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnFileOk
        '
        Me.btnFileOk.BackgroundImage = CType(resources.GetObject("btnFileOk.BackgroundImage"), System.Drawing.Image)
        Me.btnFileOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnFileOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFileOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFileOk.Location = New System.Drawing.Point(416, 84)
        Me.btnFileOk.Name = "btnFileOk"
        Me.btnFileOk.Size = New System.Drawing.Size(58, 23)
        Me.btnFileOk.TabIndex = 11
        Me.btnFileOk.Text = "&Ok"
        Me.btnFileOk.UseVisualStyleBackColor = True
        '
        'txtFile
        '
        Me.txtFile.BackColor = System.Drawing.Color.White
        Me.txtFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFile.Location = New System.Drawing.Point(94, 54)
        Me.txtFile.MaxLength = 255
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFile.Size = New System.Drawing.Size(385, 20)
        Me.txtFile.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Select File"
        '
        'btnRangeCancel
        '
        Me.btnRangeCancel.BackgroundImage = CType(resources.GetObject("btnRangeCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnRangeCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRangeCancel.CausesValidation = False
        Me.btnRangeCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRangeCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRangeCancel.Location = New System.Drawing.Point(296, 81)
        Me.btnRangeCancel.Name = "btnRangeCancel"
        Me.btnRangeCancel.Size = New System.Drawing.Size(58, 23)
        Me.btnRangeCancel.TabIndex = 14
        Me.btnRangeCancel.Text = "&Cancel"
        Me.btnRangeCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.BackgroundImage = CType(resources.GetObject("btnOk.BackgroundImage"), System.Drawing.Image)
        Me.btnOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(222, 81)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(58, 23)
        Me.btnOk.TabIndex = 11
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'txtToMobNo
        '
        Me.txtToMobNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtToMobNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToMobNo.Location = New System.Drawing.Point(310, 37)
        Me.txtToMobNo.MaxLength = 16
        Me.txtToMobNo.Name = "txtToMobNo"
        Me.txtToMobNo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtToMobNo.Size = New System.Drawing.Size(105, 20)
        Me.txtToMobNo.TabIndex = 10
        '
        'txtfromMobNo
        '
        Me.txtfromMobNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtfromMobNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfromMobNo.Location = New System.Drawing.Point(175, 37)
        Me.txtfromMobNo.MaxLength = 16
        Me.txtfromMobNo.Name = "txtfromMobNo"
        Me.txtfromMobNo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtfromMobNo.Size = New System.Drawing.Size(105, 20)
        Me.txtfromMobNo.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(131, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "From :"
        '
        'btnSave
        '
        Me.btnSave.BackgroundImage = CType(resources.GetObject("btnSave.BackgroundImage"), System.Drawing.Image)
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.Location = New System.Drawing.Point(75, 28)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(63, 40)
        Me.btnSave.TabIndex = 41
        Me.btnSave.Tag = "Save as Draft or Contact"
        Me.btnSave.Text = "&Template"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'FileDlg
        '
        Me.FileDlg.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblNoData)
        Me.GroupBox1.Controls.Add(Me.btnCancel)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.btnSelect)
        Me.GroupBox1.Controls.Add(Me.chkAll)
        Me.GroupBox1.Controls.Add(Me.dtgAddBook)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(594, 363)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'lblNoData
        '
        Me.lblNoData.AutoSize = True
        Me.lblNoData.BackColor = System.Drawing.Color.White
        Me.lblNoData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoData.ForeColor = System.Drawing.Color.DarkGray
        Me.lblNoData.Location = New System.Drawing.Point(217, 56)
        Me.lblNoData.Name = "lblNoData"
        Me.lblNoData.Size = New System.Drawing.Size(133, 13)
        Me.lblNoData.TabIndex = 43
        Me.lblNoData.Text = "No Contacts Available"
        Me.lblNoData.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(525, 19)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(58, 23)
        Me.btnCancel.TabIndex = 44
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rbtnGroup)
        Me.Panel2.Controls.Add(Me.rbtnIndividual)
        Me.Panel2.Location = New System.Drawing.Point(10, 14)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(136, 28)
        Me.Panel2.TabIndex = 46
        '
        'rbtnGroup
        '
        Me.rbtnGroup.AutoSize = True
        Me.rbtnGroup.Location = New System.Drawing.Point(75, 5)
        Me.rbtnGroup.Name = "rbtnGroup"
        Me.rbtnGroup.Size = New System.Drawing.Size(54, 17)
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
        Me.rbtnIndividual.Size = New System.Drawing.Size(70, 17)
        Me.rbtnIndividual.TabIndex = 37
        Me.rbtnIndividual.TabStop = True
        Me.rbtnIndividual.Text = "&Individual"
        Me.rbtnIndividual.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(155, Byte), Integer))
        Me.btnSelect.BackgroundImage = CType(resources.GetObject("btnSelect.BackgroundImage"), System.Drawing.Image)
        Me.btnSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSelect.Location = New System.Drawing.Point(461, 19)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(58, 23)
        Me.btnSelect.TabIndex = 43
        Me.btnSelect.Text = "&Select"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(15, 52)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(15, 14)
        Me.chkAll.TabIndex = 43
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'dtgAddBook
        '
        Me.dtgAddBook.AllowUserToAddRows = False
        Me.dtgAddBook.AllowUserToDeleteRows = False
        Me.dtgAddBook.AllowUserToResizeRows = False
        Me.dtgAddBook.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dtgAddBook.BackgroundColor = System.Drawing.Color.White
        Me.dtgAddBook.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtgAddBook.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dtgAddBook.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgAddBook.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgAddBook.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAddBook.GridColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dtgAddBook.Location = New System.Drawing.Point(10, 51)
        Me.dtgAddBook.MultiSelect = False
        Me.dtgAddBook.Name = "dtgAddBook"
        Me.dtgAddBook.RowHeadersVisible = False
        Me.dtgAddBook.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgAddBook.Size = New System.Drawing.Size(573, 306)
        Me.dtgAddBook.TabIndex = 2
        '
        'GrpFile
        '
        Me.GrpFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GrpFile.Controls.Add(Me.Panel3)
        Me.GrpFile.Controls.Add(Me.Label8)
        Me.GrpFile.Controls.Add(Me.Label7)
        Me.GrpFile.Controls.Add(Me.cmbFields)
        Me.GrpFile.Controls.Add(Me.txtFile)
        Me.GrpFile.Controls.Add(Me.btnFileCancel)
        Me.GrpFile.Controls.Add(Me.btnFileOk)
        Me.GrpFile.Controls.Add(Me.btnBrowse)
        Me.GrpFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpFile.Location = New System.Drawing.Point(17, 74)
        Me.GrpFile.Name = "GrpFile"
        Me.GrpFile.Size = New System.Drawing.Size(589, 121)
        Me.GrpFile.TabIndex = 43
        Me.GrpFile.TabStop = False
        Me.GrpFile.Text = "Select path of File"
        Me.GrpFile.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.rbtnCSV)
        Me.Panel3.Controls.Add(Me.rBtnExcel)
        Me.Panel3.Location = New System.Drawing.Point(200, 17)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(178, 26)
        Me.Panel3.TabIndex = 25
        '
        'rbtnCSV
        '
        Me.rbtnCSV.AutoSize = True
        Me.rbtnCSV.Location = New System.Drawing.Point(96, 3)
        Me.rbtnCSV.Name = "rbtnCSV"
        Me.rbtnCSV.Size = New System.Drawing.Size(65, 17)
        Me.rbtnCSV.TabIndex = 1
        Me.rbtnCSV.Text = "CSV File"
        Me.rbtnCSV.UseVisualStyleBackColor = True
        '
        'rBtnExcel
        '
        Me.rBtnExcel.AutoSize = True
        Me.rBtnExcel.Checked = True
        Me.rBtnExcel.Location = New System.Drawing.Point(17, 3)
        Me.rBtnExcel.Name = "rBtnExcel"
        Me.rBtnExcel.Size = New System.Drawing.Size(70, 17)
        Me.rBtnExcel.TabIndex = 0
        Me.rBtnExcel.TabStop = True
        Me.rBtnExcel.Text = "Excel File"
        Me.rBtnExcel.UseVisualStyleBackColor = True
        '
        'GrpRange
        '
        Me.GrpRange.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GrpRange.Controls.Add(Me.Label10)
        Me.GrpRange.Controls.Add(Me.btnRangeCancel)
        Me.GrpRange.Controls.Add(Me.txtToMobNo)
        Me.GrpRange.Controls.Add(Me.btnOk)
        Me.GrpRange.Controls.Add(Me.Label5)
        Me.GrpRange.Controls.Add(Me.txtfromMobNo)
        Me.GrpRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpRange.Location = New System.Drawing.Point(17, 77)
        Me.GrpRange.Name = "GrpRange"
        Me.GrpRange.Size = New System.Drawing.Size(589, 118)
        Me.GrpRange.TabIndex = 44
        Me.GrpRange.TabStop = False
        Me.GrpRange.Text = "Enter Range"
        Me.GrpRange.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(284, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "To"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(617, 16)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Send SMS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(203, 48)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(221, 13)
        Me.lblMsg.TabIndex = 46
        Me.lblMsg.Text = "Please Wait Messages are generating"
        Me.lblMsg.Visible = False
        '
        'frmSendSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(619, 448)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GrpFile)
        Me.Controls.Add(Me.GrpRange)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSendSMS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmSendSMS"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dtgAddBook, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpFile.ResumeLayout(False)
        Me.GrpFile.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GrpRange.ResumeLayout(False)
        Me.GrpRange.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtMobNos As System.Windows.Forms.TextBox
    Friend WithEvents lblChrCount As System.Windows.Forms.Label
    Friend WithEvents chkSignature As System.Windows.Forms.CheckBox
    Friend WithEvents chkRequestDel As System.Windows.Forms.CheckBox
    Friend WithEvents chkFlashMsg As System.Windows.Forms.CheckBox
    Friend WithEvents txtToMobNo As System.Windows.Forms.TextBox
    Friend WithEvents txtfromMobNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnFileOk As System.Windows.Forms.Button
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents FileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnFileCancel As System.Windows.Forms.Button
    Friend WithEvents btnRangeCancel As System.Windows.Forms.Button
    Friend WithEvents btnRange As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbFields As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtgAddBook As System.Windows.Forms.DataGridView
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnTo As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents chkTemplate As System.Windows.Forms.CheckBox
    Friend WithEvents GrpFile As System.Windows.Forms.GroupBox
    Friend WithEvents GrpRange As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbtnGroup As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents btnTemplate As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rbtnCSV As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnExcel As System.Windows.Forms.RadioButton
    Friend WithEvents lblNoData As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblMsg As System.Windows.Forms.Label
End Class
