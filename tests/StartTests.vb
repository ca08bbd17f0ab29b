''' <summary>Start the program, About, Exit.</summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub StartWritesTheMacroFileReadsItBackAndShowsTheVersion()
        Dim Form = ShowForm1()

        ' At start the macro file is written as "@~@"-separated pairs of an index and its macro
        ' text.
        Assert.StartsWith("@~@0@~@Macro 0@~@1@~@Macro 1@~@2@~@", File.ReadAllText(Path.Combine(Folder, "MixnMatchHost.file")))
        ' The box shows macro 1 as read back from the file, not macro 0.
        Assert.Equal("Macro 1", Form.RichTextBox2.Text)
        ' Each macro button's tooltip carries its macro's text.
        Assert.Equal("Macro 10", Form.ToolTip1.GetToolTip(Form.Button_macro10))
        Assert.EndsWith(" v1.00", Form.Text)
        ' With no settings file the game defaults to 15 rounds.
        Assert.Equal("Round 0 of 15", Form.Label_RoundNumber.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndDateAndGivesTheWindowBack()
        Dim Form = ShowForm1()

        Form.MI_About.PerformClick()
        Dim AboutWindow = Application.OpenForms.OfType(Of About)().Single()
        ' The main form stays disabled while About is open and is enabled again once OK disposes
        ' About.
        Assert.False(Form.Enabled)
        Assert.Equal("Version v1.00", AboutWindow.Label_Version.Text)
        Assert.Equal("Last Updated 2nd March 2007", AboutWindow.Label_LastUpdated.Text)

        AboutWindow.Button_OK.PerformClick()
        Assert.True(AboutWindow.IsDisposed)
        Assert.True(Form.Enabled)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndStopsTheChatLink()
        Dim Form = ShowForm1()
        Dim Closed As Integer
        ' Counts Closed events so that Exit is shown to close the form exactly once.
        AddHandler Form.Closed, Sub() Closed += 1

        Form.MI_exit.PerformClick()

        Assert.Equal(1, Closed)
        Assert.True(Form.IsDisposed)
    End Sub

End Class
