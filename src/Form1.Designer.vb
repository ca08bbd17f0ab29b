Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.RTB_Temp = New System.Windows.Forms.RichTextBox()
        Me.Group_regular = New System.Windows.Forms.GroupBox()
        Me.Button_pointsWBW = New System.Windows.Forms.Button()
        Me.button_movepoints = New System.Windows.Forms.Button()
        Me.tb_pointsmanual = New System.Windows.Forms.TextBox()
        Me.NUD_pointschange = New System.Windows.Forms.NumericUpDown()
        Me.Button_pointsround = New System.Windows.Forms.Button()
        Me.rtb_pointsround = New System.Windows.Forms.RichTextBox()
        Me.Button_pointsday = New System.Windows.Forms.Button()
        Me.Button_pointsmonth = New System.Windows.Forms.Button()
        Me.rtb_pointsday = New System.Windows.Forms.RichTextBox()
        Me.Button_saypoints = New System.Windows.Forms.Button()
        Me.CM_ListTop = New System.Windows.Forms.ContextMenu()
        Me.MI_ListTopPlayers = New System.Windows.Forms.MenuItem()
        Me.MI_ListPlayersOnly = New System.Windows.Forms.MenuItem()
        Me.CB_Pointsround = New System.Windows.Forms.ComboBox()
        Me.CB_Pointsday = New System.Windows.Forms.ComboBox()
        Me.CB_Pointsmonth = New System.Windows.Forms.ComboBox()
        Me.NUD_manualadd = New System.Windows.Forms.NumericUpDown()
        Me.Button_changepoints = New System.Windows.Forms.Button()
        Me.Button_addpoints = New System.Windows.Forms.Button()
        Me.Button_Loadpoints = New System.Windows.Forms.Button()
        Me.Button_savepoints = New System.Windows.Forms.Button()
        Me.rtb_pointsmonth = New System.Windows.Forms.RichTextBox()
        Me.RTB_weekbyweek = New System.Windows.Forms.RichTextBox()
        Me.RTB_Points = New System.Windows.Forms.RichTextBox()
        Me.GroupBox_Macro = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Button_MacroExit = New System.Windows.Forms.Button()
        Me.Button_SaveMacros = New System.Windows.Forms.Button()
        Me.Button_macro1 = New System.Windows.Forms.Button()
        Me.Button_macro2 = New System.Windows.Forms.Button()
        Me.Button_macro3 = New System.Windows.Forms.Button()
        Me.Button_macro4 = New System.Windows.Forms.Button()
        Me.Button_macro5 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button_DP = New System.Windows.Forms.Button()
        Me.Button_Start = New System.Windows.Forms.Button()
        Me.Button_macro6 = New System.Windows.Forms.Button()
        Me.Button_macro7 = New System.Windows.Forms.Button()
        Me.Button_macro8 = New System.Windows.Forms.Button()
        Me.Button_TieBreaker = New System.Windows.Forms.Button()
        Me.CM_TieBreaker = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.TB_Temp = New System.Windows.Forms.TextBox()
        Me.RTB_TieBreaker = New System.Windows.Forms.RichTextBox()
        Me.Button_ExitTie = New System.Windows.Forms.Button()
        Me.Button_StartTie = New System.Windows.Forms.Button()
        Me.Button_GetNumbers = New System.Windows.Forms.Button()
        Me.CM_AutoFill = New System.Windows.Forms.ContextMenu()
        Me.MI_AutoFill = New System.Windows.Forms.MenuItem()
        Me.Button_PickNumber = New System.Windows.Forms.Button()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.Button_ListWhoCanAnswer = New System.Windows.Forms.Button()
        Me.Button_NeedsToAnswer = New System.Windows.Forms.Button()
        Me.Button_ReSetTie = New System.Windows.Forms.Button()
        Me.GB_TieBreaker = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.CH_Name = New System.Windows.Forms.ColumnHeader()
        Me.CH_Numbers = New System.Windows.Forms.ColumnHeader()
        Me.CH_ScoreIn = New System.Windows.Forms.ColumnHeader()
        Me.CM_ListBox = New System.Windows.Forms.ContextMenu()
        Me.MI_DeletePlayer = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.delay_num = New System.Windows.Forms.ComboBox()
        Me.Button_oddsExit = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MI_Start = New System.Windows.Forms.MenuItem()
        Me.MI_Recover = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MI_exit = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MI_ViewBasic = New System.Windows.Forms.MenuItem()
        Me.MI_ViewNormal = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.MI_EditMacros = New System.Windows.Forms.MenuItem()
        Me.MI_Editodds = New System.Windows.Forms.MenuItem()
        Me.MI_About = New System.Windows.Forms.MenuItem()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.NUD_NumberOfRounds = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CloseAtRound = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ListTopPlayers = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CB_AlwaysOnTop = New System.Windows.Forms.CheckBox()
        Me.GB_PayOutOdds = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_AllScore = New System.Windows.Forms.RadioButton()
        Me.NUD_Countdown = New System.Windows.Forms.NumericUpDown()
        Me.RB_BestMatchScores = New System.Windows.Forms.RadioButton()
        Me.NUD_Payout9 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Payout8 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Payout7 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Payout6 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Payout5 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Payout4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Payout3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Payout2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Payout1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Payout10 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_LengthofString = New System.Windows.Forms.NumericUpDown()
        Me.Button_macro9 = New System.Windows.Forms.Button()
        Me.Button_macro10 = New System.Windows.Forms.Button()
        Me.CM_OverRideCheck = New System.Windows.Forms.ContextMenu()
        Me.MI_OverRideCheck = New System.Windows.Forms.MenuItem()
        Me.MI_ESPNoneHolders = New System.Windows.Forms.MenuItem()
        Me.RTB_FileTemp = New System.Windows.Forms.RichTextBox()
        Me.Label_RoundNumber = New System.Windows.Forms.Label()
        Me.LB_Temp = New System.Windows.Forms.ListBox()
        Me.GB_NormalSize = New System.Windows.Forms.GroupBox()
        Me.GB_BasicSize = New System.Windows.Forms.GroupBox()
        Me.Button_SayRoundPoints = New System.Windows.Forms.Button()
        Me.Button_GameTotal = New System.Windows.Forms.Button()
        Me.CountdownTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Button_NextRound = New System.Windows.Forms.Button()
        Me.Button_Check = New System.Windows.Forms.Button()
        Me.Button_GetPicks = New System.Windows.Forms.Button()
        Me.Button_AskForNumbers = New System.Windows.Forms.Button()
        Me.Label_PlayersAnswered = New System.Windows.Forms.Label()
        Me.Group_regular.SuspendLayout()
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Macro.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_TieBreaker.SuspendLayout()
        CType(Me.NUD_NumberOfRounds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CloseAtRound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_PayOutOdds.SuspendLayout()
        CType(Me.NUD_Countdown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Payout10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_LengthofString, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RTB_Temp
        '
        Me.RTB_Temp.Location = New System.Drawing.Point(360, 288)
        Me.RTB_Temp.Name = "RTB_Temp"
        Me.RTB_Temp.Size = New System.Drawing.Size(80, 16)
        Me.RTB_Temp.TabIndex = 46
        Me.RTB_Temp.TabStop = false
        Me.RTB_Temp.Text = "Temp Rich Text Box"
        Me.RTB_Temp.WordWrap = false
        '
        'Group_regular
        '
        Me.Group_regular.Controls.Add(Me.Button_pointsWBW)
        Me.Group_regular.Controls.Add(Me.button_movepoints)
        Me.Group_regular.Controls.Add(Me.tb_pointsmanual)
        Me.Group_regular.Controls.Add(Me.NUD_pointschange)
        Me.Group_regular.Controls.Add(Me.Button_pointsround)
        Me.Group_regular.Controls.Add(Me.rtb_pointsround)
        Me.Group_regular.Controls.Add(Me.Button_pointsday)
        Me.Group_regular.Controls.Add(Me.Button_pointsmonth)
        Me.Group_regular.Controls.Add(Me.rtb_pointsday)
        Me.Group_regular.Controls.Add(Me.Button_saypoints)
        Me.Group_regular.Controls.Add(Me.CB_Pointsround)
        Me.Group_regular.Controls.Add(Me.CB_Pointsday)
        Me.Group_regular.Controls.Add(Me.CB_Pointsmonth)
        Me.Group_regular.Controls.Add(Me.NUD_manualadd)
        Me.Group_regular.Controls.Add(Me.Button_changepoints)
        Me.Group_regular.Controls.Add(Me.Button_addpoints)
        Me.Group_regular.Controls.Add(Me.Button_Loadpoints)
        Me.Group_regular.Controls.Add(Me.Button_savepoints)
        Me.Group_regular.Controls.Add(Me.rtb_pointsmonth)
        Me.Group_regular.Controls.Add(Me.RTB_weekbyweek)
        Me.Group_regular.Controls.Add(Me.RTB_Points)
        Me.Group_regular.Location = New System.Drawing.Point(248, 0)
        Me.Group_regular.Name = "Group_regular"
        Me.Group_regular.Size = New System.Drawing.Size(160, 248)
        Me.Group_regular.TabIndex = 50
        Me.Group_regular.TabStop = false
        '
        'Button_pointsWBW
        '
        Me.Button_pointsWBW.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_pointsWBW.Location = New System.Drawing.Point(116, 136)
        Me.Button_pointsWBW.Name = "Button_pointsWBW"
        Me.Button_pointsWBW.Size = New System.Drawing.Size(36, 24)
        Me.Button_pointsWBW.TabIndex = 10
        Me.Button_pointsWBW.Text = "WBW"
        '
        'button_movepoints
        '
        Me.button_movepoints.Enabled = false
        Me.button_movepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.button_movepoints.Location = New System.Drawing.Point(72, 112)
        Me.button_movepoints.Name = "button_movepoints"
        Me.button_movepoints.Size = New System.Drawing.Size(80, 24)
        Me.button_movepoints.TabIndex = 7
        '
        'tb_pointsmanual
        '
        Me.tb_pointsmanual.Location = New System.Drawing.Point(8, 204)
        Me.tb_pointsmanual.Name = "tb_pointsmanual"
        Me.tb_pointsmanual.Size = New System.Drawing.Size(104, 20)
        Me.tb_pointsmanual.TabIndex = 6
        Me.tb_pointsmanual.Text = "ManualAdd"
        '
        'NUD_pointschange
        '
        Me.NUD_pointschange.Location = New System.Drawing.Point(8, 184)
        Me.NUD_pointschange.Maximum = New Decimal(New Integer() {-402653185, -1613725636, 54210108, 0})
        Me.NUD_pointschange.Name = "NUD_pointschange"
        Me.NUD_pointschange.Size = New System.Drawing.Size(56, 20)
        Me.NUD_pointschange.TabIndex = 5
        '
        'Button_pointsround
        '
        Me.Button_pointsround.Enabled = false
        Me.Button_pointsround.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_pointsround.Location = New System.Drawing.Point(8, 136)
        Me.Button_pointsround.Name = "Button_pointsround"
        Me.Button_pointsround.Size = New System.Drawing.Size(40, 24)
        Me.Button_pointsround.TabIndex = 3
        Me.Button_pointsround.Text = "Round"
        '
        'rtb_pointsround
        '
        Me.rtb_pointsround.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsround.Name = "rtb_pointsround"
        Me.rtb_pointsround.ReadOnly = true
        Me.rtb_pointsround.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsround.TabIndex = 0
        Me.rtb_pointsround.Text = ""
        '
        'Button_pointsday
        '
        Me.Button_pointsday.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_pointsday.Location = New System.Drawing.Point(48, 136)
        Me.Button_pointsday.Name = "Button_pointsday"
        Me.Button_pointsday.Size = New System.Drawing.Size(30, 24)
        Me.Button_pointsday.TabIndex = 3
        Me.Button_pointsday.Text = "Day"
        '
        'Button_pointsmonth
        '
        Me.Button_pointsmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_pointsmonth.Location = New System.Drawing.Point(78, 136)
        Me.Button_pointsmonth.Name = "Button_pointsmonth"
        Me.Button_pointsmonth.Size = New System.Drawing.Size(38, 24)
        Me.Button_pointsmonth.TabIndex = 3
        Me.Button_pointsmonth.Text = "Month"
        '
        'rtb_pointsday
        '
        Me.rtb_pointsday.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsday.Name = "rtb_pointsday"
        Me.rtb_pointsday.ReadOnly = true
        Me.rtb_pointsday.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsday.TabIndex = 1
        Me.rtb_pointsday.Text = ""
        '
        'Button_saypoints
        '
        Me.Button_saypoints.ContextMenu = Me.CM_ListTop
        Me.Button_saypoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_saypoints.Location = New System.Drawing.Point(8, 112)
        Me.Button_saypoints.Name = "Button_saypoints"
        Me.Button_saypoints.Size = New System.Drawing.Size(64, 24)
        Me.Button_saypoints.TabIndex = 3
        Me.Button_saypoints.Text = "Say Points"
        '
        'CM_ListTop
        '
        Me.CM_ListTop.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ListTopPlayers, Me.MI_ListPlayersOnly})
        '
        'MI_ListTopPlayers
        '
        Me.MI_ListTopPlayers.Index = 0
        Me.MI_ListTopPlayers.Text = "List Top 3 Players"
        '
        'MI_ListPlayersOnly
        '
        Me.MI_ListPlayersOnly.Index = 1
        Me.MI_ListPlayersOnly.Text = "Just List Players (No Points)"
        '
        'CB_Pointsround
        '
        Me.CB_Pointsround.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsround.Name = "CB_Pointsround"
        Me.CB_Pointsround.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsround.TabIndex = 4
        '
        'CB_Pointsday
        '
        Me.CB_Pointsday.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsday.Name = "CB_Pointsday"
        Me.CB_Pointsday.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsday.TabIndex = 4
        '
        'CB_Pointsmonth
        '
        Me.CB_Pointsmonth.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsmonth.Name = "CB_Pointsmonth"
        Me.CB_Pointsmonth.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsmonth.TabIndex = 4
        '
        'NUD_manualadd
        '
        Me.NUD_manualadd.Location = New System.Drawing.Point(8, 224)
        Me.NUD_manualadd.Maximum = New Decimal(New Integer() {-402653185, -1613725636, 54210108, 0})
        Me.NUD_manualadd.Name = "NUD_manualadd"
        Me.NUD_manualadd.Size = New System.Drawing.Size(56, 20)
        Me.NUD_manualadd.TabIndex = 5
        '
        'Button_changepoints
        '
        Me.Button_changepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_changepoints.Location = New System.Drawing.Point(64, 184)
        Me.Button_changepoints.Name = "Button_changepoints"
        Me.Button_changepoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_changepoints.TabIndex = 3
        Me.Button_changepoints.Text = "Update"
        '
        'Button_addpoints
        '
        Me.Button_addpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_addpoints.Location = New System.Drawing.Point(64, 224)
        Me.Button_addpoints.Name = "Button_addpoints"
        Me.Button_addpoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_addpoints.TabIndex = 3
        Me.Button_addpoints.Text = "Add"
        '
        'Button_Loadpoints
        '
        Me.Button_Loadpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_Loadpoints.Location = New System.Drawing.Point(112, 160)
        Me.Button_Loadpoints.Name = "Button_Loadpoints"
        Me.Button_Loadpoints.Size = New System.Drawing.Size(40, 40)
        Me.Button_Loadpoints.TabIndex = 3
        Me.Button_Loadpoints.Text = "Load Points"
        '
        'Button_savepoints
        '
        Me.Button_savepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_savepoints.Location = New System.Drawing.Point(112, 200)
        Me.Button_savepoints.Name = "Button_savepoints"
        Me.Button_savepoints.Size = New System.Drawing.Size(40, 42)
        Me.Button_savepoints.TabIndex = 3
        Me.Button_savepoints.Text = "Save Points"
        '
        'rtb_pointsmonth
        '
        Me.rtb_pointsmonth.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsmonth.Name = "rtb_pointsmonth"
        Me.rtb_pointsmonth.ReadOnly = true
        Me.rtb_pointsmonth.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsmonth.TabIndex = 2
        Me.rtb_pointsmonth.Text = ""
        '
        'RTB_weekbyweek
        '
        Me.RTB_weekbyweek.Location = New System.Drawing.Point(8, 16)
        Me.RTB_weekbyweek.Name = "RTB_weekbyweek"
        Me.RTB_weekbyweek.ReadOnly = true
        Me.RTB_weekbyweek.Size = New System.Drawing.Size(144, 96)
        Me.RTB_weekbyweek.TabIndex = 9
        Me.RTB_weekbyweek.Text = ""
        '
        'RTB_Points
        '
        Me.RTB_Points.Location = New System.Drawing.Point(56, 16)
        Me.RTB_Points.Name = "RTB_Points"
        Me.RTB_Points.Size = New System.Drawing.Size(72, 64)
        Me.RTB_Points.TabIndex = 8
        Me.RTB_Points.Text = ""
        Me.RTB_Points.WordWrap = false
        '
        'GroupBox_Macro
        '
        Me.GroupBox_Macro.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox_Macro.Controls.Add(Me.CheckBox1)
        Me.GroupBox_Macro.Controls.Add(Me.TextBox3)
        Me.GroupBox_Macro.Controls.Add(Me.RichTextBox2)
        Me.GroupBox_Macro.Controls.Add(Me.Button_MacroExit)
        Me.GroupBox_Macro.Controls.Add(Me.Button_SaveMacros)
        Me.GroupBox_Macro.Enabled = false
        Me.GroupBox_Macro.Location = New System.Drawing.Point(248, 0)
        Me.GroupBox_Macro.Name = "GroupBox_Macro"
        Me.GroupBox_Macro.Size = New System.Drawing.Size(160, 248)
        Me.GroupBox_Macro.TabIndex = 57
        Me.GroupBox_Macro.TabStop = false
        Me.GroupBox_Macro.Text = "Macro 1"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(64, 216)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown2.TabIndex = 5
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(104, 192)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 24)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "ESP"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(8, 192)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(88, 20)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(8, 16)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(144, 176)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = "RichTextBox2"
        '
        'Button_MacroExit
        '
        Me.Button_MacroExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_MacroExit.Location = New System.Drawing.Point(8, 216)
        Me.Button_MacroExit.Name = "Button_MacroExit"
        Me.Button_MacroExit.Size = New System.Drawing.Size(48, 23)
        Me.Button_MacroExit.TabIndex = 1
        Me.Button_MacroExit.Text = "Exit Edit"
        '
        'Button_SaveMacros
        '
        Me.Button_SaveMacros.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_SaveMacros.Location = New System.Drawing.Point(112, 216)
        Me.Button_SaveMacros.Name = "Button_SaveMacros"
        Me.Button_SaveMacros.Size = New System.Drawing.Size(40, 23)
        Me.Button_SaveMacros.TabIndex = 1
        Me.Button_SaveMacros.Text = "Save"
        '
        'Button_macro1
        '
        Me.Button_macro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro1.Location = New System.Drawing.Point(0, 224)
        Me.Button_macro1.Name = "Button_macro1"
        Me.Button_macro1.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro1.TabIndex = 58
        Me.Button_macro1.Text = "1"
        '
        'Button_macro2
        '
        Me.Button_macro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro2.Location = New System.Drawing.Point(24, 224)
        Me.Button_macro2.Name = "Button_macro2"
        Me.Button_macro2.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro2.TabIndex = 58
        Me.Button_macro2.Text = "2"
        '
        'Button_macro3
        '
        Me.Button_macro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro3.Location = New System.Drawing.Point(48, 224)
        Me.Button_macro3.Name = "Button_macro3"
        Me.Button_macro3.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro3.TabIndex = 58
        Me.Button_macro3.Text = "3"
        '
        'Button_macro4
        '
        Me.Button_macro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro4.Location = New System.Drawing.Point(72, 224)
        Me.Button_macro4.Name = "Button_macro4"
        Me.Button_macro4.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro4.TabIndex = 58
        Me.Button_macro4.Text = "4"
        '
        'Button_macro5
        '
        Me.Button_macro5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro5.Location = New System.Drawing.Point(96, 224)
        Me.Button_macro5.Name = "Button_macro5"
        Me.Button_macro5.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro5.TabIndex = 58
        Me.Button_macro5.Text = "5"
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = true
        '
        'Label41
        '
        Me.Label41.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label41.Location = New System.Drawing.Point(260, 70)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(80, 16)
        Me.Label41.TabIndex = 61
        Me.Label41.Text = "Close at round"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label41, "Set to 0 to never close")
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(245, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 15)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Countdown in Sec's"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Set to 0 for No countdown")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 15)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Match First 4"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label2, "Set to 0 for No countdown")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 15)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Match First 3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label3, "Set to 0 for No countdown")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 15)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Match First 2"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label5, "Set to 0 for No countdown")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 185)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 15)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "Match First Number"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label6, "Set to 0 for No countdown")
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 215)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 15)
        Me.Label11.TabIndex = 61
        Me.Label11.Text = "Any number(s) in correct place"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label11, "Set to 0 for No countdown")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 15)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Match First 5"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label1, "Set to 0 for No countdown")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 15)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "Match First 6"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label7, "Set to 0 for No countdown")
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 15)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "Match First 7"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label8, "Set to 0 for No countdown")
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 15)
        Me.Label9.TabIndex = 61
        Me.Label9.Text = "Match All 8"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label9, "Set to 0 for No countdown")
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 15)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "Match All 9"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label10, "Set to 0 for No countdown")
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(250, 195)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 15)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "Length of String"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Label12, "Set to 0 for No countdown")
        '
        'Button_DP
        '
        Me.Button_DP.Enabled = false
        Me.Button_DP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_DP.Location = New System.Drawing.Point(168, 192)
        Me.Button_DP.Name = "Button_DP"
        Me.Button_DP.Size = New System.Drawing.Size(36, 32)
        Me.Button_DP.TabIndex = 60
        Me.Button_DP.Text = "DP's"
        '
        'Button_Start
        '
        Me.Button_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_Start.Location = New System.Drawing.Point(168, 160)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(72, 32)
        Me.Button_Start.TabIndex = 60
        Me.Button_Start.Text = "Start"
        '
        'Button_macro6
        '
        Me.Button_macro6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro6.Location = New System.Drawing.Point(120, 224)
        Me.Button_macro6.Name = "Button_macro6"
        Me.Button_macro6.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro6.TabIndex = 58
        Me.Button_macro6.Text = "6"
        '
        'Button_macro7
        '
        Me.Button_macro7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro7.Location = New System.Drawing.Point(144, 224)
        Me.Button_macro7.Name = "Button_macro7"
        Me.Button_macro7.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro7.TabIndex = 58
        Me.Button_macro7.Text = "7"
        '
        'Button_macro8
        '
        Me.Button_macro8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro8.Location = New System.Drawing.Point(168, 224)
        Me.Button_macro8.Name = "Button_macro8"
        Me.Button_macro8.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro8.TabIndex = 58
        Me.Button_macro8.Text = "8"
        '
        'Button_TieBreaker
        '
        Me.Button_TieBreaker.Enabled = false
        Me.Button_TieBreaker.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_TieBreaker.Location = New System.Drawing.Point(204, 192)
        Me.Button_TieBreaker.Name = "Button_TieBreaker"
        Me.Button_TieBreaker.Size = New System.Drawing.Size(36, 32)
        Me.Button_TieBreaker.TabIndex = 60
        Me.Button_TieBreaker.Text = "TB"
        '
        'CM_TieBreaker
        '
        Me.CM_TieBreaker.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ESP Who still needs to Pick"
        '
        'TB_Temp
        '
        Me.TB_Temp.Location = New System.Drawing.Point(360, 304)
        Me.TB_Temp.Name = "TB_Temp"
        Me.TB_Temp.Size = New System.Drawing.Size(80, 20)
        Me.TB_Temp.TabIndex = 3
        Me.TB_Temp.Text = ""
        '
        'RTB_TieBreaker
        '
        Me.RTB_TieBreaker.Location = New System.Drawing.Point(8, 160)
        Me.RTB_TieBreaker.Name = "RTB_TieBreaker"
        Me.RTB_TieBreaker.ReadOnly = true
        Me.RTB_TieBreaker.Size = New System.Drawing.Size(144, 64)
        Me.RTB_TieBreaker.TabIndex = 10
        Me.RTB_TieBreaker.Text = ""
        '
        'Button_ExitTie
        '
        Me.Button_ExitTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_ExitTie.Location = New System.Drawing.Point(104, 224)
        Me.Button_ExitTie.Name = "Button_ExitTie"
        Me.Button_ExitTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ExitTie.TabIndex = 9
        Me.Button_ExitTie.Text = "Exit TB"
        '
        'Button_StartTie
        '
        Me.Button_StartTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_StartTie.Location = New System.Drawing.Point(8, 224)
        Me.Button_StartTie.Name = "Button_StartTie"
        Me.Button_StartTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_StartTie.TabIndex = 9
        Me.Button_StartTie.Text = "Start TB"
        '
        'Button_GetNumbers
        '
        Me.Button_GetNumbers.ContextMenu = Me.CM_AutoFill
        Me.Button_GetNumbers.Enabled = false
        Me.Button_GetNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_GetNumbers.Location = New System.Drawing.Point(8, 48)
        Me.Button_GetNumbers.Name = "Button_GetNumbers"
        Me.Button_GetNumbers.Size = New System.Drawing.Size(64, 16)
        Me.Button_GetNumbers.TabIndex = 9
        Me.Button_GetNumbers.Text = "Get Pics"
        '
        'CM_AutoFill
        '
        Me.CM_AutoFill.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_AutoFill})
        '
        'MI_AutoFill
        '
        Me.MI_AutoFill.Index = 0
        Me.MI_AutoFill.Text = "Auto Pick"
        '
        'Button_PickNumber
        '
        Me.Button_PickNumber.Enabled = false
        Me.Button_PickNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_PickNumber.Location = New System.Drawing.Point(72, 48)
        Me.Button_PickNumber.Name = "Button_PickNumber"
        Me.Button_PickNumber.Size = New System.Drawing.Size(80, 16)
        Me.Button_PickNumber.TabIndex = 9
        Me.Button_PickNumber.Text = "Pick a Number"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 64)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(144, 94)
        Me.CheckedListBox1.TabIndex = 17
        Me.CheckedListBox1.ThreeDCheckBoxes = true
        '
        'Button_ListWhoCanAnswer
        '
        Me.Button_ListWhoCanAnswer.Enabled = false
        Me.Button_ListWhoCanAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_ListWhoCanAnswer.Location = New System.Drawing.Point(8, 32)
        Me.Button_ListWhoCanAnswer.Name = "Button_ListWhoCanAnswer"
        Me.Button_ListWhoCanAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_ListWhoCanAnswer.TabIndex = 9
        Me.Button_ListWhoCanAnswer.Text = "Whos Can Answer"
        '
        'Button_NeedsToAnswer
        '
        Me.Button_NeedsToAnswer.ContextMenu = Me.CM_TieBreaker
        Me.Button_NeedsToAnswer.Enabled = false
        Me.Button_NeedsToAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_NeedsToAnswer.Location = New System.Drawing.Point(8, 16)
        Me.Button_NeedsToAnswer.Name = "Button_NeedsToAnswer"
        Me.Button_NeedsToAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_NeedsToAnswer.TabIndex = 9
        Me.Button_NeedsToAnswer.Text = "Needs to Answer"
        '
        'Button_ReSetTie
        '
        Me.Button_ReSetTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_ReSetTie.Location = New System.Drawing.Point(56, 224)
        Me.Button_ReSetTie.Name = "Button_ReSetTie"
        Me.Button_ReSetTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ReSetTie.TabIndex = 9
        Me.Button_ReSetTie.Text = "ReSet"
        '
        'GB_TieBreaker
        '
        Me.GB_TieBreaker.Controls.Add(Me.RTB_TieBreaker)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ExitTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_StartTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_GetNumbers)
        Me.GB_TieBreaker.Controls.Add(Me.Button_PickNumber)
        Me.GB_TieBreaker.Controls.Add(Me.CheckedListBox1)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ListWhoCanAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_NeedsToAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ReSetTie)
        Me.GB_TieBreaker.Enabled = false
        Me.GB_TieBreaker.Location = New System.Drawing.Point(248, 0)
        Me.GB_TieBreaker.Name = "GB_TieBreaker"
        Me.GB_TieBreaker.Size = New System.Drawing.Size(160, 248)
        Me.GB_TieBreaker.TabIndex = 66
        Me.GB_TieBreaker.TabStop = false
        Me.GB_TieBreaker.Text = "TieBreaker"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH_Name, Me.CH_Numbers, Me.CH_ScoreIn})
        Me.ListView1.ContextMenu = Me.CM_ListBox
        Me.ListView1.FullRowSelect = true
        Me.ListView1.GridLines = true
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = false
        Me.ListView1.Location = New System.Drawing.Point(0, 3)
        Me.ListView1.MultiSelect = false
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(240, 109)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 70
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'CH_Name
        '
        Me.CH_Name.Text = "Player Name"
        Me.CH_Name.Width = 148
        '
        'CH_Numbers
        '
        Me.CH_Numbers.Text = "Numbers"
        Me.CH_Numbers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_Numbers.Width = 71
        '
        'CH_ScoreIn
        '
        Me.CH_ScoreIn.Text = "Scored ?"
        Me.CH_ScoreIn.Width = 0
        '
        'CM_ListBox
        '
        Me.CM_ListBox.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_DeletePlayer, Me.MenuItem5})
        '
        'MI_DeletePlayer
        '
        Me.MI_DeletePlayer.Index = 0
        Me.MI_DeletePlayer.Text = "Delete Player"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.Text = "-"
        '
        'delay_num
        '
        Me.delay_num.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.delay_num.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.delay_num.Items.AddRange(New Object() {"0.1 Seconds", "0.2 Seconds", "0.3 Seconds", "0.4 Seconds", "0.5 Seconds", "0.6 Seconds", "0.7 Seconds", "0.8 Seconds", "0.9 Seconds", "1 Second", "2 Seconds"})
        Me.delay_num.Location = New System.Drawing.Point(310, 20)
        Me.delay_num.Name = "delay_num"
        Me.delay_num.Size = New System.Drawing.Size(88, 21)
        Me.delay_num.TabIndex = 73
        Me.delay_num.TabStop = false
        '
        'Button_oddsExit
        '
        Me.Button_oddsExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Button_oddsExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_oddsExit.Location = New System.Drawing.Point(360, 215)
        Me.Button_oddsExit.Name = "Button_oddsExit"
        Me.Button_oddsExit.Size = New System.Drawing.Size(40, 25)
        Me.Button_oddsExit.TabIndex = 60
        Me.Button_oddsExit.Text = "Exit"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem8, Me.MenuItem3, Me.MI_About})
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Start, Me.MI_Recover, Me.MenuItem4, Me.MI_exit})
        Me.MenuItem2.Text = "File"
        '
        'MI_Start
        '
        Me.MI_Start.Index = 0
        Me.MI_Start.Text = "Start"
        '
        'MI_Recover
        '
        Me.MI_Recover.Index = 1
        Me.MI_Recover.Text = "Recover"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'MI_exit
        '
        Me.MI_exit.Index = 3
        Me.MI_exit.Text = "Exit"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ViewBasic, Me.MI_ViewNormal})
        Me.MenuItem8.Text = "View"
        '
        'MI_ViewBasic
        '
        Me.MI_ViewBasic.Index = 0
        Me.MI_ViewBasic.Text = "Basic"
        '
        'MI_ViewNormal
        '
        Me.MI_ViewNormal.Checked = true
        Me.MI_ViewNormal.Index = 1
        Me.MI_ViewNormal.Text = "Normal"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_EditMacros, Me.MI_Editodds})
        Me.MenuItem3.Text = "Settings"
        '
        'MI_EditMacros
        '
        Me.MI_EditMacros.Index = 0
        Me.MI_EditMacros.Text = "Edit Macro's"
        '
        'MI_Editodds
        '
        Me.MI_Editodds.Index = 1
        Me.MI_Editodds.Text = "Edit Settings"
        '
        'MI_About
        '
        Me.MI_About.Index = 3
        Me.MI_About.Text = "About"
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label16.Location = New System.Drawing.Point(255, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 24)
        Me.Label16.TabIndex = 61
        Me.Label16.Text = "Talk Delay"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label40.Location = New System.Drawing.Point(260, 45)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 16)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "No. of rounds"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_NumberOfRounds
        '
        Me.NUD_NumberOfRounds.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.NUD_NumberOfRounds.Location = New System.Drawing.Point(350, 45)
        Me.NUD_NumberOfRounds.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_NumberOfRounds.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_NumberOfRounds.Name = "NUD_NumberOfRounds"
        Me.NUD_NumberOfRounds.Size = New System.Drawing.Size(48, 20)
        Me.NUD_NumberOfRounds.TabIndex = 0
        Me.NUD_NumberOfRounds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_NumberOfRounds.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_CloseAtRound
        '
        Me.NUD_CloseAtRound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.NUD_CloseAtRound.Location = New System.Drawing.Point(350, 70)
        Me.NUD_CloseAtRound.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_CloseAtRound.Name = "NUD_CloseAtRound"
        Me.NUD_CloseAtRound.Size = New System.Drawing.Size(48, 20)
        Me.NUD_CloseAtRound.TabIndex = 0
        Me.NUD_CloseAtRound.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ListTopPlayers
        '
        Me.NUD_ListTopPlayers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.NUD_ListTopPlayers.Location = New System.Drawing.Point(350, 95)
        Me.NUD_ListTopPlayers.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_ListTopPlayers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ListTopPlayers.Name = "NUD_ListTopPlayers"
        Me.NUD_ListTopPlayers.Size = New System.Drawing.Size(48, 20)
        Me.NUD_ListTopPlayers.TabIndex = 0
        Me.NUD_ListTopPlayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ListTopPlayers.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.Label42.Location = New System.Drawing.Point(245, 95)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 16)
        Me.Label42.TabIndex = 61
        Me.Label42.Text = "List Top # Players"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_AlwaysOnTop
        '
        Me.CB_AlwaysOnTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.CB_AlwaysOnTop.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_AlwaysOnTop.Location = New System.Drawing.Point(250, 220)
        Me.CB_AlwaysOnTop.Name = "CB_AlwaysOnTop"
        Me.CB_AlwaysOnTop.Size = New System.Drawing.Size(100, 20)
        Me.CB_AlwaysOnTop.TabIndex = 75
        Me.CB_AlwaysOnTop.Text = "Always On Top"
        '
        'GB_PayOutOdds
        '
        Me.GB_PayOutOdds.Controls.Add(Me.GroupBox1)
        Me.GB_PayOutOdds.Controls.Add(Me.RB_AllScore)
        Me.GB_PayOutOdds.Controls.Add(Me.delay_num)
        Me.GB_PayOutOdds.Controls.Add(Me.Label41)
        Me.GB_PayOutOdds.Controls.Add(Me.Label16)
        Me.GB_PayOutOdds.Controls.Add(Me.Label40)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_NumberOfRounds)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_CloseAtRound)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_ListTopPlayers)
        Me.GB_PayOutOdds.Controls.Add(Me.Label42)
        Me.GB_PayOutOdds.Controls.Add(Me.CB_AlwaysOnTop)
        Me.GB_PayOutOdds.Controls.Add(Me.Button_oddsExit)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Countdown)
        Me.GB_PayOutOdds.Controls.Add(Me.Label4)
        Me.GB_PayOutOdds.Controls.Add(Me.RB_BestMatchScores)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout9)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout8)
        Me.GB_PayOutOdds.Controls.Add(Me.Label2)
        Me.GB_PayOutOdds.Controls.Add(Me.Label3)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout7)
        Me.GB_PayOutOdds.Controls.Add(Me.Label5)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout6)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout5)
        Me.GB_PayOutOdds.Controls.Add(Me.Label6)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout4)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout3)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout2)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout1)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_Payout10)
        Me.GB_PayOutOdds.Controls.Add(Me.Label11)
        Me.GB_PayOutOdds.Controls.Add(Me.Label1)
        Me.GB_PayOutOdds.Controls.Add(Me.Label7)
        Me.GB_PayOutOdds.Controls.Add(Me.Label8)
        Me.GB_PayOutOdds.Controls.Add(Me.Label9)
        Me.GB_PayOutOdds.Controls.Add(Me.Label10)
        Me.GB_PayOutOdds.Controls.Add(Me.NUD_LengthofString)
        Me.GB_PayOutOdds.Controls.Add(Me.Label12)
        Me.GB_PayOutOdds.Location = New System.Drawing.Point(0, 0)
        Me.GB_PayOutOdds.Name = "GB_PayOutOdds"
        Me.GB_PayOutOdds.Size = New System.Drawing.Size(408, 248)
        Me.GB_PayOutOdds.TabIndex = 79
        Me.GB_PayOutOdds.TabStop = false
        Me.GB_PayOutOdds.Text = "Settings"
        Me.GB_PayOutOdds.Visible = false
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(232, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(5, 235)
        Me.GroupBox1.TabIndex = 77
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "GroupBox1"
        '
        'RB_AllScore
        '
        Me.RB_AllScore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.RB_AllScore.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RB_AllScore.Location = New System.Drawing.Point(245, 145)
        Me.RB_AllScore.Name = "RB_AllScore"
        Me.RB_AllScore.Size = New System.Drawing.Size(155, 20)
        Me.RB_AllScore.TabIndex = 76
        Me.RB_AllScore.Text = "All Score"
        Me.RB_AllScore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Countdown
        '
        Me.NUD_Countdown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.NUD_Countdown.Location = New System.Drawing.Point(350, 120)
        Me.NUD_Countdown.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NUD_Countdown.Name = "NUD_Countdown"
        Me.NUD_Countdown.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Countdown.TabIndex = 0
        Me.NUD_Countdown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Countdown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'RB_BestMatchScores
        '
        Me.RB_BestMatchScores.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.RB_BestMatchScores.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RB_BestMatchScores.Checked = true
        Me.RB_BestMatchScores.Location = New System.Drawing.Point(245, 165)
        Me.RB_BestMatchScores.Name = "RB_BestMatchScores"
        Me.RB_BestMatchScores.Size = New System.Drawing.Size(155, 20)
        Me.RB_BestMatchScores.TabIndex = 76
        Me.RB_BestMatchScores.TabStop = true
        Me.RB_BestMatchScores.Text = "Just Best Match Scores"
        Me.RB_BestMatchScores.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Payout9
        '
        Me.NUD_Payout9.Location = New System.Drawing.Point(175, 20)
        Me.NUD_Payout9.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Payout9.Name = "NUD_Payout9"
        Me.NUD_Payout9.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout9.TabIndex = 0
        Me.NUD_Payout9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout9.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'NUD_Payout8
        '
        Me.NUD_Payout8.Location = New System.Drawing.Point(175, 40)
        Me.NUD_Payout8.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Payout8.Name = "NUD_Payout8"
        Me.NUD_Payout8.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout8.TabIndex = 0
        Me.NUD_Payout8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout8.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'NUD_Payout7
        '
        Me.NUD_Payout7.Location = New System.Drawing.Point(175, 60)
        Me.NUD_Payout7.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Payout7.Name = "NUD_Payout7"
        Me.NUD_Payout7.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout7.TabIndex = 0
        Me.NUD_Payout7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout7.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'NUD_Payout6
        '
        Me.NUD_Payout6.Location = New System.Drawing.Point(175, 80)
        Me.NUD_Payout6.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Payout6.Name = "NUD_Payout6"
        Me.NUD_Payout6.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout6.TabIndex = 0
        Me.NUD_Payout6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout6.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'NUD_Payout5
        '
        Me.NUD_Payout5.Location = New System.Drawing.Point(175, 100)
        Me.NUD_Payout5.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Payout5.Name = "NUD_Payout5"
        Me.NUD_Payout5.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout5.TabIndex = 0
        Me.NUD_Payout5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout5.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Payout4
        '
        Me.NUD_Payout4.Location = New System.Drawing.Point(175, 120)
        Me.NUD_Payout4.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout4.Name = "NUD_Payout4"
        Me.NUD_Payout4.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout4.TabIndex = 0
        Me.NUD_Payout4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout4.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_Payout3
        '
        Me.NUD_Payout3.Location = New System.Drawing.Point(175, 140)
        Me.NUD_Payout3.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout3.Name = "NUD_Payout3"
        Me.NUD_Payout3.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout3.TabIndex = 0
        Me.NUD_Payout3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout3.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'NUD_Payout2
        '
        Me.NUD_Payout2.Location = New System.Drawing.Point(175, 160)
        Me.NUD_Payout2.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout2.Name = "NUD_Payout2"
        Me.NUD_Payout2.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout2.TabIndex = 0
        Me.NUD_Payout2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout2.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NUD_Payout1
        '
        Me.NUD_Payout1.Location = New System.Drawing.Point(175, 180)
        Me.NUD_Payout1.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout1.Name = "NUD_Payout1"
        Me.NUD_Payout1.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout1.TabIndex = 0
        Me.NUD_Payout1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Payout10
        '
        Me.NUD_Payout10.Location = New System.Drawing.Point(175, 210)
        Me.NUD_Payout10.Maximum = New Decimal(New Integer() {268435455, 1042612833, 542101086, 0})
        Me.NUD_Payout10.Name = "NUD_Payout10"
        Me.NUD_Payout10.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Payout10.TabIndex = 0
        Me.NUD_Payout10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Payout10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_LengthofString
        '
        Me.NUD_LengthofString.Location = New System.Drawing.Point(350, 190)
        Me.NUD_LengthofString.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_LengthofString.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_LengthofString.Name = "NUD_LengthofString"
        Me.NUD_LengthofString.Size = New System.Drawing.Size(48, 20)
        Me.NUD_LengthofString.TabIndex = 0
        Me.NUD_LengthofString.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_LengthofString.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Button_macro9
        '
        Me.Button_macro9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro9.Location = New System.Drawing.Point(192, 224)
        Me.Button_macro9.Name = "Button_macro9"
        Me.Button_macro9.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro9.TabIndex = 58
        Me.Button_macro9.Text = "9"
        '
        'Button_macro10
        '
        Me.Button_macro10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_macro10.Location = New System.Drawing.Point(216, 224)
        Me.Button_macro10.Name = "Button_macro10"
        Me.Button_macro10.Size = New System.Drawing.Size(24, 24)
        Me.Button_macro10.TabIndex = 58
        Me.Button_macro10.Text = "10"
        '
        'CM_OverRideCheck
        '
        Me.CM_OverRideCheck.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_OverRideCheck, Me.MI_ESPNoneHolders})
        '
        'MI_OverRideCheck
        '
        Me.MI_OverRideCheck.Index = 0
        Me.MI_OverRideCheck.Text = "Override Check"
        '
        'MI_ESPNoneHolders
        '
        Me.MI_ESPNoneHolders.Index = 1
        Me.MI_ESPNoneHolders.Text = "ESP who've not played this round"
        '
        'RTB_FileTemp
        '
        Me.RTB_FileTemp.Location = New System.Drawing.Point(360, 320)
        Me.RTB_FileTemp.Name = "RTB_FileTemp"
        Me.RTB_FileTemp.Size = New System.Drawing.Size(80, 16)
        Me.RTB_FileTemp.TabIndex = 46
        Me.RTB_FileTemp.TabStop = false
        Me.RTB_FileTemp.Text = "RTB_FileTemp"
        Me.RTB_FileTemp.WordWrap = false
        '
        'Label_RoundNumber
        '
        Me.Label_RoundNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_RoundNumber.Location = New System.Drawing.Point(0, 160)
        Me.Label_RoundNumber.Name = "Label_RoundNumber"
        Me.Label_RoundNumber.Size = New System.Drawing.Size(168, 32)
        Me.Label_RoundNumber.TabIndex = 84
        Me.Label_RoundNumber.Text = "Round 0 of 0"
        Me.Label_RoundNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LB_Temp
        '
        Me.LB_Temp.Location = New System.Drawing.Point(448, 272)
        Me.LB_Temp.Name = "LB_Temp"
        Me.LB_Temp.Size = New System.Drawing.Size(56, 69)
        Me.LB_Temp.TabIndex = 85
        '
        'GB_NormalSize
        '
        Me.GB_NormalSize.Location = New System.Drawing.Point(440, 32)
        Me.GB_NormalSize.Name = "GB_NormalSize"
        Me.GB_NormalSize.Size = New System.Drawing.Size(416, 296)
        Me.GB_NormalSize.TabIndex = 86
        Me.GB_NormalSize.TabStop = false
        Me.GB_NormalSize.Text = "GB Normal Size"
        '
        'GB_BasicSize
        '
        Me.GB_BasicSize.Location = New System.Drawing.Point(512, 136)
        Me.GB_BasicSize.Name = "GB_BasicSize"
        Me.GB_BasicSize.Size = New System.Drawing.Size(246, 336)
        Me.GB_BasicSize.TabIndex = 86
        Me.GB_BasicSize.TabStop = false
        Me.GB_BasicSize.Text = "GB Basic Size"
        '
        'Button_SayRoundPoints
        '
        Me.Button_SayRoundPoints.Enabled = false
        Me.Button_SayRoundPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_SayRoundPoints.Location = New System.Drawing.Point(16, 256)
        Me.Button_SayRoundPoints.Name = "Button_SayRoundPoints"
        Me.Button_SayRoundPoints.Size = New System.Drawing.Size(72, 32)
        Me.Button_SayRoundPoints.TabIndex = 88
        Me.Button_SayRoundPoints.Text = "Round Score"
        '
        'Button_GameTotal
        '
        Me.Button_GameTotal.ContextMenu = Me.CM_ListTop
        Me.Button_GameTotal.Enabled = false
        Me.Button_GameTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_GameTotal.Location = New System.Drawing.Point(144, 256)
        Me.Button_GameTotal.Name = "Button_GameTotal"
        Me.Button_GameTotal.Size = New System.Drawing.Size(72, 32)
        Me.Button_GameTotal.TabIndex = 87
        Me.Button_GameTotal.Text = "Game Total"
        '
        'CountdownTimer
        '
        Me.CountdownTimer.Interval = 1000
        '
        'Button_NextRound
        '
        Me.Button_NextRound.Enabled = false
        Me.Button_NextRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_NextRound.Location = New System.Drawing.Point(120, 112)
        Me.Button_NextRound.Name = "Button_NextRound"
        Me.Button_NextRound.Size = New System.Drawing.Size(120, 24)
        Me.Button_NextRound.TabIndex = 60
        Me.Button_NextRound.Text = "Next Round"
        '
        'Button_Check
        '
        Me.Button_Check.ContextMenu = Me.CM_OverRideCheck
        Me.Button_Check.Enabled = false
        Me.Button_Check.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_Check.Location = New System.Drawing.Point(120, 136)
        Me.Button_Check.Name = "Button_Check"
        Me.Button_Check.Size = New System.Drawing.Size(120, 24)
        Me.Button_Check.TabIndex = 60
        Me.Button_Check.Text = "Check"
        '
        'Button_GetPicks
        '
        Me.Button_GetPicks.Enabled = false
        Me.Button_GetPicks.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_GetPicks.Location = New System.Drawing.Point(0, 136)
        Me.Button_GetPicks.Name = "Button_GetPicks"
        Me.Button_GetPicks.Size = New System.Drawing.Size(120, 24)
        Me.Button_GetPicks.TabIndex = 60
        Me.Button_GetPicks.Text = "Get Players Numbers"
        '
        'Button_AskForNumbers
        '
        Me.Button_AskForNumbers.Enabled = false
        Me.Button_AskForNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_AskForNumbers.Location = New System.Drawing.Point(0, 112)
        Me.Button_AskForNumbers.Name = "Button_AskForNumbers"
        Me.Button_AskForNumbers.Size = New System.Drawing.Size(120, 24)
        Me.Button_AskForNumbers.TabIndex = 60
        Me.Button_AskForNumbers.Text = "Ask For Numbers"
        '
        'Label_PlayersAnswered
        '
        Me.Label_PlayersAnswered.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_PlayersAnswered.Location = New System.Drawing.Point(0, 192)
        Me.Label_PlayersAnswered.Name = "Label_PlayersAnswered"
        Me.Label_PlayersAnswered.Size = New System.Drawing.Size(168, 32)
        Me.Label_PlayersAnswered.TabIndex = 84
        Me.Label_PlayersAnswered.Text = "0 of 0 Answered"
        Me.Label_PlayersAnswered.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(698, 427)
        Me.Controls.Add(Me.Button_SayRoundPoints)
        Me.Controls.Add(Me.Button_GameTotal)
        Me.Controls.Add(Me.GB_BasicSize)
        Me.Controls.Add(Me.GB_NormalSize)
        Me.Controls.Add(Me.LB_Temp)
        Me.Controls.Add(Me.Button_macro1)
        Me.Controls.Add(Me.Button_macro2)
        Me.Controls.Add(Me.Button_macro3)
        Me.Controls.Add(Me.Button_macro4)
        Me.Controls.Add(Me.Button_macro5)
        Me.Controls.Add(Me.Button_DP)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.Button_macro6)
        Me.Controls.Add(Me.Button_macro7)
        Me.Controls.Add(Me.Button_macro8)
        Me.Controls.Add(Me.Button_TieBreaker)
        Me.Controls.Add(Me.TB_Temp)
        Me.Controls.Add(Me.RTB_Temp)
        Me.Controls.Add(Me.Button_macro9)
        Me.Controls.Add(Me.Button_macro10)
        Me.Controls.Add(Me.RTB_FileTemp)
        Me.Controls.Add(Me.Label_RoundNumber)
        Me.Controls.Add(Me.Button_NextRound)
        Me.Controls.Add(Me.Button_Check)
        Me.Controls.Add(Me.Button_GetPicks)
        Me.Controls.Add(Me.Button_AskForNumbers)
        Me.Controls.Add(Me.Label_PlayersAnswered)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.GB_PayOutOdds)
        Me.Controls.Add(Me.Group_regular)
        Me.Controls.Add(Me.GB_TieBreaker)
        Me.Controls.Add(Me.GroupBox_Macro)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Mix'n'Match Hoster "
        Me.Group_regular.ResumeLayout(false)
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox_Macro.ResumeLayout(false)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit
        Me.GB_TieBreaker.ResumeLayout(false)
        CType(Me.NUD_NumberOfRounds, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_CloseAtRound, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).EndInit
        Me.GB_PayOutOdds.ResumeLayout(false)
        CType(Me.NUD_Countdown, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout9, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout8, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout7, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout6, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout5, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout4, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout3, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Payout10, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_LengthofString, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

    End Sub

#End Region

End Class
