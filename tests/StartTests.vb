Public Class StartTests

    <Fact>
    Sub StartWithoutKeyShowsOnlyTheLicenceWindow()
        Dim splash = MyProject.Forms.SplMatrix
        splash.Show()
        Pump(3000)
        Dim licence = MyProject.Forms.frmIssueSiteCode
        Assert.True(licence.Visible)
        Assert.False(splash.Visible)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmMain)
        licence.Dispose()
        splash.Dispose()
    End Sub

    <Fact>
    Sub LicenceWindowRefusesEmptyAndWrongKeys()
        Dim licence As New frmIssueSiteCode
        licence.Show()
        Assert.Matches("^[0-9]{12,21}$", licence.txtSiteCode.Text)
        Assert.Equal({"Please Enter Licence Key"}, Answer(Sub() licence.btnUpdate.PerformClick()))
        licence.txtLicenceCode.Text = "123"
        Assert.Equal({"Please Enter Valid Licence Key"}, Answer(Sub() licence.btnUpdate.PerformClick()))
        Assert.True(licence.Visible)
        licence.Dispose()
    End Sub

    <Fact>
    Sub HelpOpensAsChildOfMain()
        Dim main = MyProject.Forms.frmMain
        main.Show()
        main.mnuHelp.PerformClick()
        Dim help = MyProject.Forms.frmHelp
        Assert.Same(main, help.MdiParent)
        Assert.True(help.Visible)
        Assert.Equal("Help", MdlSettings.Actfrm)
        main.Dispose()
    End Sub

End Class
