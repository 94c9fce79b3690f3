<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGroup))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtGroupName = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dtgAddBook = New System.Windows.Forms.DataGridView
        Me.btnRemoveAll = New System.Windows.Forms.Button
        Me.btnAddAll = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.dtgSelectedAdd = New System.Windows.Forms.DataGridView
        Me.AddressBookID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dtgName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MobileNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnOpen = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.grpOpen = New System.Windows.Forms.GroupBox
        Me.lblNoData = New System.Windows.Forms.Label
        Me.dtgOpen = New System.Windows.Forms.DataGridView
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnGroupOpen = New System.Windows.Forms.Button
        Me.btngroupCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        CType(Me.dtgAddBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgSelectedAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOpen.SuspendLayout()
        CType(Me.dtgOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(137, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Group Name"
        '
        'txtGroupName
        '
        Me.txtGroupName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupName.Location = New System.Drawing.Point(206, 18)
        Me.txtGroupName.MaxLength = 50
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(252, 20)
        Me.txtGroupName.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.dtgAddBook)
        Me.Panel1.Controls.Add(Me.btnRemoveAll)
        Me.Panel1.Controls.Add(Me.btnAddAll)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnRemove)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dtgSelectedAdd)
        Me.Panel1.Controls.Add(Me.txtGroupName)
        Me.Panel1.Location = New System.Drawing.Point(12, 77)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(595, 361)
        Me.Panel1.TabIndex = 2
        Me.Panel1.Visible = False
        '
        'dtgAddBook
        '
        Me.dtgAddBook.AllowUserToAddRows = False
        Me.dtgAddBook.AllowUserToDeleteRows = False
        Me.dtgAddBook.AllowUserToResizeRows = False
        Me.dtgAddBook.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dtgAddBook.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgAddBook.BackgroundColor = System.Drawing.Color.White
        Me.dtgAddBook.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAddBook.Location = New System.Drawing.Point(16, 76)
        Me.dtgAddBook.Name = "dtgAddBook"
        Me.dtgAddBook.ReadOnly = True
        Me.dtgAddBook.RowHeadersVisible = False
        Me.dtgAddBook.RowHeadersWidth = 31
        Me.dtgAddBook.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgAddBook.Size = New System.Drawing.Size(256, 257)
        Me.dtgAddBook.TabIndex = 47
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveAll.Location = New System.Drawing.Point(277, 254)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(39, 24)
        Me.btnRemoveAll.TabIndex = 46
        Me.btnRemoveAll.Text = "<<"
        Me.btnRemoveAll.UseVisualStyleBackColor = True
        '
        'btnAddAll
        '
        Me.btnAddAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAll.Location = New System.Drawing.Point(277, 204)
        Me.btnAddAll.Name = "btnAddAll"
        Me.btnAddAll.Size = New System.Drawing.Size(39, 24)
        Me.btnAddAll.TabIndex = 45
        Me.btnAddAll.Text = ">>"
        Me.btnAddAll.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DimGray
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(322, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(256, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Selected List"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(16, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(256, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Select Names to Add"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRemove
        '
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.Location = New System.Drawing.Point(277, 154)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(39, 24)
        Me.btnRemove.TabIndex = 5
        Me.btnRemove.Text = "<"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(277, 104)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(39, 24)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = ">"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'dtgSelectedAdd
        '
        Me.dtgSelectedAdd.AllowUserToAddRows = False
        Me.dtgSelectedAdd.AllowUserToResizeRows = False
        Me.dtgSelectedAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dtgSelectedAdd.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgSelectedAdd.BackgroundColor = System.Drawing.Color.White
        Me.dtgSelectedAdd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgSelectedAdd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AddressBookID, Me.dtgName, Me.MobileNo})
        Me.dtgSelectedAdd.Location = New System.Drawing.Point(322, 76)
        Me.dtgSelectedAdd.Name = "dtgSelectedAdd"
        Me.dtgSelectedAdd.RowHeadersVisible = False
        Me.dtgSelectedAdd.RowHeadersWidth = 31
        Me.dtgSelectedAdd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgSelectedAdd.Size = New System.Drawing.Size(256, 257)
        Me.dtgSelectedAdd.TabIndex = 48
        '
        'AddressBookID
        '
        Me.AddressBookID.HeaderText = "AddressID"
        Me.AddressBookID.Name = "AddressBookID"
        Me.AddressBookID.Visible = False
        '
        'dtgName
        '
        Me.dtgName.HeaderText = "Name"
        Me.dtgName.Name = "dtgName"
        Me.dtgName.ReadOnly = True
        '
        'MobileNo
        '
        Me.MobileNo.HeaderText = "Mobile No"
        Me.MobileNo.Name = "MobileNo"
        Me.MobileNo.ReadOnly = True
        '
        'btnNew
        '
        Me.btnNew.BackgroundImage = CType(resources.GetObject("btnNew.BackgroundImage"), System.Drawing.Image)
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.Image = CType(resources.GetObject("btnNew.Image"), System.Drawing.Image)
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNew.Location = New System.Drawing.Point(3, 2)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 40)
        Me.btnNew.TabIndex = 44
        Me.btnNew.Text = "&New"
        Me.btnNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.BackgroundImage = CType(resources.GetObject("btnOpen.BackgroundImage"), System.Drawing.Image)
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnOpen.Location = New System.Drawing.Point(550, 31)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(57, 40)
        Me.btnOpen.TabIndex = 42
        Me.btnOpen.Text = "&Open"
        Me.btnOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnOpen.UseVisualStyleBackColor = True
        Me.btnOpen.Visible = False
        '
        'btnSave
        '
        Me.btnSave.BackgroundImage = CType(resources.GetObject("btnSave.BackgroundImage"), System.Drawing.Image)
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.Location = New System.Drawing.Point(5, 4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 40)
        Me.btnSave.TabIndex = 41
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(617, 16)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Group"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpOpen
        '
        Me.grpOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grpOpen.Controls.Add(Me.lblNoData)
        Me.grpOpen.Controls.Add(Me.dtgOpen)
        Me.grpOpen.Location = New System.Drawing.Point(12, 74)
        Me.grpOpen.Name = "grpOpen"
        Me.grpOpen.Size = New System.Drawing.Size(595, 364)
        Me.grpOpen.TabIndex = 45
        Me.grpOpen.TabStop = False
        Me.grpOpen.Text = "Open Group"
        '
        'lblNoData
        '
        Me.lblNoData.AutoSize = True
        Me.lblNoData.BackColor = System.Drawing.Color.White
        Me.lblNoData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoData.ForeColor = System.Drawing.Color.DarkGray
        Me.lblNoData.Location = New System.Drawing.Point(231, 31)
        Me.lblNoData.Name = "lblNoData"
        Me.lblNoData.Size = New System.Drawing.Size(123, 13)
        Me.lblNoData.TabIndex = 49
        Me.lblNoData.Text = "No Groups Available"
        Me.lblNoData.Visible = False
        '
        'dtgOpen
        '
        Me.dtgOpen.AllowUserToAddRows = False
        Me.dtgOpen.AllowUserToDeleteRows = False
        Me.dtgOpen.AllowUserToResizeRows = False
        Me.dtgOpen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgOpen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgOpen.BackgroundColor = System.Drawing.Color.White
        Me.dtgOpen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtgOpen.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dtgOpen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgOpen.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dtgOpen.Location = New System.Drawing.Point(15, 24)
        Me.dtgOpen.Name = "dtgOpen"
        Me.dtgOpen.ReadOnly = True
        Me.dtgOpen.RowHeadersVisible = False
        Me.dtgOpen.RowHeadersWidth = 31
        Me.dtgOpen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgOpen.Size = New System.Drawing.Size(564, 325)
        Me.dtgOpen.TabIndex = 48
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(68, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(57, 40)
        Me.btnCancel.TabIndex = 50
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnGroupOpen
        '
        Me.btnGroupOpen.BackgroundImage = CType(resources.GetObject("btnGroupOpen.BackgroundImage"), System.Drawing.Image)
        Me.btnGroupOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGroupOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroupOpen.Image = CType(resources.GetObject("btnGroupOpen.Image"), System.Drawing.Image)
        Me.btnGroupOpen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGroupOpen.Location = New System.Drawing.Point(66, 2)
        Me.btnGroupOpen.Name = "btnGroupOpen"
        Me.btnGroupOpen.Size = New System.Drawing.Size(57, 40)
        Me.btnGroupOpen.TabIndex = 49
        Me.btnGroupOpen.Text = "&Open"
        Me.btnGroupOpen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGroupOpen.UseVisualStyleBackColor = True
        '
        'btngroupCancel
        '
        Me.btngroupCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btngroupCancel.BackgroundImage = CType(resources.GetObject("btngroupCancel.BackgroundImage"), System.Drawing.Image)
        Me.btngroupCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btngroupCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btngroupCancel.Image = CType(resources.GetObject("btngroupCancel.Image"), System.Drawing.Image)
        Me.btngroupCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btngroupCancel.Location = New System.Drawing.Point(129, 2)
        Me.btngroupCancel.Name = "btngroupCancel"
        Me.btngroupCancel.Size = New System.Drawing.Size(57, 40)
        Me.btngroupCancel.TabIndex = 51
        Me.btngroupCancel.Text = "&Cancel"
        Me.btngroupCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btngroupCancel.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.ShowAlways = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Location = New System.Drawing.Point(9, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(133, 47)
        Me.Panel2.TabIndex = 52
        Me.Panel2.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btngroupCancel)
        Me.Panel3.Controls.Add(Me.btnGroupOpen)
        Me.Panel3.Controls.Add(Me.btnNew)
        Me.Panel3.Location = New System.Drawing.Point(11, 25)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(240, 45)
        Me.Panel3.TabIndex = 53
        '
        'frmGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(619, 448)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.grpOpen)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGroup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmGroup"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgAddBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgSelectedAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpen.ResumeLayout(False)
        Me.grpOpen.PerformLayout()
        CType(Me.dtgOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGroupName As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents btnAddAll As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtgAddBook As System.Windows.Forms.DataGridView
    Friend WithEvents dtgSelectedAdd As System.Windows.Forms.DataGridView
    Friend WithEvents grpOpen As System.Windows.Forms.GroupBox
    Friend WithEvents dtgOpen As System.Windows.Forms.DataGridView
    Friend WithEvents btnGroupOpen As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btngroupCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents AddressBookID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtgName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MobileNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblNoData As System.Windows.Forms.Label
End Class
