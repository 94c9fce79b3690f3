Public Class SplMatrix

    Private Sub SplMatrix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Try
            ReadConfig()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
        End Try
        Me.Hide()
        ' Without a saved licence key only the licence window opens; it ends the program when
        ' it closes.
        If Trim(GetUpdateKey()) = "" Then
            frmIssueSiteCode.Show()
        Else
            frmMain.Show()
        End If
    End Sub

End Class
