''' <summary>The points tables, changed, moved, said, saved and loaded.</summary>
Public Class PointsTests
    Inherits FormTest

    ''' <summary>
    ''' The points file in the test folder uses line feeds where the tables show CR LF.
    ''' </summary>
    Private Function Saved() As String
        Return File.ReadAllText(Path.Combine(Folder, "MixnMatchHost.hps"))
    End Function

    <Fact>
    Public Sub UpdateAndAddChangeTheShownTableAnnounceResortAndSave()
        Dim Form = ShowForm1()
        ' Alice gets a day entry, to show that round changes leave the day alone.
        AddPoints(Form, Form.Button_pointsday, "Alice", 5)
        AddPoints(Form, Form.Button_pointsround, "Alice", 5)
        AddPoints(Form, Form.Button_pointsround, "Bob", 3)
        Assert.Equal("Alice = 5" + vbCrLf + "Bob = 3" + vbCrLf, Form.rtb_pointsround.Text)

        ' Adding to an existing name changes it: Bob's 3 + 4 = 7, announced as a change from 3 to
        ' 7.
        AddPoints(Form, Form.Button_pointsround, "Bob", 4)
        ' Choosing Alice loads her 5 into the change box.
        Form.CB_Pointsround.SelectedItem = "Alice"
        Assert.Equal(5D, Form.NUD_pointschange.Value)
        Form.NUD_pointschange.Value = 2
        Form.Button_changepoints.PerformClick()

        ' After Alice is changed to 2, the table is resorted highest first.
        Assert.Equal("Bob = 7" + vbCrLf + "Alice = 2" + vbCrLf, Form.rtb_pointsround.Text)
        Assert.Equal("Alice = 5" + vbCrLf, Form.rtb_pointsday.Text)
        Assert.Contains("Hoster: Bob Has been Manually added to this round with 3 Points", Chat())
        Assert.Contains("Hoster: This Rounds Points for Bob have been Manually Changed from 3 to 7", Chat())
        Assert.Contains("Hoster: This Rounds Points for Alice have been Manually Changed from 5 to 2", Chat())
        Assert.StartsWith("============Round Points===============" + vbLf + "Bob = 7" + vbLf + "Alice = 2" + vbLf, Saved())
    End Sub

    <Fact>
    Public Sub AddWithoutANameIsRefusedAndUpdateWithoutAnAvatarChangesNothing()
        Dim Form = ShowForm1()
        AddPoints(Form, Form.Button_pointsround, "", 5)
        Form.NUD_pointschange.Value = 9
        ' With no avatar chosen, the change does nothing and says nothing, so the chat keeps only
        ' its first line.
        Form.Button_changepoints.PerformClick()

        Assert.Equal({"No Avatar Selected"}, Boxes)
        Assert.Equal("", Form.rtb_pointsround.Text)
        Assert.Equal("Chat window opened" + vbLf, Chat())
    End Sub

    <Fact>
    Public Sub AddToMonthMergesTheDayIntoTheMonthLogsTheWeekAndEmptiesTheDay()
        Dim Form = ShowForm1()
        AddPoints(Form, Form.Button_pointsmonth, "Alice", 10)
        AddPoints(Form, Form.Button_pointsday, "Alice", 4)
        AddPoints(Form, Form.Button_pointsday, "Bob", 6)
        Assert.Equal("Add to Month", Form.button_movepoints.Text)

        ' The confirmation is answered Yes by default.
        Form.button_movepoints.PerformClick()

        Assert.Equal({"Are You Sure you want to Move the Points to the Monthly Total ?"}, Boxes)
        ' Alice's 10 + 4 = 14, and Bob comes in new with 6.
        Assert.Equal("Alice = 14" + vbCrLf + "Bob = 6" + vbCrLf, Form.rtb_pointsmonth.Text)
        Assert.Equal("", Form.rtb_pointsday.Text)
        ' The month table is shown after the move, so its view button is disabled.
        Assert.False(Form.Button_pointsmonth.Enabled)
        ' The week log gets a heading and an "Added on" line, whose stamp is not checked, then the
        ' day's entries highest first.
        Assert.StartsWith("=========Week by Week Points============" + vbCrLf + "====== Added on ", Form.RTB_weekbyweek.Text)
        Assert.EndsWith(" ======" + vbCrLf + "Bob = 6" + vbCrLf + "Alice = 4" + vbCrLf, Form.RTB_weekbyweek.Text)
    End Sub

    <Fact>
    Public Sub AnsweringNoToAMoveLeavesBothTables()
        Dim Form = ShowForm1()
        AddPoints(Form, Form.Button_pointsday, "Bob", 6)
        ' Every box from here on is answered No.
        Answer = DialogResult.No

        Form.button_movepoints.PerformClick()

        Assert.Equal("Bob = 6" + vbCrLf, Form.rtb_pointsday.Text)
        Assert.Equal("", Form.rtb_pointsmonth.Text + Form.RTB_weekbyweek.Text)
    End Sub

    <Fact>
    Public Sub SavePointsWritesAllTablesAndLoadPointsReadsThemBack()
        Dim Form = ShowForm1()
        AddPoints(Form, Form.Button_pointsday, "Bob", 6)
        ' Moves Bob's 6 into the month, so every table has something to save.
        Form.button_movepoints.PerformClick()
        AddPoints(Form, Form.Button_pointsround, "Alice", 5)
        AddPoints(Form, Form.Button_pointsday, "Carl", 2)
        Dim Week = Form.RTB_weekbyweek.Text
        DialogFile = Path.Combine(Folder, "game.hps")
        ' Save and the later Load both take DialogFile, so they share game.hps.
        Form.Button_savepoints.PerformClick()
        AddPoints(Form, Form.Button_pointsround, "Dave", 1)
        AddPoints(Form, Form.Button_pointsmonth, "Bob", 1)

        ' Dave's round point and Bob's month point, added after saving, are gone after the load.
        Form.Button_Loadpoints.PerformClick()

        Assert.Equal("Alice = 5" + vbCrLf, Form.rtb_pointsround.Text)
        Assert.Equal("Carl = 2" + vbCrLf, Form.rtb_pointsday.Text)
        Assert.Equal("Bob = 6" + vbCrLf, Form.rtb_pointsmonth.Text)
        ' Carriage returns are stripped, since the log's line endings differ after a load.
        Assert.Equal(Week.Replace(vbCr, ""), Form.RTB_weekbyweek.Text.Replace(vbCr, ""))
    End Sub

    <Fact>
    Public Sub AFileWithoutTheSectionHeadersIsRefusedAndThePointsStay()
        Dim Form = ShowForm1()
        AddPoints(Form, Form.Button_pointsround, "Alice", 5)
        DialogFile = Path.Combine(Folder, "other.hps")
        ' Points lines with no section headers.
        File.WriteAllText(DialogFile, "Alice = 1" + vbLf + "Bob = 2" + vbLf)

        Form.Button_Loadpoints.PerformClick()

        Assert.Equal({"Error Unable to Load, Unsupported File"}, Boxes)
        ' The refused load leaves the round table as it was.
        Assert.Equal("Alice = 5" + vbCrLf, Form.rtb_pointsround.Text)
    End Sub

    <Fact>
    Public Sub EachViewShowsItsTableAndTheSayButtonsSpeakItsLines()
        Dim Form = ShowForm1()
        Form.Button_Start.PerformClick()
        AddPoints(Form, Form.Button_pointsday, "Carl", 4)
        AddPoints(Form, Form.Button_pointsround, "Alice", 5)
        AddPoints(Form, Form.Button_pointsround, "Bob", 3)
        Dim Start = Chat().Length

        ' Of the four speaking presses, three speak a table and one finds nothing and shows a box.
        ' Spoken lines keep the tables' CR before the line feed.
        Form.Button_saypoints.PerformClick()
        Form.Button_SayRoundPoints.PerformClick()
        Form.Button_GameTotal.PerformClick()
        Form.Button_pointsmonth.PerformClick()
        Form.Button_saypoints.PerformClick()

        Dim Round = "Hoster: Points For Round 1" + vbLf + "Hoster: Alice = 5" + vbCr + vbLf + "Hoster: Bob = 3" + vbCr + vbLf + "Hoster:  ++ End of Points ++ " + vbLf
        Assert.Equal(Round + Round + "Hoster: Points For Today" + vbLf + "Hoster: Carl = 4" + vbCr + vbLf + "Hoster:  ++ End of Points ++ " + vbLf, Chat().Substring(Start))
        Assert.Equal({"Error, No Points to Say"}, Boxes)
        Dim Tables = {Form.rtb_pointsround, Form.rtb_pointsday, Form.rtb_pointsmonth, Form.RTB_weekbyweek}
        ' The week view is pressed first and last, so every button is pressed after another one.
        For Each View In {Form.Button_pointsWBW, Form.Button_pointsround, Form.Button_pointsday, Form.Button_pointsmonth, Form.Button_pointsWBW}
            View.PerformClick()
            Assert.False(View.Enabled)
            ' The lowest child index is the front of the z-order, so this is the table on top.
            Dim OnTop = Tables.OrderBy(Function(Table) Form.Group_regular.Controls.GetChildIndex(Table)).First()
            ' The pressed button and the table on top must sit at the same index in their arrays.
            Assert.Equal(Array.IndexOf({Form.Button_pointsround, Form.Button_pointsday, Form.Button_pointsmonth, Form.Button_pointsWBW}, View), Array.IndexOf(Tables, OnTop))
        Next
    End Sub

End Class
