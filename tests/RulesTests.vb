''' <summary>The rules a round rests on: the validity of a string, its score against the host's, the words for a score.</summary>
Public Class RulesTests
    Inherits FormTest

    ''' <summary>
    ''' Calls a non-public instance method of Form1 by name through reflection, so each rule is
    ''' checked without playing a round. A misspelt name makes GetMethod return Nothing and the call
    ''' then fails.
    ''' </summary>
    Private Function Rule(ByVal Form As Form1, ByVal Name As String, ByVal ParamArray Args As Object()) As Object
        Return GetType(Form1).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, Args)
    End Function

    <Fact>
    Public Sub AStringIsValidOnlyWhenItHoldsEachDigitOfItsLengthOnce()
        Dim Form = ShowForm1()
        ' The string length is set on the form before any rule runs, because the expected results
        ' below are worked out for length 4.
        Form.NUD_LengthofString.Value = 4

        ' With length 4 only "4213" passes: "4211" repeats a digit, "42135" is one digit too long
        ' and "421" is one digit too short.
        Assert.Equal({True, False, False, False}, {"4213", "4211", "42135", "421"}.Select(Function(Word) CBool(Rule(Form, "ValidNumbers", Word))))
    End Sub

    <Fact>
    Public Sub APickScoresItsLongestPrefixElseAnyPlaceElseNoMatch()
        Dim Form = ShowForm1()
        Form.NUD_LengthofString.Value = 4

        ' Against host "3142": "3142" scores 4 (all match), "3124" scores 2 (first two), "3412"
        ' scores 1 (first only), "2143" scores 10 (no prefix, but the 1 is in place), and "2413"
        ' and the empty pick both score 20.
        Assert.Equal({4, 2, 1, 10, 20, 20}, {"3142", "3124", "3412", "2143", "2413", ""}.Select(Function(Pick) CInt(Rule(Form, "ReturnScore", Pick, "3142"))))
    End Sub

    <Fact>
    Public Sub EachScoreHasItsWords()
        Dim Form = ShowForm1()
        Form.NUD_LengthofString.Value = 4

        ' Score 4 is worded "All 4 Matched" with the length of 4 set above.
        Assert.Equal({"First Number Matched", "First 2 Numbers Matched", "All 4 Matched", "Any number in correct place", "No Match"},
                     {1, 2, 4, 10, 20}.Select(Function(Score) CStr(Rule(Form, "returnMatch", Score))))
    End Sub

End Class
