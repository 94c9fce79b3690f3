''' <summary>
''' Seeds the Outbox with rows of mixed sent, reset and deleted flags, then checks the home screen's
''' two counters before and after its reset button. Two unsent rows count because the deleted unsent
''' row is left out, and three sent rows count because the already reset row is left out. Reset
''' zeroes only the sent count.
''' </summary>
Public Class HomeTests
    Inherits ProgramTest

    Private Shared Sub AddOutboxRow(ByVal sent As Boolean, ByVal reset As Boolean, ByVal deleted As Boolean)
        ' The three flags are concatenated into the SQL as True or False, and Now goes between #
        ' marks as a date literal.
        SaveQuery("INSERT INTO Outbox (MobileNo, Message, SendingTime, Status, IsReSet, IsDeleted) VALUES ('9876543210', 'Hi', #" & Now & "#, " & sent & ", " & reset & ", " & deleted & ")")
    End Sub

    <Fact>
    Sub HomeCountsUnsentAndSentMessagesAndResetsTheSentCount()
        ClearTables()
        AddOutboxRow(False, False, False)
        AddOutboxRow(False, False, False)
        AddOutboxRow(False, False, True)
        AddOutboxRow(True, False, False)
        AddOutboxRow(True, False, False)
        AddOutboxRow(True, False, False)
        AddOutboxRow(True, True, False)
        OpenMain()
        Dim home = MyProject.Forms.frmHome
        Assert.Equal("2", home.lblOutBox.Text)
        Assert.Equal("3", home.lblSentBox.Text)
        home.btnReset.PerformClick()
        Assert.Equal("0", home.lblSentBox.Text)
        Assert.Equal("2", home.lblOutBox.Text)
    End Sub

End Class
