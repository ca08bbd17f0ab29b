' Runs a number-guessing tie-breaker for the host, plus a settings-file save, a round backup
' writer and panel switching. Button_GetNumbers_Click parses the text returned by DapiGetText into
' name/number pairs in the scratch arrays GetText and GetTextPick. It then moves eligible picks
' into RoundNames and RoundPick, which stay in step by index and keep their contents across
' clicks. The other tie-breaker handlers first call it through PerformClick so those round arrays
' are current, then announce, remind, auto-fill or score against them. Each outgoing Dapi message
' is followed by a busy-wait of interval milliseconds measured from just before the send.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Drawing.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses the captured text in two passes. The first keeps only the latest valid number per
    ''' sender after the host's last prompt. The second checks who may answer and records, changes
    ''' or rejects each pick in RoundNames/RoundPick, replying privately. It then redraws
    ''' RTB_TieBreaker as sorted "name - pick" lines.
    ''' </summary>
    Private Sub Button_GetNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetNumbers.Click
        Dim ESPlength As Integer
        Dim NameAvie As String
        Dim FirstLine As Integer
        Dim ColonPos As Integer
        Dim PickNumber As Integer
        Dim ESPName As String
        Dim diff As TimeSpan

        ' Locks the tie-breaker controls while parsing and messaging; both branches reach the
        ' re-enable at the end of this method.
        GB_TieBreaker.Enabled = False
        ' GetText and GetTextPick are parallel: a sender's name and that sender's latest pick
        ' share an index, and both are rebuilt from scratch on every click.
        System.Array.Clear(GetText, 0, GetText.Length)
        System.Array.Clear(GetTextPick, 0, GetTextPick.Length)
        '    END HOUSE KEEPING

        RTB_Temp.Text = DapiGetText(New String(Chr(0), 32678), Len(New String(Chr(0), 32678)), 1500)

        ' Will check to see if it get more than 5 letters. if NOT Dapi Connection has timed out and must try again
        If RTB_Temp.TextLength < 5 Then
            MsgBox("DapiTimeOut... Please Try again")
        Else
            ' *** This removes any old text ESPd in before we last cleared the ESPQueue
            FirstLine = 1 ' NExt 3 lines removes all ESP's from before Clear Page ESP. 
            ' Each match moves FirstLine one past the prompt's newline, and the loop stops when no
            ' later prompt exists, so FirstLine ends just after the last prompt. For example,
            ' prompts at 40 and 300 leave FirstLine at 301, and only replies after that are read.
            ESPlength = InStr(FirstLine, RTB_Temp.Text, vbLf & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
            FirstLine = ESPlength + 1 ' KEeps 1 out of the number so it will work. 
            If ESPlength > 0 Then
                Do While ESPlength > 0
                    ESPlength = InStr(FirstLine, RTB_Temp.Text, vbLf & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
                    If ESPlength > 0 Then
                        FirstLine = ESPlength + 1 ' KEeps 1 out of the number so it will work. 
                    End If
                Loop

            Else : FirstLine = 1
            End If


            ' Ends when no further "ESP from " line is found (FirstLine set to 0) or the search
            ' position passes the end of the text.
            Do While FirstLine < RTB_Temp.TextLength And FirstLine > 0
                ESPlength = InStr(FirstLine, RTB_Temp.Text, vbLf & "ESP from ")
                ' THIS CODE WILL FIND A USER NAME, MAKE SURE THERE ARE 2 RETURN ON EITHER SIDE.

                If ESPlength > 0 Then
                    ' From here ESPlength points at the "E" of "ESP from ", which is 9 characters
                    ' long, so the name starts 9 further on.
                    ESPlength = ESPlength + 1 ' GETS RID Of The RETURN CHARACTOR FROM THE SEARCH STRING
                    ' The name is everything up to the first ": " after the line start. Example:
                    ' "E" at 11, colon at 23 gives Mid(text, 20, 23 - 11 - 9 = 3), a three-letter
                    ' name.
                    ColonPos = InStr(ESPlength, RTB_Temp.Text, ": ")
                    If ColonPos < 1 Then ColonPos = RTB_Temp.TextLength ' ONLY IF THERE ARE NO MORE RETURNS LEFT TO FIND

                    ' NOW WE KNOW THE START OF THE LINE AT ESPlength & THE : AT ColonPos
                    NameAvie = Mid(RTB_Temp.Text, ESPlength + 9, ColonPos - ESPlength - 9)
                    ' The next search starts at this newline, which is exactly the vbLf that
                    ' prefixes the following "ESP from " line.
                    FirstLine = InStr(ColonPos, RTB_Temp.Text, vbLf) ' FINDS THE RETURN CHARACTER AT THE END OF THE LINE
                    If FirstLine < 1 Then FirstLine = RTB_Temp.TextLength + 1 ' THE LAST LINE HAS NO RETURN
                    ' When ColonPos was forced to the text length the computed length can go
                    ' negative; Math.Max clamps it to an empty message.
                    ESPName = Mid(RTB_Temp.Text, ColonPos + 2, Math.Max(FirstLine - ColonPos - 2, 0)) ' TEXT BETWEEN THE : AND THE RETURN
                    ' Digits too many for an Integer are out of range like any number over 100.
                    PickNumber = Math.Min(Val(MakeNumber(ESPName)), 101)


                    ' A message with no digits yields 0 from MakeNumber and is dropped here, along
                    ' with anything above 100.
                    If PickNumber > 0 And PickNumber < 101 Then

                        ' A sender already seen in this text reuses their slot, so a later message
                        ' overrides an earlier one: sending 10 and then 20 leaves 20. New senders
                        ' take the first empty slot.
                        ESPlength = Array.IndexOf(GetText, NameAvie)
                        If ESPlength = -1 Then
                            ESPlength = Array.IndexOf(GetText, Nothing)
                            GetText.SetValue(NameAvie, ESPlength)
                        End If
                        GetTextPick.SetValue(PickNumber, ESPlength)
                    End If
                Else
                    FirstLine = 0
                End If
            Loop
            FirstLine = 0

            ' Second pass over every collected sender, deciding eligibility and then updating the
            ' round.
            Do While FirstLine < GetText.Length
                If GetText.GetValue(FirstLine) <> Nothing Then
                    NameAvie = GetText.GetValue(FirstLine)
                    ESPlength = 0
                    ' A sender is eligible when the list item built as "<TBArray2 entry> - <name>"
                    ' is checked. That text must match a CheckedListBox1 item exactly, and
                    ' ReturnAvieName undoes this format.
                    If Array.IndexOf(TBArray(TBAN), NameAvie) > -1 Then
                        PickNumber = Array.IndexOf(TBArray(TBAN), NameAvie)
                        ESPName = TBArray2(TBAN).GetValue(PickNumber)
                        PickNumber = CheckedListBox1.Items.IndexOf(ESPName + " - " + TBArray(TBAN).GetValue(PickNumber))
                        If CheckedListBox1.GetItemCheckState(PickNumber) = CheckState.Checked Then ESPlength = 1
                    End If
                    If CheckedListBox1.CheckedItems.Count = 0 Then ESPlength = 1 ' EveryOne can ANswer, give them a pass

                    If ESPlength = 1 Then
                        ' A name already in RoundNames means this sender has an accepted pick this
                        ' round, so the message is a change request.
                        ESPlength = Array.IndexOf(RoundNames, NameAvie)

                        ' RTB_Temp is reused here only to hold the sent number as text for the
                        ' reply messages.
                        RTB_Temp.Text = GetTextPick.GetValue(FirstLine)

                        If ESPlength > -1 Then
                            ' Will change the number the host REALLY picks ie when dapi fails to capture name
                            If GetTextPick.GetValue(FirstLine) <> RoundPick.GetValue(ESPlength) Then ' changes (changes ) People's numbers.

                                ' *** START OF DAPI PAUSE CODE ***
                                PauseMark = Now()
                                ' Since the new number differs from the sender's own, a match here
                                ' belongs to someone else; the old pick is kept and restated.
                                If Array.IndexOf(RoundPick, GetTextPick.GetValue(FirstLine)) > -1 Then
                                    TB_Temp.Text = RoundPick.GetValue(ESPlength)
                                    DapiESP(NameAvie, "Your New Pick of " & RTB_Temp.Text & " Has Already been sent in, Your Number is still " & TB_Temp.Text, 5000) ' *** NEW FEATURE ***
                                Else
                                    RoundPick.SetValue(GetTextPick.GetValue(FirstLine), ESPlength)
                                    DapiESP(NameAvie, "Your Pick has been change to " & RTB_Temp.Text, 5000)
                                End If

                                ' Busy-waits until interval milliseconds have passed since
                                ' PauseMark, so messages go out no faster than that. The UI thread
                                ' is held for the whole wait.
                                GetPicsPauseEnd = Now()
                                diff = GetPicsPauseEnd.Subtract(PauseMark)
                                While diff.TotalMilliseconds < interval
                                    GetPicsPauseEnd = Now()
                                    diff = GetPicsPauseEnd.Subtract(PauseMark)
                                End While
                                ' *** END OF DAPI PAUSE CODE ***
                            End If
                        Else
                            ' ADDS A PICK AND AvieName To Round
                            ' Prevents 2 different people from giving out the same number
                            PauseMark = Now()
                            ' Keeps picks unique across RoundPick: a number already taken is
                            ' refused and the sender is asked to choose again.
                            If Array.IndexOf(RoundPick, GetTextPick.GetValue(FirstLine)) > -1 Then
                                DapiESP(NameAvie, "Your Pick of " & RTB_Temp.Text & " Has Already been sent in, Please pick again", 5000)
                            Else
                                ' The first empty slot in RoundNames receives the new name, with
                                ' the pick stored at the same index of RoundPick.
                                ESPlength = Array.IndexOf(RoundNames, Nothing)
                                RoundPick.SetValue(GetTextPick.GetValue(FirstLine), ESPlength)
                                RoundNames.SetValue(NameAvie, ESPlength)
                                DapiESP(NameAvie, "Your Pick of " & RTB_Temp.Text & " Has been Accepted", 5000)
                            End If

                            GetPicsPauseEnd = Now()
                            diff = GetPicsPauseEnd.Subtract(PauseMark)
                            While diff.TotalMilliseconds < interval
                                GetPicsPauseEnd = Now()
                                diff = GetPicsPauseEnd.Subtract(PauseMark)
                            End While
                        End If
                    End If
                End If
                FirstLine = FirstLine + 1
            Loop

            ' Sorting RoundNames reorders RoundPick with it, keeping pairs aligned; empty entries
            ' sort to the front and are skipped when printing.
            Array.Sort(RoundNames, RoundPick)
            RTB_TieBreaker.Clear()
            FirstLine = 0
            Do While FirstLine < RoundNames.Length
                If RoundNames.GetValue(FirstLine) <> Nothing Then
                    NameAvie = RoundNames.GetValue(FirstLine)
                    RTB_TieBreaker.AppendText(NameAvie & " - ")
                    ' Each output line reads like "Bob - 42".
                    RTB_TieBreaker.AppendText(RoundPick.GetValue(FirstLine))
                    RTB_TieBreaker.AppendText(vbNewLine)
                End If
                FirstLine = FirstLine + 1
            Loop
        End If
        GB_TieBreaker.Enabled = True
    End Sub

    Private Function MakeNumber(ByVal word As String)
        Dim index As Integer
        Dim Asc_Valuable As Integer
        Dim NewWord As String

        For index = 1 To word.Length

            Asc_Valuable = Asc(Mid$(word, index, 1))
            If 47 < Asc_Valuable And Asc_Valuable < 58 Then
                ' Only digits are kept

                NewWord = NewWord & Mid$(word, index, 1)
            End If

        Next

        ' With no digits, 0 is returned so the caller's range check rejects the message.
        If NewWord = "" Then Return 0


        Return NewWord


    End Function

    ''' <summary>
    ''' Refreshes the round, draws the host's number and announces every recorded guess in order of
    ''' distance from it, closest first, ending with an end-of-list message.
    ''' </summary>
    Private Sub Button_PickNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PickNumber.Click
        ' PerformClick runs the refresh synchronously, and it does nothing while Button_GetNumbers
        ' is disabled or hidden. The refresh re-enables the group box when it finishes, so the
        ' lock below is applied again.
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim PickANumber As New Random()
        Dim NumberPicked As Integer
        Dim temp As Integer
        Dim Offset As Integer
        Dim PicAvie As Integer
        Dim tempStr As String
        Dim diff As TimeSpan
        ' The scratch arrays are emptied after the refresh has used them, so they can hold
        ' name/distance pairs instead.
        System.Array.Clear(GetText, 0, GetText.Length)
        System.Array.Clear(GetTextPick, 0, GetTextPick.Length)
        ' The upper bound of Random.Next is exclusive, giving 1 to 100.
        NumberPicked = PickANumber.Next(1, 101)
        TB_Temp.Text = NumberPicked
        TiePickPauseStart = Now() ' triggers TiePickPauseStart = now to new time
        ' The pause start is taken before DapiSpeak, so time spent sending counts toward interval.
        DapiSpeak("The Host picks " & TB_Temp.Text, 5000)
        TiePickPauseEnd = Now()
        diff = TiePickPauseEnd.Subtract(TiePickPauseStart)
        While diff.TotalMilliseconds < interval
            TiePickPauseEnd = Now()
            diff = TiePickPauseEnd.Subtract(TiePickPauseStart)
        End While

        PicAvie = 0
        Do While PicAvie < RoundNames.Length
            If RoundNames.GetValue(PicAvie) <> Nothing Then
                temp = (RoundPick.GetValue(PicAvie) - NumberPicked) ' Will give the offset from the number picked

                ' Squaring and taking the root gives the absolute distance: a guess of 30 against
                ' 42 gives -12, then 144, then 12.
                Offset = Math.Sqrt(temp * temp)
                ' Each recorded name takes the next free scratch slot, with its distance at the
                ' same index.
                temp = Array.IndexOf(GetText, Nothing)
                GetText.SetValue(RoundNames.GetValue(PicAvie), temp)
                GetTextPick.SetValue(Offset, temp)
            End If
            PicAvie = PicAvie + 1
        Loop

        ' Sorts by distance ascending, and the names move with their distances; equal distances
        ' come out in no guaranteed order.
        Array.Sort(GetTextPick, GetText)

        PicAvie = 0
        Do While PicAvie < GetText.Length
            If GetText.GetValue(PicAvie) <> Nothing Then
                ' Sorting broke the index link with RoundPick, so the original guess is found
                ' again by name.
                NumberPicked = Array.IndexOf(RoundNames, GetText.GetValue(PicAvie))
                TB_Temp.Text = RoundPick.GetValue(NumberPicked)
                RTB_Temp.Text = GetTextPick.GetValue(PicAvie)

                ' *** START OF DAPI PAUSE CODE ***
                TiePickPauseStart = Now()

                ' A distance of 0 means the guess equalled the host's number.
                If GetTextPick.GetValue(PicAvie) = 0 Then
                    tempStr = GetText.GetValue(PicAvie) + " Got it Spot On WTG !!"
                    DapiSpeak(tempStr, 5000)
                Else
                    tempStr = (GetText.GetValue(PicAvie) + " Was '" + RTB_Temp.Text + "' Away, with a guess of " + TB_Temp.Text)
                    DapiSpeak(tempStr, 5000)
                End If

                TiePickPauseEnd = Now()
                diff = TiePickPauseEnd.Subtract(TiePickPauseStart)
                While diff.TotalMilliseconds < interval
                    TiePickPauseEnd = Now()
                    diff = TiePickPauseEnd.Subtract(TiePickPauseStart)
                End While

                ' *** END OF DAPI PAUSE CODE ***

            End If
            PicAvie = PicAvie + 1
        Loop
        ' CODE TO PRINT OUT END OF LIST AND ENABLE GUI

        TiePickPauseStart = Now()
        DapiSpeak(" ++ End of List ++ ", 5000)
        TiePickPauseEnd = Now()
        diff = TiePickPauseEnd.Subtract(TiePickPauseStart)
        While diff.TotalMilliseconds < interval
            TiePickPauseEnd = Now()
            diff = TiePickPauseEnd.Subtract(TiePickPauseStart)
        End While

        GB_TieBreaker.Enabled = True

    End Sub

    ''' <summary>
    ''' Clicking an entry toggles its check; a change that leaves nothing selected (index -1) is
    ''' ignored.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        If CheckedListBox1.SelectedIndex > -1 Then ' Will not run it until it has selected something rather than just added/removed items from the list
            If CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex) = CheckState.Checked Then
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, False)
            Else
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, True)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Announces who may answer: the names of the checked entries, or "Everyone May Answer" when
    ''' none are checked. An EndList of 0 adds the end-of-list line, any other value skips it, and
    ''' the closing pause runs either way.
    ''' </summary>
    Private Function WhoCan(ByVal EndList As Integer)
        GB_TieBreaker.Enabled = False
        Dim EspLength As Integer
        ' *** START OF DAPI PAUSE CODE ***
        Dim tempStr As String
        Dim diff As TimeSpan

        ' Outputs Who can answer
        If CheckedListBox1.CheckedItems.Count > 0 Then
            WhoCanPauseStart = Now()
            tempStr = "Only The Following People May Answer"
            DapiSpeak(tempStr, 5000)
            WhoCanPauseEnd = Now()
            diff = WhoCanPauseEnd.Subtract(WhoCanPauseStart)
            While diff.TotalMilliseconds < interval
                WhoCanPauseEnd = Now()
                diff = WhoCanPauseEnd.Subtract(WhoCanPauseStart)
            End While

            ' EspLength starts at 0 by default and walks every list item; only checked items are
            ' announced.
            While EspLength < CheckedListBox1.Items.Count

                If CheckedListBox1.GetItemCheckState(EspLength) = CheckState.Checked Then
                    WhoCanPauseStart = Now()
                    tempStr = ReturnAvieName(CheckedListBox1.Items(EspLength))
                    DapiSpeak(tempStr, 5000)
                    WhoCanPauseEnd = Now()

                    diff = WhoCanPauseEnd.Subtract(WhoCanPauseStart)
                    While diff.TotalMilliseconds < interval
                        WhoCanPauseEnd = Now()
                        diff = WhoCanPauseEnd.Subtract(WhoCanPauseStart)
                    End While

                    ' *** END OF DAPI PAUSE CODE ***
                End If
                EspLength = EspLength + 1
            End While
            WhoCanPauseStart = Now()
            If EndList = 0 Then
                tempStr = " ++ End Of List ++ "
                DapiSpeak(tempStr, 5000)
            End If
            WhoCanPauseEnd = Now()
            diff = WhoCanPauseEnd.Subtract(WhoCanPauseStart)
            While diff.TotalMilliseconds < interval
                WhoCanPauseEnd = Now()
                diff = WhoCanPauseEnd.Subtract(WhoCanPauseStart)
            End While
        Else
            WhoCanPauseStart = Now()
            tempStr = "Everyone May Answer"
            DapiSpeak(tempStr, 5000)
            WhoCanPauseEnd = Now()
            diff = WhoCanPauseEnd.Subtract(WhoCanPauseStart)
            While diff.TotalMilliseconds < interval
                WhoCanPauseEnd = Now()
                diff = WhoCanPauseEnd.Subtract(WhoCanPauseStart)
            End While
        End If
        GB_TieBreaker.Enabled = True
    End Function

    ''' <summary>
    ''' Refreshes the round, then announces each checked name not yet present in RoundNames. Check
    ''' records whether anyone was missing, which selects the closing message. If nothing is checked
    ''' it shows a message box instead, since everyone may answer. It enables Button_PickNumber at
    ''' the end.
    ''' </summary>
    Private Sub Button_NeedsToAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NeedsToAnswer.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim EspLength As Integer
        Dim Check As Integer

        If CheckedListBox1.CheckedItems.Count > 0 Then
            NeedsToAnswerPauseStart = Now()
            Dim diff As TimeSpan
            Dim tempStr As String
            tempStr = "Checking Who Still needs to Send in a Number"
            DapiSpeak(tempStr, 5000)
            NeedsToAnswerPauseEnd = Now()
            diff = NeedsToAnswerPauseEnd.Subtract(NeedsToAnswerPauseStart)
            While diff.TotalMilliseconds < interval
                NeedsToAnswerPauseEnd = Now()
                diff = NeedsToAnswerPauseEnd.Subtract(NeedsToAnswerPauseStart)
            End While
            Dim tempdummy As String

            Do While EspLength < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(EspLength) = CheckState.Checked Then
                    tempdummy = ReturnAvieName(CheckedListBox1.Items(EspLength))
                    ' A name counts as answered only once an accepted pick is in RoundNames, so
                    ' senders whose numbers were refused are still listed.
                    If Array.IndexOf(RoundNames, tempdummy) = -1 Then
                        Check = 1

                        NeedsToAnswerPauseStart = Now()
                        tempStr = ReturnAvieName(CheckedListBox1.Items(EspLength))
                        DapiSpeak(tempStr, 5000)
                        NeedsToAnswerPauseEnd = Now()
                        diff = NeedsToAnswerPauseEnd.Subtract(NeedsToAnswerPauseStart)
                        While diff.TotalMilliseconds < interval
                            NeedsToAnswerPauseEnd = Now()
                            diff = NeedsToAnswerPauseEnd.Subtract(NeedsToAnswerPauseStart)
                        End While

                    End If
                End If
                EspLength = EspLength + 1
            Loop

            ' *** END OF DAPI PAUSE CODE ***
            NeedsToAnswerPauseStart = Now()
            If Check > 0 Then
                tempStr = " ++ End Of List ++ "
                DapiSpeak(tempStr, 5000)
            Else
                tempStr = "Everyone has Sent in a Number"
                DapiSpeak(tempStr, 5000)
            End If
            NeedsToAnswerPauseEnd = Now()
            diff = NeedsToAnswerPauseEnd.Subtract(NeedsToAnswerPauseStart)
            While diff.TotalMilliseconds < interval
                NeedsToAnswerPauseEnd = Now()
                diff = NeedsToAnswerPauseEnd.Subtract(NeedsToAnswerPauseStart)
            End While

        Else : MsgBox("No Selected Avatars - Everyone can answer") ' Everyone an ansewr
        End If
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns the screen to setup: the round actions are disabled and the list and start button
    ''' become usable again. RoundNames and RoundPick are left as they are.
    ''' </summary>
    Private Sub Button_ReSetTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReSetTie.Click
        Button_PickNumber.Enabled = False
        Button_ListWhoCanAnswer.Enabled = False
        Button_GetNumbers.Enabled = False
        Button_NeedsToAnswer.Enabled = False

        CheckedListBox1.Enabled = True
        Button_StartTie.Enabled = True


    End Sub

    Private Sub Button_ListWhoCanAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListWhoCanAnswer.Click
        WhoCan(0)
    End Sub

    ''' <summary>
    ''' Refreshes the round, then privately sends a reminder through DapiESP to each checked name
    ''' with no accepted pick. It shows a message box when everyone has answered or when nothing is
    ''' checked, and enables Button_PickNumber afterwards.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False ' Locks The ESPing
        Dim EspLength As Integer
        Dim Check As Integer
        If CheckedListBox1.CheckedItems.Count > 0 Then
            While EspLength < CheckedListBox1.Items.Count
                Dim tempdummy As String
                If CheckedListBox1.GetItemCheckState(EspLength) = CheckState.Checked Then
                    tempdummy = ReturnAvieName(CheckedListBox1.Items(EspLength))
                    If Array.IndexOf(RoundNames, tempdummy) = -1 Then
                        Check = 1

                        ReminderPauseStart = Now()

                        Dim diff As TimeSpan
                        Dim tempdummy2 As String
                        tempdummy = ReturnAvieName(CheckedListBox1.Items(EspLength))
                        tempdummy2 = "TieBreaker - Please ESP me a Number between 1 & 100"
                        DapiESP(tempdummy, tempdummy2, 5000)
                        ReminderPauseEnd = Now()
                        diff = ReminderPauseEnd.Subtract(ReminderPauseStart)
                        While diff.TotalMilliseconds < interval
                            ReminderPauseEnd = Now()
                            diff = ReminderPauseEnd.Subtract(ReminderPauseStart)
                        End While
                    End If
                End If
                EspLength = EspLength + 1
            End While
            If Check <> 1 Then
                MsgBox("Everyone has Answered")
            End If
        Else : MsgBox("No Selected Avatars - Everyone can answer")
        End If
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the text after the first " - ", so "Team A - Bob" gives "Bob". If there is no
    ''' separator, InStr gives 0 and the result drops only the first two characters.
    ''' </summary>
    Private Function ReturnAvieName(ByVal aviename As String)
        Dim startavie As Integer
        startavie = InStr(aviename, " - ")
        Return Mid(aviename, startavie + 3)
    End Function

    ''' <summary>
    ''' Refreshes the round, gives each checked name with no accepted pick a random unused number
    ''' through AutoGenPic and announces it. It then re-sorts and redraws RTB_TieBreaker the same
    ''' way Button_GetNumbers_Click does.
    ''' </summary>
    Private Sub MI_AutoFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AutoFill.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False ' Locks The ESPing
        Dim EspLength As Integer
        Dim Check As Integer
        Dim tempdummy As String

        If CheckedListBox1.CheckedItems.Count > 0 Then
            AutoFillPauseStart = Now()
            Dim diff As TimeSpan
            Dim TempStr As String
            TempStr = "Checking Who Hasn't Sent in a Number & AutoGenerating"
            DapiSpeak(TempStr, 5000)
            AutoFillPauseEnd = Now()
            diff = AutoFillPauseEnd.Subtract(AutoFillPauseStart)
            While diff.TotalMilliseconds < interval
                AutoFillPauseEnd = Now()
                diff = AutoFillPauseEnd.Subtract(AutoFillPauseStart)
            End While

            While EspLength < CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(EspLength) = CheckState.Checked Then
                    tempdummy = ReturnAvieName(CheckedListBox1.Items(EspLength))
                    If Array.IndexOf(RoundNames, tempdummy) = -1 Then
                        Check = 1

                        AutoFillPauseStart = Now()
                        AutoGenPic(tempdummy)

                        TempStr = tempdummy & " Has not answered and a Number has been randomly picked for them"
                        DapiSpeak(TempStr, 5000)

                        AutoFillPauseEnd = Now()
                        diff = AutoFillPauseEnd.Subtract(AutoFillPauseStart)
                        While diff.TotalMilliseconds < interval
                            AutoFillPauseEnd = Now()
                            diff = AutoFillPauseEnd.Subtract(AutoFillPauseStart)
                        End While
                    End If
                End If

                EspLength = EspLength + 1
            End While
            AutoFillPauseStart = Now()
            If Check > 0 Then
                TempStr = " ++ End Of List ++ "
                DapiSpeak(TempStr, 5000)
            Else : TempStr = "Everyone has Already Sent in a Number"
                DapiSpeak(TempStr, 5000)
            End If

            AutoFillPauseEnd = Now()
            diff = AutoFillPauseEnd.Subtract(AutoFillPauseStart)
            While diff.TotalMilliseconds < interval
                AutoFillPauseEnd = Now()
                diff = AutoFillPauseEnd.Subtract(AutoFillPauseStart)
            End While

        Else : MsgBox("No Selected Avatars - Everyone can answer")
        End If
        ' Runs even when nothing is checked, so the display always reflects RoundNames after this
        ' click.
        Array.Sort(RoundNames, RoundPick)
        RTB_TieBreaker.Clear()
        EspLength = 0
        Do While EspLength < RoundNames.Length
            If RoundNames.GetValue(EspLength) <> Nothing Then
                tempdummy = RoundNames.GetValue(EspLength)
                RTB_TieBreaker.AppendText(tempdummy & " - ")
                RTB_TieBreaker.AppendText(RoundPick.GetValue(EspLength))
                RTB_TieBreaker.AppendText(vbNewLine)
            End If
            EspLength = EspLength + 1
        Loop
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True


    End Sub
    ''' <summary>
    ''' Draws from 1 to 100 until it gets a number absent from RoundPick, which keeps picks unique.
    ''' The loop ends only when a free number is drawn, so at least one of the 100 must be unused.
    ''' The result goes into the first empty RoundNames slot.
    ''' </summary>
    Private Function AutoGenPic(ByVal Avie As String)

        Dim PickNumber As Integer
        Dim EspLength As Integer
        PickNumber = randObj.Next(1, 101)
        Do While Array.IndexOf(RoundPick, PickNumber) > -1
            PickNumber = randObj.Next(1, 101)
        Loop
        EspLength = Array.IndexOf(RoundNames, Nothing)
        RoundNames.SetValue(Avie, EspLength)
        RoundPick.SetValue(PickNumber, EspLength)

    End Function

    ''' <summary>
    ''' Rebuilds RTB_FileTemp as plain text and saves it to MixnMatchHost.hbu under recoverpath,
    ''' replacing earlier contents. Each row lists subitems 1 onward followed by the item text, so
    ''' columns Name, Score, Odds give "Score,Odds,Name". A marker line, the round number and the
    ''' NextRound button caption follow.
    ''' </summary>
    Private Function RunBackup()
        Dim RowNum As Integer
        Dim ColNum As Integer

        RTB_FileTemp.Clear()

        For RowNum = 0 To ListView1.Items.Count - 1
            For ColNum = 1 To ListView1.Columns.Count - 1
                RTB_FileTemp.AppendText(ListView1.Items.Item(RowNum).SubItems(ColNum).Text() + ",")
            Next
            RTB_FileTemp.AppendText(ListView1.Items.Item(RowNum).SubItems(0).Text() + vbLf)
        Next

        RTB_FileTemp.AppendText(" *** END OF LISTVIEW *** " + vbLf)
        RTB_FileTemp.AppendText("Round Number = " + RoundNumber.ToString + vbLf)
        RTB_FileTemp.AppendText("NextRound = " + Button_NextRound.Text + vbLf)

        RTB_FileTemp.SaveFile(recoverpath + "\MixnMatchHost.hbu", RichTextBoxStreamType.PlainText)
    End Function

    ''' <summary>
    ''' Linear search for the first ListView row whose item text equals Avie, returning its index or
    ''' -1. Setting DoThis to Count makes the For loop stop after the current step.
    ''' </summary>
    Private Function AvieIndex(ByVal Avie As String)
        Dim AvieNum As Integer = -1
        Dim DoThis As Integer
        For DoThis = 0 To ListView1.Items.Count - 1
            If ListView1.Items.Item(DoThis).Text = Avie Then
                AvieNum = DoThis
                DoThis = ListView1.Items.Count
            End If
        Next

        Return AvieNum

    End Function

    ''' <summary>
    ''' Saves settings before hiding the odds panel. It then relabels the menu item from the spinner
    ''' value, so 3 gives "List Top 3 Players" and 1 or less gives the singular text.
    ''' </summary>
    Private Sub Button_oddsExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_oddsExit.Click
        SaveSettings(recoverpath + "\MixnMatchHost.hsf")
        GB_PayOutOdds.SendToBack()
        GB_PayOutOdds.Enabled = False
        GB_PayOutOdds.Visible = False
        If MI_ViewBasic.Checked Then BasicDisplay()
        If NUD_ListTopPlayers.Value > 1 Then
            MI_ListTopPlayers.Text = "List Top " & NUD_ListTopPlayers.Value.ToString & " Players"
        Else
            MI_ListTopPlayers.Text = "List Top Player"

        End If
    End Sub

    ''' <summary>
    ''' NormalDisplay runs first so the macro panel is shown in the normal layout.
    ''' </summary>
    Private Sub MI_EditMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_EditMacros.Click
        NormalDisplay()
        GroupBox_Macro.BringToFront()
        GroupBox_Macro.Enabled = True
    End Sub

    ''' <summary>
    ''' Like the macro editor, it switches to the normal layout before showing and enabling the odds
    ''' panel.
    ''' </summary>
    Private Sub MI_Editodds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Editodds.Click
        NormalDisplay()
        GB_PayOutOdds.BringToFront()
        GB_PayOutOdds.Enabled = True
        GB_PayOutOdds.Visible = True
    End Sub


End Class
