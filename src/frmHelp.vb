''' <summary>
''' Form whose only runtime behavior is passing itself to FrmSettings when it loads.
''' </summary>
Public Class frmHelp

#Region "Event Handlers"

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fires before the form is first displayed, so this call runs before the user sees
        ' it.
        FrmSettings(Me)
    End Sub

    Private Sub cmdControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
