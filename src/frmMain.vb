Public Class frmMain

    ' Opens one screen at a time: every other screen is disposed first.
    Private Sub ShowScreen(ByVal frm As Form)
        Actfrm = frm.Name.Substring(3)
        disposeall(Actfrm)
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowScreen(frmHome)
    End Sub

    Private Sub mnuHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHome.Click
        ShowScreen(frmHome)
    End Sub

    Private Sub mnuSendSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSendSMS.Click
        ShowScreen(frmSendSMS)
    End Sub

    Private Sub mnuOutbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOutbox.Click
        ShowScreen(frmOutbox)
    End Sub

    Private Sub mnuSentbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSentbox.Click
        ShowScreen(frmSentBox)
    End Sub

    Private Sub mnuAddressBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddressBook.Click
        ShowScreen(frmAddressBook)
    End Sub

    Private Sub mnuTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTemplate.Click
        ShowScreen(frmTemplate)
    End Sub

    Private Sub mnuConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfiguration.Click
        ShowScreen(frmConfiguration)
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowScreen(frmHelp)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The splash is the application's main form, hidden behind this one.
        SplMatrix.Close()
    End Sub

End Class
