' Handles the macro editor, the random prize draw, the logon and start sequence, crash recovery
' from backup files, the speech delay setting and the start of a tie-breaker. Macros are kept in
' MacroArray at slots 1 to 10. The editor loads a slot when NumericUpDown2 changes, and saving
' writes the slot back, saves the macros to file and refreshes each button's tooltip from the
' macro's first line. Start speaks its logon line and then looks for that same line in the text
' read back by DapiGetText, which is how it learns hostname; only then are the game buttons
' enabled, and recovery runs Start before it rebuilds the list and round state from the backup.
' Spoken lines are spaced by busy-waiting on Now against a start stamp and the shared interval
' field, which blocks the UI thread while it waits.
Imports System.Math
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Macro Tools"
    ''' <summary>
    ''' Builds the tooltip for a macro slot. It drops one leading double quote, then returns the
    ''' text up to the first line feed, cut to 30 characters. For example "Hello all" followed by a
    ''' line feed puts the feed at 10, so it returns Mid(1, 9) = "Hello all". A feed in position 1
    ''' gives a single space, and text of length zero gives "MacroEmpty".
    ''' </summary>
    Private Function ToolTipText(ByVal MacroNo As Integer)
        Dim TestString, RetString As String
        Dim TestReturn As Integer
        TestString = MacroArray.GetValue(MacroNo)
        ' Mid is 1-based, so this tests the first character and keeps everything from the second
        ' onward.
        If Mid(TestString, 1, 1) = Chr(34) Then TestString = Mid(TestString, 2)
        ' InStr returns a 1-based position, or 0 when there is no line feed, so TestReturn also
        ' serves as the found flag in the ElseIf below (any nonzero value is True).
        TestReturn = InStr(TestString, vbLf)

        ' A feed further in than 30, say at 45, still yields only the first 30 characters, so the
        ' first line is cut short.
        If TestReturn > 30 Then
            RetString = Mid(TestString, 1, 30)
        ElseIf TestReturn Then
            If TestReturn = 1 Then
                RetString = " "
            Else
                RetString = Mid(TestString, 1, TestReturn - 1)
            End If
        Else
            ' With no line feed the whole text is the first line, so its length alone decides
            ' between a cut, the full text or the placeholder.
            TestReturn = TestString.Length()
            If TestReturn > 30 Then
                RetString = Mid(TestString, 1, 30)
            ElseIf TestReturn Then
                RetString = TestString
            Else
                RetString = "MacroEmpty"
            End If
        End If
        Return RetString
    End Function

    ''' <summary>
    ''' Shows and enables the macro panel. Button_MacroExit_Click undoes both steps.
    ''' </summary>
    Private Sub MenuItemEditMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GroupBox_Macro.BringToFront()
        GroupBox_Macro.Enabled = True
    End Sub

    Private Sub Button_MacroExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MacroExit.Click
        GroupBox_Macro.Enabled = False
        GroupBox_Macro.SendToBack()
        ' After the panel is hidden, BasicDisplay is applied again when the basic view menu item
        ' is checked.
        If MI_ViewBasic.Checked Then BasicDisplay()

    End Sub

    ''' <summary>
    ''' Walks slots 1 to 10 and gives each one's tooltip text to its matching button, so MacroArray
    ''' must hold values at indices 1 through 10.
    ''' </summary>
    Private Function SetMacroToolTips()
        Dim Retstring As String
        For M = 1 To 10
            Retstring = ToolTipText(M)
            Select Case M
                Case 1
                    ToolTip1.SetToolTip(Button_macro1, Retstring)
                Case 2
                    ToolTip1.SetToolTip(Button_macro2, Retstring)
                Case 3
                    ToolTip1.SetToolTip(Button_macro3, Retstring)
                Case 4
                    ToolTip1.SetToolTip(Button_macro4, Retstring)
                Case 5
                    ToolTip1.SetToolTip(Button_macro5, Retstring)
                Case 6
                    ToolTip1.SetToolTip(Button_macro6, Retstring)
                Case 7
                    ToolTip1.SetToolTip(Button_macro7, Retstring)
                Case 8
                    ToolTip1.SetToolTip(Button_macro8, Retstring)
                Case 9
                    ToolTip1.SetToolTip(Button_macro9, Retstring)
                Case 10
                    ToolTip1.SetToolTip(Button_macro10, Retstring)
            End Select
        Next
    End Function

    ''' <summary>
    ''' Stores the editor text in the slot chosen by NumericUpDown2 before writing all macros to
    ''' MixnMatchHost.file under recoverpath. The tooltips are refreshed last, so they show the
    ''' saved first line.
    ''' </summary>
    Private Sub Button_SaveMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveMacros.Click
        Dim TestNumber As Integer
        ' The Decimal Value is converted implicitly to Integer to use as the array index.
        TestNumber = NumericUpDown2.Value
        MacroArray.SetValue(RichTextBox2.Text, TestNumber)
        SaveMacrostofile(recoverpath + "\MixnMatchHost.file")
        SetMacroToolTips()
    End Sub
#End Region

    ''' <summary>
    ''' Draws one player from ListView1 whose name is not yet in AlreadyWon. The first pass checks
    ''' whether anyone is still eligible, and the user may reset the list if no one is. The draw
    ''' picks a random count and walks the list in a circle, counting only eligible rows. For
    ''' example, with 3 rows, row 1 already won and a count of 5, the eligible rows are counted 0,
    ''' 2, 0, 2, 0, so row 0 wins.
    ''' </summary>
    Private Sub Button_DP_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DP.Click
        Dim x, y, z As Integer
        Dim TimeDiff As TimeSpan
        Dim numgen As New System.Random ' seed the default random function
        ' The button stays disabled for the whole draw and is turned back on at the end whatever
        ' branch was taken.
        Button_DP.Enabled = False
        If ListView1.Items.Count = 0 Then
            MsgBox("Error No Winners to Draw From")
        Else
            'Check if ALL avies have been chosen.
            x = 0 : y = 0
            ' Setting x to Count on the first name missing from AlreadyWon ends the scan early,
            ' with y = 1 meaning someone can still win. y stays 0 only if every name is already
            ' present.
            While x < ListView1.Items.Count
                If Array.IndexOf(AlreadyWon, ListView1.Items(x).SubItems(0).Text) = -1 _
                Then x = ListView1.Items.Count : y = 1
                x = x + 1
            End While
            ' If the user declines the reset, y stays 0 and no draw happens.
            If y = 0 Then
                If MsgBox("All current Players have been called" + vbLf + _
                     "Do you wish to Reset ?", MsgBoxStyle.YesNo) = vbYes Then
                    DrawPauseStart = Now ' Delay Code Starts
                    Array.Clear(AlreadyWon, 0, AlreadyWon.Length)
                    DapiSpeak("Everyone Called, Resetting List", 5000)
                    y = 1
                    PauseMark = Now
                    TimeDiff = PauseMark.Subtract(DrawPauseStart)
                    ' Busy-waits until interval milliseconds have passed since DrawPauseStart, so the
                    ' next spoken line is spaced out. The UI is blocked meanwhile.
                    While TimeDiff.TotalMilliseconds < interval
                        PauseMark = Now
                        TimeDiff = PauseMark.Subtract(DrawPauseStart)
                    End While 'Delay Code Ends
                End If
            End If
            If y = 1 Then
                DrawPauseStart = Now ' Delay Code Starts
                DapiSpeak("Drawing a Player at Random...", 5000)
                ' Random.Next excludes its upper bound, so the count is between 1 and 9999.
                x = numgen.Next(1, 10000)
                y = 0
                z = -1
                ' This loop ends only because at least one eligible row exists here, which is
                ' guaranteed either by the scan above or by the reset.
                While y < x
                    z = z + 1
                    If z >= ListView1.Items.Count Then z = 0
                    If Array.IndexOf(AlreadyWon, ListView1.Items(z).SubItems(0).Text) = -1 _
                    Then y = y + 1
                End While
                PauseMark = Now
                TimeDiff = PauseMark.Subtract(DrawPauseStart)
                While TimeDiff.TotalMilliseconds < interval
                    PauseMark = Now
                    TimeDiff = PauseMark.Subtract(DrawPauseStart)
                End While 'Delay Code Ends
                ' The winner goes into the first Nothing slot of AlreadyWon. This depends on a
                ' free slot being left, because IndexOf returns -1 when there is none.
                x = Array.IndexOf(AlreadyWon, Nothing)
                AlreadyWon.SetValue(ListView1.Items(z).SubItems(0).Text, x)
                With ListView1.Items(z).SubItems(0)
                    ' DapiESP is called with the winner's name and the prize text before the
                    ' public announcement below.
                    DapiESP(.Text, "You've won a Prize", 5000)
                End With
                DapiSpeak("The Winner Is - " + ListView1.Items(z).SubItems(0).Text.ToString, 5000)
            End If
        End If
        Button_DP.Enabled = True
    End Sub

    ''' <summary>
    ''' Announces the program, then waits up to 10 seconds to find hostname in the text read back.
    ''' It returns True only on success. Passing Recoving as True skips StartNextRound. On failure
    ''' it re-enables the start controls and returns nothing explicit, which MI_Recover_Click treats
    ''' as not True.
    ''' </summary>
    Private Function Start(ByVal Recoving As Boolean)
        Dim x, result As Integer
        Dim TimeDiff As TimeSpan
        Dim LogonMessage As String
        MI_Start.Enabled = False
        MI_Recover.Enabled = False
        Button_Start.Enabled = False
        ' If the check fails, the controls disabled just above are restored so the user can try
        ' again.
        If Not (DapiIsVZThere()) Then
            MsgBox("VZones is not running")
            Button_Start.Enabled = True
            MI_Start.Enabled = True
            MI_Recover.Enabled = True
            Exit Function
        End If
        result = 0
        ' The same string is searched for in the returned text below, so what is spoken must match
        ' exactly what is searched for.
        LogonMessage = " * Mix'n'Match Hoster by Alex Sample " & version_no & " * "
        LogonPauseStart = Now ' Delay Code Starts
        DapiSpeak(LogonMessage, 5000)
        PauseMark = Now
        TimeDiff = PauseMark.Subtract(LogonPauseStart)
        ' A fixed 250 ms gap after the first line, and a 1 second gap after the second line below,
        ' independent of interval.
        While TimeDiff.TotalMilliseconds < 250
            PauseMark = Now
            TimeDiff = PauseMark.Subtract(LogonPauseStart)
        End While 'Delay Code Ends

        LogonPauseStart = Now
        DapiSpeak("To download the Hoster, please goto" + " http://www.hoster.example", 5000)
        PauseMark = Now
        TimeDiff = PauseMark.Subtract(LogonPauseStart)
        While TimeDiff.TotalSeconds < 1
            PauseMark = Now
            TimeDiff = PauseMark.Subtract(LogonPauseStart)
        End While

        LogonPauseStart = Now
        PauseMark = Now
        TimeDiff = PauseMark.Subtract(LogonPauseStart)


        ' Repeats until hostname is no longer "Unknown", result is set to 1, or 10 seconds pass
        ' since LogonPauseStart was reset just above.
        While hostname = "Unknown" And result = 0 And TimeDiff.TotalSeconds < 10
            RTB_Temp.Clear()
            ' A buffer of Chr(0) characters and its length are passed to DapiGetText, whose
            ' returned text is put into RTB_Temp.
            Dim TextBuffer As Object = New String(Chr(0), 32678)
            RTB_Temp.Text = DapiGetText(CStr(TextBuffer), Len(TextBuffer), 5000)
            ' Retries while fewer than 5 characters come back. It stops if VZones goes away or 10
            ' seconds pass since LogonPauseStart, and either sets result = 1.
            While RTB_Temp.TextLength < 5 And result = 0
                'this was hung and it was doing that because of a crash..
                If Not (DapiIsVZThere()) Then
                    MsgBox("VZones is not running")
                    result = 1
                Else
                    RTB_Temp.Text = DapiGetText(CStr(TextBuffer), Len(TextBuffer), 5000)
                End If
                PauseMark = Now
                TimeDiff = PauseMark.Subtract(LogonPauseStart)
                If TimeDiff.TotalSeconds > 10 Then result = 1
            End While

            If result = 0 Then
                ' Finds the last occurrence of the logon line. The loop below moves x to each
                ' later match, and y keeps the match before it, or 0.
                x = InStr(1, RTB_Temp.Text, LogonMessage, CompareMethod.Binary)
                If x > 0 Then
                    Dim y As Integer
                    Dim z As Integer
                    y = 0
                    z = 1
                    While z > 0
                        z = InStr(x + 1, RTB_Temp.Text, LogonMessage, CompareMethod.Binary)
                        If z > 0 Then
                            y = x
                            x = z
                        End If
                    End While
                    ' Starting from y, this steps through line feeds to find the last one before
                    ' x, so y ends up at the start of the chat line that holds the logon message.
                    z = y
                    While z < x
                        z = InStr(y + 1, RTB_Temp.Text, vbLf, CompareMethod.Binary)
                        ' When there are no more feeds, z is set past the end so that z >= x and
                        ' the loop stops.
                        If z < 1 Then z = RTB_Temp.TextLength + 1
                        If z < x Then y = z
                    End While
                    ' The name is the text from y + 1 up to the ": " that follows. For example, in
                    ' "a", a line feed, then "Bob: * Mix…", y = 2 and z = 6, so hostname =
                    ' Mid(text, 3, 3) = "Bob".
                    z = InStr(y + 1, RTB_Temp.Text, ": ", CompareMethod.Binary)
                    hostname = Mid(RTB_Temp.Text, y + 1, z - y - 1)
                End If
            End If

            PauseMark = Now
            TimeDiff = PauseMark.Subtract(LogonPauseStart)
        End While
        'Near the End, we need to Check if Host Name is set.  If not the VZones is probly not running....
        If result = 0 And Not (hostname = "Unknown") Then
            Button_TieBreaker.Enabled = True
            Button_DP.Enabled = True
            Button_SayRoundPoints.Enabled = True
            Button_GameTotal.Enabled = True
            LogonPauseStart = Now ' Delay Code Starts
            DapiSpeak(" * Your host today is " + hostname + " * ", 5000)
            PauseMark = Now
            TimeDiff = PauseMark.Subtract(LogonPauseStart)
            While TimeDiff.TotalMilliseconds < interval
                PauseMark = Now
                TimeDiff = PauseMark.Subtract(LogonPauseStart)
            End While 'Delay Code Ends
            ' A recovery skips StartNextRound because MI_Recover_Click restores the round state
            ' from the backup instead.
            If Not Recoving Then StartNextRound()
            Return True
        Else
            MsgBox("Error Getting Host Name, Try Again...")
            Button_Start.Enabled = True
            MI_Start.Enabled = True
            MI_Recover.Enabled = True
        End If
    End Function

    Private Sub MI_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_exit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' All three start controls are disabled before Start runs, and Start re-enables them if it
    ''' fails.
    ''' </summary>
    Private Sub Button_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Start.Click
        Button_Start.Enabled = False
        MI_Start.Enabled = False
        MI_Recover.Enabled = False
        Start(False)
    End Sub

    Private Sub MI_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Start.Click
        ' The menu item reuses the button's click handler, so both paths go through Start(False).
        Button_Start.PerformClick()
    End Sub

    ''' <summary>
    ''' Needs MixnMatchHost.hbu and a successful Start(True) before it changes any state. It then
    ''' loads the points file if one exists, rebuilds ListView1 from the backup and restores the
    ''' round number and the next-round phase.
    ''' </summary>
    Private Sub MI_Recover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Recover.Click
        If Not File.Exists(recoverpath + "\MixnMatchHost.hbu") Then
            MsgBox("Error, No Recover Files Found")
            Exit Sub
        End If
        Button_Start.Enabled = False
        MI_Recover.Enabled = False
        MI_Start.Enabled = False
        If Not Start(True) = True Then Exit Sub
        'If there is points file then load it
        DapiSpeak("Attempting to Recover", 5000)
        If File.Exists(recoverpath + "\MixnMatchHost.hps") Then
            loadpointsfile(recoverpath + "\MixnMatchHost.hps")
        End If

        'Load Hoster Backup into Temp RTB_file
        RTB_FileTemp.Text = File.ReadAllText(recoverpath + "\MixnMatchHost.hbu")
        'Load Listview from RTB_FileTemp
        Dim x, y, StopPoint, ComaPoint, ListEndPoint As Integer
        Dim LoopCounter As Integer
        ListView1.Items.Clear()
        y = 1
        ListEndPoint = InStr(RTB_FileTemp.Text, " *** END OF LISTVIEW *** " & vbLf)
        ComaPoint = InStr(RTB_FileTemp.Text, vbLf)
        ' Only lines before the " *** END OF LISTVIEW *** " marker become rows. If the marker is
        ' missing, ListEndPoint is 0 and no rows load.
        While ComaPoint < ListEndPoint And ComaPoint > 0
            ListView1.Items.Add("BLANK AVIE FOR RECOVER")
            ' The new row is found again by its placeholder text, which is overwritten below, so
            ' only one placeholder exists at any time.
            x = AvieIndex("BLANK AVIE FOR RECOVER")
            ' Each line holds one comma-terminated field for every column after the first, and
            ' then the row's name up to the line feed. With 3 columns, "5,2,Bob" gives sub-items
            ' "5" and "2" and the text "Bob".
            For LoopCounter = 0 To ListView1.Columns.Count - 2
                StopPoint = InStr(y, RTB_FileTemp.Text, ",")
                ListView1.Items(x).SubItems.Add(Mid(RTB_FileTemp.Text, y, StopPoint - y))
                y = StopPoint + 1
            Next
            ListView1.Items(x).SubItems(0).Text = Mid(RTB_FileTemp.Text, y, ComaPoint - y)
            y = ComaPoint + 1
            ComaPoint = InStr(y, RTB_FileTemp.Text, vbLf)
        End While
        ' The rows are sorted once after all of them are loaded.
        ListView1.Sort()

        'Load Hoster Backup into Arrays
        'Sets Round info
        y = InStr(RTB_FileTemp.Text, "Round Number = ")
        ' Mid starts at the label itself, so MakeNumber receives the whole "Round Number = …"
        ' line.
        StopPoint = InStr(y, RTB_FileTemp.Text, vbLf)
        RoundNumber = MakeNumber(Mid(RTB_FileTemp.Text, y, StopPoint - y))
        Label_RoundNumber.Text = "Round " + RoundNumber.ToString + " of " + _
         NUD_NumberOfRounds.Value.ToString()

        y = InStr(RTB_FileTemp.Text, "NextRound = ")
        ' Adding 12, the length of "NextRound = ", skips the label so only the saved button
        ' caption is read.
        y = y + 12
        StopPoint = InStr(y, RTB_FileTemp.Text, vbLf)
        Button_NextRound.Text = Mid(RTB_FileTemp.Text, y, StopPoint - y)
        ' The restored caption sets the phase. "Pick Numbers" enables the picking and checking
        ' buttons and disables Next Round; any other caption does the reverse.
        If Button_NextRound.Text = "Pick Numbers" Then
            Button_NextRound.Enabled = False
            Button_AskForNumbers.Enabled = True
            Button_GetPicks.Enabled = True
            Button_Check.Enabled = True
        Else
            Button_NextRound.Enabled = True
            Button_AskForNumbers.Enabled = False
            Button_GetPicks.Enabled = False
            Button_Check.Enabled = False
        End If
        DapiSpeak("Recovery complete", 5000)
    End Sub

    Private Sub delay_num_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delay_num.SelectedIndexChanged
        ' The delay is 500 ms unless the selected text matches one of the listed choices.
        interval = 500
        If delay_num.Text = "0.1 Seconds" Then interval = 100
        If delay_num.Text = "0.2 Seconds" Then interval = 200
        If delay_num.Text = "0.3 Seconds" Then interval = 300
        If delay_num.Text = "0.4 Seconds" Then interval = 400
        If delay_num.Text = "0.5 Seconds" Then interval = 500
        If delay_num.Text = "0.6 Seconds" Then interval = 600
        If delay_num.Text = "0.7 Seconds" Then interval = 700
        If delay_num.Text = "0.8 Seconds" Then interval = 800
        If delay_num.Text = "0.9 Seconds" Then interval = 900
        If delay_num.Text = "1 Second" Then interval = 1000
        If delay_num.Text = "2 Seconds" Then interval = 2000
    End Sub

    Private Sub ESPdelay_num_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Uses the same text-to-milliseconds mapping, read from delay_num, but stores the result
        ' in ESPinterval.
        ESPinterval = 500
        If delay_num.Text = "0.1 Seconds" Then ESPinterval = 100
        If delay_num.Text = "0.2 Seconds" Then ESPinterval = 200
        If delay_num.Text = "0.3 Seconds" Then ESPinterval = 300
        If delay_num.Text = "0.4 Seconds" Then ESPinterval = 400
        If delay_num.Text = "0.5 Seconds" Then ESPinterval = 500
        If delay_num.Text = "0.6 Seconds" Then ESPinterval = 600
        If delay_num.Text = "0.7 Seconds" Then ESPinterval = 700
        If delay_num.Text = "0.8 Seconds" Then ESPinterval = 800
        If delay_num.Text = "0.9 Seconds" Then ESPinterval = 900
        If delay_num.Text = "1 Second" Then ESPinterval = 1000
        If delay_num.Text = "2 Seconds" Then ESPinterval = 2000
    End Sub

#Region "More Macro Handlers"
    ''' <summary>
    ''' Each macro button speaks its own slot number through SayMacro.
    ''' </summary>
    Private Sub Button_macro1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro1.Click
        SayMacro(1)
    End Sub
    Private Sub Button_macro2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro2.Click
        SayMacro(2)
    End Sub
    Private Sub Button_macro3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro3.Click
        SayMacro(3)
    End Sub
    Private Sub Button_macro4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro4.Click
        SayMacro(4)
    End Sub
    Private Sub Button_macro5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro5.Click
        SayMacro(5)
    End Sub
    Private Sub Button_macro6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro6.Click
        SayMacro(6)
    End Sub
    Private Sub Button_macro7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro7.Click
        SayMacro(7)
    End Sub
    Private Sub Button_macro8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro8.Click
        SayMacro(8)
    End Sub
    Private Sub Button_macro9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro9.Click
        SayMacro(9)
    End Sub
    Private Sub Button_macro10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro10.Click
        SayMacro(10)
    End Sub

    ''' <summary>
    ''' Loads the chosen slot into the editor and puts the slot number in the panel title. The
    ''' Integer is converted to a String implicitly when assigned to y.
    ''' </summary>
    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        Dim x As Integer
        Dim y As String
        x = NumericUpDown2.Value
        y = x
        RichTextBox2.Text = MacroArray.GetValue(x)
        GroupBox_Macro.Text = "Macro " & y
    End Sub
#End Region

#Region "Tie Breaker"
    ''' <summary>
    ''' Fills CheckedListBox1 with "points - name" entries from TBArray2 and TBArray at the same
    ''' index, skipping Nothing names. The table is chosen by TBAN: 0, 1 or 2 for the first of the
    ''' round, day or month points buttons found disabled. If none is disabled, TBAN keeps its
    ''' earlier value.
    ''' </summary>
    Private Sub Button_TieBreaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TieBreaker.Click
        NormalDisplay()
        Button_TieBreaker.Enabled = False
        GB_TieBreaker.BringToFront()
        GB_TieBreaker.Enabled = True
        CheckedListBox1.Items.Clear()
        If Button_pointsround.Enabled = False Then TBAN = 0 _
        Else If Button_pointsday.Enabled = False Then TBAN = 1 _
        Else If Button_pointsmonth.Enabled = False Then TBAN = 2
        ' TBIndex starts at 0, the default for an Integer, so the scan covers the whole array.
        Dim TBIndex As Integer
        While TBIndex < TBArray(TBAN).Length
            If Not (TBArray(TBAN).GetValue(TBIndex) = Nothing) Then
                Dim PointsText As String = TBArray2(TBAN).GetValue(TBIndex)
                CheckedListBox1.Items.Add(PointsText + " - " + TBArray(TBAN).GetValue(TBIndex))
            End If
            TBIndex = TBIndex + 1
        End While
        Button_TieBreaker.Enabled = True
    End Sub

    Private Sub Button_ExitTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitTie.Click
        GB_TieBreaker.SendToBack()
        GB_TieBreaker.Enabled = False
        If MI_ViewBasic.Checked Then BasicDisplay()
    End Sub

    Private Sub Button_StartTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StartTie.Click
        Dim TimeDiff As TimeSpan
        ' ClearSelected removes only the highlight. Checked items stay checked while the checklist
        ' is locked further down.
        CheckedListBox1.ClearSelected()
        GB_TieBreaker.Enabled = False
        Button_StartTie.Enabled = False
        ' Picks, texts and round names from any earlier round are cleared so the tie-breaker
        ' starts empty.
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(RoundNames, 0, RoundNames.Length)
        Array.Clear(RoundPick, 0, RoundPick.Length)
        RTB_TieBreaker.Clear()
        TieStartPauseStart = Now
        DapiSpeak("Starting New TieBreaker", 5000)
        PauseMark = Now
        TimeDiff = PauseMark.Subtract(TieStartPauseStart)
        While TimeDiff.TotalMilliseconds < interval
            PauseMark = Now
            TimeDiff = PauseMark.Subtract(TieStartPauseStart)
        End While
        Button_GetNumbers.Enabled = True
        GB_TieBreaker.Enabled = True
        Button_ListWhoCanAnswer.Enabled = True
        Button_NeedsToAnswer.Enabled = True
        CheckedListBox1.Enabled = False
        ' The answer buttons are enabled and the checklist is locked before WhoCan(1) runs and
        ' players are asked for a number.
        WhoCan(1)
        TieStartPauseStart = Now
        DapiSpeak("Please ESP " + hostname + " a Number from 1 to 100 now", 5000)
        PauseMark = Now
        TimeDiff = PauseMark.Subtract(TieStartPauseStart)
        While TimeDiff.TotalMilliseconds < interval
            PauseMark = Now
            TimeDiff = PauseMark.Subtract(TieStartPauseStart)
        End While
    End Sub
#End Region

End Class
