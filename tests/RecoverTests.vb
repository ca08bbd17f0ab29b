''' <summary>File > Recover brings back a game after the program was closed.</summary>
Public Class RecoverTests
    Inherits FormTest

    <Fact>
    Public Sub RecoverBringsBackPlayersRoundNextRoundAndPoints()
        ' Round 1 is checked and picked, so NextRound reads "Next Round" when the program exits.
        Dim Form = StartWithAliceAndBob()
        Form.Button_Check.PerformClick()
        Form.Button_NextRound.PerformClick()
        AddPoints(Form, Form.Button_pointsday, "Carl", 4)
        Dim Day = Form.rtb_pointsday.Text
        Form.MI_exit.PerformClick()

        ' ShowForm1 clears the Shared game state, so everything recovered must come from the
        ' backup files in the folder.
        Dim Again = ShowForm1()
        Again.MI_Recover.PerformClick()

        Assert.Equal({"Alice 123456", "Bob 654321"}, Again.ListView1.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.Text + " " + Item.SubItems(1).Text))
        Assert.Equal("Round 1 of 15", Again.Label_RoundNumber.Text)
        Assert.Equal("Next Round", Again.Button_NextRound.Text)
        Assert.True(Again.Button_NextRound.Enabled)
        Assert.Equal(Day, Again.rtb_pointsday.Text)
        Assert.EndsWith("Hoster: Attempting to Recover" + vbLf + "Hoster: Recovery complete" + vbLf, Chat())
    End Sub

    <Fact>
    Public Sub RecoverMidRoundReopensThePicksAndWithoutABackupIsRefused()
        Dim Form = ShowForm1()
        ' No backup exists yet, so Recover refuses with a box.
        Form.MI_Recover.PerformClick()
        Assert.Equal({"Error, No Recover Files Found"}, Boxes)
        Form.Button_Start.PerformClick()
        Whisper("Alice", "123456")
        Form.Button_GetPicks.PerformClick()
        ' Exits mid-round, with numbers taken but no Check done yet.
        Form.MI_exit.PerformClick()

        Dim Again = ShowForm1()
        Again.MI_Recover.PerformClick()

        Assert.Equal("Alice", Again.ListView1.Items(0).Text)
        Assert.Equal("Pick Numbers", Again.Button_NextRound.Text)
        ' The round reopens for picks, and NextRound is held until Check passes.
        Assert.False(Again.Button_NextRound.Enabled)
        Assert.True(Again.Button_GetPicks.Enabled And Again.Button_Check.Enabled)
    End Sub

End Class
