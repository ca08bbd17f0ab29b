''' <summary>The tie breaker, picks 1 to 100 collected by whisper.</summary>
Public Class TieBreakerTests
    Inherits FormTest

    Private Function Lines(ByVal Text As String) As String()
        ' Drops carriage returns and empty lines, so chat and box contents compare line by line
        ' whatever line endings are used.
        Return Text.Replace(vbCr, "").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>A started game whose day table has Alice, Bob and Carl tied on 9 and Dave on 2, the tied ones ticked and the tie breaker started.</summary>
    Private Function TieBreakerStarted() As Form1
        Dim Form = ShowForm1()
        Form.Button_Start.PerformClick()
        For Each Player In {"Alice", "Bob", "Carl"}
            AddPoints(Form, Form.Button_pointsday, Player, 9)
        Next
        AddPoints(Form, Form.Button_pointsday, "Dave", 2)
        Form.Button_TieBreaker.PerformClick()
        ' Items read "points - name" and are sorted before comparing, so listing order does not
        ' matter. The untied player also appears, so only the ticks limit who may answer.
        Assert.Equal({"2 - Dave", "9 - Alice", "9 - Bob", "9 - Carl"}, Form.CheckedListBox1.Items.Cast(Of String)().OrderBy(Function(Item) Item))
        For Each Player In {"Alice", "Bob", "Carl"}
            ' Each tick finds its item by text, so it does not depend on the list order.
            Form.CheckedListBox1.SetItemChecked(Form.CheckedListBox1.Items.IndexOf("9 - " + Player), True)
        Next
        Form.Button_StartTie.PerformClick()
        Return Form
    End Function

    <Fact>
    Public Sub TheTiedPlayersPickAndTheClosestToTheHostsNumberIsAnnouncedFirst()
        Dim Form = TieBreakerStarted()
        Assert.False(Form.CheckedListBox1.Enabled)
        ' Takes the last six chat lines: two header lines, the three ticked names in any order,
        ' then the request for a number.
        Dim Said = Lines(Chat()).Reverse().Take(6).Reverse().ToArray()
        Assert.Equal({"Hoster: Starting New TieBreaker", "Hoster: Only The Following People May Answer"}, Said.Take(2))
        Assert.Equal({"Hoster: Alice", "Hoster: Bob", "Hoster: Carl"}, Said.Skip(2).Take(3).OrderBy(Function(Line) Line))
        Assert.Equal("Hoster: Please ESP Hoster a Number from 1 to 100 now", Said(5))
        Whisper("Alice", "40")
        Whisper("Bob", "60")
        ' Dave is not ticked, so GetNumbers must ignore his whisper.
        Whisper("Dave", "70")
        Form.Button_GetNumbers.PerformClick()
        ' Only picks already received are listed, and Carl has not whispered yet.
        Assert.Equal({"Alice - 40", "Bob - 60"}, Lines(Form.RTB_TieBreaker.Text))

        Form.Button_ListWhoCanAnswer.PerformClick()
        Assert.EndsWith("Hoster:  ++ End Of List ++ " + vbLf, Chat())
        Form.Button_NeedsToAnswer.PerformClick()
        Assert.EndsWith("Hoster: Checking Who Still needs to Send in a Number" + vbLf + "Hoster: Carl" + vbLf + "Hoster:  ++ End Of List ++ " + vbLf, Chat())
        ' The first menu item of the needs-to-answer button whispers the request to each player
        ' who has not sent a number.
        Form.Button_NeedsToAnswer.ContextMenu.MenuItems(0).PerformClick()
        Assert.EndsWith("ESP to Carl: TieBreaker - Please ESP me a Number between 1 & 100" + vbLf, Chat())
        ' The first menu item of the get-numbers button gives a random pick to anyone who has not
        ' answered. The check below shows the pick avoids numbers already taken.
        Form.Button_GetNumbers.ContextMenu.MenuItems(0).PerformClick()
        Assert.EndsWith("Hoster: Carl Has not answered and a Number has been randomly picked for them" + vbLf + "Hoster:  ++ End Of List ++ " + vbLf, Chat())
        ' Parses each "name - number" line by splitting on spaces: field 0 is the name and field 2
        ' is the number.
        Dim Picks = Lines(Form.RTB_TieBreaker.Text).ToDictionary(Function(Line) Line.Split(" "c)(0), Function(Line) CInt(Line.Split(" "c)(2)))
        Assert.Equal({"Alice", "Bob", "Carl"}, Picks.Keys)
        Assert.DoesNotContain(Picks("Carl"), {40, 60})

        Form.Button_PickNumber.PerformClick()

        Said = Lines(Chat()).Reverse().Take(5).Reverse().ToArray()
        ' The first of the last five lines announces the host's number, which is parsed from after
        ' its fixed prefix.
        Dim Host = CInt(Said(0).Substring("Hoster: The Host picks ".Length))
        ' Substring(8) skips the eight characters of "Hoster: " to reach the name.
        Dim Spoken = Said.Skip(1).Take(3).Select(Function(Line) Line.Substring(8).Split(" "c)(0)).ToArray()
        Assert.Equal(Picks.Keys.OrderBy(Function(Name) Name), Spoken.OrderBy(Function(Name) Name))
        ' Names must be announced in order of growing distance from the host's number. For
        ' example, host 50 with picks 47, 40 and 60 announces 47 first, then 40 and 60, which are
        ' tied at 10.
        Assert.Equal(Spoken.Select(Function(Name) Math.Abs(Picks(Name) - Host)).OrderBy(Function(Away) Away), Spoken.Select(Function(Name) Math.Abs(Picks(Name) - Host)))
        For Each Line In Said.Skip(1).Take(3)
            Dim Name = Line.Substring(8).Split(" "c)(0)
            Dim Away = Math.Abs(Picks(Name) - Host)
            ' A distance of zero gets its own words; otherwise both the distance and the guess are
            ' quoted.
            Assert.Equal("Hoster: " + Name + If(Away = 0, " Got it Spot On WTG !!", " Was '" & Away & "' Away, with a guess of " & Picks(Name)), Line)
        Next
        Assert.Equal("Hoster:  ++ End of List ++ ", Said(4))

        Form.Button_ReSetTie.PerformClick()
        ' Reset reopens the checklist and Start, and turns off picking and collecting until a new
        ' start.
        Assert.True(Form.CheckedListBox1.Enabled And Form.Button_StartTie.Enabled)
        Assert.False(Form.Button_PickNumber.Enabled Or Form.Button_GetNumbers.Enabled)
        Form.Button_ExitTie.PerformClick()
        Assert.False(Form.GB_TieBreaker.Enabled)
    End Sub

    <Theory>
    <InlineData("ESP from Alice: 40", "Alice - 40")>
    <InlineData("ESP from Alice 40" + vbLf, "")>
    Public Sub GetPicsReadsALastWhisperWithoutLineFeedOrColon(ByVal Last As String, ByVal Shown As String)
        Dim Form = TieBreakerStarted()
        ' The whisper is appended as the chat's last line. It is read without a trailing line
        ' feed, but a whisper with no colon after the name is skipped.
        File.AppendAllText(ChatFile, Last)

        Form.Button_GetNumbers.PerformClick()

        Assert.Equal(Shown, String.Join(vbLf, Lines(Form.RTB_TieBreaker.Text)))
    End Sub

    <Fact>
    Public Sub ATakenNumberIsRefusedAndAChangedPickIsTaken()
        Dim Form = TieBreakerStarted()
        Whisper("Alice", "40")
        ' This 40 duplicates the pick already accepted and is refused with a request to pick
        ' again.
        Whisper("Bob", "40")
        Form.Button_GetNumbers.PerformClick()
        Whisper("Bob", "55")
        Form.Button_GetNumbers.PerformClick()
        ' A change to 55, now taken by the other player, is refused and the old 40 is kept. The
        ' later 41 is free and replaces it.
        Whisper("Alice", "55")
        Form.Button_GetNumbers.PerformClick()
        Whisper("Alice", "41")
        Form.Button_GetNumbers.PerformClick()

        Assert.Contains("ESP to Alice: Your Pick of 40 Has been Accepted" + vbLf + "ESP to Bob: Your Pick of 40 Has Already been sent in, Please pick again" + vbLf, Chat())
        Assert.Contains("ESP to Bob: Your Pick of 55 Has been Accepted" + vbLf + "ESP from Alice: 55" + vbLf + "ESP to Alice: Your New Pick of 55 Has Already been sent in, Your Number is still 40" + vbLf, Chat())
        Assert.EndsWith("ESP to Alice: Your Pick has been change to 41" + vbLf, Chat())
        ' The final list holds each player's current pick exactly once.
        Assert.Equal({"Alice - 41", "Bob - 55"}, Lines(Form.RTB_TieBreaker.Text))
    End Sub

End Class
