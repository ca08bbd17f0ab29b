''' <summary>A round from Start to the host's pick, played by whispers in the chat file.</summary>
Public Class GameTests
    Inherits FormTest

    ''' <summary>
    ''' The six orderings of 1, 2 and 3. Players P0 to P5 each send the one at their own index, so
    ''' whichever of them the host draws, exactly one player matches all three digits.
    ''' </summary>
    Private Shared ReadOnly Strings As String() = {"123", "132", "213", "231", "312", "321"}

    ''' <summary>How often a line stands in the chat.</summary>
    Private Function Times(ByVal Line As String) As Integer
        ' Splits on line feeds only and counts whole lines equal to Line, so a line ending in a
        ' carriage return would not count.
        Return Chat().Split({vbLf}, StringSplitOptions.None).Count(Function(Said) Said = Line)
    End Function

    ''' <summary>Round 1 played by Alice and Bob, round 2 started, Alice has sent her numbers.</summary>
    Private Function RoundTwoWithoutBob() As Form1
        Dim Form = StartWithAliceAndBob()
        ' Check lets the round go on. With the countdown at 0, the first NextRound press picks at
        ' once and the second starts round 2.
        Form.Button_Check.PerformClick()
        Form.Button_NextRound.PerformClick()
        Form.Button_NextRound.PerformClick()
        ' Only Alice resends, so Bob is listed without numbers for round 2.
        Whisper("Alice", "213456")
        Form.Button_GetPicks.PerformClick()
        Return Form
    End Function

    ''' <summary>Six players send every string of length 3, so the scores are the same whatever the host draws.</summary>
    Private Function SixPlayersOfLengthThree() As Form1
        Dim Form = ShowForm1()
        ' The length is set before Start, so the round asks for 3 digits.
        Form.NUD_LengthofString.Value = 3
        Form.NUD_Countdown.Value = 0
        Form.Button_Start.PerformClick()
        For Player = 0 To 5
            Whisper("P" & Player, Strings(Player))
        Next
        ' There is no GetPicks press here: Check takes in the waiting whispers itself.
        Form.Button_Check.PerformClick()
        Return Form
    End Function

    Private Function HostsNumbers() As String
        ' Last throws if the host's numbers were never said, and it takes the latest such line, so
        ' after several rounds this is the latest draw.
        Dim Line = Chat().Split({vbLf}, StringSplitOptions.None).Last(Function(Said) Said.StartsWith("Hoster: The Hosts numbers were - "))
        ' Keeps the last three characters, so this fits only strings of length 3, such as those of
        ' SixPlayersOfLengthThree.
        Return Line.Substring(Line.Length - 3)
    End Function

    <Fact>
    Public Sub StartSpeaksTheLogonReadsTheHostBackAndStartsRoundOne()
        Dim Form = ShowForm1()
        ' The menu's Start does the same as Button_Start.
        Form.MI_Start.PerformClick()

        ' The line the constructor wrote stays first and the logon lines follow it. 15 is the
        ' round count every test here expects when none is set.
        Assert.StartsWith("Chat window opened" + vbLf + "Hoster:  * Mix'n'Match Hoster by Alex Sample v1.00 * " + vbLf +
                          "Hoster: To download the Hoster, please goto http://www.hoster.example" + vbLf +
                          "Hoster:  * Your host today is Hoster * " + vbLf + "Hoster: Starting round 1 of 15" + vbLf, Chat())
        ' And does not short-circuit, so every button is read and all must be enabled.
        Assert.True(Form.Button_DP.Enabled And Form.Button_TieBreaker.Enabled And Form.Button_SayRoundPoints.Enabled And Form.Button_GameTotal.Enabled)
        Assert.True(Form.Button_AskForNumbers.Enabled And Form.Button_GetPicks.Enabled And Form.Button_Check.Enabled)
        ' Or reads all three, and the assert holds only if none is still enabled.
        Assert.False(Form.Button_Start.Enabled Or Form.MI_Start.Enabled Or Form.MI_Recover.Enabled)
        Assert.Equal("Round 1 of 15", Form.Label_RoundNumber.Text)
        Assert.Equal("Pick Numbers", Form.Button_NextRound.Text)
    End Sub

    <Fact>
    Public Sub StartReadsTheHostFromALogonOnTheChatsFirstLine()
        ' With the chat emptied, the logon that Start writes becomes the file's first line.
        File.WriteAllText(ChatFile, "")
        Dim Form = ShowForm1()
        Form.Button_Start.PerformClick()

        ' ShowForm1 reset hostname to "Unknown", so "Hoster" here can only have been read back by
        ' Start.
        Assert.Equal("Hoster", Form1.hostname)
        Assert.Equal("Round 1 of 15", Form.Label_RoundNumber.Text)
    End Sub

    <Fact>
    Public Sub WithoutTheChatClientStartSaysSoAndStaysOn()
        File.Delete(ChatFile)
        Dim Form = ShowForm1()
        Form.Button_Start.PerformClick()

        ' Exactly one message box opens, caught by the base class's timer. No chat file is made,
        ' and Start and Recover stay enabled for another try.
        Assert.Equal({"VZones is not running"}, Boxes)
        Assert.True(Form.Button_Start.Enabled And Form.MI_Start.Enabled And Form.MI_Recover.Enabled)
        Assert.False(File.Exists(ChatFile))
    End Sub

    <Fact>
    Public Sub AskForNumbersSpeaksTheRoundTheLengthAndTheRule()
        Dim Form = ShowForm1()
        ' The length and the scoring rule are set before Start. Start holds the chat length after
        ' Start, so the substring is only what AskForNumbers said.
        Form.NUD_LengthofString.Value = 4
        Form.RB_AllScore.Checked = True
        Form.Button_Start.PerformClick()
        Dim Start = Chat().Length

        Form.Button_AskForNumbers.PerformClick()

        Assert.Equal("Hoster: We are currently at round 1 of 15" + vbLf + "Hoster:  * Please ESP me your string of 4 numbers now * " + vbLf +
                     "Hoster:  * Every match will score points * " + vbLf, Chat().Substring(Start))
    End Sub

    <Fact>
    Public Sub GetPlayersNumbersListsValidStringsAndAnswersEachWhisperOnce()
        Dim Form = ShowForm1()
        Form.Button_Start.PerformClick()
        ' Alice is valid at the default length of 6 and Bob's 4 digits are not. Carl's spaced
        ' digits are accepted with the spaces dropped.
        Whisper("Alice", "123456")
        Whisper("Bob", "1234")
        Whisper("Carl", "6 5 4 3 2 1")
        Form.Button_GetPicks.PerformClick()
        ' A second read with no new whispers answers nobody again, as the counts of 1 below show.
        Form.Button_GetPicks.PerformClick()
        ' A new whisper from a listed player replaces her numbers rather than adding a row.
        Whisper("Alice", "213456")
        Form.Button_GetPicks.PerformClick()

        Assert.Equal(1, Times("ESP to Alice: Numbers Accepted - 123456"))
        Assert.Equal(1, Times("ESP to Alice: Numbers Accepted - 213456"))
        Assert.Equal(1, Times("ESP to Bob: Im sorry 1234 was not a valid answer"))
        Assert.Equal(1, Times("ESP to Carl: Numbers Accepted - 654321"))
        Assert.Equal({"Alice 213456", "Carl 654321"}, Form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.Text + " " + Item.SubItems(1).Text))
        ' Bob's refused string keeps him off the list, so two of two have answered.
        Assert.Equal("2 of 2 Answered", Form.Label_PlayersAnswered.Text)
    End Sub

    <Theory>
    <InlineData("ESP from Carl: 654321", "2 of 2 Answered")>
    <InlineData("ESP from Carl 654321" + vbLf, "1 of 1 Answered")>
    Public Sub GetPlayersNumbersReadsALastWhisperWithoutLineFeedOrColon(ByVal Last As String, ByVal Answered As String)
        Dim Form = ShowForm1()
        Form.Button_Start.PerformClick()
        Whisper("Alice", "123456")
        ' The first case lacks the final line feed; the second lacks the colon after the name.
        File.AppendAllText(ChatFile, Last)

        Form.Button_GetPicks.PerformClick()

        ' Carl counts only in the first case, giving 2 of 2. Without the colon he is not read as a
        ' player, giving 1 of 1.
        Assert.Equal(Answered, Form.Label_PlayersAnswered.Text)
        Assert.Contains("ESP to Alice: Numbers Accepted - 123456", Chat())
    End Sub

    <Fact>
    Public Sub CheckSpeaksWhoHasNotSentOrHasTheWrongLengthAndOnlyThenHoldsTheRound()
        Dim Form = RoundTwoWithoutBob()
        ' Raising the length after Alice sent 6 digits makes her string wrong for round 2.
        Form.NUD_LengthofString.Value = 5
        Dim Start = Chat().Length

        Form.Button_Check.PerformClick()

        ' Alice is named with the reason; Bob is named alone, since he sent nothing.
        Assert.Equal("Hoster: Checking everyone already playing has sent in...." + vbLf + "Hoster: Alice Incorrect length, please resend" + vbLf +
                     "Hoster: Bob" + vbLf + "Hoster: Please Send in your numbers now" + vbLf, Chat().Substring(Start))
        Assert.False(Form.Button_NextRound.Enabled)
        Whisper("Bob", "54321")
        ' Both send 5 digits. Check reads them, says All Ok and only then enables NextRound.
        Whisper("Alice", "12345")
        Form.Button_Check.PerformClick()
        Assert.EndsWith("Hoster: All Ok" + vbLf, Chat())
        Assert.True(Form.Button_NextRound.Enabled)
    End Sub

    <Fact>
    Public Sub OverrideEnablesTheRoundAndEspNoneHoldersWhispersThoseWithoutNumbers()
        Dim Form = RoundTwoWithoutBob()
        ' Whispers only the players who have no numbers this round: Bob, not Alice.
        Form.MI_ESPNoneHolders.PerformClick()
        Assert.EndsWith("ESP to Bob: I have not yet received your Numbers for this round, Please send them in now" + vbLf, Chat())
        Assert.Equal(0, Times("ESP to Alice: I have not yet received your Numbers for this round, Please send them in now"))
        Assert.False(Form.Button_NextRound.Enabled)

        ' Overriding announces itself and enables NextRound while Bob still has nothing in.
        Form.MI_OverRideCheck.PerformClick()

        Assert.EndsWith("Hoster: The Host has Overridden The Check for Players" + vbLf, Chat())
        Assert.True(Form.Button_NextRound.Enabled)
        Whisper("Bob", "654321")
        ' With Bob's whisper waiting, nobody is left and an All Ok box opens. Boxes holds only
        ' that one, so the earlier steps opened none.
        Form.MI_ESPNoneHolders.PerformClick()
        Assert.Equal({"All Ok"}, Boxes)
    End Sub

    <Fact>
    Public Sub BestMatchPaysOnlyTheBestAfterTheCountdownAndSpeaksIt()
        Dim Form = SixPlayersOfLengthThree()
        ' A countdown of 2 makes the pick wait on timer ticks, which fire only while messages are
        ' pumped.
        Form.NUD_Countdown.Value = 2

        Form.Button_NextRound.PerformClick()
        ' Pumps messages until NextRound reads "Next Round", or until ten seconds pass, so a stuck
        ' countdown fails instead of hanging.
        Dim Until = Now.AddSeconds(10)
        Do While Form.Button_NextRound.Text <> "Next Round" And Now < Until
            Application.DoEvents()
        Loop

        ' The winner is the player at the drawn string's index. If the host drew "231", IndexOf
        ' gives 3 and the winner is P3.
        Dim Winner = "P" & Array.IndexOf(Strings, HostsNumbers())
        Assert.Contains("Hoster:  ** Picking Numbers in 2 ** " + vbLf + "Hoster:  ** 1 ** " + vbLf, Chat())
        Assert.EndsWith("Hoster: The Best match this round was - All 3 Matched" + vbLf + "Hoster: " + Winner + vbLf + "Hoster:  * End of List * " + vbLf, Chat())
        ' Only the full match is paid: 6 points, into both the round table and the day table.
        Assert.Equal(Winner + " = 6" + vbCrLf, Form.rtb_pointsround.Text)
        Assert.Equal(Winner + " = 6" + vbCrLf, Form.rtb_pointsday.Text)
        Dim Backup = File.ReadAllText(Path.Combine(Folder, "MixnMatchHost.hbu"))
        ' Both sides start with a line feed, so the draw line (host numbers, 3 matched, winner) is
        ' matched as a whole line even when it comes first.
        Assert.Contains(vbLf + HostsNumbers() + ",3," + Winner + vbLf, vbLf + Backup)
        ' The backup ends with the list's end marker, the round number and the NextRound caption.
        Assert.EndsWith(vbLf + " *** END OF LISTVIEW *** " + vbLf + "Round Number = 1" + vbLf + "NextRound = Next Round" + vbLf, Backup)
        Assert.True(Form.Enabled And Form.Button_NextRound.Enabled)
    End Sub

    <Fact>
    Public Sub AllMatchesPaysEveryMatchAndEachRoundIsAddedToTheDay()
        Dim Form = SixPlayersOfLengthThree()
        ' Every match scores now, not only the best one.
        Form.RB_AllScore.Checked = True

        Form.Button_NextRound.PerformClick()
        Dim Host = HostsNumbers()
        ' This is a deferred query, read at the assertion after the second round, not here. The
        ' texts are ordered as strings, so "10" and "20" come before "3".
        Dim Points = Form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.SubItems(2).Text).OrderBy(Function(Score) Score)
        ' The second press starts round 2; all six then resend, and the round is checked and
        ' picked again.
        Form.Button_NextRound.PerformClick()
        For Player = 0 To 5
            Whisper("P" & Player, Strings(Player))
        Next
        Form.Button_Check.PerformClick()
        Form.Button_NextRound.PerformClick()

        Assert.Equal({"1", "10", "10", "20", "20", "3"}, Points)
        ' Total_Round is the new round's 10, and Total_Day is both rounds: 10 + 10 = 20.
        Assert.Equal(10, Form1.Total_Round)
        Assert.Equal(20, Form1.Total_Day)
        Assert.Equal(4, Form.CB_Pointsround.Items.Count)
        Assert.Contains("Hoster: The Hosts numbers were - " + Host + vbLf, Chat())
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub PaysIntoAFullRoundTableByGrowingItAndKeepsTheDay(ByVal AllScore As Boolean)
        Dim Form = SixPlayersOfLengthThree()
        Form.RB_AllScore.Checked = AllScore
        ' The load dialog is answered with this file by the base class's timer.
        DialogFile = Path.Combine(Folder, "full.hps")
        ' A round table of 501 entries, R0 to R500, with 1 point each, and Dave with 4 in the day.
        File.WriteAllText(DialogFile, "============Round Points===============" + vbLf + String.Concat(Enumerable.Range(0, 501).Select(Function(Player) "R" & Player & " = 1" + vbLf)) +
                          "============Daily Points===============" + vbLf + "Dave = 4" + vbLf + "===========Monthly Points==============" + vbLf)
        Form.Button_Loadpoints.PerformClick()

        Form.Button_NextRound.PerformClick()

        ' The 501 loaded points plus the new round: 501 + 10 = 511 when every match scores, and
        ' 501 + 6 = 507 when only the best one does.
        Assert.Equal(If(AllScore, 511, 507), Form1.Total_Round)
        ' The day is the whole round total plus Dave's 4, so the loaded round entries reach the
        ' day too.
        Assert.Equal(Form1.Total_Round + 4, Form1.Total_Day)
    End Sub

    <Fact>
    Public Sub NextRoundAnnouncesTheClosingAndAfterItRefusesNewPlayersOnce()
        Dim Form = ShowForm1()
        Form.NUD_CloseAtRound.Value = 2
        Form.NUD_Countdown.Value = 0
        Form.Button_Start.PerformClick()
        Whisper("Alice", "123456")
        Form.Button_Check.PerformClick()
        ' Each pass picks, starts the next round and has Alice resend, ending with round 3 under
        ' way.
        For Round = 2 To 3
            Form.Button_NextRound.PerformClick()
            Form.Button_NextRound.PerformClick()
            Whisper("Alice", "123456")
            Form.Button_Check.PerformClick()
        Next
        Whisper("Bob", "654321")
        ' Carl's string would be invalid anyway, but he is refused for the closing.
        Whisper("Carl", "1")
        Form.Button_GetPicks.PerformClick()
        ' A second read refuses neither player again.
        Form.Button_GetPicks.PerformClick()

        Dim Said = Chat()
        Assert.Contains("Hoster: Starting round 1 of 15" + vbLf + "Hoster:  * Please ESP me your string of 6 numbers now * " + vbLf +
                        "Hoster:  * Only the best match will score points * " + vbLf + "Hoster:  * Game will closed to new players at round 2 * " + vbLf, Said)
        Assert.Contains(" * Only the best match will score points * " + vbLf + "Hoster:  * Game will closed to new players this round* " + vbLf, Said)
        Assert.Contains("Hoster: Starting round 3 of 15" + vbLf + "Hoster:  * Please ESP me your string of 6 numbers now * " + vbLf +
                        "Hoster:  * Only the best match will score points * " + vbLf + "Hoster:  * Game is closed to new players * " + vbLf, Said)
        ' Alice's unchanged string is accepted afresh in each of the three rounds.
        Assert.Equal(3, Times("ESP to Alice: Numbers Accepted - 123456"))
        Assert.Equal(1, Times("ESP to Bob: Im sorry, Regs are closed to new players"))
        Assert.Equal(1, Times("ESP to Carl: Im sorry, Regs are closed to new players"))
        Assert.Equal({"Alice"}, Form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(Item) Item.Text))
    End Sub

End Class
