<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.tmrSend = New System.Windows.Forms.Timer(Me.components)
        Me.bgwSend = New System.ComponentModel.BackgroundWorker
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuHome = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSendSMS = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOutbox = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSentbox = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAddressBook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTemplate = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConfiguration = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHome, Me.mnuSendSMS, Me.mnuOutbox, Me.mnuSentbox, Me.mnuAddressBook, Me.mnuTemplate, Me.mnuConfiguration, Me.mnuHelp, Me.mnuExit})
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(625, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuHome
        '
        Me.mnuHome.Name = "mnuHome"
        Me.mnuHome.Text = "H&ome"
        '
        'mnuSendSMS
        '
        Me.mnuSendSMS.Name = "mnuSendSMS"
        Me.mnuSendSMS.Text = "&Send SMS"
        '
        'mnuOutbox
        '
        Me.mnuOutbox.Name = "mnuOutbox"
        Me.mnuOutbox.Text = "&Outbox"
        '
        'mnuSentbox
        '
        Me.mnuSentbox.Name = "mnuSentbox"
        Me.mnuSentbox.Text = "Sent&box"
        '
        'mnuAddressBook
        '
        Me.mnuAddressBook.Name = "mnuAddressBook"
        Me.mnuAddressBook.Text = "&Address Book"
        '
        'mnuTemplate
        '
        Me.mnuTemplate.Name = "mnuTemplate"
        Me.mnuTemplate.Text = "&Template"
        '
        'mnuConfiguration
        '
        Me.mnuConfiguration.Name = "mnuConfiguration"
        Me.mnuConfiguration.Text = "&Configuration"
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'tmrSend
        '
        Me.tmrSend.Enabled = True
        Me.tmrSend.Interval = 10000
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(625, 482)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bulk SMS Sender"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrSend As System.Windows.Forms.Timer
    Friend WithEvents bgwSend As System.ComponentModel.BackgroundWorker
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuHome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSendSMS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSentbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddressBook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConfiguration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
End Class
