''' <summary>Listing the players, drawing a prize, deleting a player.</summary>
Public Class PlayersTests
    Inherits FormTest

    <Fact>
    Public Sub ListTopSpeaksTheShownTablesTopPlayersWithTiesAtTheCut()
        Dim Form = ShowForm1()
        ' Carl and Dave tie on 30 at third place.
        For Each Entry In {"Alice", "Bob", "Carl", "Dave", "Eve"}.Zip({50, 40, 30, 30, 10}, Function(Name, Points) Tuple.Create(Name, Points))
            AddPoints(Form, Form.Button_pointsday, Entry.Item1, Entry.Item2)
        Next
        ' Fred's month points must stay out of the day list.
        AddPoints(Form, Form.Button_pointsmonth, "Fred", 70)
        ' Shows the day table again, since the list speaks whichever table is shown.
        Form.Button_pointsday.PerformClick()

        Form.MI_ListTopPlayers.PerformClick()
        ' Skip(7) passes the opening line and the six announced additions.
        Dim Day = Chat().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Skip(7).ToArray()
        Form.Button_pointsmonth.PerformClick()
        Form.MI_ListTopPlayers.PerformClick()

        Assert.Equal({"Hoster: The Top 3 Players for today are", "Hoster: Alice - 50", "Hoster: Bob - 40"}, Day.Take(3))
        ' The tie puts four names in a top 3. Tied names come in no fixed order, so they are
        ' sorted before comparing.
        Assert.Equal({"Hoster: Carl - 30", "Hoster: Dave - 30"}, Day.Skip(3).Take(2).OrderBy(Function(Line) Line))
        Assert.Equal("Hoster:  ** End of List ** ", Day(5))
        Assert.EndsWith("Hoster: The Top 3 Players for this month are" + vbLf + "Hoster: Fred - 70" + vbLf + "Hoster:  ** End of List ** " + vbLf, Chat())
    End Sub

    <Fact>
    Public Sub JustListPlayersSpeaksEveryPlayer()
        Dim Form = StartWithAliceAndBob()
        Form.MI_ListPlayersOnly.PerformClick()

        Assert.EndsWith("Hoster: There are 2 Players on the list :-" + vbLf + "Hoster: Alice" + vbLf + "Hoster: Bob" + vbLf + "Hoster:  + End of List + " + vbLf, Chat())
    End Sub

    <Fact>
    Public Sub DrawPicksEachPlayerOnceThenOffersTheReset()
        Dim Form = ShowForm1()
        Form.Button_Start.PerformClick()
        ' Nobody has sent numbers yet, so there is nobody to draw.
        Form.Button_DP.PerformClick()
        Assert.Equal({"Error No Winners to Draw From"}, Boxes)
        Whisper("Alice", "123456")
        Whisper("Bob", "654321")
        Form.Button_GetPicks.PerformClick()

        Dim Winners As New List(Of String)
        ' Three draws from two players: the third finds everyone called, asks to reset, is
        ' answered Yes and draws again.
        For Draw = 1 To 3
            Form.Button_DP.PerformClick()
            Dim Line = Chat().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Last()
            Winners.Add(Line.Substring("Hoster: The Winner Is - ".Length))
            ' Each winner is whispered first, and the announcement follows on the next line.
            Assert.Contains("ESP to " + Winners.Last() + ": You've won a Prize" + vbLf + Line, Chat())
        Next

        Assert.Equal({"Alice", "Bob"}, Winners.Take(2).OrderBy(Function(Name) Name))
        Assert.Equal({"Error No Winners to Draw From", "All current Players have been called" + vbLf + "Do you wish to Reset ?"}, Boxes)
        Assert.Contains("Hoster: Everyone Called, Resetting List" + vbLf + "Hoster: Drawing a Player at Random..." + vbLf, Chat())
    End Sub

    <Fact>
    Public Sub DeletePlayerRemovesAnnouncesFreesTheDayAndBacksUp()
        Dim Form = StartWithAliceAndBob()
        ' Nothing is selected yet, so this only shows a box.
        Form.MI_DeletePlayer.PerformClick()
        AddPoints(Form, Form.Button_pointsday, "Alice", 5)
        AddPoints(Form, Form.Button_pointsday, "Bob", 3)
        Form.ListView1.Items(0).Selected = True

        ' Deleting Alice is confirmed by the default Yes answer, and her day points go too.
        Form.MI_DeletePlayer.PerformClick()
        Form.Button_GetPicks.PerformClick()

        Assert.Equal({"No Avie Selected", "Are you sure you want to Delete Alice ?"}, Boxes)
        Assert.EndsWith("Hoster: Alice has been removed from the list" + vbLf, Chat())
        Assert.Equal({"Bob"}, Form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.Text))
        Assert.Equal("Bob = 3" + vbCrLf, Form.rtb_pointsday.Text)
        ' The backup now starts with Bob's line, so the deletion was saved.
        Assert.StartsWith("654321,,Bob" + vbLf + " *** END OF LISTVIEW *** ", File.ReadAllText(Path.Combine(Folder, "MixnMatchHost.hbu")))
    End Sub

End Class
