' Loads and saves the host's settings and its round, daily and monthly points tables, using hidden
' rich text boxes as text buffers for file reading and writing. On load the form fills its control
' arrays, calls DapiStart, creates the macro file if it is missing, and restores settings from a
' key = value file in the working directory. Points live in three pairs of parallel arrays, with
' names in one array and scores in the other at the same index. Loading, manual edits and sorting
' all end in ReSort_Points, which orders each pair by score, redraws the three lists and writes
' the points file back. tb_pointsmanual serves both as the selected avatar name and as a scratch
' buffer, so the display methods leave it empty.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Event Handlers"

    ''' <summary>
    ''' Order matters here: SetControlArray fills Payouts before LoadSettings writes to it, and the
    ''' round label is built last so it shows a rounds count restored from the settings file.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        SetControlArray()
        Group_regular.BringToFront()
        Me.Text = Me.Text + " " + version_no
        DapiStart("HPokerSHost")
        ' Every host file is read and written relative to the working directory captured here, not
        ' the executable's folder.
        recoverpath = CurDir()
        ' This is the default text speed; LoadSettings overwrites it when the settings file holds
        ' a Text Speed line.
        delay_num.SelectedIndex = 3
        ' A missing macro file is first written from the current state and then read back, so
        ' first runs go through the same load path as later ones.
        If File.Exists(recoverpath + "\MixnMatchHost.file") = True Then
            LoadMacrosFromfile(recoverpath + "\MixnMatchHost.file")
        Else
            SaveMacrostofile(recoverpath + "\MixnMatchHost.file")
            LoadMacrosFromfile(recoverpath + "\MixnMatchHost.file")
        End If
        ' Without a settings file only the normal layout is applied, and every other control keeps
        ' its designer value.
        If File.Exists(recoverpath + "\MixnMatchHost.hsf") = True Then
            LoadSettings()
        Else
            NormalDisplay()
        End If
        Label_RoundNumber.Text = "Round 0 of " & NUD_NumberOfRounds.Value.ToString
    End Sub
#End Region

    Private Sub Form1_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        ' Ends what DapiStart began when the form loaded.
        DapiStop()
    End Sub

    ''' <summary>
    ''' Writes one 'key = value' line per setting through RTB_Temp to the given file, or to the
    ''' default .hsf file. The title line matters because LoadSettings searches for a line feed
    ''' before each key, so even the first key needs a line above it.
    ''' </summary>
    Private Function SaveSettings(Optional ByVal filename As String = "")
        Dim i As Integer
        If filename = "" Then filename = recoverpath + "\MixnMatchHost.hsf"
        RTB_Temp.Text = "Mix'n'Match Hoster Settings File" + vbLf
        ' Payouts is filled from index 1 by SetControlArray, so slots 1 to 10 map to NUD_Payout1
        ' through NUD_Payout10.
        For i = 1 To 10
            RTB_Temp.AppendText("PayOuts" + i.ToString + " = " + Payouts(i).Value.ToString + vbLf)
        Next
        RTB_Temp.AppendText("Text Speed = " + delay_num.SelectedIndex.ToString + vbLf)
        RTB_Temp.AppendText("No Of Rounds = " + NUD_NumberOfRounds.Value.ToString + vbLf)
        RTB_Temp.AppendText("Close at Round = " + NUD_CloseAtRound.Value.ToString + vbLf)
        RTB_Temp.AppendText("List Top # = " + NUD_ListTopPlayers.Value.ToString + vbLf)
        RTB_Temp.AppendText("CountDown = " + NUD_Countdown.Value.ToString + vbLf)
        RTB_Temp.AppendText("Length of String = " + NUD_LengthofString.Value.ToString + vbLf)
        ' CheckState.ToString writes 'Checked', 'Unchecked' or 'Indeterminate', and LoadSettings
        ' turns on top-most only for the exact text 'Checked'.
        RTB_Temp.AppendText("Always On Top = " + CB_AlwaysOnTop.CheckState.ToString + vbLf)
        ' Boolean.ToString yields 'True' or 'False', which LoadSettings matches literally.
        RTB_Temp.AppendText("Basic View = " + MI_ViewBasic.Checked.ToString + vbLf)
        RTB_Temp.AppendText("Pay All ? = " + RB_AllScore.Checked.ToString + vbLf)
        RTB_Temp.SaveFile(filename, RichTextBoxStreamType.PlainText)
    End Function

    ''' <summary>
    ''' Reads the file into RTB_Temp and looks up each key on its own, so the order of lines does
    ''' not matter and a missing key leaves its control unchanged. Each lookup includes the
    ''' preceding line feed so that it matches only at the start of a line.
    ''' </summary>
    Private Function LoadSettings(Optional ByVal filename As String = "")
        Dim ASearchPosition As Integer
        Dim Aendpos As Integer
        Dim i As Integer
        If filename = "" Then filename = recoverpath + "\MixnMatchHost.hsf"
        RTB_Temp.Text = File.ReadAllText(filename)
        For i = 1 To 10
            ' The trailing ' = ' in the search keeps 'PayOuts1' from matching the PayOuts10 line.
            ASearchPosition = InStr(RTB_Temp.Text, vbLf + "PayOuts" + i.ToString + " = ")
            If ASearchPosition > 0 Then
                ' The slice starts at ' = ' rather than at the key, so the key's own digits, such
                ' as the 10 in PayOuts10, stay out of the text given to MakeNumber. For 'PayOuts3
                ' = 25' the slice is ' = 25'.
                ASearchPosition = InStr(ASearchPosition, RTB_Temp.Text, " = ")
                Aendpos = InStr(ASearchPosition, RTB_Temp.Text, vbLf)
                Aendpos = MakeNumber(Mid(RTB_Temp.Text, ASearchPosition, Aendpos - ASearchPosition))
                ' Aendpos is reused here to hold the parsed number. Values above the spinner's
                ' Maximum are clamped, because a NumericUpDown throws when its Value is set out of
                ' range.
                If Aendpos > Payouts(i).Maximum Then
                    Payouts(i).Value = Payouts(i).Maximum
                Else
                    Payouts(i).Value = Aendpos
                End If
            End If
        Next i
        ASearchPosition = InStr(RTB_Temp.Text, vbLf + "Text Speed = ")
        If ASearchPosition > 0 Then
            ' Stepping past the line feed makes the slice the whole line, key included, up to the
            ' next line feed, so MakeNumber receives text such as 'Text Speed = 3'.
            ASearchPosition = ASearchPosition + 1
            Aendpos = InStr(ASearchPosition, RTB_Temp.Text, vbLf)
            delay_num.SelectedIndex = MakeNumber(Mid(RTB_Temp.Text, ASearchPosition, Aendpos - ASearchPosition))
        End If
        ASearchPosition = InStr(RTB_Temp.Text, vbLf + "No Of Rounds = ")
        If ASearchPosition > 0 Then
            ASearchPosition = ASearchPosition + 1
            Aendpos = InStr(ASearchPosition, RTB_Temp.Text, vbLf)
            NUD_NumberOfRounds.Value = MakeNumber(Mid(RTB_Temp.Text, ASearchPosition, Aendpos - ASearchPosition))
        End If
        ASearchPosition = InStr(RTB_Temp.Text, vbLf + "Close at Round = ")
        If ASearchPosition > 0 Then
            ASearchPosition = ASearchPosition + 1
            Aendpos = InStr(ASearchPosition, RTB_Temp.Text, vbLf)
            NUD_CloseAtRound.Value = MakeNumber(Mid(RTB_Temp.Text, ASearchPosition, Aendpos - ASearchPosition))
        End If
        ASearchPosition = InStr(RTB_Temp.Text, vbLf + "List Top # = ")
        If ASearchPosition > 0 Then
            ASearchPosition = ASearchPosition + 1
            Aendpos = InStr(ASearchPosition, RTB_Temp.Text, vbLf)
            NUD_ListTopPlayers.Value = MakeNumber(Mid(RTB_Temp.Text, ASearchPosition, Aendpos - ASearchPosition))
        End If
        ASearchPosition = InStr(RTB_Temp.Text, vbLf + "CountDown = ")
        If ASearchPosition > 0 Then
            ASearchPosition = ASearchPosition + 1
            Aendpos = InStr(ASearchPosition, RTB_Temp.Text, vbLf)
            NUD_Countdown.Value = MakeNumber(Mid(RTB_Temp.Text, ASearchPosition, Aendpos - ASearchPosition))
        End If
        ASearchPosition = InStr(RTB_Temp.Text, vbLf + "Length of String = ")
        If ASearchPosition > 0 Then
            ASearchPosition = ASearchPosition + 1
            Aendpos = InStr(ASearchPosition, RTB_Temp.Text, vbLf)
            NUD_LengthofString.Value = MakeNumber(Mid(RTB_Temp.Text, ASearchPosition, Aendpos - ASearchPosition))
        End If

        ' The trailing line feed makes this an exact match, so only 'Checked' enables top-most.
        If InStr(RTB_Temp.Text, vbLf + "Always On Top = Checked" + vbLf) > 0 Then
            CB_AlwaysOnTop.Checked = True
            Me.TopMost = True
        Else
            CB_AlwaysOnTop.Checked = False
            Me.TopMost = False
        End If

        ' The menu text is singular for a count of 1 or less and plural above that.
        If NUD_ListTopPlayers.Value > 1 Then
            MI_ListTopPlayers.Text = "List Top " + NUD_ListTopPlayers.Value.ToString + " Players"
        Else
            MI_ListTopPlayers.Text = "List Top Player"
        End If

        ' Any value other than exactly 'True', or a missing key, falls back to the normal layout.
        If InStr(RTB_Temp.Text, vbLf + "Basic View = True" + vbLf) > 0 Then
            BasicDisplay()
            MI_ViewBasic.Checked = True
            MI_ViewNormal.Checked = False

        Else
            NormalDisplay()
            MI_ViewBasic.Checked = False
            MI_ViewNormal.Checked = True

        End If


        ' The two radio buttons are alternatives, so a missing or False key selects
        ' RB_BestMatchScores.
        If InStr(RTB_Temp.Text, vbLf + "Pay All ? = True" + vbLf) > 0 Then
            RB_AllScore.Checked = True
        Else
            RB_BestMatchScores.Checked = True
        End If

    End Function

#Region "Set up Control Arrays"
    ''' <summary>
    ''' Gathers controls and arrays into indexed arrays. TBArray holds the round, day and month name
    ''' arrays at 0, 1 and 2, TBArray2 holds the matching point arrays, and Payouts holds the ten
    ''' payout spinners at 1 to 10, leaving index 0 unset.
    ''' </summary>
    Public Sub SetControlArray()

        TBArray(0) = myarround
        TBArray(1) = myarrday
        TBArray(2) = myarrmonth

        TBArray2(0) = myarround2
        TBArray2(1) = myarrday2
        TBArray2(2) = myarrmonth2

        Payouts(1) = NUD_Payout1
        Payouts(2) = NUD_Payout2
        Payouts(3) = NUD_Payout3
        Payouts(4) = NUD_Payout4
        Payouts(5) = NUD_Payout5
        Payouts(6) = NUD_Payout6
        Payouts(7) = NUD_Payout7
        Payouts(8) = NUD_Payout8
        Payouts(9) = NUD_Payout9
        Payouts(10) = NUD_Payout10

    End Sub
#End Region

#Region "Save and Load Points File"

    ''' <summary>
    ''' Builds the points file from the three display boxes, each under a fixed header line, and
    ''' then appends the week-by-week text as it stands. loadpointsfile finds the sections by these
    ''' exact headers. An empty filename writes nothing.
    ''' </summary>
    Private Function savePointsfile(ByVal filename As String)
        RTB_Points.Clear()

        If filename <> "" Then
            RTB_Points.Text = "============Round Points==============="
            RTB_Points.AppendText(vbCrLf)
            RTB_Points.AppendText(rtb_pointsround.Text)
            ' No line break comes before the next header because each display line already ends in
            ' one.
            RTB_Points.AppendText("============Daily Points===============")
            RTB_Points.AppendText(vbCrLf)
            RTB_Points.AppendText(rtb_pointsday.Text)
            RTB_Points.AppendText("===========Monthly Points==============")
            RTB_Points.AppendText(vbCrLf)
            RTB_Points.AppendText(rtb_pointsmonth.Text)
            ' The week-by-week block gets no header here. loadpointsfile finds it only if this
            ' text begins with its own header line, and otherwise reads the rest of the file as
            ' monthly points.
            RTB_Points.AppendText(RTB_weekbyweek.Text)
            RTB_Points.SaveFile(filename, RichTextBoxStreamType.PlainText)
        End If


    End Function

    ''' <summary>
    ''' Parses a file written by savePointsfile back into the three name/score array pairs, then
    ''' re-sorts, redraws and saves through ReSort_Points. Each entry line has the form 'name =
    ''' points'.
    ''' </summary>
    Private Function loadpointsfile(ByVal filename As String)
        Dim ASearchPosition As Integer
        Dim Aendpos As Integer
        Dim ANumber As Integer
        Dim i As Integer
        Dim Findstring As Integer
        Dim FindstringDay As Integer
        Dim FindstringMonth As Integer
        Dim FindstringWeek As Integer
        RTB_Points.Clear()
        If filename <> "" Then
            RTB_Points.Text = File.ReadAllText(filename)

            Findstring = InStr(1, RTB_Points.Text, "============Round Points===============")
            FindstringDay = InStr(1, RTB_Points.Text, "============Daily Points===============")
            FindstringMonth = InStr(1, RTB_Points.Text, "===========Monthly Points==============")
            FindstringWeek = InStr(1, RTB_Points.Text, "=========Week by Week Points============")
            ' With no week header, the monthly section runs to the end of the text.
            If FindstringWeek < 1 Then FindstringWeek = RTB_Points.TextLength

            ' The round, daily and monthly headers must all be present. Otherwise nothing is
            ' cleared and the current points stay, though ReSort_Points still runs.
            If Findstring < 1 Or FindstringDay < 1 Or FindstringMonth < 1 Then
                MsgBox("Error Unable to Load, Unsupported File")
            Else
                ' The arrays are emptied before filling so that entries not in the file do not
                ' survive from the previous state.
                Array.Clear(myarround, 0, myarround.Length)
                Array.Clear(myarround2, 0, myarround.Length)
                Array.Clear(myarrday, 0, myarrday.Length)
                Array.Clear(myarrday2, 0, myarrday2.Length)
                Array.Clear(myarrmonth, 0, myarrmonth.Length)
                Array.Clear(myarrmonth2, 0, myarrmonth2.Length)
                ' Position 41 is the first character after the 39-character round header and its
                ' line break, so the round header must open the file.
                ASearchPosition = 41
                ' A gap of 40 characters or less between two headers means the section has no
                ' entries.
                If FindstringDay - Findstring > 40 Then
                    i = 0
                    ' Each pass takes the name up to ' = ', skips the three characters of ' = ',
                    ' and reads the points up to the line feed. For 'Ann = 12' the name is 'Ann'
                    ' and the points are 12. A points value that is not a whole number makes CType
                    ' throw.
                    Aendpos = InStr(ASearchPosition, RTB_Points.Text, " = ")
                    While ASearchPosition < FindstringDay

                        tb_pointsmanual.Text = Mid(RTB_Points.Text, ASearchPosition, Aendpos - ASearchPosition)
                        myarround.SetValue(tb_pointsmanual.Text, i)

                        ASearchPosition = Aendpos + 3
                        Aendpos = InStr(ASearchPosition, RTB_Points.Text, vbLf)

                        tb_pointsmanual.Text = Mid(RTB_Points.Text, ASearchPosition, Aendpos - ASearchPosition)
                        ANumber = CType(tb_pointsmanual.Text, Integer)
                        myarround2.SetValue(ANumber, i)

                        ' Moving one past the line feed puts ASearchPosition on the next line.
                        ' Once the entries run out, that line is the next section's header, which
                        ' ends the loop.
                        ASearchPosition = Aendpos + 1
                        Aendpos = InStr(ASearchPosition, RTB_Points.Text, " = ")
                        i = i + 1
                    End While
                End If
                i = 0
                ' From where the round loop stopped, this skips the 39-character daily header and
                ' its line break.
                ASearchPosition = ASearchPosition + 40
                If FindstringMonth - FindstringDay > 40 Then
                    Aendpos = InStr(ASearchPosition, RTB_Points.Text, " = ")
                    While ASearchPosition < FindstringMonth

                        tb_pointsmanual.Text = Mid(RTB_Points.Text, ASearchPosition, Aendpos - ASearchPosition)
                        myarrday.SetValue(tb_pointsmanual.Text, i)

                        ASearchPosition = Aendpos + 3
                        Aendpos = InStr(ASearchPosition, RTB_Points.Text, vbLf)

                        tb_pointsmanual.Text = Mid(RTB_Points.Text, ASearchPosition, Aendpos - ASearchPosition)
                        ANumber = CType(tb_pointsmanual.Text, Integer)
                        myarrday2.SetValue(ANumber, i)

                        ASearchPosition = Aendpos + 1
                        Aendpos = InStr(ASearchPosition, RTB_Points.Text, " = ")
                        i = i + 1
                    End While
                End If

                i = 0
                ' Likewise, this skips the monthly header from where the daily loop stopped.
                ASearchPosition = ASearchPosition + 40
                If (FindstringWeek - FindstringMonth) > 40 Then
                    Aendpos = InStr(ASearchPosition, RTB_Points.Text, " = ")
                    While ASearchPosition < FindstringWeek

                        tb_pointsmanual.Text = Mid(RTB_Points.Text, ASearchPosition, Aendpos - ASearchPosition)
                        myarrmonth.SetValue(tb_pointsmanual.Text, i)

                        ASearchPosition = Aendpos + 3
                        Aendpos = InStr(ASearchPosition, RTB_Points.Text, vbLf)

                        tb_pointsmanual.Text = Mid(RTB_Points.Text, ASearchPosition, Aendpos - ASearchPosition)
                        ANumber = CType(tb_pointsmanual.Text, Integer)
                        myarrmonth2.SetValue(ANumber, i)

                        ASearchPosition = Aendpos + 1
                        Aendpos = InStr(ASearchPosition, RTB_Points.Text, " = ")
                        i = i + 1
                    End While
                End If

                RTB_weekbyweek.Clear()
                ' Everything from the week header onward is kept as raw text. With no header,
                ' FindstringWeek is the text length, so Mid returns only the last character, and
                ' the length check below clears it.
                RTB_weekbyweek.Text = Mid(RTB_Points.Text, FindstringWeek)
                If RTB_weekbyweek.TextLength < 10 Then RTB_weekbyweek.Clear()

            End If
        End If
        ' This runs even when the filename was empty or the header check failed, so the current
        ' arrays are still sorted and saved.
        ReSort_Points()

    End Function


    ''' <summary>
    ''' Sorts each name/score pair by score, highest first, then redraws all three lists and writes
    ''' them to the default .hps file, so every load and manual change is saved straight away.
    ''' </summary>
    Private Function ReSort_Points()
        ' TBArray and TBArray2 are pointed again at the current arrays so they stay in step with
        ' the data being sorted.
        TBArray(0) = myarround
        TBArray(1) = myarrday
        TBArray(2) = myarrmonth

        TBArray2(0) = myarround2
        TBArray2(1) = myarrday2
        TBArray2(2) = myarrmonth2
        ' Array.Sort with two arrays sorts the scores in ascending order and moves each name along
        ' with its score. Reversing both arrays keeps the pairs aligned and gives descending
        ' order, so scores 30, 50, 10 become 50, 30, 10.
        Array.Sort(myarround2, myarround)
        Array.Reverse(myarround)
        Array.Reverse(myarround2)
        Array.Sort(myarrday2, myarrday)
        Array.Reverse(myarrday)
        Array.Reverse(myarrday2)
        Array.Sort(myarrmonth2, myarrmonth)
        Array.Reverse(myarrmonth)
        Array.Reverse(myarrmonth2)

        ShowPointsround()
        ShowPointsDay()
        ShowPointsMonth()
        savePointsfile(recoverpath + "\MixnMatchHost.hps")

    End Function

    ''' <summary>
    ''' Lists every named round entry as 'name = points', fills the avatar picker with the names,
    ''' and sums their points into Total_Round. tb_pointsmanual is borrowed as a conversion buffer
    ''' and ends empty, which clears any avatar picked for a manual change.
    ''' </summary>
    Private Function ShowPointsround()
        Dim i As Integer
        rtb_pointsround.Clear()
        rtb_pointsround.SelectionAlignment = HorizontalAlignment.Right
        Total_Round = 0
        CB_Pointsround.Items.Clear()

        For i = 0 To myarround.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarround.GetValue(i)
            ' Slots with no name are skipped, so they add nothing to the list, the picker or the
            ' total.
            If tb_pointsmanual.Text <> "" Then
                CB_Pointsround.Items.Add(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(" = ")
                tb_pointsmanual.Clear()
                Total_Round = Total_Round + myarround2.GetValue(i)
                tb_pointsmanual.Text = myarround2.GetValue(i)
                rtb_pointsround.AppendText(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(vbCrLf)
            End If
        Next
        tb_pointsmanual.Clear()
        CB_Pointsround.Text = "Pick Avatar"
    End Function

    ''' <summary>
    ''' Follows the same steps as ShowPointsround for the daily arrays, totalling into Total_Day.
    ''' </summary>
    Private Function ShowPointsDay()
        Dim i As Integer
        rtb_pointsday.Clear()
        rtb_pointsday.SelectionAlignment = HorizontalAlignment.Right
        Total_Day = 0
        CB_Pointsday.Items.Clear()

        For i = 0 To myarrday.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrday.GetValue(i)
            If tb_pointsmanual.Text <> "" Then
                CB_Pointsday.Items.Add(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(" = ")
                tb_pointsmanual.Clear()
                Total_Day = Total_Day + myarrday2.GetValue(i)
                tb_pointsmanual.Text = myarrday2.GetValue(i)
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(vbCrLf)
            End If
        Next
        tb_pointsmanual.Clear()
        CB_Pointsday.Text = "Pick Avatar"
    End Function

    ''' <summary>
    ''' Follows the same steps for the monthly arrays, totalling into Total_Month.
    ''' </summary>
    Private Function ShowPointsMonth()
        Dim i As Integer
        rtb_pointsmonth.Clear()
        rtb_pointsmonth.SelectionAlignment = HorizontalAlignment.Right
        Total_Month = 0
        CB_Pointsmonth.Items.Clear()

        For i = 0 To myarrmonth.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrmonth.GetValue(i)
            If tb_pointsmanual.Text <> "" Then
                CB_Pointsmonth.Items.Add(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(" = ")
                tb_pointsmanual.Clear()
                Total_Month = Total_Month + myarrmonth2.GetValue(i)
                tb_pointsmanual.Text = myarrmonth2.GetValue(i)
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(vbCrLf)
            End If
        Next
        tb_pointsmanual.Clear()
        CB_Pointsmonth.Text = "Pick Avatar"
    End Function

    ''' <summary>
    ''' Applies NUD_manualadd to the avatar named in tb_pointsmanual for this round. An existing
    ''' name has the amount added to its score, while a new name takes the first empty slot with the
    ''' amount as its score. Either way the change is announced through DapiSpeak, and ReSort_Points
    ''' reorders, redraws and saves.
    ''' </summary>
    Private Function Manual_add_round()
        If tb_pointsmanual.Text <> "" Then
            Dim i As Integer
            Dim n As Integer
            Dim ASpeech As String
            Dim mystring As String
            Dim oldstring As String
            Dim myinteger As Integer
            ' Array.IndexOf uses string equality here, so the name must match exactly, including
            ' case.
            i = Array.IndexOf(myarround, tb_pointsmanual.Text)
            If i > -1 Then ' Array contains the string
                n = System.Convert.ToInt32(NUD_manualadd.Value)
                myinteger = myarround2.GetValue(i)

                ' For an existing score of 12 and an entry of 5, the new score is 17, announced as
                ' changed from 12 to 17.
                n = n + myinteger
                mystring = CStr(n)
                oldstring = CStr(myinteger)

                ASpeech = "This Rounds Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & oldstring & " to " & mystring
                DapiSpeak((ASpeech), 5000)

                myarround2.SetValue(n, i)

            Else
                ' A new name fills the first Nothing slot. If every slot is taken, IndexOf gives
                ' -1 and SetValue throws.
                i = Array.IndexOf(myarround, Nothing)
                myarround.SetValue(tb_pointsmanual.Text, i)
                n = System.Convert.ToInt32(NUD_manualadd.Value)
                myarround2.SetValue(n, i)
                mystring = CStr(n)

                ASpeech = tb_pointsmanual.Text + " Has been Manually added to this round with " & mystring & " Points"
                DapiSpeak((ASpeech), 5000)

            End If

            ' ReSort_Points clears tb_pointsmanual through the display methods, so a name must be
            ' picked again for the next change.
            ReSort_Points()


        Else
            MsgBox("No Avatar Selected")
        End If
    End Function

    ''' <summary>
    ''' Works like Manual_add_round but on the daily arrays, with the announcement referring to
    ''' today.
    ''' </summary>
    Private Function Manual_add_score_day()
        If tb_pointsmanual.Text <> "" Then
            Dim i As Integer
            Dim n As Integer
            Dim ASpeech As String
            Dim mystring As String
            Dim oldstring As String
            Dim myinteger As Integer
            i = Array.IndexOf(myarrday, tb_pointsmanual.Text)
            If i > -1 Then ' Array contains the string
                n = System.Convert.ToInt32(NUD_manualadd.Value)
                myinteger = myarrday2.GetValue(i)

                n = n + myinteger
                mystring = CStr(n)
                oldstring = CStr(myinteger)

                ASpeech = "Todays Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & oldstring & " to " & mystring
                DapiSpeak((ASpeech), 5000)

                myarrday2.SetValue(n, i)

            Else
                i = Array.IndexOf(myarrday, Nothing)
                myarrday.SetValue(tb_pointsmanual.Text, i)
                n = System.Convert.ToInt32(NUD_manualadd.Value)
                myarrday2.SetValue(n, i)
                mystring = CStr(n)

                ASpeech = tb_pointsmanual.Text + " Has been Manually added to Today with " & mystring & " Points"
                DapiSpeak((ASpeech), 5000)

            End If

            ReSort_Points()


        Else
            MsgBox("No Avatar Selected")
        End If
    End Function

    ''' <summary>
    ''' Works like Manual_add_round but on the monthly arrays, with the announcement referring to
    ''' the monthly score.
    ''' </summary>
    Private Function Manual_add_month()
        If tb_pointsmanual.Text <> "" Then
            Dim i As Integer
            Dim n As Integer
            Dim ASpeech As String
            Dim mystring As String
            Dim oldstring As String
            Dim myinteger As Integer
            i = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)
            If i > -1 Then ' Array contains the string
                n = System.Convert.ToInt32(NUD_manualadd.Value)
                myinteger = myarrmonth2.GetValue(i)

                n = n + myinteger
                mystring = CStr(n)
                oldstring = CStr(myinteger)

                ASpeech = "The Monthly Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & oldstring & " to " & mystring
                DapiSpeak((ASpeech), 5000)

                myarrmonth2.SetValue(n, i)

            Else
                i = Array.IndexOf(myarrmonth, Nothing)
                myarrmonth.SetValue(tb_pointsmanual.Text, i)
                n = System.Convert.ToInt32(NUD_manualadd.Value)
                myarrmonth2.SetValue(n, i)
                mystring = CStr(n)

                ASpeech = tb_pointsmanual.Text + " Has been Manually added to The Monthly Score with " & mystring & " Points"
                DapiSpeak((ASpeech), 5000)

            End If

            ReSort_Points()


        Else
            MsgBox("No Avatar Selected")
        End If
    End Function


#End Region
End Class
