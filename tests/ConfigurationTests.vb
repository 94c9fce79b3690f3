''' <summary>
''' Drives the Configuration screen from the main menu and checks what Save does. Filled fields end
''' up in MdlSettings, a second save replaces the one signature row, and reopening the screen shows
''' the stored values. An empty user id, or a bunch size that is empty, too large or fractional, is
''' refused with its own message and leaves the stored user id as it was. Fill sets every required
''' field at once, so each case changes only one thing.
''' </summary>
Public Class ConfigurationTests
    Inherits ProgramTest

    Private Shared Function OpenConfiguration() As frmConfiguration
        OpenMain().mnuConfiguration.PerformClick()
        Return MyProject.Forms.frmConfiguration
    End Function

    ''' <summary>
    ''' Password and sender id are fixed, so only the user id and the bunch size vary between cases;
    ''' the signature box is left as it is.
    ''' </summary>
    Private Shared Sub Fill(ByVal conf As frmConfiguration, ByVal user As String, ByVal bunch As String)
        conf.txtUserId.Text = user
        conf.txtPassword.Text = "secret"
        conf.txtSenderId.Text = "SENDER"
        conf.txtSMS.Text = bunch
    End Sub

    <Fact>
    Sub SaveStoresTheAccountAndSignatureAndReopensWithThem()
        ClearTables()
        Dim conf = OpenConfiguration()
        ' The user id carries the current ticks, so the checks after reopening can pass only on
        ' the value saved in this run and never on one left by an earlier run.
        Fill(conf, "user" & Now.Ticks, "25")
        conf.txtSignature.Text = "It's me"
        Assert.Equal({"Configuration Settings Saved Successfully"}, Answer(Sub() conf.btnSave.PerformClick()))
        Assert.Equal(conf.txtUserId.Text, MdlSettings.UserId)
        Assert.Equal("secret", MdlSettings.Password)
        Assert.Equal("SENDER", MdlSettings.SenderId)
        ' The bunch box's text "25" is stored as the number 25 in NOOFTHREAD.
        Assert.Equal(25, MdlSettings.NOOFTHREAD)
        ' A second save updates the one signature row.
        conf.txtSignature.Text = "Regards"
        Answer(Sub() conf.btnSave.PerformClick())
        ' r(0) is the first column of each Signature row, so a second inserted row would show up
        ' here as a second element.
        Assert.Equal({"Regards"}, Query("select * from Signature").Rows.Cast(Of DataRow).Select(Function(r) r(0)))

        Dim user = conf.txtUserId.Text
        ' Leaving for Home and opening the screen again makes its boxes show what was stored
        ' rather than what was typed.
        MyProject.Forms.frmMain.mnuHome.PerformClick()
        conf = OpenConfiguration()
        Assert.Equal(user, conf.txtUserId.Text)
        Assert.Equal("25", conf.txtSMS.Text)
        Assert.Equal("Regards", conf.txtSignature.Text)
    End Sub

    <Fact>
    Sub SaveRefusesEmptyFieldsAndBadBunchSizes()
        Dim conf = OpenConfiguration()
        ' This test starts from whatever is stored, so the user id is read back before any refused
        ' save to have a value to compare with.
        ReadConfig()
        Dim saved = MdlSettings.UserId
        Fill(conf, "", "10")
        ' The user id is checked before the bunch size: here the bunch is a valid "10" and only
        ' the empty id is reported.
        Assert.Equal({"Enter UserID"}, Answer(Sub() conf.btnSave.PerformClick()))
        Fill(conf, "refused", "")
        Assert.Equal({"Enter Bunch of SMS value"}, Answer(Sub() conf.btnSave.PerformClick()))
        Fill(conf, "refused", "600")
        ' A bunch of 600 gets its own message, separate from the message for a value that is not a
        ' whole number.
        Assert.Equal({"Enter less than 500 in Bunch of SMS value"}, Answer(Sub() conf.btnSave.PerformClick()))
        Fill(conf, "refused", "1.5")
        Assert.Equal({"Enter proper value in Bunch of SMS value"}, Answer(Sub() conf.btnSave.PerformClick()))
        ' Reading the stored settings again shows that none of the four refused saves with user
        ' "refused" wrote anything.
        ReadConfig()
        Assert.Equal(saved, MdlSettings.UserId)
    End Sub

End Class
