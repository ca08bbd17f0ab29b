''' <summary>Settings, written to MixnMatchHost.hsf and read at the next start.</summary>
Public Class SettingsTests
    Inherits FormTest

    <Fact>
    Public Sub EditedSettingsAreWrittenOnExitAndLoadedAtTheNextStart()
        Dim Form = ShowForm1()
        ' The edits are made while the odds editor is open. The file check below shows that
        ' pressing its exit button already writes the settings file.
        Form.MI_Editodds.PerformClick()
        Form.NUD_Payout1.Value = 25
        Form.NUD_Payout10.Value = 3
        Form.delay_num.SelectedIndex = 1
        Form.NUD_NumberOfRounds.Value = 8
        Form.NUD_CloseAtRound.Value = 4
        Form.NUD_ListTopPlayers.Value = 5
        Form.NUD_Countdown.Value = 12
        Form.NUD_LengthofString.Value = 4
        Form.CB_AlwaysOnTop.Checked = True
        Form.RB_AllScore.Checked = True
        Form.Button_oddsExit.PerformClick()
        Assert.True(File.Exists(Path.Combine(Folder, "MixnMatchHost.hsf")))
        ' Basic view is chosen before exit so that the next start can be checked for restoring it,
        ' down to a form size equal to GB_BasicSize.
        Form.MI_ViewBasic.PerformClick()
        Form.MI_exit.PerformClick()

        ' A fresh Form1 shown over the same Folder must reload every edited value from the file.
        Dim Again As New Form1()
        Again.Show()

        Assert.Equal(25D, Again.NUD_Payout1.Value)
        Assert.Equal(3D, Again.NUD_Payout10.Value)
        Assert.Equal(1, Again.delay_num.SelectedIndex)
        Assert.Equal(8D, Again.NUD_NumberOfRounds.Value)
        Assert.Equal(4D, Again.NUD_CloseAtRound.Value)
        ' The list-top count comes back as menu text rather than as a spinner value.
        Assert.Equal("List Top 5 Players", Again.MI_ListTopPlayers.Text)
        Assert.Equal(12D, Again.NUD_Countdown.Value)
        Assert.Equal(4D, Again.NUD_LengthofString.Value)
        Assert.True(Again.CB_AlwaysOnTop.Checked And Again.TopMost)
        Assert.True(Again.RB_AllScore.Checked)
        Assert.True(Again.MI_ViewBasic.Checked)
        Assert.Equal(Again.GB_BasicSize.Size, Again.Size)
        ' The round label picks up the reloaded count of 8 rounds.
        Assert.Equal("Round 0 of 8", Again.Label_RoundNumber.Text)
    End Sub

    <Fact>
    Public Sub EachKeyIsReadFromItsOwnLineAndAnythingElseKeepsTheDefault()
        ' A header line, then one key per line. Payout1 is left out, PayOuts3 is over the limit
        ' set below, the list count is 1 and the on-top flag is not a boolean.
        File.WriteAllText(Path.Combine(Folder, "MixnMatchHost.hsf"), "Mix'n'Match Hoster Settings File" + vbLf +
                          "PayOuts10 = 9" + vbLf + "PayOuts3 = 80" + vbLf + "List Top # = 1" + vbLf +
                          "Always On Top = Indeterminate" + vbLf)
        Dim Form As New Form1()
        ' The limit is lowered before Show, so the loaded 80 is clamped to 50. RB_AllScore is
        ' ticked so the final assertion shows that loading switches back to best-match scores.
        Form.NUD_Payout3.Maximum = 50
        Form.RB_AllScore.Checked = True
        Form.Show()

        Assert.Equal(9D, Form.NUD_Payout10.Value)
        ' A key missing from the file keeps its default of 2.
        Assert.Equal(2D, Form.NUD_Payout1.Value)
        Assert.Equal(50D, Form.NUD_Payout3.Value)
        ' A count of 1 gives the singular wording.
        Assert.Equal("List Top Player", Form.MI_ListTopPlayers.Text)
        ' "Indeterminate" is not read as true, so the window stays not topmost.
        Assert.False(Form.TopMost)
        Assert.True(Form.RB_BestMatchScores.Checked)
    End Sub

End Class
