''' <summary>
''' Checks the start-up path and the main window's screen switching. The splash hands over to the
''' licence window when no key is present, and that window rejects an empty or malformed key. Menu
''' choices open screens as MDI children of frmMain and dispose the one shown before.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Sub StartWithoutKeyShowsOnlyTheLicenceWindow()
        Dim splash = MyProject.Forms.SplMatrix
        splash.Show()
        Pump(3000)
        Dim licence = MyProject.Forms.frmIssueSiteCode
        Assert.True(licence.Visible)
        Assert.False(splash.Visible)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmMain)
    End Sub

    <Fact>
    Sub LicenceWindowRefusesEmptyAndWrongKeys()
        Dim licence As New frmIssueSiteCode
        licence.Show()
        ' The site code is all digits, 12 to 21 of them; an empty key and "123" each get their own
        ' message while the window stays open.
        Assert.Matches("^[0-9]{12,21}$", licence.txtSiteCode.Text)
        Assert.Equal({"Please Enter Licence Key"}, Answer(Sub() licence.btnUpdate.PerformClick()))
        licence.txtLicenceCode.Text = "123"
        Assert.Equal({"Please Enter Valid Licence Key"}, Answer(Sub() licence.btnUpdate.PerformClick()))
        Assert.True(licence.Visible)
    End Sub

    <Fact>
    Sub HelpOpensAsChildOfMain()
        Dim main = OpenMain()
        main.mnuHelp.PerformClick()
        Dim help = MyProject.Forms.frmHelp
        Assert.Same(main, help.MdiParent)
        Assert.True(help.Visible)
        Assert.Equal("Help", MdlSettings.Actfrm)
    End Sub

    <Fact>
    Sub SecondMenuChoiceDisposesTheFirstScreen()
        Dim main = OpenMain()
        Dim home = MyProject.Forms.frmHome
        Assert.True(home.Visible)
        main.mnuHelp.PerformClick()
        Assert.True(home.IsDisposed)
        Assert.Equal({"frmHelp"}, main.MdiChildren.Select(Function(f) f.Name))
    End Sub

End Class
