<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHome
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
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblOutBox = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.gbMessageCounter = New System.Windows.Forms.GroupBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.lblSentBox = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.gbMessageCounter.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Total SMS in Outbox"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblOutBox)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(190, 110)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(213, 81)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Message Summary"
        '
        'lblOutBox
        '
        Me.lblOutBox.BackColor = System.Drawing.Color.White
        Me.lblOutBox.Location = New System.Drawing.Point(119, 26)
        Me.lblOutBox.Name = "lblOutBox"
        Me.lblOutBox.Size = New System.Drawing.Size(72, 19)
        Me.lblOutBox.TabIndex = 3
        Me.lblOutBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(617, 16)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Welcome to Bulk SMS Sender"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 10000
        '
        'gbMessageCounter
        '
        Me.gbMessageCounter.Controls.Add(Me.btnReset)
        Me.gbMessageCounter.Controls.Add(Me.lblSentBox)
        Me.gbMessageCounter.Controls.Add(Me.Label6)
        Me.gbMessageCounter.Location = New System.Drawing.Point(190, 268)
        Me.gbMessageCounter.Name = "gbMessageCounter"
        Me.gbMessageCounter.Size = New System.Drawing.Size(213, 81)
        Me.gbMessageCounter.TabIndex = 25
        Me.gbMessageCounter.TabStop = False
        Me.gbMessageCounter.Text = "Message Counter"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(60, 49)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(92, 23)
        Me.btnReset.TabIndex = 8
        Me.btnReset.Text = "Reset Counter"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'lblSentBox
        '
        Me.lblSentBox.BackColor = System.Drawing.Color.White
        Me.lblSentBox.Location = New System.Drawing.Point(119, 21)
        Me.lblSentBox.Name = "lblSentBox"
        Me.lblSentBox.Size = New System.Drawing.Size(72, 19)
        Me.lblSentBox.TabIndex = 7
        Me.lblSentBox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Total Sent SMS "
        '
        'frmHome
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(619, 448)
        Me.Controls.Add(Me.gbMessageCounter)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmHome"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbMessageCounter.ResumeLayout(False)
        Me.gbMessageCounter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblOutBox As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents gbMessageCounter As System.Windows.Forms.GroupBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents lblSentBox As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
