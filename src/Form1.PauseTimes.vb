Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each pause start is set to Now before a spoken line, and the following loop spins until the
    ''' time since it reaches the pause length.
    ''' </summary>
    Private DrawPauseStart As DateTime
    Private LogonPauseStart As DateTime
    Private TieStartPauseStart As DateTime
    ''' <summary>
    ''' Reused end mark for the draw, logon and tiebreaker waits.
    ''' </summary>
    Private PauseMark As DateTime
    Private TiePickPauseStart As DateTime
    Private WhoCanPauseStart As DateTime
    Private NeedsToAnswerPauseStart As DateTime
    Private AutoFillPauseStart As DateTime
    Private GetPicsPauseEnd As DateTime
    Private TiePickPauseEnd As DateTime
    Private WhoCanPauseEnd As DateTime
    Private NeedsToAnswerPauseEnd As DateTime
    Private ReminderPauseEnd As DateTime
    Private AutoFillPauseEnd As DateTime
    Private ListenAT As DateTime
    Private ListenFinish As DateTime
    Private Day_Saved As DateTime

End Class
