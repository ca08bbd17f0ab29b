' Runs the points panel and the spoken macros of the form. Scores live in parallel arrays for each
' period (round, day, month): one array holds names and the other holds values, matched by index.
' The panel buttons mark the active period by being disabled, and the add, change, say and move
' handlers dispatch on that state. Changing or moving points edits the arrays and then calls
' ReSort_Points. The say routines read the period's rich text box line by line and speak each line
' through DapiSpeak, waiting interval milliseconds between lines. Macros in MacroArray are spoken
' the same way and are saved to or loaded from one text file in which each entry is preceded by a
' marker of the form @~@n@~@.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Manualy Modify Points"
    ''' <summary>
    ''' The button is disabled while the update runs. Only the period whose panel button is disabled
    ''' is acted on; the panel handlers below disable one of the three at a time, and the
    ''' week-by-week view disables none, so at most one branch runs.
    ''' </summary>
    Private Sub Button_addpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_addpoints.Click

        Button_addpoints.Enabled = False 'stop while updating

        If Button_pointsround.Enabled = False Then
            Manual_add_round() 'manualy add Round Points to Day 
        End If
        If Button_pointsday.Enabled = False Then
            Manual_add_score_day() ' manualy add Day Scores to monthly 
        End If
        If Button_pointsmonth.Enabled = False Then
            Manual_add_month() ' manualy add to Monthly Points
        End If


        Button_addpoints.Enabled = True
    End Sub
#End Region
#Region "changing scores"
    ''' <summary>
    ''' Overwrites, rather than adds to, the round score of the avatar picked in CB_Pointsround with
    ''' the value in NUD_pointschange, announcing the old and new values first. The combo's
    ''' placeholder text returns at once. A name not found in myarround changes nothing, but
    ''' ReSort_Points still runs. The function always returns Nothing.
    ''' </summary>
    Private Function ChangeRoundScore()
        Dim Getpos As Integer
        Dim Tbtext As String = CB_Pointsround.Text

        If CB_Pointsround.Text = "Pick Avatar" Then Return Nothing
        Getpos = Array.IndexOf(myarround, Tbtext)  ' see if name is in array 
        If Getpos > -1 Then
            ' Convert.ToInt32 on a Decimal rounds half to even, so 2.5 becomes 2 and 3.5 becomes
            ' 4.
            Dim NUDvalue As Integer = System.Convert.ToInt32(NUD_pointschange.Value)
            Dim NUDvaluestring As String = NUDvalue.ToString

            Dim oldvalue As String = myarround2.GetValue(Getpos)
            DapiSpeak("This Rounds Points for " & Tbtext & " have been Manually Changed from " & oldvalue & " to " & NUDvaluestring, 5000)

            ' The name and value arrays share an index, so writing at Getpos changes this avatar's
            ' score and no other.
            myarround2.SetValue(NUDvalue, Getpos)
        End If
        ReSort_Points()

        Return Nothing
    End Function
    ''' <summary>
    ''' Same steps as ChangeRoundScore, applied to the day arrays myarrday and myarrday2.
    ''' </summary>
    Private Function ChangeDayScore()
        Dim Getpos As Integer
        Dim Tbtext As String = CB_Pointsday.Text

        If CB_Pointsday.Text = "Pick Avatar" Then Return Nothing
        Getpos = Array.IndexOf(myarrday, Tbtext)  ' see if name is in array 
        If Getpos > -1 Then
            Dim NUDvalue As Integer = System.Convert.ToInt32(NUD_pointschange.Value)
            Dim NUDvaluestring As String = NUDvalue.ToString

            Dim oldvalue As String = myarrday2.GetValue(Getpos)
            DapiSpeak("Todays Points for " & Tbtext & " have been Manually Changed from " & oldvalue & " to " & NUDvaluestring, 5000)

            myarrday2.SetValue(NUDvalue, Getpos)
        End If
        ReSort_Points()
        Return Nothing


    End Function
    ''' <summary>
    ''' Same steps as ChangeRoundScore, applied to the month arrays myarrmonth and myarrmonth2.
    ''' </summary>
    Private Function ChangeMonthScore()
        Dim Getpos As Integer
        Dim Tbtext As String = CB_Pointsmonth.Text

        If CB_Pointsmonth.Text = "Pick Avatar" Then Return Nothing
        Getpos = Array.IndexOf(myarrmonth, Tbtext)  ' see if name is in array 
        If Getpos > -1 Then
            Dim NUDvalue As Integer = System.Convert.ToInt32(NUD_pointschange.Value)
            Dim NUDvaluestring As String = NUDvalue.ToString

            Dim oldvalue As String = myarrmonth2.GetValue(Getpos)
            DapiSpeak("The Monthly Points for " & Tbtext & " have been Manually Changed from " & oldvalue & " to " & NUDvaluestring, 5000)

            myarrmonth2.SetValue(NUDvalue, Getpos)
        End If
        ReSort_Points()
        Return Nothing

    End Function
    ''' <summary>
    ''' Dispatches to the change routine of the active period, which is the one whose panel button
    ''' is disabled.
    ''' </summary>
    Private Sub Button_changepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_changepoints.Click

        Button_changepoints.Enabled = False
        If Button_pointsround.Enabled = False Then
            ChangeRoundScore()
        End If
        If Button_pointsday.Enabled = False Then
            ChangeDayScore()
        End If
        If Button_pointsmonth.Enabled = False Then
            ChangeMonthScore()
        End If
        Button_changepoints.Enabled = True
    End Sub
    ''' <summary>
    ''' Loads the picked avatar's current round score into NUD_pointschange, so an edit starts from
    ''' the stored value. Setting Value outside the control's Minimum and Maximum raises
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub CB_Pointsround_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsround.SelectedIndexChanged
        Dim Getpos As Integer
        Dim Tbtext As String = CB_Pointsround.Text

        If CB_Pointsround.Text = "Pick Avatar" Then Return

        Getpos = Array.IndexOf(myarround, Tbtext)  ' see if name is in array 
        If Getpos > -1 Then

            Dim getvalue As Integer = myarround2.GetValue(Getpos)

            NUD_pointschange.Value = getvalue
        End If
    End Sub
    ''' <summary>
    ''' Day counterpart of the round combo handler, reading from myarrday and myarrday2.
    ''' </summary>
    Private Sub CB_Pointsday_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsday.SelectedIndexChanged
        Dim Getpos As Integer
        Dim Tbtext As String = CB_Pointsday.Text

        If CB_Pointsday.Text = "Pick Avatar" Then Return

        Getpos = Array.IndexOf(myarrday, Tbtext)  ' see if name is in array 
        If Getpos > -1 Then

            Dim getvalue As Integer = myarrday2.GetValue(Getpos)

            NUD_pointschange.Value = getvalue
        End If
    End Sub
    ''' <summary>
    ''' Month counterpart of the round combo handler, reading from myarrmonth and myarrmonth2.
    ''' </summary>
    Private Sub CB_Pointsmonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsmonth.SelectedIndexChanged
        Dim Getpos As Integer
        Dim Tbtext As String = CB_Pointsmonth.Text

        If CB_Pointsmonth.Text = "Pick Avatar" Then Return

        Getpos = Array.IndexOf(myarrmonth, Tbtext)  ' see if name is in array 
        If Getpos > -1 Then

            Dim getvalue As Integer = myarrmonth2.GetValue(Getpos)

            NUD_pointschange.Value = getvalue
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Brings the round panel forward and marks it active by disabling its own button; the add,
    ''' change, say and move handlers test that disabled state. The move button is blanked and
    ''' disabled here.
    ''' </summary>
    Private Sub Button_pointsround_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsround.Click
        rtb_pointsround.BringToFront()
        CB_Pointsround.BringToFront()
        CB_Pointsround.Enabled = True
        Button_pointsround.Enabled = False
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = True
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
    End Sub
    ''' <summary>
    ''' The day panel is the only panel handler that enables the move button, labelled Add to Month,
    ''' whose click leads to Day_to_month.
    ''' </summary>
    Private Sub Button_pointsday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsday.Click
        rtb_pointsday.BringToFront()
        CB_Pointsday.BringToFront()
        CB_Pointsday.Enabled = True
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = False
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = True
        button_movepoints.Text = "Add to Month"
        button_movepoints.Enabled = True
    End Sub
    ''' <summary>
    ''' Marks the month panel active; month is the top level, so there is nowhere to move points and
    ''' the move button is disabled.
    ''' </summary>
    Private Sub Button_pointsmonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsmonth.Click
        rtb_pointsmonth.BringToFront()
        CB_Pointsmonth.BringToFront()
        CB_Pointsmonth.Enabled = True
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = False
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
        Button_pointsWBW.Enabled = True
    End Sub
    ''' <summary>
    ''' Shows the week-by-week log read-only. All three avatar combos are disabled and all three
    ''' period buttons are enabled, so the add, change and say handlers find no active period and do
    ''' nothing.
    ''' </summary>
    Private Sub Button_pointsWBW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsWBW.Click
        RTB_weekbyweek.BringToFront()
        CB_Pointsmonth.Enabled = False
        CB_Pointsday.Enabled = False
        CB_Pointsround.Enabled = False
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = False
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
    End Sub
#Region " Say Points "
    ''' <summary>
    ''' Speaks a header and then each line of rtb_pointsround. Text shorter than 4 characters counts
    ''' as no points, and only the no-points sentence is spoken. Each line is expected to end with
    ''' vbLf, because InStr must find one for the length nl - NI to be positive.
    ''' </summary>
    Private Function say_roundpoints()


        Dim nl As Object
        Dim NI As Object = 1
        Dim timetaken As TimeSpan

        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            Return Nothing
        End If
        If rtb_pointsround.TextLength < 4 Then
            DapiSpeak("No one got any points for Round " & RoundNumber.ToString(), 5000)
            Return Nothing
        End If

        ' ListenAT marks the start of speaking, and the spin loop below holds the thread until
        ' interval milliseconds have passed since then, so time spent inside DapiSpeak counts
        ' towards the gap. If interval is 3000 and DapiSpeak returns after 1000 ms, the loop spins
        ' about 2000 ms more. The form does not process messages while it spins.
        ListenAT = Now 'start timer
        DapiSpeak("Points For Round " & RoundNumber.ToString(), 5000) ' start of points
        ' speech time
        ListenFinish = Now
        timetaken = ListenFinish.Subtract(ListenAT)
        While timetaken.TotalMilliseconds < interval 'do nothing but count
            ListenFinish = Now
            timetaken = ListenFinish.Subtract(ListenAT)
        End While
        '
        While NI < rtb_pointsround.TextLength
            ListenAT = Now 'start timer
            ' InStr and Mid are 1-based. For "Bob 5" & vbLf & "Ann 3" & vbLf: with NI=1, nl is 6
            ' and Mid(text,1,5) gives "Bob 5"; with NI=7, nl is 12 and Mid(text,7,5) gives "Ann
            ' 3".
            nl = InStr(NI, rtb_pointsround.Text, vbLf) ' find start and end of the line
            DapiSpeak(Mid(rtb_pointsround.Text, NI, (nl - NI)), 5000) 'say the line
            'speech time
            ListenFinish = Now
            timetaken = ListenFinish.Subtract(ListenAT)
            While timetaken.TotalMilliseconds < interval
                ListenFinish = Now
                timetaken = ListenFinish.Subtract(ListenAT)
            End While
            ' Steps past the line feed to the next line's first character. In the example, NI
            ' becomes 13, which is past TextLength 12, so the loop ends and the trailing line feed
            ' is not spoken as an empty line.
            NI = (nl + 1) ' bump ni on
        End While
        DapiSpeak(" ++ End of Points ++ ", 5000)

    End Function
    ''' <summary>
    ''' Same line-by-line speaking as say_roundpoints over rtb_pointsday, except that an empty panel
    ''' shows a message box instead of speaking.
    ''' </summary>
    Private Function say_daypoints()
        Dim timetaken As TimeSpan
        Dim nl As Object
        Dim NI As Object = 1

        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            Return Nothing
        End If
        If rtb_pointsday.TextLength < 4 Then
            MsgBox("Error, No Points to Say")
            Return Nothing
        End If
        ' The tie-breaker button becomes available as soon as the day's points begin to be read
        ' out.
        Button_TieBreaker.Enabled = True
        ListenAT = Now 'start timer
        DapiSpeak("Points For Today", 5000) ' start of points
        ' speech time
        ListenFinish = Now
        timetaken = ListenFinish.Subtract(ListenAT)
        While timetaken.TotalMilliseconds < interval 'do nothing but count
            ListenFinish = Now
            timetaken = ListenFinish.Subtract(ListenAT)
        End While
        '

        While NI < rtb_pointsday.TextLength
            ListenAT = Now 'start timer
            nl = InStr(NI, rtb_pointsday.Text, vbLf) ' find start and end of the line
            DapiSpeak(Mid(rtb_pointsday.Text, NI, (nl - NI)), 5000) 'say the line
            'speech time
            ListenFinish = Now
            timetaken = ListenFinish.Subtract(ListenAT)
            While timetaken.TotalMilliseconds < interval
                ListenFinish = Now
                timetaken = ListenFinish.Subtract(ListenAT)
            End While
            NI = (nl + 1) ' bump ni on
        End While
        DapiSpeak(" ++ End of Points ++ ", 5000)

    End Function
    ''' <summary>
    ''' Same line-by-line speaking as say_roundpoints over rtb_pointsmonth, with a message box when
    ''' there is nothing to say.
    ''' </summary>
    Private Function say_monthpoints()

        Dim nl As Object
        Dim NI As Object = 1
        Dim timetaken As TimeSpan

        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            Return Nothing
        End If
        If rtb_pointsmonth.TextLength < 4 Then
            MsgBox("Error, No Points to Say")
            Return Nothing
        End If


        ListenAT = Now 'start timer
        DapiSpeak("Total Points for this Month", 5000) ' start of points
        ' speech time
        ListenFinish = Now
        timetaken = ListenFinish.Subtract(ListenAT)
        While timetaken.TotalMilliseconds < interval 'do nothing but count
            ListenFinish = Now
            timetaken = ListenFinish.Subtract(ListenAT)
        End While
        '
        While NI < rtb_pointsmonth.TextLength
            ListenAT = Now 'start timer
            nl = InStr(NI, rtb_pointsmonth.Text, vbLf) ' find start and end of the line
            DapiSpeak(Mid(rtb_pointsmonth.Text, NI, (nl - NI)), 5000) 'say the line
            'speech time
            ListenFinish = Now
            timetaken = ListenFinish.Subtract(ListenAT)
            While timetaken.TotalMilliseconds < interval
                ListenFinish = Now
                timetaken = ListenFinish.Subtract(ListenAT)
            End While
            NI = (nl + 1) ' bump ni on
        End While
        DapiSpeak(" ++ End of Points ++ ", 5000)

    End Function
    ''' <summary>
    ''' The button stays disabled for the whole read-out. The say routines spin on this thread, so
    ''' the handler returns only after the last line has been spoken.
    ''' </summary>
    Private Sub Button_saypoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_saypoints.Click
        Button_saypoints.Enabled = False
        If Button_pointsround.Enabled = False Then
            say_roundpoints()
        End If
        If Button_pointsday.Enabled = False Then
            say_daypoints()
        End If
        If Button_pointsmonth.Enabled = False Then
            say_monthpoints()
        End If
        Button_saypoints.Enabled = True
    End Sub
#End Region
#Region "Move Points"
    ''' <summary>
    ''' Moves points down one level. Round points are merged into the day totals and the day panel
    ''' is shown, or day points are merged into the month totals and the month panel is shown.
    ''' PerformClick runs the panel handler so the button states match the new view.
    ''' </summary>
    Private Sub button_movepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_movepoints.Click
        If Button_pointsround.Enabled = False Then
            'clicking the none enabled button moves points
            round_to_day()
            Button_pointsday.PerformClick()

        Else
            If Button_pointsday.Enabled = False Then
                'clicking the none enabled button moves points
                Day_to_month()
                Button_pointsmonth.PerformClick()
            End If

        End If
    End Sub
    ''' <summary>
    ''' After a Yes answer (MsgBox style 4 is Yes/No and result 6 is Yes), folds every round score
    ''' into the day arrays. A name already in myarrday has its score added; a new name takes the
    ''' first Nothing slot of myarrday. Both round arrays are then cleared and ReSort_Points is
    ''' called.
    ''' </summary>
    Private Function round_to_day()
        Dim getpos As Integer
        Dim getvalue As Integer
        Dim currentvalue As Integer


        If MsgBox("Are You Sure you want to Move the Points to the Daily Total ?", 4) = 6 Then

            ' start a loop#
            For i As Integer = 0 To myarround.Length - 1
                ' tb_pointsmanual holds the current name as scratch. Assigning Nothing to a
                ' TextBox's Text reads back as an empty string, so unused round slots are skipped
                ' by the test below.
                tb_pointsmanual.Clear()
                ' find name in round points 
                tb_pointsmanual.Text = myarround.GetValue(i)
                ' see if name is in day points table 
                If tb_pointsmanual.Text = "" Then GoTo skip ' cheeky bit but stops the clear button 
                ' For example, if the round has Bob at 5 and the day has Bob at 7, Bob is found in
                ' myarrday and his day score becomes 12.
                getpos = (Array.IndexOf(myarrday, tb_pointsmanual.Text))
                If getpos > -1 Then
                    ' get the point value 
                    getvalue = (myarround2.GetValue(i))
                    'get the currentvalue 
                    currentvalue = (myarrday2.GetValue(getpos))
                    'add point values 
                    getvalue = getvalue + currentvalue
                    myarrday2.SetValue(getvalue, getpos) ' puts point value back into day array 

                Else
                    ' find holdeer in day array 
                    getpos = (Array.IndexOf(myarrday, Nothing))
                    ' The name and its value are written to the same free index, which keeps the
                    ' two day arrays aligned.
                    myarrday.SetValue(tb_pointsmanual.Text, getpos)
                    ' get the point value 
                    getvalue = (myarround2.GetValue(i))
                    myarrday2.SetValue(getvalue, getpos) ' puts point value back into day array 

                End If
skip:
            Next
            'clear manual 
            tb_pointsmanual.Clear()
            ' Array.Clear resets every slot to its default, so the name slots become Nothing again
            ' and can be found by IndexOf(Nothing) on the next merge.
            Array.Clear(myarround, 0, myarround.Length)
            Array.Clear(myarround2, 0, myarround2.Length)

            ReSort_Points()


        End If
    End Function
    ''' <summary>
    ''' Performs the same merge of round into day, but asks no confirmation and does not clear the
    ''' round arrays afterwards. A second call therefore adds the same round scores again.
    ''' </summary>
    Private Function roundtoday2()
        Dim getpos As Integer
        Dim getvalue As Integer
        Dim currentvalue As Integer

        ' start a loop#
        For i As Integer = 0 To myarround.Length - 1
            tb_pointsmanual.Clear()
            ' find name in round points 
            tb_pointsmanual.Text = myarround.GetValue(i)
            ' see if name is in day points table 
            If tb_pointsmanual.Text = "" Then GoTo skip ' cheeky bit but stops the clear button 
            getpos = (Array.IndexOf(myarrday, tb_pointsmanual.Text))
            If getpos > -1 Then
                ' get the point value 
                getvalue = (myarround2.GetValue(i))
                'get the currentvalue 
                currentvalue = (myarrday2.GetValue(getpos))
                'add point values 
                getvalue = getvalue + currentvalue
                myarrday2.SetValue(getvalue, getpos) ' puts point value back into day array 

            Else
                ' find holdeer in day array 
                getpos = (Array.IndexOf(myarrday, Nothing))
                If getpos = -1 Then
                    ' When the day arrays have no free slot, both grow together so their indexes
                    ' stay aligned. ReDim takes an upper bound, so a 10-element array becomes 16
                    ' elements (0 to 15), and its new name slots are Nothing for the IndexOf
                    ' below.
                    ReDim Preserve myarrday(myarrday.Length + 5)
                    ReDim Preserve myarrday2(myarrday2.Length + 5)
                    getpos = (Array.IndexOf(myarrday, Nothing))
                End If
                myarrday.SetValue(tb_pointsmanual.Text, getpos)
                ' get the point value 
                getvalue = (myarround2.GetValue(i))
                myarrday2.SetValue(getvalue, getpos) ' puts point value back into day array 

            End If
skip:
        Next

        ' end of loop
        ' update textboxes 
        tb_pointsmanual.Clear()
        ReSort_Points()


    End Function
    ''' <summary>
    ''' After a Yes answer, appends the day's text to the week-by-week log. It then merges each day
    ''' score into the month arrays the same way round_to_day merges into the day, and finally
    ''' clears the day arrays.
    ''' </summary>
    Private Function Day_to_month()
        Dim getpos As Integer
        Dim getvalue As Integer

        Dim currentvalue As Integer
        Dim DaystringLength As Integer

        If MsgBox("Are You Sure you want to Move the Points to the Monthly Total ?", 4) = 6 Then

            ' save 2 week by week window 
            DaystringLength = rtb_pointsday.TextLength

            ' More than 3 characters is taken as at least one line of points. Shorter text is not
            ' logged, but the merge below still runs.
            If DaystringLength > 3 Then ' at least 1 point collected for the day
                ' Day_Saved records the time of the move and is written into the log header.
                Day_Saved = Now
                RTB_weekbyweek.AppendText("=========Week by Week Points============")
                RTB_weekbyweek.AppendText(vbCrLf)
                RTB_weekbyweek.AppendText("====== Added on " & Day_Saved & " ======")
                RTB_weekbyweek.AppendText(vbCrLf)
                RTB_weekbyweek.AppendText(rtb_pointsday.Text)
                ' end of saving day
            End If
            ' get any new names.
            ' start a loop#
            For i As Integer = 0 To myarrday.Length - 1
                tb_pointsmanual.Clear()
                ' find name in day points 
                tb_pointsmanual.Text = myarrday.GetValue(i)
                ' see if name is in month points table 
                If tb_pointsmanual.Text = "" Then GoTo skip ' cheeky bit but stops the clear button 
                ' A name already in the month table has its day score added to its month score;
                ' for example, 12 today plus 40 this month gives 52.
                getpos = (Array.IndexOf(myarrmonth, tb_pointsmanual.Text))
                If getpos > -1 Then
                    ' get the point value 
                    currentvalue = (myarrday2.GetValue(i))
                    'get the currentvalue 
                    getvalue = (myarrmonth2.GetValue(getpos))
                    'add point values 
                    getvalue = currentvalue + getvalue

                    myarrmonth2.SetValue(getvalue, getpos) ' puts point value back into month array 

                Else
                    ' find holdeer in month array 
                    getpos = (Array.IndexOf(myarrmonth, Nothing))
                    ' A new name takes the first Nothing slot of myarrmonth, and its day score
                    ' goes to the same index of myarrmonth2.
                    myarrmonth.SetValue(tb_pointsmanual.Text, getpos)
                    ' get the point value 
                    currentvalue = (myarrday2.GetValue(i))
                    myarrmonth2.SetValue(currentvalue, getpos) ' puts point value into month array 

                End If
skip:
            Next
            ' end of loop
            ' update textboxes 
            tb_pointsmanual.Clear()
            Array.Clear(myarrday, 0, myarrday.Length)
            Array.Clear(myarrday2, 0, myarrday2.Length)
            ReSort_Points()

        End If
    End Function
#End Region
#Region "File Access "
    ''' <summary>
    ''' Offers .hps files and hands the chosen path to loadpointsfile. The condition uses And, so
    ''' FileName.Length is evaluated even on Cancel; FileName is then empty, so the test fails.
    ''' </summary>
    Private Sub Button_Loadpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Loadpoints.Click


        Dim OpenDialog As New OpenFileDialog()

        OpenDialog.DefaultExt = "*.hps"
        OpenDialog.Filter = "Fenbedex's Points Files|*.hps"
        If OpenDialog.ShowDialog() = Windows.Forms.DialogResult.OK And _
        OpenDialog.FileName.Length > 0 Then
            loadpointsfile(OpenDialog.FileName)
        End If

    End Sub
    ''' <summary>
    ''' Save counterpart of the load handler, passing the chosen path to savePointsfile.
    ''' </summary>
    Private Sub Button_savepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_savepoints.Click
        Dim savedialog As New SaveFileDialog()

        savedialog.DefaultExt = "*.hps"
        savedialog.Filter = "Fenbedex's Points Files|*.hps"
        If savedialog.ShowDialog() = Windows.Forms.DialogResult.OK And _
        savedialog.FileName.Length > 0 Then
            savePointsfile(savedialog.FileName) ' save points
        End If
    End Sub
#End Region
#Region "macro funtions"

    ''' <summary>
    ''' Speaks macro MacroNo line by line with the same interval wait used for points. When
    ''' CheckBox1 is checked and TextBox3 has text, each line goes to DapiESP with TextBox3's text
    ''' as its first argument; otherwise it goes to DapiSpeak.
    ''' </summary>
    Private Function SayMacro(ByVal MacroNo As Integer)


        Dim nl As Integer = 2
        Dim NI As Integer = 1
        Dim txtovariable As String
        Dim timetaken As TimeSpan
        ' The whole form is disabled while the macro is spoken, and each early return re-enables
        ' it first.
        Me.Enabled = False

        If MacroArray.GetValue(MacroNo) = Nothing Then
            MsgBox("No Macro to Say")
            Me.Enabled = True
            Return Nothing
        End If
        txtovariable = MacroArray.GetValue(MacroNo)

        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            Me.Enabled = True
            Return Nothing
        End If

        ' nl starts at 2 only so the loop is entered. The loop ends when the text is empty, when
        ' NI passes the end, or when no further line feed was found.
        While (txtovariable <> "" AndAlso NI < txtovariable.Length + 1) And nl > 0

            ' For Chr(34)&"Greet"&Chr(34)&vbLf&"Hello"&vbLf&vbLf&"Bye": NI=1 with nl=8 is skipped
            ' as a quoted first line; NI=9 with nl=14 speaks "Hello"; NI=15 with nl=15 is empty;
            ' NI=16 with nl=0 speaks "Bye".
            nl = InStr(NI, txtovariable, vbLf) ' find start and end of the line
            ' A first line that begins with a double quote is never spoken. Later lines are spoken
            ' even if they start with a quote.
            If Not (NI = 1 And Mid(txtovariable, 1, 1) = Chr(34)) Then
                If nl > 0 Then
                    ' Two line feeds in a row give nl - NI = 0, and such an empty line is skipped
                    ' without any wait.
                    If nl - NI > 0 Then
                        ListenAT = Now 'start timer
                        If CheckBox1.Checked = True And TextBox3.TextLength > 0 Then
                            DapiESP(TextBox3.Text, Mid(txtovariable, NI, (nl - NI)), 60000) 'say the line
                        Else
                            DapiSpeak(Mid(txtovariable, NI, (nl - NI)), 60000) 'say the line
                        End If
                        ' speech time
                        ListenFinish = Now
                        timetaken = ListenFinish.Subtract(ListenAT)
                        While timetaken.TotalMilliseconds < interval 'do nothing but count
                            ListenFinish = Now
                            timetaken = ListenFinish.Subtract(ListenAT)
                        End While
                        '
                    End If

                Else

                    ' No line feed remains after NI, so the rest of the text is spoken as the last
                    ' line.
                    If Mid(txtovariable, NI, 1) <> vbLf Then
                        ListenAT = Now 'start speech
                        If CheckBox1.Checked = True And TextBox3.TextLength > 0 Then
                            DapiESP(TextBox3.Text, Mid(txtovariable, NI), 60000) 'say the line
                        Else
                            DapiSpeak(Mid(txtovariable, NI), 60000) 'say the line
                        End If
                        ' speech time
                        ListenFinish = Now
                        timetaken = ListenFinish.Subtract(ListenAT)
                        While timetaken.TotalMilliseconds < interval 'do nothing but count
                            ListenFinish = Now
                            timetaken = ListenFinish.Subtract(ListenAT)
                        End While
                        '
                    End If
                End If
            End If
            ' After the last line nl is 0, so NI becomes 1 and the nl > 0 test ends the loop.
            NI = (nl + 1) ' bump ni on
        End While

        Me.Enabled = True
        Return Nothing

    End Function
    Private Function SaveMacrostofile(ByVal filename As String)
        Dim getpos As Integer
        Dim getposstring As String = "0"

        Dim joinedString As String
        While getpos < MacroArray.Length
            'add number to front 
            joinedString = joinedString & "@~@" & getposstring & "@~@"
            'add name to string
            If MacroArray.GetValue(getpos) <> Nothing Then
                joinedString = joinedString + MacroArray.GetValue(getpos)
            Else
                ' An empty slot is saved as "Macro" plus its index, so a reload gives it that name
                ' instead of a blank.
                joinedString = joinedString & "Macro " & getposstring ' set name to macro 1 etc rather than nothing

            End If

            getpos = getpos + 1
            getposstring = CStr(getpos)
        End While

        'add number to front 
        getposstring = CStr(getpos)
        ' A closing marker numbered MacroArray.Length ends the text, so the loader can find where
        ' the last macro stops.
        joinedString = joinedString & "@~@" & getposstring & "@~@"
        ' Create an instance of StreamWriter to write text to a file. 
        Dim fs As New System.IO.FileStream(filename, System.IO.FileMode.Create)

        ' FileMode.Create replaces any existing file. The line break that WriteLine adds after the
        ' closing marker is never read as macro text.
        Dim sw As New System.IO.StreamWriter(fs)

        sw.WriteLine(joinedString.ToString())

        sw.Close()
        fs.Close()


    End Function
    Private Function LoadMacrosFromfile(ByVal filename As String)
        Dim GetName As String
        Dim I As Integer = 0
        Dim Larray As Integer
        Dim getstringnumber As String = "1"
        Dim cpointNumber As Integer
        Dim cpoint As Integer = 1
        Dim lookForSize As String

        Dim fs As New System.IO.FileStream(filename, System.IO.FileMode.Open)
        Dim sr As New System.IO.StreamReader(fs)
        GetName = sr.ReadToEnd()
        sr.Close()
        fs.Close()
        ' find next cmarker
        lookForSize = "@~@" & getstringnumber & "@~@"
        cpointNumber = InStr(cpoint, GetName, lookForSize)
        ' found at cpointnumber
        Dim startNumber As Integer = lookForSize.Length
        While I < MacroArray.Length And cpointNumber > 0
            ' For "@~@0@~@A@~@1@~@Macro 1@~@2@~@": the marker @~@1@~@ is found at 9, so Mid(text,
            ' 8, 9-1-7=1) gives "A". Next, @~@2@~@ is found at 23, and Mid(text, 16, 23-9-7=7)
            ' gives "Macro 1".
            MacroArray.SetValue(Mid(GetName, (cpoint + startNumber), (cpointNumber - cpoint - startNumber)), I)
            I = I + 1
            Larray = I + 1
            getstringnumber = CStr(Larray)
            ' The previous marker's length is kept before lookForSize moves on, so stepping from
            ' @~@9@~@ (7 characters) to @~@10@~@ (8 characters) still skips exactly the marker
            ' just passed.
            startNumber = lookForSize.Length
            lookForSize = "@~@" & getstringnumber & "@~@"
            cpoint = cpointNumber
            cpointNumber = InStr(cpoint, GetName, lookForSize)

        End While
        ' name any remaining macros
        If cpointNumber = 0 Then
            While I < MacroArray.Length
                MacroArray.SetValue("Macro " & I.ToString, I)
                I += 1
            End While
        End If

        '  update text boxes
        NumericUpDown2.Value = 1
        ' The editor opens on slot 1, not slot 0, with NumericUpDown2 and the group box caption
        ' set to match.
        RichTextBox2.Text = MacroArray.GetValue(1)
        GroupBox_Macro.Text = "Macro 1"
        SetMacroToolTips()

        Return Nothing
    End Function
#End Region

End Class
