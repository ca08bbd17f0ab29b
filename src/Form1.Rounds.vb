' Runs the rounds of a digit-matching game from the host form. It announces each round, scores
' every player's string against a randomly drawn host string, records payouts, and speaks lists of
' players and leaders. Button_NextRound keeps the round state in its caption: StartNextRound
' switches it to Pick Numbers and clears the round's columns and arrays, and PickNumbers switches
' it back, whether it runs directly or after CountdownTimer. ReturnScore gives each entry a code,
' and PickNumbers keeps the best code, fills Form1.myarround and myarround2 for roundtoday2, and
' calls RunBackup. Between spoken lines, methods busy-wait on their own start/end stamps until
' interval milliseconds pass.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each feature has its own PauseStart/PauseEnd pair: Start is stamped before speaking, and End
    ''' is re-stamped in a spin loop until the gap reaches interval.
    ''' </summary>
    Private TopPlayersPauseStart As DateTime
    Private NoneHoldersPauseStart As DateTime
    Private PlayersListPauseStart As DateTime
    Private NextRoundPauseStart As DateTime
    Private PickPauseStart As DateTime
    Private AskPauseStart As DateTime
    Private TopPlayersPauseEnd As DateTime
    Private NoneHoldersPauseEnd As DateTime
    Private PlayersListPauseEnd As DateTime
    Private NextRoundPauseEnd As DateTime
    Private PickPauseEnd As DateTime
    Private AskPauseEnd As DateTime

#Region "Auto Number Games"
#End Region

    ''' <summary>
    ''' Speaks up to NUD_ListTopPlayers names and points from TBArray(x) and TBArray2(x), where x is
    ''' 1 for today and 2 for the month. Entries that are Nothing are skipped and not counted. The
    ''' form stays disabled until End of List has been spoken.
    ''' </summary>
    Private Sub MI_ListTopPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListTopPlayers.Click
        'speaks the top players

        Dim cnt As Integer = 0
        Dim i As Integer = 0
        Dim mydiff As TimeSpan
        Dim x As Integer
        Dim myword As String

        TopPlayersPauseStart = Now

        'find out if we are showing basic or full display
        If (MI_ViewBasic.Checked = True Or Me.Button_pointsday.Enabled = False) Then
            Me.Enabled = False
            x = 1 'the top players for today's game
            myword = "The Top " & NUD_ListTopPlayers.Value.ToString & " Players for today are"
            DapiSpeak(myword, 5000)
        Else
            Me.Enabled = False
            x = 2 'the top players for the month
            myword = "The Top " & NUD_ListTopPlayers.Value.ToString & " Players for this month are"
            DapiSpeak(myword, 5000)
        End If
        TopPlayersPauseEnd = Now
        mydiff = TopPlayersPauseEnd.Subtract(TopPlayersPauseStart)

        ' Spins until interval milliseconds have passed since TopPlayersPauseStart, so time spent
        ' inside DapiSpeak already counts toward the pause.
        Do Until mydiff.TotalMilliseconds >= interval
            TopPlayersPauseEnd = Now
            mydiff = TopPlayersPauseEnd.Subtract(TopPlayersPauseStart)
        Loop

        ' Stops when the requested count is reached or the array runs out, whichever comes first.
        Do While cnt < NUD_ListTopPlayers.Value And i < TBArray(x).Length
            If TBArray(x).GetValue(i) = Nothing Then
            Else
                TopPlayersPauseStart = Now
                ' Name and score are read from the same index of the two parallel arrays.
                myword = TBArray(x).GetValue(i).ToString & " - " & TBArray2(x).GetValue(i).ToString
                DapiSpeak(myword, 5000)
                TopPlayersPauseEnd = Now
                mydiff = TopPlayersPauseEnd.Subtract(TopPlayersPauseStart)

                Do Until mydiff.TotalMilliseconds >= interval
                    TopPlayersPauseEnd = Now
                    mydiff = TopPlayersPauseEnd.Subtract(TopPlayersPauseStart)
                Loop
                cnt += 1
            End If

            ' Tie rule: once the count is reached, if the next entry has the same score, cnt drops
            ' back to one below the limit so that entry is spoken too. With a limit of 3 and
            ' scores 50, 40, 30, 30, 20, both 30s are read and the list stops before 20.
            If cnt >= NUD_ListTopPlayers.Value Then 'check for last tie
                ' Keeps the i + 1 lookup inside the array when i is the last element.
                If (i < TBArray(x).Length - 1) Then
                    If TBArray2(x).GetValue(i) = TBArray2(x).GetValue(i + 1) Then
                        cnt = NUD_ListTopPlayers.Value - 1 'one less then the original number
                    End If
                End If
            End If

            i += 1
        Loop

        myword = " ** End of List ** "
        DapiSpeak(myword, 5000)
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' The timer is switched off first and only switched back on while time remains. So a zero
    ''' count calls PickNumbers once and leaves the timer stopped.
    ''' </summary>
    Private Sub CountdownTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CountdownTimer.Tick
        CountdownTimer.Enabled = False
        CountDownTimeLeft -= 1

        If CountDownTimeLeft < 1 Then
            PickNumbers()
        Else
            ' Only the last five ticks plus the 10 and 30 marks are spoken. Starting from 12, the
            ' spoken values are 10, 5, 4, 3, 2 and 1, and the next tick picks.
            If CountDownTimeLeft < 6 Or CountDownTimeLeft = 10 Or CountDownTimeLeft = 30 Then
                Dim actualtime As String = " ** " & CountDownTimeLeft.ToString & " ** "
                DapiSpeak(actualtime, 5000)
            End If
            CountdownTimer.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Keeps the round caption in step with the number of rounds; StartNextRound builds the same
    ''' text when the round advances.
    ''' </summary>
    Private Sub NUD_NumberOfRounds_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_NumberOfRounds.ValueChanged
        Me.Label_RoundNumber.Text = "Round " & RoundNumber.ToString & " of " & NUD_NumberOfRounds.Value.ToString
    End Sub

    ''' <summary>
    ''' Runs GetRegs and then re-enables Button_NextRound, which StartNextRound disables at the
    ''' start of each round.
    ''' </summary>
    Private Sub MI_OverRideCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_OverRideCheck.Click
        'overrides the check for players menu item
        Dim myword As String

        GetRegs()
        myword = "The Host has Overridden The Check for Players"
        DapiSpeak(myword, 5000)
        Me.Button_NextRound.Enabled = True

    End Sub

    ''' <summary>
    ''' For each row whose numbers column (sub-item 1) is still empty, sends that player a reminder
    ''' through DapiESP and pauses interval milliseconds before moving on. If no row is empty, a
    ''' message box reports All Ok. GetRegs runs before the scan.
    ''' </summary>
    Private Sub MI_ESPNoneHolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ESPNoneHolders.Click

        GetRegs()

        Dim allok As Boolean = True
        For ppp = 0 To Me.ListView1.Items.Count - 1

            If Me.ListView1.Items(ppp).SubItems(1).Text = "" Then
                allok = False
                NoneHoldersPauseStart = Now
                Dim myeditword, myword As String
                myword = Me.ListView1.Items(ppp).SubItems(0).Text
                myeditword = "I have not yet received your Numbers for this round, Please send them in now"
                DapiESP(myword, myeditword, 5000)
                ' The name passed to DapiESP is written back into the name column after the call.
                Me.ListView1.Items(ppp).SubItems(0).Text = myword
                Dim mydiff As TimeSpan
                NoneHoldersPauseEnd = Now
                mydiff = NoneHoldersPauseEnd.Subtract(NoneHoldersPauseStart)
                Do Until mydiff.TotalMilliseconds >= interval
                    NoneHoldersPauseEnd = Now
                    mydiff = NoneHoldersPauseEnd.Subtract(NoneHoldersPauseStart)
                Loop

            End If

        Next

        If allok = True Then
            MsgBox("All Ok")
        End If

    End Sub

    ''' <summary>
    ''' Removes the first selected row after a Yes/No confirmation. It blanks that name in
    ''' Form1.myarrday and sets its points in myarrday2 to 0. RunBackup and ReSort_Points run
    ''' whenever a row was selected, even if the deletion was declined.
    ''' </summary>
    Private Sub MI_DeletePlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_DeletePlayer.Click
        'deletes a player from the list
        Dim myword, myword2 As String
        Dim mycnt As Integer

        If Me.ListView1.SelectedIndices.Count > 0 Then

            Dim curitem As Integer = ListView1.SelectedIndices(0)
            myword = ListView1.Items(curitem).SubItems(0).Text
            If MsgBox("Are you sure you want to Delete " & myword.ToString & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.ListView1.Items.RemoveAt(curitem)
                'not only remove it, but also remove the player's points for the day
                myword2 = myword.ToString & " has been removed from the list"
                DapiSpeak(myword2, 5000)

                ' The day arrays are matched on the exact name text; if the name is not found,
                ' neither array changes.
                mycnt = Array.IndexOf(Form1.myarrday, myword)
                If mycnt > -1 Then
                    Form1.myarrday.SetValue(Nothing, mycnt)
                    Form1.myarrday2.SetValue(0, mycnt)
                End If
            End If

            'save the info
            RunBackup()

            'and resort
            ReSort_Points()
        Else
            MsgBox("No Avie Selected")
        End If

    End Sub

    Private Sub CB_AlwaysOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_AlwaysOnTop.CheckedChanged

        If Me.CB_AlwaysOnTop.Checked = True Then
            Me.TopMost = True

        Else
            Me.TopMost = False

        End If
    End Sub

    ''' <summary>
    ''' Announces how many players are listed, then speaks each name in list order with an interval
    ''' pause after each. End of List is spoken only when there are two or more players.
    ''' </summary>
    Private Sub MI_ListPlayersOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListPlayersOnly.Click
        'esp each name
        Dim d As Integer
        Dim curren As ListViewItem.ListViewSubItem

        Me.Enabled = False

        PlayersListPauseStart = Now

        If ListView1.Items.Count = 0 Then
            Dim myword As String
            myword = "There are No Players Yet"
            DapiSpeak(myword, 5000)
        ElseIf ListView1.Items.Count = 1 Then
            Dim myword As String
            myword = "There is 1 Player on the list :-"
            DapiSpeak(myword, 5000)
        Else
            Dim myword As String
            myword = "There are " & ListView1.Items.Count.ToString & " Players on the list :-"
            DapiSpeak(myword, 5000)
        End If
        PlayersListPauseEnd = Now
        Dim mydiff As TimeSpan
        mydiff = PlayersListPauseEnd.Subtract(PlayersListPauseStart)
        Do Until mydiff.TotalMilliseconds >= interval
            PlayersListPauseEnd = Now
            mydiff = PlayersListPauseEnd.Subtract(PlayersListPauseStart)
        Loop

        For d = 0 To Me.ListView1.Items.Count - 1
            PlayersListPauseStart = Now
            curren = ListView1.Items(d).SubItems(0)
            Dim myword As String = curren.Text
            DapiSpeak(myword, 5000)
            ' The spoken text is written back to the name column after DapiSpeak.
            curren.Text = myword
            PlayersListPauseEnd = Now
            mydiff = PlayersListPauseEnd.Subtract(PlayersListPauseStart)
            Do Until mydiff.TotalMilliseconds >= interval
                PlayersListPauseEnd = Now
                mydiff = PlayersListPauseEnd.Subtract(PlayersListPauseStart)
            Loop
        Next

        If ListView1.Items.Count > 1 Then
            Dim myword As String = " + End of List + "
            DapiSpeak(myword, 5000)
        End If

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Shows the About window modelessly, passing this form to it, and disables this form.
    ''' </summary>
    Private Sub MI_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_About.Click
        Dim About As New About(Me)
        About.Show()
        Me.Enabled = False
    End Sub

    ''' <summary>
    ''' Keeps the two view menu items mutually exclusive, resizes the form and saves the choice
    ''' through SaveSettings.
    ''' </summary>
    Private Sub MI_ViewBasic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ViewBasic.Click
        'called when user select view basic menu item
        Me.MI_ViewNormal.Checked = False
        Me.MI_ViewBasic.Checked = True
        BasicDisplay()
        SaveSettings("")
    End Sub

    Private Sub MI_ViewNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ViewNormal.Click
        'called when user select view normal menu item
        Me.MI_ViewNormal.Checked = True
        Me.MI_ViewBasic.Checked = False
        NormalDisplay()
        SaveSettings("")
    End Sub

    ''' <summary>
    ''' The form size is copied from a group box laid out in the designer: GB_NormalSize here,
    ''' GB_BasicSize for the basic view. Neither function returns a value.
    ''' </summary>
    Private Function NormalDisplay()
        'returns the box to the normal size
        Me.Size = Me.GB_NormalSize.Size
    End Function

    Private Function BasicDisplay()
        'returns the box to the basic size
        Me.Size = Me.GB_BasicSize.Size
    End Function

    Private Sub Button_SayRoundPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SayRoundPoints.Click
        ' The form stays disabled while the round's points are spoken; the day total handler below
        ' works the same way.
        Me.Enabled = False
        say_roundpoints()
        Me.Enabled = True
    End Sub

    Private Sub Button_GameTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GameTotal.Click
        Me.Enabled = False
        say_daypoints()
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' The caption holds the round state. Next Round starts a round, and StartNextRound changes the
    ''' caption to Pick Numbers. The next click picks, and PickNumbers sets the caption back.
    ''' </summary>
    Private Sub Button_NextRound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NextRound.Click

        Me.Enabled = False
        If Me.Button_NextRound.Text = "Next Round" Then
            StartNextRound()
            Me.Enabled = True
        Else
            'its the pick numbers button
            If (Me.NUD_Countdown.Value = 0 OrElse (RoundNumber > Me.NUD_CloseAtRound.Value And Me.NUD_CloseAtRound.Value > 0)) Then
                PickNumbers()
            Else
                Dim myword As String = " ** Picking Numbers in " & NUD_Countdown.Value.ToString & " ** "
                DapiSpeak(myword, 5000)
                CountDownTimeLeft = NUD_Countdown.Value
                CountdownTimer.Enabled = True
            End If

        End If


    End Sub


    ''' <summary>
    ''' Advances RoundNumber and enables the check, ask and pick buttons. It then announces the
    ''' round, the request for numbers, the scoring mode and the closing status, pausing interval
    ''' milliseconds after each, and finally clears the previous round's data.
    ''' </summary>
    Private Function StartNextRound()
        RoundNumber += 1
        Me.Button_NextRound.Enabled = False
        Me.Button_Check.Enabled = True
        Me.Button_AskForNumbers.Enabled = True
        Me.Button_GetPicks.Enabled = True
        Me.Label_RoundNumber.Text = "Round " & RoundNumber.ToString & " of " & NUD_NumberOfRounds.Value.ToString

        Me.Button_NextRound.Text = "Pick Numbers"

        Dim d As Integer

        NextRoundPauseStart = Now
        Dim myword As String = "Starting round " & RoundNumber.ToString & " of " & NUD_NumberOfRounds.Value.ToString
        DapiSpeak(myword, 5000)
        NextRoundPauseEnd = Now
        Dim mydiff As TimeSpan

        mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
        Do Until mydiff.TotalMilliseconds >= interval
            NextRoundPauseEnd = Now
            mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
        Loop
        NextRoundPauseStart = Now
        myword = " * Please ESP me your string of " & Me.NUD_LengthofString.Value.ToString & " numbers now * "
        DapiSpeak(myword, 5000)
        NextRoundPauseEnd = Now
        mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
        Do Until mydiff.TotalMilliseconds >= interval
            NextRoundPauseEnd = Now
            mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
        Loop

        NextRoundPauseStart = Now
        If Me.RB_AllScore.Checked = True Then
            myword = " * Every match will score points * "
            DapiSpeak(myword, 5000)
        Else
            myword = " * Only the best match will score points * "
            DapiSpeak(myword, 5000)
        End If
        NextRoundPauseEnd = Now
        mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
        Do Until mydiff.TotalMilliseconds >= interval
            NextRoundPauseEnd = Now
            mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
        Loop

        ' Round past the close round means closed, equal means closing this round, and an earlier
        ' round hears the close round ahead. With close at 3, round 2 hears "at round 3", round 3
        ' hears "this round" and round 4 hears "closed". A close round of 0 speaks nothing once
        ' RoundNumber is above 0.
        If (RoundNumber > Me.NUD_CloseAtRound.Value And Me.NUD_CloseAtRound.Value > 0) Then
            NextRoundPauseStart = Now
            myword = " * Game is closed to new players * "
            DapiSpeak(myword, 5000)
            NextRoundPauseEnd = Now
            mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
            Do Until mydiff.TotalMilliseconds >= interval
                NextRoundPauseEnd = Now
                mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
            Loop
        ElseIf (RoundNumber = Me.NUD_CloseAtRound.Value) Then
            NextRoundPauseStart = Now
            myword = " * Game will closed to new players this round* "
            DapiSpeak(myword, 5000)
            NextRoundPauseEnd = Now
            mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
            Do Until mydiff.TotalMilliseconds >= interval
                NextRoundPauseEnd = Now
                mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
            Loop
        ElseIf Me.NUD_CloseAtRound.Value > 0 Then
            NextRoundPauseStart = Now
            myword = " * Game will closed to new players at round " & NUD_CloseAtRound.Value.ToString & " * "
            DapiSpeak(myword, 5000)
            NextRoundPauseEnd = Now
            mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
            Do Until mydiff.TotalMilliseconds >= interval
                NextRoundPauseEnd = Now
                mydiff = NextRoundPauseEnd.Subtract(NextRoundPauseStart)
            Loop
        End If

        ' Empties the numbers (sub-item 1) and score (sub-item 2) columns so the new round's
        ' entries and scores start blank.
        For d = 0 To Me.ListView1.Items.Count - 1
            Me.ListView1.Items(d).SubItems(1).Text = ""
            Me.ListView1.Items(d).SubItems(2).Text = ""
        Next

        Me.Button_GetPicks.Enabled = True

        Me.Label_PlayersAnswered.Text = "0 of " & Me.ListView1.Items.Count.ToString & " Answered"

        ' Clears the round's name and payout arrays, which PickNumbers fills by finding the first
        ' Nothing slot.
        Array.Clear(Form1.myarround, 0, Form1.myarround.Length)
        Array.Clear(Form1.myarround2, 0, Form1.myarround2.Length)

        ReSort_Points()

        RunBackup()


    End Function

    ''' <summary>
    ''' Ends a round: it draws the host string, scores every row, records payouts for roundtoday2,
    ''' backs up and speaks the result. The caption returns to Next Round, and the ask, pick and
    ''' check buttons are disabled.
    ''' </summary>
    Private Function PickNumbers()

        GetRegs()

        Me.Button_NextRound.Text = "Next Round"

        Dim d As Integer
        Dim matchnum As Integer
        ' 20 is ReturnScore's no-match code, so it also means no row has scored yet.
        Dim highestmatch As Integer = 20 'start with an impossible number
        Dim mydiff As TimeSpan

        Dim myhostnumbers As String = ""

        'disable players from entering numbers now
        Me.Button_AskForNumbers.Enabled = False
        Me.Button_GetPicks.Enabled = False

        Me.Button_Check.Enabled = False

        ' Draws random digits from 1 to NUD_LengthofString and keeps each one only the first time
        ' it appears, giving those digits in random order. For length 4, draws of 3, 3, 1, 4, 2
        ' give 3142.
        Do Until myhostnumbers.Length >= NUD_LengthofString.Value

            d = randObj.Next(1, NUD_LengthofString.Value + 1)

            If InStr(myhostnumbers, d.ToString, CompareMethod.Binary) = 0 Then
                myhostnumbers = myhostnumbers + d.ToString
            End If
        Loop

        For d = 0 To ListView1.Items.Count - 1

            matchnum = ReturnScore(ListView1.Items(d).SubItems(1).Text, myhostnumbers)
            'matchnum is the score i.e. 1, 2, 3, or 4 etc which applies to number matched

            If (matchnum > highestmatch AndAlso matchnum < 10) OrElse (highestmatch > 9 AndAlso matchnum < 20) Then
                highestmatch = matchnum
            End If

            ' The integer score is stored as text in sub-item 2 and converted back when the payout
            ' and name loops read it.
            ListView1.Items(d).SubItems(2).Text = matchnum

        Next

        ' highestmatch stays 20 only when every row scored 20 or the list is empty.
        If highestmatch = 20 Then
            'no one matches the hosts numbers

            RunBackup()

            PickPauseStart = Now

            Dim myword As String = "The Hosts numbers were - " & myhostnumbers.ToString
            DapiSpeak(myword, 5000)

            PickPauseEnd = Now

            mydiff = PickPauseEnd.Subtract(PickPauseStart)
            While mydiff.TotalMilliseconds < interval
                PickPauseEnd = Now
                mydiff = PickPauseEnd.Subtract(PickPauseStart)
            End While

            myword = "No one matched the Hosts numbers at all"
            DapiSpeak(myword, 5000)

        Else

            Dim myhostpayout, mymatchnum As Integer
            Dim ListLoc As Integer

            ' Best-match mode: only rows whose score equals highestmatch are added, and each
            ' receives the same payout, Payouts(highestmatch).
            If Me.RB_BestMatchScores.Checked = True Then
                'paying only best match
                'so match highestmatch with users answers from main list
                'payout the payouts only to users who match up to highestmatch

                myhostpayout = Payouts(highestmatch).Value

                'look thru main list to get payout numbers
                For d = 0 To ListView1.Items.Count - 1
                    mymatchnum = ListView1.Items(d).SubItems(2).Text
                    If mymatchnum = highestmatch Then
                        'the one we want

                        'we have the payout, which increments Form1.myarround2 values
                        'and the match number, which is not used at all

                        'so find a spare element in Form1.myarround
                        ListLoc = (Array.IndexOf(Form1.myarround, Nothing))
                        ' When no slot is Nothing, both arrays grow together. ReDim Preserve takes
                        ' an upper bound, so Length + 5 adds six elements (10 becomes 16), and the
                        ' first new slot is then used.
                        If ListLoc = -1 Then
                            ReDim Preserve Form1.myarround(Form1.myarround.Length + 5)
                            ReDim Preserve Form1.myarround2(Form1.myarround2.Length + 5)
                            ListLoc = (Array.IndexOf(Form1.myarround, Nothing))
                        End If

                        'add this person
                        Form1.myarround.SetValue(ListView1.Items(d).SubItems(0).Text, ListLoc)
                        'note his payout
                        Form1.myarround2.SetValue(myhostpayout, ListLoc)

                    End If
                Next
            Else
                'paying all match people
                'so payout all the players regardless from main display
                For d = 0 To ListView1.Items.Count - 1
                    mymatchnum = ListView1.Items(d).SubItems(2).Text
                    ' All-score mode pays each row by its own score through Payouts. A score of 20
                    ' pays 0, and rows whose payout is 0 or less are not added.
                    If mymatchnum = 20 Then
                        myhostpayout = 0
                    Else
                        myhostpayout = Payouts(mymatchnum).Value
                    End If

                    If myhostpayout > 0 Then

                        ListLoc = (Array.IndexOf(Form1.myarround, Nothing))
                        If ListLoc = -1 Then
                            ReDim Preserve Form1.myarround(Form1.myarround.Length + 5)
                            ReDim Preserve Form1.myarround2(Form1.myarround2.Length + 5)
                            ListLoc = (Array.IndexOf(Form1.myarround, Nothing))

                        End If

                        Form1.myarround.SetValue(ListView1.Items(d).SubItems(0).Text, ListLoc)
                        Form1.myarround2.SetValue(myhostpayout, ListLoc)

                    End If
                Next
            End If

            ' roundtoday2 runs only after the round arrays are filled, and RunBackup then saves
            ' the result.
            roundtoday2()

            RunBackup()

            PickPauseStart = Now

            Dim myword As String = "The Hosts numbers were - " & myhostnumbers.ToString
            DapiSpeak(myword, 5000)

            PickPauseEnd = Now

            mydiff = PickPauseEnd.Subtract(PickPauseStart)
            While mydiff.TotalMilliseconds < interval
                PickPauseEnd = Now
                mydiff = PickPauseEnd.Subtract(PickPauseStart)
            End While

            PickPauseStart = Now

            ' returnMatch turns the winning code into words.
            myword = "The Best match this round was - " & returnMatch(highestmatch).ToString
            DapiSpeak(myword, 5000)

            PickPauseEnd = Now

            mydiff = PickPauseEnd.Subtract(PickPauseStart)
            While mydiff.TotalMilliseconds < interval
                PickPauseEnd = Now
                mydiff = PickPauseEnd.Subtract(PickPauseStart)
            End While

            Dim curren As ListViewItem.ListViewSubItem


            'esp back the best matches
            For d = 0 To Me.ListView1.Items.Count - 1
                ' Speaks the name of every row that tied on the best score, writing each name back
                ' after DapiSpeak.
                mymatchnum = ListView1.Items(d).SubItems(2).Text
                If mymatchnum = highestmatch Then
                    'esp their name
                    PickPauseStart = Now
                    curren = ListView1.Items(d).SubItems(0)
                    myword = curren.Text
                    DapiSpeak(myword, 5000)
                    curren.Text = myword

                    PickPauseEnd = Now
                    mydiff = PickPauseEnd.Subtract(PickPauseStart)
                    While mydiff.TotalMilliseconds < interval
                        PickPauseEnd = Now
                        mydiff = PickPauseEnd.Subtract(PickPauseStart)
                    End While

                End If

            Next

            PickPauseStart = Now

            myword = " * End of List * "
            DapiSpeak(myword, 5000)

            PickPauseEnd = Now

            mydiff = PickPauseEnd.Subtract(PickPauseStart)
            Do While mydiff.TotalMilliseconds < interval
                PickPauseEnd = Now
                mydiff = PickPauseEnd.Subtract(PickPauseStart)
            Loop

        End If

        ' Re-enables the form that Button_NextRound disabled before the pick or the countdown.
        Me.Enabled = True

    End Function

    ''' <summary>
    ''' Maps a ReturnScore code to a phrase. 1 is the first number, 2 to 9 are prefix lengths (all
    ''' matched when the length equals the string length), 10 is a digit in its place, and anything
    ''' else, including 20, is No Match. With length 4, code 4 gives All 4 Matched and code 3 gives
    ''' First 3 Numbers Matched.
    ''' </summary>
    Private Function returnMatch(ByVal MatchType As Integer)
        Select Case MatchType
            Case 1
                Return "First Number Matched"
            Case 2, 3, 4, 5, 6, 7, 8, 9
                If MatchType = NUD_LengthofString.Value Then
                    Return "All " & NUD_LengthofString.Value.ToString & " Matched"
                Else
                    Return "First " & MatchType.ToString & " Numbers Matched"
                End If
            Case 10
                Return "Any number in correct place"
            Case Else
                Return "No Match"
        End Select
    End Function

    ''' <summary>
    ''' Scores a player string against the host string. The result is the longest matching prefix
    ''' length; failing that, 10 if any later position holds the same digit; failing that, 20.
    ''' </summary>
    Private Function ReturnScore(ByVal PlayerNumbers As String, ByVal HostsNumbers As String)

        'Returns the max score achieved (1-7) or none  (20) or any number in correct place (10)

        Dim j As Integer

        Dim maxscore As Integer = 20
        ' Tries the longest prefix first and shortens it by one on each pass. Setting j to 10
        ' stops further passes for lengths up to 10. Host 3142 against player 3124 fails at
        ' lengths 4 and 3 and scores 2 on "31".
        For j = 0 To NUD_LengthofString.Value - 1
            If Mid(PlayerNumbers, 1, NUD_LengthofString.Value - j) = Mid(HostsNumbers, 1, NUD_LengthofString.Value - j) Then
                maxscore = NUD_LengthofString.Value - j
                j = 10
            End If
        Next

        ' Position 1 is not checked here, since a match there would already have scored 1. Host
        ' 3142 and player 2143 share no prefix but both have 1 in position 2, giving 10. An empty
        ' entry matches no non-empty host prefix or position, so it scores 20.
        If maxscore = 20 Then
            'no match
            For j = 2 To NUD_LengthofString.Value
                If Mid(PlayerNumbers, j, 1) = Mid(HostsNumbers, j, 1) Then
                    maxscore = 10
                    j = 10
                End If
            Next
        End If


        Return maxscore

    End Function

    ''' <summary>
    ''' Repeats the round number, the request for numbers and the scoring mode, disabling only this
    ''' button while it speaks.
    ''' </summary>
    Private Sub Button_AskForNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AskForNumbers.Click

        Me.Button_AskForNumbers.Enabled = False
        ' One pause stamp covers both spoken lines, so their speaking time counts toward the
        ' single wait that follows.
        AskPauseStart = Now
        Dim myword As String = "We are currently at round " & RoundNumber.ToString & " of " & Me.NUD_NumberOfRounds.Value.ToString
        DapiSpeak(myword, 5000)
        myword = " * Please ESP me your string of " & Me.NUD_LengthofString.Value.ToString & " numbers now * "
        DapiSpeak(myword, 5000)
        AskPauseEnd = Now

        Dim mydiff As TimeSpan
        mydiff = AskPauseEnd.Subtract(AskPauseStart)
        Do Until mydiff.TotalMilliseconds >= interval
            AskPauseEnd = Now
            mydiff = AskPauseEnd.Subtract(AskPauseStart)
        Loop

        AskPauseStart = Now
        If Me.RB_AllScore.Checked = True Then
            myword = " * Every match will score points * "
            DapiSpeak(myword, 5000)
        Else
            myword = " * Only the best match will score points * "
            DapiSpeak(myword, 5000)
        End If
        AskPauseEnd = Now

        mydiff = AskPauseEnd.Subtract(AskPauseStart)
        Do Until mydiff.TotalMilliseconds >= interval
            AskPauseEnd = Now
            mydiff = AskPauseEnd.Subtract(AskPauseStart)
        Loop
        Me.Button_AskForNumbers.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs GetRegs with the form disabled for the duration.
    ''' </summary>
    Private Sub Button_GetPicks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetPicks.Click
        Me.Enabled = False
        GetRegs()
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Accepts a string whose length equals NUD_LengthofString and that contains every digit from 1
    ''' to that length. For lengths up to 9, these two tests together mean each digit appears
    ''' exactly once. For length 4, 4213 passes, 4211 fails (no 3) and 42135 fails on length.
    ''' </summary>
    Private Function ValidNumbers(ByVal playerword As String) As Boolean
        'checks string for validation, whether just numbers and correct length

        Dim j As Integer
        Dim ngood As Boolean = True

        If playerword.Length <> Me.NUD_LengthofString.Value Then
            ngood = False
        End If

        For j = 1 To Me.NUD_LengthofString.Value
            If InStr(playerword, j.ToString, CompareMethod.Binary) = 0 Then
                ngood = False
            End If
        Next

        Return ngood

    End Function

End Class
