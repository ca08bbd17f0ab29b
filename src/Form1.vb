Imports System.Drawing
Imports System.ComponentModel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Public Shared version_no As String = "v1.00"
    Public Shared LastUpdated As String = "2nd March 2007"
    ''' <summary>
    ''' Declared with no As clause, so by VB rules its type is Object and it starts as Nothing. It
    ''' can hold a value of any type, and using it as a path needs a conversion where it is read.
    ''' </summary>
    Public Shared recoverpath
    ''' <summary>
    ''' interval and ESPinterval are plain shared Integers that start at 500. Changing either one
    ''' changes it for every reader in the program, since there is one copy per application rather
    ''' than one per form.
    ''' </summary>
    Public Shared interval As Integer = 500
    Public Shared ESPinterval As Integer = 500
    ''' <summary>
    ''' Total_Round, Total_Day and Total_Month have no initializer, so each starts at 0.
    ''' </summary>
    Public Shared Total_Round As Integer
    Public Shared Total_Day As Integer
    Public Shared Total_Month As Integer
    ''' <summary>
    ''' Holds "Unknown" until some code assigns another value, so readers can display it without
    ''' first checking for Nothing.
    ''' </summary>
    Public Shared hostname As String = "Unknown"
    ''' <summary>
    ''' VB array sizes are upper bounds, so MacroArray(10) has 11 slots, 0 through 10, each Nothing
    ''' until written.
    ''' </summary>
    Public Shared MacroArray(10) As String
    ''' <summary>
    ''' Each (500) array has 501 elements, indices 0 to 500. String slots start as Nothing and
    ''' Integer slots as 0. Index 501 or higher throws IndexOutOfRangeException, so a filling loop
    ''' must stop at 500 or call ReDim Preserve first.
    ''' </summary>
    Public Shared AlreadyWon(500) As String
    ''' <summary>
    ''' These arrays come in same-sized String and Integer pairs (myarround/myarround2,
    ''' myarrday/myarrday2, myarrmonth/myarrmonth2). An index that is valid in one is therefore
    ''' valid in its partner. Resizing one member of a pair without the other breaks that.
    ''' </summary>
    Public Shared myarround(500) As String
    Public Shared myarround2(500) As Integer
    Public Shared myarrday(500) As String
    Public Shared myarrday2(500) As Integer
    Public Shared myarrmonth(500) As String
    Public Shared myarrmonth2(500) As Integer
    ''' <summary>
    ''' Starts at 0 and is shared, so every form instance sees the same count.
    ''' </summary>
    Public Shared RoundNumber As Integer = 0
    ''' <summary>
    ''' GetText/GetTextPick and RoundNames/RoundPick are two more String/Integer pairs of 501
    ''' elements each, with the same 0 to 500 bound.
    ''' </summary>
    Public Shared GetText(500) As String
    Public Shared GetTextPick(500) As Integer
    Public Shared RoundNames(500) As String
    Public Shared RoundPick(500) As Integer
    ''' <summary>
    ''' A single Random for the whole class, seeded once from the system clock when the type is
    ''' initialized. Drawing every value from this one object avoids the repeated sequences that
    ''' separate Random objects created in quick succession can produce, because they may get the
    ''' same clock seed. Random is not thread-safe, so calls from several threads at once can
    ''' corrupt its state.
    ''' </summary>
    Public Shared randObj As New Random
    ''' <summary>
    ''' TBArray and TBArray2 each have three slots, 0 to 2, typed as the base Array class. Each slot
    ''' can therefore hold an array of any element type and rank, is Nothing until assigned, and
    ''' must be read through Array members or a cast.
    ''' </summary>
    Public Shared TBArray(2) As Array
    Public Shared TBArray2(2) As Array
    ''' <summary>
    ''' Starts at 1, not 0.
    ''' </summary>
    Public Shared TBAN As Integer = 1
    ''' <summary>
    ''' Unlike the shared fields above, this field and Payouts are instance fields, so each Form1
    ''' keeps its own copy.
    ''' </summary>
    Private CountDownTimeLeft As Integer
    ''' <summary>
    ''' Payouts has 11 slots, 0 to 10, all Nothing until NumericUpDown controls are stored in them.
    ''' </summary>
    Private Payouts(10) As NumericUpDown

    ''' <summary>
    ''' Declare Ansi marshals every String argument as a single-byte ANSI string in the system code
    ''' page, so characters outside that code page are not preserved. vzdapi.dll is loaded on the
    ''' first call. A missing DLL or entry point raises DllNotFoundException or
    ''' EntryPointNotFoundException at that call, not when the form loads.
    ''' </summary>
    Private Declare Ansi Function DapiStart Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef AppName As String) As Boolean
    Private Declare Ansi Function DapiStop Lib "vzdapi.dll" () As Integer
    Private Declare Ansi Function DapiIsVZThere Lib "vzdapi.dll" () As Boolean
    ''' <summary>
    ''' Buffer is passed ByRef, so the marshaller passes a pointer to the string pointer and copies
    ''' the string back after the call. length and Timeout go by value.
    ''' </summary>
    Private Declare Ansi Function DapiGetText Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef Buffer As String, ByVal length As Integer, ByVal Timeout As Integer) As String
    Private Declare Ansi Function DapiSpeak Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef txt As String, ByVal Timeout As Integer) As Boolean
    ''' <summary>
    ''' Avatar and txt are both ByRef strings marshalled the same way as above, with Timeout passed
    ''' by value. The Boolean result is read as a 4-byte Win32 BOOL by default.
    ''' </summary>
    Private Declare Ansi Function DapiESP Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByRef Avatar As String, <MarshalAs(UnmanagedType.LPStr)> ByRef txt As String, ByVal Timeout As Integer) As Boolean

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before any control field below is touched, because it creates
    ''' those controls and wires their events. Code placed ahead of it would find the fields still
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only when disposing is True, meaning Dispose was called from code rather than from the
        ' finalizer, is it valid to touch other managed objects such as the components container.
        If disposing Then
            ' components stays Nothing if the designer never created a container, so this check
            ' avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is True or False, so Form can still release its own
        ' window handle and resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets procedures attach to them with Handles clauses. Assigning
    ''' a new object to one of these fields moves those handlers to the new object, and setting it
    ''' to Nothing detaches them.
    ''' </summary>
    Friend WithEvents Button_PickNumber As System.Windows.Forms.Button
    Friend WithEvents MI_DeletePlayer As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents CB_AlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents NUD_CloseAtRound As System.Windows.Forms.NumericUpDown
    Friend WithEvents MI_ListPlayersOnly As System.Windows.Forms.MenuItem
    Friend WithEvents LB_Temp As System.Windows.Forms.ListBox
    Friend WithEvents MI_About As System.Windows.Forms.MenuItem
    Friend WithEvents NUD_NumberOfRounds As System.Windows.Forms.NumericUpDown
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_ViewBasic As System.Windows.Forms.MenuItem
    Friend WithEvents MI_ViewNormal As System.Windows.Forms.MenuItem
    Friend WithEvents GB_NormalSize As System.Windows.Forms.GroupBox
    Friend WithEvents GB_BasicSize As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SayRoundPoints As System.Windows.Forms.Button
    Friend WithEvents Button_GameTotal As System.Windows.Forms.Button
    Friend WithEvents NUD_Countdown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUD_ListTopPlayers As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can touch controls
    ''' directly. It fires only while Enabled is True.
    ''' </summary>
    Friend WithEvents CountdownTimer As System.Windows.Forms.Timer
    Friend WithEvents MI_ESPNoneHolders As System.Windows.Forms.MenuItem
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents NUD_Payout1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Payout2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CM_OverRideCheck As System.Windows.Forms.ContextMenu
    Friend WithEvents NUD_Payout3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Payout4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Payout6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Payout7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Payout8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Payout9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CM_ListTop As System.Windows.Forms.ContextMenu
    Friend WithEvents NUD_LengthofString As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CM_ListBox As System.Windows.Forms.ContextMenu
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Group_regular As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label_RoundNumber As System.Windows.Forms.Label
    Friend WithEvents Label_PlayersAnswered As System.Windows.Forms.Label
    Friend WithEvents rtb_pointsround As System.Windows.Forms.RichTextBox
    Friend WithEvents MI_ListTopPlayers As System.Windows.Forms.MenuItem
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents RB_AllScore As System.Windows.Forms.RadioButton
    Friend WithEvents CH_ScoreIn As System.Windows.Forms.ColumnHeader
    Friend WithEvents CH_Numbers As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_AskForNumbers As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsmonth As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_GetPicks As System.Windows.Forms.Button
    Friend WithEvents Button_Check As System.Windows.Forms.Button
    Friend WithEvents Button_pointsround As System.Windows.Forms.Button
    Friend WithEvents Button_pointsday As System.Windows.Forms.Button
    Friend WithEvents Button_pointsmonth As System.Windows.Forms.Button
    Friend WithEvents Button_NextRound As System.Windows.Forms.Button
    Friend WithEvents GB_PayOutOdds As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents MI_Editodds As System.Windows.Forms.MenuItem
    Friend WithEvents MI_EditMacros As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents tb_pointsmanual As System.Windows.Forms.TextBox
    Friend WithEvents Button_addpoints As System.Windows.Forms.Button
    Friend WithEvents NUD_manualadd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_macro9 As System.Windows.Forms.Button
    Friend WithEvents Button_oddsExit As System.Windows.Forms.Button
    Friend WithEvents RB_BestMatchScores As System.Windows.Forms.RadioButton
    Friend WithEvents TB_Temp As System.Windows.Forms.TextBox
    Friend WithEvents rtb_pointsday As System.Windows.Forms.RichTextBox
    Friend WithEvents NUD_Payout10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RTB_Temp As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_saypoints As System.Windows.Forms.Button
    Friend WithEvents CB_Pointsround As System.Windows.Forms.ComboBox
    Friend WithEvents delay_num As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Pointsday As System.Windows.Forms.ComboBox
    Friend WithEvents RTB_FileTemp As System.Windows.Forms.RichTextBox
    Friend WithEvents MI_AutoFill As System.Windows.Forms.MenuItem
    Friend WithEvents CB_Pointsmonth As System.Windows.Forms.ComboBox
    Friend WithEvents NUD_pointschange As System.Windows.Forms.NumericUpDown
    Friend WithEvents CM_AutoFill As System.Windows.Forms.ContextMenu
    Friend WithEvents button_movepoints As System.Windows.Forms.Button
    Friend WithEvents Button_macro10 As System.Windows.Forms.Button
    Friend WithEvents Button_changepoints As System.Windows.Forms.Button
    Friend WithEvents CH_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_Loadpoints As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button_savepoints As System.Windows.Forms.Button
    ''' <summary>
    ''' CH_Name, CH_Numbers and CH_ScoreIn are ColumnHeader objects. They appear in a ListView only
    ''' once added to its Columns collection.
    ''' </summary>
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents RTB_Points As System.Windows.Forms.RichTextBox
    Friend WithEvents NUD_Payout5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RTB_weekbyweek As System.Windows.Forms.RichTextBox
    Friend WithEvents CM_TieBreaker As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_pointsWBW As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Macro As System.Windows.Forms.GroupBox
    Friend WithEvents Button_macro1 As System.Windows.Forms.Button
    Friend WithEvents GB_TieBreaker As System.Windows.Forms.GroupBox
    Friend WithEvents Button_macro2 As System.Windows.Forms.Button
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_exit As System.Windows.Forms.MenuItem
    Friend WithEvents Button_ReSetTie As System.Windows.Forms.Button
    Friend WithEvents Button_macro3 As System.Windows.Forms.Button
    Friend WithEvents Button_macro4 As System.Windows.Forms.Button
    Friend WithEvents Button_macro5 As System.Windows.Forms.Button
    Friend WithEvents Button_NeedsToAnswer As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button_MacroExit As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button_ListWhoCanAnswer As System.Windows.Forms.Button
    Friend WithEvents Button_SaveMacros As System.Windows.Forms.Button
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    ''' <summary>
    ''' ToolTip1 is a component rather than a control, so the designer registers it in the
    ''' components container. That is why Dispose must release that container.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button_DP As System.Windows.Forms.Button
    Friend WithEvents MI_OverRideCheck As System.Windows.Forms.MenuItem
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    Friend WithEvents MI_Recover As System.Windows.Forms.MenuItem
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_GetNumbers As System.Windows.Forms.Button
    Friend WithEvents MI_Start As System.Windows.Forms.MenuItem
    Friend WithEvents Button_StartTie As System.Windows.Forms.Button
    Friend WithEvents Button_ExitTie As System.Windows.Forms.Button
    Friend WithEvents RTB_TieBreaker As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_TieBreaker As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button_macro8 As System.Windows.Forms.Button
    Friend WithEvents Button_macro7 As System.Windows.Forms.Button
    Friend WithEvents Button_macro6 As System.Windows.Forms.Button
#End Region

End Class
