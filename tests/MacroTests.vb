''' <summary>The macro buttons and the macro editor, kept in MixnMatchHost.file.</summary>
Public Class MacroTests
    Inherits FormTest

    ''' <summary>
    ''' Selects the macro, writes its text and saves it. The callers open the editor with
    ''' MI_EditMacros first.
    ''' </summary>
    Private Sub EditMacro(ByVal Form As Form1, ByVal Number As Integer, ByVal Text As String)
        Form.NumericUpDown2.Value = Number
        Form.RichTextBox2.Text = Text
        Form.Button_SaveMacros.PerformClick()
    End Sub

    <Fact>
    Public Sub EditedMacrosAreSavedShownInTooltipsAndSpokenOrWhispered()
        Dim Form = ShowForm1()
        Form.MI_EditMacros.PerformClick()
        Assert.True(Form.GroupBox_Macro.Enabled)
        Form.NumericUpDown2.Value = 2
        ' A macro never edited shows its own name as its text.
        Assert.Equal("Macro 2", Form.RichTextBox2.Text)
        Assert.Equal("Macro 2", Form.GroupBox_Macro.Text)
        EditMacro(Form, 2, "Welcome all" + vbLf + vbLf + "Good luck")
        ' A leading quote makes the first line the tooltip only: "Notes" is shown on the button
        ' but never said.
        EditMacro(Form, 3, """Notes" + vbLf + "Rules are simple")
        Form.Button_MacroExit.PerformClick()
        Assert.False(Form.GroupBox_Macro.Enabled)
        Dim Start = Chat().Length

        Form.Button_macro2.PerformClick()
        Form.Button_macro3.PerformClick()
        Form.MI_EditMacros.PerformClick()
        ' With CheckBox1 set and a name in TextBox3, set inside the reopened editor, the macro is
        ' whispered to that player.
        Form.CheckBox1.Checked = True
        Form.TextBox3.Text = "Alice"
        Form.Button_macro2.PerformClick()

        ' The empty line of macro 2 is not said.
        Assert.Equal("Hoster: Welcome all" + vbLf + "Hoster: Good luck" + vbLf + "Hoster: Rules are simple" + vbLf +
                     "ESP to Alice: Welcome all" + vbLf + "ESP to Alice: Good luck" + vbLf, Chat().Substring(Start))
        ' Macros are kept as @~@ number @~@ text pairs, with line feeds as typed, followed by the
        ' next number.
        Assert.Contains("@~@2@~@Welcome all" + vbLf + vbLf + "Good luck@~@3@~@""Notes" + vbLf + "Rules are simple@~@4@~@", File.ReadAllText(Path.Combine(Folder, "MixnMatchHost.file")))
        Assert.Equal("Welcome all", Form.ToolTip1.GetToolTip(Form.Button_macro2))
        Assert.Equal("Notes", Form.ToolTip1.GetToolTip(Form.Button_macro3))
        ' A new form reads the file in the test folder, so texts and tooltips outlive the form.
        Dim Again = ShowForm1()
        Assert.Equal("Notes", Again.ToolTip1.GetToolTip(Again.Button_macro3))
        Again.Button_macro2.PerformClick()
        Assert.EndsWith("Hoster: Welcome all" + vbLf + "Hoster: Good luck" + vbLf, Chat())
    End Sub

    <Fact>
    Public Sub MacroTenIsSavedAndLoadedAndMissingMacrosGetTheirNames()
        ' The file holds only macros 0 to 2, and macro 2 is empty.
        File.WriteAllText(Path.Combine(Folder, "MixnMatchHost.file"), "@~@0@~@Zero@~@1@~@One@~@2@~@" + vbLf)
        Dim Form = ShowForm1()
        ' The editor opens on macro 1, so it shows "One", not "Zero".
        Assert.Equal("One", Form.RichTextBox2.Text)
        ' Macros missing from the file take their names as text.
        Assert.Equal("Macro 5", Form.ToolTip1.GetToolTip(Form.Button_macro5))
        Form.MI_EditMacros.PerformClick()
        EditMacro(Form, 10, "Ten")
        EditMacro(Form, 9, "Nine")

        Dim Again = ShowForm1()

        Assert.Equal("Nine", Again.ToolTip1.GetToolTip(Again.Button_macro9))
        Assert.Equal("Ten", Again.ToolTip1.GetToolTip(Again.Button_macro10))
        ' Macro 10 is the highest one kept; the file ends with the number 11 and a line feed.
        Assert.EndsWith("@~@9@~@Nine@~@10@~@Ten@~@11@~@" + vbLf, File.ReadAllText(Path.Combine(Folder, "MixnMatchHost.file")))
    End Sub

    <Fact>
    Public Sub ATooltipIsTheFirstLineCutToThirtyCharacters()
        Dim Form = ShowForm1()
        Form.MI_EditMacros.PerformClick()
        ' Cut to 30 characters, "An opening line that runs well past thirty" keeps "An opening
        ' line that runs well".
        EditMacro(Form, 1, "An opening line that runs well past thirty" + vbLf + "second")
        EditMacro(Form, 2, vbLf + "second")
        EditMacro(Form, 3, "")
        EditMacro(Form, 4, "A single line longer than thirty characters")

        ' An empty first line gives a single space, and empty text gives "MacroEmpty".
        Assert.Equal({"An opening line that runs well", " ", "MacroEmpty", "A single line longer than thir"},
                     {Form.Button_macro1, Form.Button_macro2, Form.Button_macro3, Form.Button_macro4}.Select(Function(Button) Form.ToolTip1.GetToolTip(Button)))
    End Sub

End Class
