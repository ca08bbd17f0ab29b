' Collects players' numbers sent by private message from the VZones text log, keeps them in
' ListView1 and replies to each sender, then lets the host check that every listed player has
' answered. GetRegs rereads the whole log on every call and starts after the host's latest
' round-start or recover line. It decides whether a message is new by searching the rest of the
' log for the reply that message would have triggered, so repeated calls do not resend replies.
' Button_Check_Click runs GetRegs first and then speaks reminders, enabling Button_NextRound only
' when every row holds an answer of the required length. Each outgoing message is followed by a
' busy wait so messages are spaced at least interval milliseconds apart.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private ReminderPauseStart As DateTime
    ''' <summary>
    ''' Stamps for the busy waits after each reply in GetRegs: the end stamp is re-read until
    ''' interval milliseconds have passed since the start, so the time spent inside the send call
    ''' counts toward the gap.
    ''' </summary>
    Private RegsPauseStart As DateTime
    ''' <summary>
    ''' The same pacing stamps, used by Button_Check_Click for its spoken lines.
    ''' </summary>
    Private CheckPauseStart As DateTime
    Private RegsPauseEnd As DateTime
    Private CheckPauseEnd As DateTime

    ''' <summary>
    ''' The sort, backup and answered count at the end run even when VZones is not running or no
    ''' text was grabbed.
    ''' </summary>
    Private Function GetRegs()
        Dim Answer As String
        Dim I As Integer
        Dim J As Integer
        Dim K As TimeSpan
        Dim Temp As Integer
        Dim m As Integer
        Dim n1 As Integer
        Dim TheOne As String
        Dim SendAnswer As String
        ' True once the current round is past NUD_CloseAtRound, with 0 meaning never close;
        ' players not yet listed are then refused. Example: close at 3 and round 4 gives True,
        ' close at 0 always gives False.
        Dim WarnOnce As Boolean = RoundNumber > NUD_CloseAtRound.Value And NUD_CloseAtRound.Value > 0

        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
        Else
            RTB_Temp.Clear()

            Dim TextBuffer = New String(vbNullChar, 32678)
            ' The buffer is 32678 null characters; its length is passed with it, along with a 5000
            ' ms timeout.
            RTB_Temp.Text = DapiGetText(TextBuffer, Len(TextBuffer), 5000)

            ' Fewer than five characters is treated as a timeout.
            If RTB_Temp.TextLength < 5 Then
                MsgBox("DapiTimeOut - No Text Grabbed")
            Else

                ' m ends one past the latest start line for the current round, so only this
                ' round's messages are read; searching again from Temp + 1 stops the same match
                ' from being found twice.
                m = 1
                Temp = 1
                Do While Temp > 0
                    Temp = InStr(m, RTB_Temp.Text, vbLf + hostname + ": " + "Starting round " + RoundNumber.ToString + " of ")
                    If Temp > 0 Then m = Temp + 1
                Loop

                ' A later recover line moves the start past it in the same way.
                Temp = 1
                Do While Temp > 0
                    Temp = InStr(m, RTB_Temp.Text, vbLf + hostname + ": " + "Attempting to Recover" + vbLf)
                    If Temp > 0 Then m = Temp + 1
                Loop

                ' The loop ends when no further private message is found (m becomes 0) or when
                ' the last one runs to the end of the log.
                Do While ((m < RTB_Temp.TextLength) And (m > 0))
                    Temp = InStr(m, RTB_Temp.Text, vbLf + "ESP from ")

                    If Temp > 0 Then
                        Temp = Temp + 1

                        ' If the line has no ": ", the rest of the log is taken as the sender
                        ' name.
                        n1 = InStr(Temp, RTB_Temp.Text, ": ")

                        If n1 < 1 Then
                            n1 = RTB_Temp.TextLength
                        End If
                        ' Example: with the line feed at 100, Temp is 101 (the E), the name starts
                        ' at 110, and ": " at 113 gives length 113 - 101 - 9 = 3.
                        TheOne = Mid(RTB_Temp.Text, Temp + 9, n1 - Temp - 9)
                        ' On the last line there is no line feed, so length plus one keeps the
                        ' body extraction right and also ends the outer loop.
                        m = InStr(n1, RTB_Temp.Text, vbLf)
                        If m < 1 Then m = RTB_Temp.TextLength + 1
                        ' Continuing the example, a line feed at 119 gives a body from 115 of
                        ' length 4. Math.Max turns a negative length, as when n1 is the log
                        ' length, into an empty body.
                        Answer = MakeNumber(Mid(RTB_Temp.Text, n1 + 2, Math.Max(m - n1 - 2, 0)))

                        If ValidNumbers(Answer) Then
                            ' Accepts when the sender is listed or registrations are open, but
                            ' only if no later acceptance of this same answer and no later removal
                            ' notice follow this message; such a later line means an earlier call
                            ' already handled it.
                            If ((AvieIndex(TheOne) > -1) Or (WarnOnce = False)) AndAlso (InStr(n1, RTB_Temp.Text, vbLf + "ESP to " + TheOne + ": Numbers Accepted - " + Answer.ToString) = 0) AndAlso (InStr(n1, RTB_Temp.Text, vbLf + hostname + ": " + TheOne + " has been removed from the list") = 0) Then
                                If AvieIndex(TheOne) = -1 Then
                                    ' A new row is padded with one empty subitem per remaining
                                    ' column so SubItems(1) exists; with three columns, two are
                                    ' added.
                                    ListView1.Items.Add(TheOne)
                                    I = AvieIndex(TheOne)
                                    For J = 0 To ListView1.Columns.Count - 2
                                        ListView1.Items(I).SubItems.Add("")
                                    Next
                                Else
                                    I = AvieIndex(TheOne)
                                End If
                                ListView1.Items(I).SubItems(1).Text = Answer.ToString
                                RegsPauseStart = Now
                                DapiESP(TheOne, "Numbers Accepted - " + Answer.ToString, 5000)
                                RegsPauseEnd = Now
                                K = RegsPauseEnd.Subtract(RegsPauseStart)
                                Do While K.TotalMilliseconds < interval
                                    RegsPauseEnd = Now
                                    K = RegsPauseEnd.Subtract(RegsPauseStart)
                                Loop
                            Else
                                ' Reached for a new player while closed, or for a message already
                                ' accepted or removed later; all three searches must fail before a
                                ' refusal is sent, so handled messages send nothing.
                                If InStr(n1, RTB_Temp.Text, vbLf + "ESP to " + TheOne + ": Im sorry, Regs are closed to new players") = 0 Then
                                    If InStr(n1, RTB_Temp.Text, vbLf + "ESP to " + TheOne + ": Numbers Accepted - " + Answer.ToString) = 0 Then
                                        If InStr(n1, RTB_Temp.Text, vbLf + hostname + ": " + TheOne + " has been removed from the list") = 0 Then
                                            RegsPauseStart = Now
                                            DapiESP(TheOne, "Im sorry, Regs are closed to new players", 5000)
                                            RegsPauseEnd = Now
                                            K = RegsPauseEnd.Subtract(RegsPauseStart)
                                            Do While K.TotalMilliseconds < interval
                                                RegsPauseEnd = Now
                                                K = RegsPauseEnd.Subtract(RegsPauseStart)
                                            Loop
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' An invalid message from a new player while registrations are closed
                            ' gets the refusal, not the invalid-answer reply.
                            If (AvieIndex(TheOne) = -1) And WarnOnce Then
                                If InStr(n1, RTB_Temp.Text, vbLf + "ESP to " + TheOne + ": Im sorry, Regs are closed to new players") = 0 Then
                                    If InStr(n1, RTB_Temp.Text, vbLf + "ESP to " + TheOne + ": Numbers Accepted - " + Answer.ToString) = 0 Then
                                        If InStr(n1, RTB_Temp.Text, vbLf + hostname + ": " + TheOne + " has been removed from the list") = 0 Then
                                            RegsPauseStart = Now
                                            DapiESP(TheOne, "Im sorry, Regs are closed to new players", 5000)
                                            RegsPauseEnd = Now
                                            K = RegsPauseEnd.Subtract(RegsPauseStart)
                                            Do While K.TotalMilliseconds < interval
                                                RegsPauseEnd = Now
                                                K = RegsPauseEnd.Subtract(RegsPauseStart)
                                            Loop
                                        End If
                                    End If
                                End If
                            Else
                                ' An answer of "0" gets no reply; other invalid answers get one
                                ' reply unless that reply or an acceptance of the same answer
                                ' appears later.
                                If Answer <> "0" Then
                                    If InStr(n1, RTB_Temp.Text, vbLf + "ESP to " + TheOne + ": Im sorry " + Answer.ToString + " was not a valid answer") = 0 Then
                                        If InStr(n1, RTB_Temp.Text, vbLf + "ESP to " + TheOne + ": Numbers Accepted - " + Answer.ToString) = 0 Then
                                            RegsPauseStart = Now
                                            DapiESP(TheOne, "Im sorry " + Answer.ToString + " was not a valid answer", 5000)
                                            RegsPauseEnd = Now
                                            K = RegsPauseEnd.Subtract(RegsPauseStart)
                                            Do While K.TotalMilliseconds < interval
                                                RegsPauseEnd = Now
                                                K = RegsPauseEnd.Subtract(RegsPauseStart)
                                            Loop
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    Else

                        ' No further private message, so m = 0 ends the loop.
                        m = 0

                    End If
                Loop

            End If

        End If

        ListView1.Sort()
        RunBackup()

        Dim ListAnswered As Integer = 0
        For I = 0 To ListView1.Items.Count - 1
            ' A row counts as answered when its second column is not empty.
            If ListView1.Items(I).SubItems(1).Text <> "" Then
                ListAnswered += 1
            End If
        Next
        Label_PlayersAnswered.Text = ListAnswered.ToString + " of " + ListView1.Items.Count.ToString + " Answered"
    End Function

    Private Sub Button_Check_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Check.Click
        ' Disabled while the check runs, since GetRegs and the busy waits keep this handler on the
        ' UI thread for several interval periods.
        Button_Check.Enabled = False
        Dim Temp As New System.TimeSpan
        Dim Ok As Boolean = True
        Dim I As Integer
        GetRegs()

        CheckPauseStart = Now
        DapiSpeak("Checking everyone already playing has sent in....", 5000)
        CheckPauseEnd = Now
        Temp = CheckPauseEnd.Subtract(CheckPauseStart)
        Do While Temp.TotalMilliseconds < interval
            CheckPauseEnd = Now
            Temp = CheckPauseEnd.Subtract(CheckPauseStart)
        Loop

        ' Any blank or wrong-length answer clears Ok; an empty list leaves Ok True and gives "All
        ' Ok".
        For I = 0 To ListView1.Items.Count - 1
            If ListView1.Items(I).SubItems(1).Text = "" Then
                Ok = False
                CheckPauseStart = Now
                DapiSpeak(ListView1.Items(I).SubItems(0).Text, 5000)
                CheckPauseEnd = Now
                Temp = CheckPauseEnd.Subtract(CheckPauseStart)
                Do While Temp.TotalMilliseconds < interval
                    CheckPauseEnd = Now
                    Temp = CheckPauseEnd.Subtract(CheckPauseStart)
                Loop
            Else
                ' Example: with the required length at 6, an answer "1234" has length 4 and the
                ' player is asked to resend.
                If ListView1.Items(I).SubItems(1).Text.Length <> NUD_LengthofString.Value Then
                    Ok = False
                    CheckPauseStart = Now
                    DapiSpeak(ListView1.Items(I).SubItems(0).Text + " Incorrect length, please resend", 5000)
                    CheckPauseEnd = Now
                    Temp = CheckPauseEnd.Subtract(CheckPauseStart)
                    Do While Temp.TotalMilliseconds < interval
                        CheckPauseEnd = Now
                        Temp = CheckPauseEnd.Subtract(CheckPauseStart)
                    Loop
                End If
            End If

        Next
        If Ok = True Then
            DapiSpeak("All Ok", 5000)
            ' Only the all-correct case enables the next round; a failed check leaves the button
            ' as it was.
            Button_NextRound.Enabled = True
        Else
            DapiSpeak("Please Send in your numbers now", 5000)
        End If
        Button_Check.Enabled = True

    End Sub

    Private Sub NUD_LengthofString_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_LengthofString.ValueChanged
        ' While the next-round button reads "Pick Numbers", changing the required length disables
        ' it, so a new check must pass against the new length first.
        If Button_NextRound.Text = "Pick Numbers" Then
            Button_NextRound.Enabled = False
        End If
    End Sub


End Class
