Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.delay_num = New System.Windows.Forms.ComboBox
        Me.Group_regular = New System.Windows.Forms.GroupBox
        Me.Button_pointsWBW = New System.Windows.Forms.Button
        Me.button_movepoints = New System.Windows.Forms.Button
        Me.tb_pointsmanual = New System.Windows.Forms.TextBox
        Me.NUD_pointschange = New System.Windows.Forms.NumericUpDown
        Me.Button_pointsround = New System.Windows.Forms.Button
        Me.rtb_pointsround = New System.Windows.Forms.RichTextBox
        Me.Button_pointsday = New System.Windows.Forms.Button
        Me.Button_pointsmonth = New System.Windows.Forms.Button
        Me.rtb_pointsday = New System.Windows.Forms.RichTextBox
        Me.Button_saypoints = New System.Windows.Forms.Button
        Me.CB_Pointsround = New System.Windows.Forms.ComboBox
        Me.CB_Pointsday = New System.Windows.Forms.ComboBox
        Me.CB_Pointsmonth = New System.Windows.Forms.ComboBox
        Me.NUD_manualadd = New System.Windows.Forms.NumericUpDown
        Me.Button_changepoints = New System.Windows.Forms.Button
        Me.Button_addpoints = New System.Windows.Forms.Button
        Me.Button_Loadpoints = New System.Windows.Forms.Button
        Me.Button_savepoints = New System.Windows.Forms.Button
        Me.rtb_pointsmonth = New System.Windows.Forms.RichTextBox
        Me.RTB_weekbyweek = New System.Windows.Forms.RichTextBox
        Me.RTB_Points = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox_Macro = New System.Windows.Forms.GroupBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Button_MacroExit = New System.Windows.Forms.Button
        Me.Button_SaveMacros = New System.Windows.Forms.Button
        Me.Button_macro1 = New System.Windows.Forms.Button
        Me.CM_EditMacros = New System.Windows.Forms.ContextMenu
        Me.MenuItemEditMacros = New System.Windows.Forms.MenuItem
        Me.Button_macro2 = New System.Windows.Forms.Button
        Me.Button_macro3 = New System.Windows.Forms.Button
        Me.Button_macro4 = New System.Windows.Forms.Button
        Me.Button_macro5 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label14 = New System.Windows.Forms.Label
        Me.Button_DP = New System.Windows.Forms.Button
        Me.Button_GetBets = New System.Windows.Forms.Button
        Me.Button_Start = New System.Windows.Forms.Button
        Me.Button_Exit = New System.Windows.Forms.Button
        Me.Button_macro6 = New System.Windows.Forms.Button
        Me.Button_macro7 = New System.Windows.Forms.Button
        Me.Button_macro8 = New System.Windows.Forms.Button
        Me.Button_TieBreaker = New System.Windows.Forms.Button
        Me.CM_TieBreaker = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.TB_Temp = New System.Windows.Forms.TextBox
        Me.RTB_TieBreaker = New System.Windows.Forms.RichTextBox
        Me.Button_ExitTie = New System.Windows.Forms.Button
        Me.Button_StartTie = New System.Windows.Forms.Button
        Me.Button_GetNumbers = New System.Windows.Forms.Button
        Me.Button_PickNumber = New System.Windows.Forms.Button
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.Button_ListWhoCanAnswer = New System.Windows.Forms.Button
        Me.Button_NeedsToAnswer = New System.Windows.Forms.Button
        Me.Button_ReSetTie = New System.Windows.Forms.Button
        Me.GB_TieBreaker = New System.Windows.Forms.GroupBox
        Me.GB_Settings = New System.Windows.Forms.GroupBox
        Me.GB_MaxLimits = New System.Windows.Forms.GroupBox
        Me.NUD_MaxBet = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxPayout = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.GB_BasicSettings = New System.Windows.Forms.GroupBox
        Me.GB_LimitsSettings = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.NUD_MinPlain = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinSplit = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinStreet = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinCorner = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxSplit = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxStreet = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxCorner = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxPlain = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinDozCol = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinSimple = New System.Windows.Forms.NumericUpDown
        Me.NUD_Min5Number = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinLine = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxLine = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxSimple = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxDozCol = New System.Windows.Forms.NumericUpDown
        Me.NUD_Max5Number = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Button_ExitSettings = New System.Windows.Forms.Button
        Me.Button_SaveSettings = New System.Windows.Forms.Button
        Me.Button_LoadSettings = New System.Windows.Forms.Button
        Me.CM_Settings = New System.Windows.Forms.ContextMenu
        Me.MI_EditSettings = New System.Windows.Forms.MenuItem
        Me.Button_NextRound = New System.Windows.Forms.Button
        Me.Button_Recover = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.CH_Name = New System.Windows.Forms.ColumnHeader
        Me.CH_TotalBet = New System.Windows.Forms.ColumnHeader
        Me.CH_Tokens = New System.Windows.Forms.ColumnHeader
        Me.RB_FreeMode = New System.Windows.Forms.RadioButton
        Me.RB_TokenMode = New System.Windows.Forms.RadioButton
        Me.RTB_FileTemp = New System.Windows.Forms.RichTextBox
        Me.GB_TokenMode = New System.Windows.Forms.GroupBox
        Me.GB_TotalTokens = New System.Windows.Forms.GroupBox
        Me.Label_TakenIn = New System.Windows.Forms.Label
        Me.Label_PaidOut = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button_HowManyTokens = New System.Windows.Forms.Button
        Me.GB_PayingOut = New System.Windows.Forms.GroupBox
        Me.NUD_PayOut = New System.Windows.Forms.NumericUpDown
        Me.Button_PayOut = New System.Windows.Forms.Button
        Me.GB_addingtokens = New System.Windows.Forms.GroupBox
        Me.TB_TokenAvie = New System.Windows.Forms.TextBox
        Me.NUD_GetTokenAmount = New System.Windows.Forms.NumericUpDown
        Me.Button_GetTokens = New System.Windows.Forms.Button
        Me.Button_AddTokens = New System.Windows.Forms.Button
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.Button_SpinWheel = New System.Windows.Forms.Button
        Me.Button_ListPlayers = New System.Windows.Forms.Button
        Me.Button_CheckBets = New System.Windows.Forms.Button
        Me.CheckBetsBypass = New System.Windows.Forms.ContextMenu
        Me.MI_ByPassNoneBetters = New System.Windows.Forms.MenuItem
        Me.LB_TooLow = New System.Windows.Forms.ListBox
        Me.LB_TooHigh = New System.Windows.Forms.ListBox
        Me.Button_AskForRegs = New System.Windows.Forms.Button
        Me.Button_SayLimits = New System.Windows.Forms.Button
        Me.Button_ListPlayersBets = New System.Windows.Forms.Button
        Me.CM_PlayerBets = New System.Windows.Forms.ContextMenu
        Me.MI_ListAllBets = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MI_WinningBetsForAllPlayers = New System.Windows.Forms.MenuItem
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.LB_NumbersCalled = New System.Windows.Forms.ListBox
        Me.Button_Summary = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.SBP_Round = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.SBP_Paid = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.SBP_PlayersReged = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel6 = New System.Windows.Forms.StatusBarPanel
        Me.SBP_RoundTotal = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel7 = New System.Windows.Forms.StatusBarPanel
        Me.SBP_LastRound = New System.Windows.Forms.StatusBarPanel
        Me.Button_CountDown = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CM_AutoFill = New System.Windows.Forms.ContextMenu
        Me.MI_AutoFill = New System.Windows.Forms.MenuItem
        Me.Group_regular.SuspendLayout()
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Macro.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_TieBreaker.SuspendLayout()
        Me.GB_Settings.SuspendLayout()
        Me.GB_MaxLimits.SuspendLayout()
        CType(Me.NUD_MaxBet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxPayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_BasicSettings.SuspendLayout()
        Me.GB_LimitsSettings.SuspendLayout()
        CType(Me.NUD_MinPlain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinSplit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinStreet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinCorner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxSplit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxStreet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxCorner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxPlain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinDozCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinSimple, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Min5Number, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxSimple, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxDozCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Max5Number, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_TokenMode.SuspendLayout()
        Me.GB_TotalTokens.SuspendLayout()
        Me.GB_PayingOut.SuspendLayout()
        CType(Me.NUD_PayOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_addingtokens.SuspendLayout()
        CType(Me.NUD_GetTokenAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_Round, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_Paid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_PlayersReged, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_RoundTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SBP_LastRound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(320, 104)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 30
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = ""
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(320, 104)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(80, 32)
        Me.RichTextBox1.TabIndex = 46
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = "RichTextBox1"
        '
        'delay_num
        '
        Me.delay_num.Location = New System.Drawing.Point(4, 32)
        Me.delay_num.Name = "delay_num"
        Me.delay_num.Size = New System.Drawing.Size(88, 21)
        Me.delay_num.TabIndex = 47
        Me.delay_num.TabStop = False
        Me.delay_num.Text = "0.5 Seconds"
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
        Me.Group_regular.Location = New System.Drawing.Point(280, 0)
        Me.Group_regular.Name = "Group_regular"
        Me.Group_regular.Size = New System.Drawing.Size(160, 248)
        Me.Group_regular.TabIndex = 50
        Me.Group_regular.TabStop = False
        Me.Group_regular.Text = "Free Mode"
        '
        'Button_pointsWBW
        '
        Me.Button_pointsWBW.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsWBW.Location = New System.Drawing.Point(116, 136)
        Me.Button_pointsWBW.Name = "Button_pointsWBW"
        Me.Button_pointsWBW.Size = New System.Drawing.Size(36, 24)
        Me.Button_pointsWBW.TabIndex = 10
        Me.Button_pointsWBW.Text = "WBW"
        '
        'button_movepoints
        '
        Me.button_movepoints.Enabled = False
        Me.button_movepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.NUD_pointschange.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.NUD_pointschange.Name = "NUD_pointschange"
        Me.NUD_pointschange.Size = New System.Drawing.Size(56, 20)
        Me.NUD_pointschange.TabIndex = 5
        '
        'Button_pointsround
        '
        Me.Button_pointsround.Enabled = False
        Me.Button_pointsround.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.rtb_pointsround.ReadOnly = True
        Me.rtb_pointsround.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsround.TabIndex = 0
        Me.rtb_pointsround.Text = ""
        '
        'Button_pointsday
        '
        Me.Button_pointsday.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsday.Location = New System.Drawing.Point(48, 136)
        Me.Button_pointsday.Name = "Button_pointsday"
        Me.Button_pointsday.Size = New System.Drawing.Size(30, 24)
        Me.Button_pointsday.TabIndex = 3
        Me.Button_pointsday.Text = "Day"
        '
        'Button_pointsmonth
        '
        Me.Button_pointsmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.rtb_pointsday.ReadOnly = True
        Me.rtb_pointsday.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsday.TabIndex = 1
        Me.rtb_pointsday.Text = ""
        '
        'Button_saypoints
        '
        Me.Button_saypoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_saypoints.Location = New System.Drawing.Point(8, 112)
        Me.Button_saypoints.Name = "Button_saypoints"
        Me.Button_saypoints.Size = New System.Drawing.Size(64, 24)
        Me.Button_saypoints.TabIndex = 3
        Me.Button_saypoints.Text = "Say Points"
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
        Me.NUD_manualadd.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_manualadd.Name = "NUD_manualadd"
        Me.NUD_manualadd.Size = New System.Drawing.Size(56, 20)
        Me.NUD_manualadd.TabIndex = 5
        '
        'Button_changepoints
        '
        Me.Button_changepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_changepoints.Location = New System.Drawing.Point(64, 184)
        Me.Button_changepoints.Name = "Button_changepoints"
        Me.Button_changepoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_changepoints.TabIndex = 3
        Me.Button_changepoints.Text = "Update"
        '
        'Button_addpoints
        '
        Me.Button_addpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_addpoints.Location = New System.Drawing.Point(64, 224)
        Me.Button_addpoints.Name = "Button_addpoints"
        Me.Button_addpoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_addpoints.TabIndex = 3
        Me.Button_addpoints.Text = "Add"
        '
        'Button_Loadpoints
        '
        Me.Button_Loadpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Loadpoints.Location = New System.Drawing.Point(112, 160)
        Me.Button_Loadpoints.Name = "Button_Loadpoints"
        Me.Button_Loadpoints.Size = New System.Drawing.Size(40, 40)
        Me.Button_Loadpoints.TabIndex = 3
        Me.Button_Loadpoints.Text = "Load Points"
        '
        'Button_savepoints
        '
        Me.Button_savepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.rtb_pointsmonth.ReadOnly = True
        Me.rtb_pointsmonth.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsmonth.TabIndex = 2
        Me.rtb_pointsmonth.Text = ""
        '
        'RTB_weekbyweek
        '
        Me.RTB_weekbyweek.Location = New System.Drawing.Point(8, 16)
        Me.RTB_weekbyweek.Name = "RTB_weekbyweek"
        Me.RTB_weekbyweek.ReadOnly = True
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
        Me.RTB_Points.WordWrap = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Talk Delay"
        '
        'GroupBox_Macro
        '
        Me.GroupBox_Macro.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox_Macro.Controls.Add(Me.CheckBox1)
        Me.GroupBox_Macro.Controls.Add(Me.TextBox3)
        Me.GroupBox_Macro.Controls.Add(Me.RichTextBox2)
        Me.GroupBox_Macro.Controls.Add(Me.Button_MacroExit)
        Me.GroupBox_Macro.Controls.Add(Me.Button_SaveMacros)
        Me.GroupBox_Macro.Enabled = False
        Me.GroupBox_Macro.Location = New System.Drawing.Point(280, 0)
        Me.GroupBox_Macro.Name = "GroupBox_Macro"
        Me.GroupBox_Macro.Size = New System.Drawing.Size(160, 248)
        Me.GroupBox_Macro.TabIndex = 57
        Me.GroupBox_Macro.TabStop = False
        Me.GroupBox_Macro.Text = "Macro 1"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(64, 216)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown2.TabIndex = 5
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Button_MacroExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_MacroExit.Location = New System.Drawing.Point(8, 216)
        Me.Button_MacroExit.Name = "Button_MacroExit"
        Me.Button_MacroExit.Size = New System.Drawing.Size(48, 23)
        Me.Button_MacroExit.TabIndex = 1
        Me.Button_MacroExit.Text = "Exit Edit"
        '
        'Button_SaveMacros
        '
        Me.Button_SaveMacros.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SaveMacros.Location = New System.Drawing.Point(112, 216)
        Me.Button_SaveMacros.Name = "Button_SaveMacros"
        Me.Button_SaveMacros.Size = New System.Drawing.Size(40, 23)
        Me.Button_SaveMacros.TabIndex = 1
        Me.Button_SaveMacros.Text = "Save"
        '
        'Button_macro1
        '
        Me.Button_macro1.ContextMenu = Me.CM_EditMacros
        Me.Button_macro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro1.Location = New System.Drawing.Point(72, 228)
        Me.Button_macro1.Name = "Button_macro1"
        Me.Button_macro1.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro1.TabIndex = 58
        Me.Button_macro1.Text = "1"
        '
        'CM_EditMacros
        '
        Me.CM_EditMacros.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemEditMacros})
        '
        'MenuItemEditMacros
        '
        Me.MenuItemEditMacros.Index = 0
        Me.MenuItemEditMacros.Text = "Edit Macros"
        '
        'Button_macro2
        '
        Me.Button_macro2.ContextMenu = Me.CM_EditMacros
        Me.Button_macro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro2.Location = New System.Drawing.Point(88, 228)
        Me.Button_macro2.Name = "Button_macro2"
        Me.Button_macro2.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro2.TabIndex = 58
        Me.Button_macro2.Text = "2"
        '
        'Button_macro3
        '
        Me.Button_macro3.ContextMenu = Me.CM_EditMacros
        Me.Button_macro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro3.Location = New System.Drawing.Point(104, 228)
        Me.Button_macro3.Name = "Button_macro3"
        Me.Button_macro3.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro3.TabIndex = 58
        Me.Button_macro3.Text = "3"
        '
        'Button_macro4
        '
        Me.Button_macro4.ContextMenu = Me.CM_EditMacros
        Me.Button_macro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro4.Location = New System.Drawing.Point(120, 228)
        Me.Button_macro4.Name = "Button_macro4"
        Me.Button_macro4.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro4.TabIndex = 58
        Me.Button_macro4.Text = "4"
        '
        'Button_macro5
        '
        Me.Button_macro5.ContextMenu = Me.CM_EditMacros
        Me.Button_macro5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro5.Location = New System.Drawing.Point(136, 228)
        Me.Button_macro5.Name = "Button_macro5"
        Me.Button_macro5.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro5.TabIndex = 58
        Me.Button_macro5.Text = "5"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Max Payout"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolTip1.SetToolTip(Me.Label14, "Set to 0 for No Maximum Payout")
        '
        'Button_DP
        '
        Me.Button_DP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DP.Location = New System.Drawing.Point(208, 152)
        Me.Button_DP.Name = "Button_DP"
        Me.Button_DP.Size = New System.Drawing.Size(32, 16)
        Me.Button_DP.TabIndex = 60
        Me.Button_DP.Text = "DP's"
        '
        'Button_GetBets
        '
        Me.Button_GetBets.Enabled = False
        Me.Button_GetBets.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetBets.Location = New System.Drawing.Point(104, 152)
        Me.Button_GetBets.Name = "Button_GetBets"
        Me.Button_GetBets.Size = New System.Drawing.Size(96, 24)
        Me.Button_GetBets.TabIndex = 60
        Me.Button_GetBets.Text = "Get Bets"
        '
        'Button_Start
        '
        Me.Button_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Start.Location = New System.Drawing.Point(208, 168)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(64, 16)
        Me.Button_Start.TabIndex = 60
        Me.Button_Start.Text = "Start"
        '
        'Button_Exit
        '
        Me.Button_Exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Exit.Location = New System.Drawing.Point(208, 200)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(64, 16)
        Me.Button_Exit.TabIndex = 60
        Me.Button_Exit.Text = "Exit"
        '
        'Button_macro6
        '
        Me.Button_macro6.ContextMenu = Me.CM_EditMacros
        Me.Button_macro6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro6.Location = New System.Drawing.Point(152, 228)
        Me.Button_macro6.Name = "Button_macro6"
        Me.Button_macro6.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro6.TabIndex = 58
        Me.Button_macro6.Text = "6"
        '
        'Button_macro7
        '
        Me.Button_macro7.ContextMenu = Me.CM_EditMacros
        Me.Button_macro7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro7.Location = New System.Drawing.Point(168, 228)
        Me.Button_macro7.Name = "Button_macro7"
        Me.Button_macro7.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro7.TabIndex = 58
        Me.Button_macro7.Text = "7"
        '
        'Button_macro8
        '
        Me.Button_macro8.ContextMenu = Me.CM_EditMacros
        Me.Button_macro8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro8.Location = New System.Drawing.Point(184, 228)
        Me.Button_macro8.Name = "Button_macro8"
        Me.Button_macro8.Size = New System.Drawing.Size(16, 16)
        Me.Button_macro8.TabIndex = 58
        Me.Button_macro8.Text = "8"
        '
        'Button_TieBreaker
        '
        Me.Button_TieBreaker.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_TieBreaker.Location = New System.Drawing.Point(240, 152)
        Me.Button_TieBreaker.Name = "Button_TieBreaker"
        Me.Button_TieBreaker.Size = New System.Drawing.Size(32, 16)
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
        Me.TB_Temp.Location = New System.Drawing.Point(320, 104)
        Me.TB_Temp.Name = "TB_Temp"
        Me.TB_Temp.Size = New System.Drawing.Size(88, 20)
        Me.TB_Temp.TabIndex = 3
        Me.TB_Temp.Text = ""
        '
        'RTB_TieBreaker
        '
        Me.RTB_TieBreaker.Location = New System.Drawing.Point(8, 160)
        Me.RTB_TieBreaker.Name = "RTB_TieBreaker"
        Me.RTB_TieBreaker.ReadOnly = True
        Me.RTB_TieBreaker.Size = New System.Drawing.Size(144, 64)
        Me.RTB_TieBreaker.TabIndex = 10
        Me.RTB_TieBreaker.Text = ""
        '
        'Button_ExitTie
        '
        Me.Button_ExitTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitTie.Location = New System.Drawing.Point(104, 224)
        Me.Button_ExitTie.Name = "Button_ExitTie"
        Me.Button_ExitTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ExitTie.TabIndex = 9
        Me.Button_ExitTie.Text = "Exit TB"
        '
        'Button_StartTie
        '
        Me.Button_StartTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_StartTie.Location = New System.Drawing.Point(8, 224)
        Me.Button_StartTie.Name = "Button_StartTie"
        Me.Button_StartTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_StartTie.TabIndex = 9
        Me.Button_StartTie.Text = "Start TB"
        '
        'Button_GetNumbers
        '
        Me.Button_GetNumbers.ContextMenu = Me.CM_AutoFill
        Me.Button_GetNumbers.Enabled = False
        Me.Button_GetNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetNumbers.Location = New System.Drawing.Point(8, 48)
        Me.Button_GetNumbers.Name = "Button_GetNumbers"
        Me.Button_GetNumbers.Size = New System.Drawing.Size(64, 16)
        Me.Button_GetNumbers.TabIndex = 9
        Me.Button_GetNumbers.Text = "Get Pics"
        '
        'Button_PickNumber
        '
        Me.Button_PickNumber.Enabled = False
        Me.Button_PickNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.CheckedListBox1.ThreeDCheckBoxes = True
        '
        'Button_ListWhoCanAnswer
        '
        Me.Button_ListWhoCanAnswer.Enabled = False
        Me.Button_ListWhoCanAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListWhoCanAnswer.Location = New System.Drawing.Point(8, 32)
        Me.Button_ListWhoCanAnswer.Name = "Button_ListWhoCanAnswer"
        Me.Button_ListWhoCanAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_ListWhoCanAnswer.TabIndex = 9
        Me.Button_ListWhoCanAnswer.Text = "Whos Can Answer"
        '
        'Button_NeedsToAnswer
        '
        Me.Button_NeedsToAnswer.ContextMenu = Me.CM_TieBreaker
        Me.Button_NeedsToAnswer.Enabled = False
        Me.Button_NeedsToAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NeedsToAnswer.Location = New System.Drawing.Point(8, 16)
        Me.Button_NeedsToAnswer.Name = "Button_NeedsToAnswer"
        Me.Button_NeedsToAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_NeedsToAnswer.TabIndex = 9
        Me.Button_NeedsToAnswer.Text = "Needs to Answer"
        '
        'Button_ReSetTie
        '
        Me.Button_ReSetTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.GB_TieBreaker.Enabled = False
        Me.GB_TieBreaker.Location = New System.Drawing.Point(280, 0)
        Me.GB_TieBreaker.Name = "GB_TieBreaker"
        Me.GB_TieBreaker.Size = New System.Drawing.Size(160, 248)
        Me.GB_TieBreaker.TabIndex = 66
        Me.GB_TieBreaker.TabStop = False
        Me.GB_TieBreaker.Text = "TieBreaker"
        '
        'GB_Settings
        '
        Me.GB_Settings.Controls.Add(Me.GB_MaxLimits)
        Me.GB_Settings.Controls.Add(Me.GB_BasicSettings)
        Me.GB_Settings.Controls.Add(Me.GB_LimitsSettings)
        Me.GB_Settings.Controls.Add(Me.Button_ExitSettings)
        Me.GB_Settings.Controls.Add(Me.Button_SaveSettings)
        Me.GB_Settings.Controls.Add(Me.Button_LoadSettings)
        Me.GB_Settings.Enabled = False
        Me.GB_Settings.Location = New System.Drawing.Point(280, 288)
        Me.GB_Settings.Name = "GB_Settings"
        Me.GB_Settings.Size = New System.Drawing.Size(280, 248)
        Me.GB_Settings.TabIndex = 69
        Me.GB_Settings.TabStop = False
        Me.GB_Settings.Text = "Settings"
        Me.GB_Settings.Visible = False
        '
        'GB_MaxLimits
        '
        Me.GB_MaxLimits.Controls.Add(Me.NUD_MaxBet)
        Me.GB_MaxLimits.Controls.Add(Me.NUD_MaxPayout)
        Me.GB_MaxLimits.Controls.Add(Me.Label13)
        Me.GB_MaxLimits.Controls.Add(Me.Label14)
        Me.GB_MaxLimits.Location = New System.Drawing.Point(176, 96)
        Me.GB_MaxLimits.Name = "GB_MaxLimits"
        Me.GB_MaxLimits.Size = New System.Drawing.Size(96, 112)
        Me.GB_MaxLimits.TabIndex = 65
        Me.GB_MaxLimits.TabStop = False
        Me.GB_MaxLimits.Text = "Max Limits"
        '
        'NUD_MaxBet
        '
        Me.NUD_MaxBet.Location = New System.Drawing.Point(8, 32)
        Me.NUD_MaxBet.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MaxBet.Name = "NUD_MaxBet"
        Me.NUD_MaxBet.Size = New System.Drawing.Size(80, 20)
        Me.NUD_MaxBet.TabIndex = 0
        Me.NUD_MaxBet.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'NUD_MaxPayout
        '
        Me.NUD_MaxPayout.Location = New System.Drawing.Point(8, 72)
        Me.NUD_MaxPayout.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MaxPayout.Name = "NUD_MaxPayout"
        Me.NUD_MaxPayout.Size = New System.Drawing.Size(80, 20)
        Me.NUD_MaxPayout.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 16)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Max Bet"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GB_BasicSettings
        '
        Me.GB_BasicSettings.Controls.Add(Me.delay_num)
        Me.GB_BasicSettings.Controls.Add(Me.Label2)
        Me.GB_BasicSettings.Location = New System.Drawing.Point(176, 16)
        Me.GB_BasicSettings.Name = "GB_BasicSettings"
        Me.GB_BasicSettings.Size = New System.Drawing.Size(96, 72)
        Me.GB_BasicSettings.TabIndex = 63
        Me.GB_BasicSettings.TabStop = False
        Me.GB_BasicSettings.Text = "Basic Settings"
        '
        'GB_LimitsSettings
        '
        Me.GB_LimitsSettings.Controls.Add(Me.Label3)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MinPlain)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MinSplit)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MinStreet)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MinCorner)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MaxSplit)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MaxStreet)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MaxCorner)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MaxPlain)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MinDozCol)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MinSimple)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_Min5Number)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MinLine)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MaxLine)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MaxSimple)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_MaxDozCol)
        Me.GB_LimitsSettings.Controls.Add(Me.NUD_Max5Number)
        Me.GB_LimitsSettings.Controls.Add(Me.Label4)
        Me.GB_LimitsSettings.Controls.Add(Me.Label5)
        Me.GB_LimitsSettings.Controls.Add(Me.Label6)
        Me.GB_LimitsSettings.Controls.Add(Me.Label7)
        Me.GB_LimitsSettings.Controls.Add(Me.Label8)
        Me.GB_LimitsSettings.Controls.Add(Me.Label9)
        Me.GB_LimitsSettings.Controls.Add(Me.Label10)
        Me.GB_LimitsSettings.Controls.Add(Me.Label11)
        Me.GB_LimitsSettings.Controls.Add(Me.Label12)
        Me.GB_LimitsSettings.Location = New System.Drawing.Point(8, 16)
        Me.GB_LimitsSettings.Name = "GB_LimitsSettings"
        Me.GB_LimitsSettings.Size = New System.Drawing.Size(168, 224)
        Me.GB_LimitsSettings.TabIndex = 64
        Me.GB_LimitsSettings.TabStop = False
        Me.GB_LimitsSettings.Text = "Bet Settings"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Min"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_MinPlain
        '
        Me.NUD_MinPlain.Location = New System.Drawing.Point(8, 32)
        Me.NUD_MinPlain.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MinPlain.Name = "NUD_MinPlain"
        Me.NUD_MinPlain.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MinPlain.TabIndex = 0
        Me.NUD_MinPlain.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MinSplit
        '
        Me.NUD_MinSplit.Location = New System.Drawing.Point(8, 56)
        Me.NUD_MinSplit.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MinSplit.Name = "NUD_MinSplit"
        Me.NUD_MinSplit.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MinSplit.TabIndex = 0
        Me.NUD_MinSplit.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MinStreet
        '
        Me.NUD_MinStreet.Location = New System.Drawing.Point(8, 104)
        Me.NUD_MinStreet.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MinStreet.Name = "NUD_MinStreet"
        Me.NUD_MinStreet.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MinStreet.TabIndex = 0
        Me.NUD_MinStreet.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MinCorner
        '
        Me.NUD_MinCorner.Location = New System.Drawing.Point(8, 80)
        Me.NUD_MinCorner.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MinCorner.Name = "NUD_MinCorner"
        Me.NUD_MinCorner.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MinCorner.TabIndex = 0
        Me.NUD_MinCorner.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MaxSplit
        '
        Me.NUD_MaxSplit.Location = New System.Drawing.Point(56, 56)
        Me.NUD_MaxSplit.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MaxSplit.Name = "NUD_MaxSplit"
        Me.NUD_MaxSplit.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MaxSplit.TabIndex = 0
        Me.NUD_MaxSplit.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MaxStreet
        '
        Me.NUD_MaxStreet.Location = New System.Drawing.Point(56, 104)
        Me.NUD_MaxStreet.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MaxStreet.Name = "NUD_MaxStreet"
        Me.NUD_MaxStreet.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MaxStreet.TabIndex = 0
        Me.NUD_MaxStreet.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MaxCorner
        '
        Me.NUD_MaxCorner.Location = New System.Drawing.Point(56, 80)
        Me.NUD_MaxCorner.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MaxCorner.Name = "NUD_MaxCorner"
        Me.NUD_MaxCorner.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MaxCorner.TabIndex = 0
        Me.NUD_MaxCorner.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MaxPlain
        '
        Me.NUD_MaxPlain.Location = New System.Drawing.Point(56, 32)
        Me.NUD_MaxPlain.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MaxPlain.Name = "NUD_MaxPlain"
        Me.NUD_MaxPlain.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MaxPlain.TabIndex = 0
        Me.NUD_MaxPlain.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MinDozCol
        '
        Me.NUD_MinDozCol.Location = New System.Drawing.Point(8, 176)
        Me.NUD_MinDozCol.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MinDozCol.Name = "NUD_MinDozCol"
        Me.NUD_MinDozCol.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MinDozCol.TabIndex = 0
        Me.NUD_MinDozCol.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MinSimple
        '
        Me.NUD_MinSimple.Location = New System.Drawing.Point(8, 200)
        Me.NUD_MinSimple.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MinSimple.Name = "NUD_MinSimple"
        Me.NUD_MinSimple.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MinSimple.TabIndex = 0
        Me.NUD_MinSimple.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_Min5Number
        '
        Me.NUD_Min5Number.Location = New System.Drawing.Point(8, 152)
        Me.NUD_Min5Number.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_Min5Number.Name = "NUD_Min5Number"
        Me.NUD_Min5Number.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Min5Number.TabIndex = 0
        Me.NUD_Min5Number.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MinLine
        '
        Me.NUD_MinLine.Location = New System.Drawing.Point(8, 128)
        Me.NUD_MinLine.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MinLine.Name = "NUD_MinLine"
        Me.NUD_MinLine.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MinLine.TabIndex = 0
        Me.NUD_MinLine.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MaxLine
        '
        Me.NUD_MaxLine.Location = New System.Drawing.Point(56, 128)
        Me.NUD_MaxLine.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MaxLine.Name = "NUD_MaxLine"
        Me.NUD_MaxLine.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MaxLine.TabIndex = 0
        Me.NUD_MaxLine.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MaxSimple
        '
        Me.NUD_MaxSimple.Location = New System.Drawing.Point(56, 200)
        Me.NUD_MaxSimple.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MaxSimple.Name = "NUD_MaxSimple"
        Me.NUD_MaxSimple.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MaxSimple.TabIndex = 0
        Me.NUD_MaxSimple.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_MaxDozCol
        '
        Me.NUD_MaxDozCol.Location = New System.Drawing.Point(56, 176)
        Me.NUD_MaxDozCol.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_MaxDozCol.Name = "NUD_MaxDozCol"
        Me.NUD_MaxDozCol.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MaxDozCol.TabIndex = 0
        Me.NUD_MaxDozCol.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_Max5Number
        '
        Me.NUD_Max5Number.Location = New System.Drawing.Point(56, 152)
        Me.NUD_Max5Number.Maximum = New Decimal(New Integer() {-1530494977, 232830, 0, 0})
        Me.NUD_Max5Number.Name = "NUD_Max5Number"
        Me.NUD_Max5Number.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Max5Number.TabIndex = 0
        Me.NUD_Max5Number.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(56, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Max"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(104, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Plain"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(104, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Split"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(104, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Corner"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(104, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Street"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(104, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 16)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Line"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(104, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 16)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "5-Number"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(104, 176)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Doz/Col"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(104, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 16)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Simple"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Button_ExitSettings
        '
        Me.Button_ExitSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitSettings.Location = New System.Drawing.Point(244, 216)
        Me.Button_ExitSettings.Name = "Button_ExitSettings"
        Me.Button_ExitSettings.Size = New System.Drawing.Size(32, 24)
        Me.Button_ExitSettings.TabIndex = 60
        Me.Button_ExitSettings.Text = "Exit"
        '
        'Button_SaveSettings
        '
        Me.Button_SaveSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SaveSettings.Location = New System.Drawing.Point(210, 216)
        Me.Button_SaveSettings.Name = "Button_SaveSettings"
        Me.Button_SaveSettings.Size = New System.Drawing.Size(34, 24)
        Me.Button_SaveSettings.TabIndex = 60
        Me.Button_SaveSettings.Text = "Save"
        '
        'Button_LoadSettings
        '
        Me.Button_LoadSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_LoadSettings.Location = New System.Drawing.Point(176, 216)
        Me.Button_LoadSettings.Name = "Button_LoadSettings"
        Me.Button_LoadSettings.Size = New System.Drawing.Size(34, 24)
        Me.Button_LoadSettings.TabIndex = 60
        Me.Button_LoadSettings.Text = "Load"
        '
        'CM_Settings
        '
        Me.CM_Settings.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_EditSettings})
        '
        'MI_EditSettings
        '
        Me.MI_EditSettings.Index = 0
        Me.MI_EditSettings.Text = "Edit Settings"
        '
        'Button_NextRound
        '
        Me.Button_NextRound.Enabled = False
        Me.Button_NextRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NextRound.Location = New System.Drawing.Point(72, 176)
        Me.Button_NextRound.Name = "Button_NextRound"
        Me.Button_NextRound.Size = New System.Drawing.Size(64, 24)
        Me.Button_NextRound.TabIndex = 60
        Me.Button_NextRound.Text = "Next Round"
        '
        'Button_Recover
        '
        Me.Button_Recover.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Recover.Location = New System.Drawing.Point(208, 184)
        Me.Button_Recover.Name = "Button_Recover"
        Me.Button_Recover.Size = New System.Drawing.Size(64, 16)
        Me.Button_Recover.TabIndex = 60
        Me.Button_Recover.Text = "Recover"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH_Name, Me.CH_TotalBet, Me.CH_Tokens})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(272, 96)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 70
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'CH_Name
        '
        Me.CH_Name.Text = "Player Name"
        Me.CH_Name.Width = 118
        '
        'CH_TotalBet
        '
        Me.CH_TotalBet.Text = "Total Bet"
        Me.CH_TotalBet.Width = 67
        '
        'CH_Tokens
        '
        Me.CH_Tokens.Text = "Tokens"
        Me.CH_Tokens.Width = 67
        '
        'RB_FreeMode
        '
        Me.RB_FreeMode.Checked = True
        Me.RB_FreeMode.Location = New System.Drawing.Point(208, 232)
        Me.RB_FreeMode.Name = "RB_FreeMode"
        Me.RB_FreeMode.Size = New System.Drawing.Size(48, 16)
        Me.RB_FreeMode.TabIndex = 71
        Me.RB_FreeMode.TabStop = True
        Me.RB_FreeMode.Text = "Free"
        '
        'RB_TokenMode
        '
        Me.RB_TokenMode.Location = New System.Drawing.Point(208, 217)
        Me.RB_TokenMode.Name = "RB_TokenMode"
        Me.RB_TokenMode.Size = New System.Drawing.Size(64, 16)
        Me.RB_TokenMode.TabIndex = 71
        Me.RB_TokenMode.Text = "Token"
        '
        'RTB_FileTemp
        '
        Me.RTB_FileTemp.Location = New System.Drawing.Point(344, 140)
        Me.RTB_FileTemp.Name = "RTB_FileTemp"
        Me.RTB_FileTemp.ReadOnly = True
        Me.RTB_FileTemp.Size = New System.Drawing.Size(56, 24)
        Me.RTB_FileTemp.TabIndex = 72
        Me.RTB_FileTemp.Text = ""
        Me.RTB_FileTemp.WordWrap = False
        '
        'GB_TokenMode
        '
        Me.GB_TokenMode.Controls.Add(Me.GB_TotalTokens)
        Me.GB_TokenMode.Controls.Add(Me.Button_HowManyTokens)
        Me.GB_TokenMode.Controls.Add(Me.GB_PayingOut)
        Me.GB_TokenMode.Controls.Add(Me.GB_addingtokens)
        Me.GB_TokenMode.Location = New System.Drawing.Point(280, 0)
        Me.GB_TokenMode.Name = "GB_TokenMode"
        Me.GB_TokenMode.Size = New System.Drawing.Size(160, 248)
        Me.GB_TokenMode.TabIndex = 73
        Me.GB_TokenMode.TabStop = False
        Me.GB_TokenMode.Text = "Token Mode"
        '
        'GB_TotalTokens
        '
        Me.GB_TotalTokens.Controls.Add(Me.Label_TakenIn)
        Me.GB_TotalTokens.Controls.Add(Me.Label_PaidOut)
        Me.GB_TotalTokens.Controls.Add(Me.Label15)
        Me.GB_TotalTokens.Controls.Add(Me.Label1)
        Me.GB_TotalTokens.Location = New System.Drawing.Point(8, 136)
        Me.GB_TotalTokens.Name = "GB_TotalTokens"
        Me.GB_TotalTokens.Size = New System.Drawing.Size(144, 56)
        Me.GB_TotalTokens.TabIndex = 3
        Me.GB_TotalTokens.TabStop = False
        Me.GB_TotalTokens.Text = "Todays Totals"
        '
        'Label_TakenIn
        '
        Me.Label_TakenIn.Location = New System.Drawing.Point(64, 16)
        Me.Label_TakenIn.Name = "Label_TakenIn"
        Me.Label_TakenIn.Size = New System.Drawing.Size(72, 16)
        Me.Label_TakenIn.TabIndex = 3
        Me.Label_TakenIn.Text = "0"
        '
        'Label_PaidOut
        '
        Me.Label_PaidOut.Location = New System.Drawing.Point(64, 32)
        Me.Label_PaidOut.Name = "Label_PaidOut"
        Me.Label_PaidOut.Size = New System.Drawing.Size(72, 16)
        Me.Label_PaidOut.TabIndex = 3
        Me.Label_PaidOut.Text = "0"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 16)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Paid Out ="
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Taken In ="
        '
        'Button_HowManyTokens
        '
        Me.Button_HowManyTokens.Location = New System.Drawing.Point(8, 112)
        Me.Button_HowManyTokens.Name = "Button_HowManyTokens"
        Me.Button_HowManyTokens.Size = New System.Drawing.Size(144, 23)
        Me.Button_HowManyTokens.TabIndex = 2
        Me.Button_HowManyTokens.Text = "Say How Many Tokens"
        '
        'GB_PayingOut
        '
        Me.GB_PayingOut.Controls.Add(Me.NUD_PayOut)
        Me.GB_PayingOut.Controls.Add(Me.Button_PayOut)
        Me.GB_PayingOut.Location = New System.Drawing.Point(8, 192)
        Me.GB_PayingOut.Name = "GB_PayingOut"
        Me.GB_PayingOut.Size = New System.Drawing.Size(144, 48)
        Me.GB_PayingOut.TabIndex = 1
        Me.GB_PayingOut.TabStop = False
        Me.GB_PayingOut.Text = "Paying Out Tokens"
        '
        'NUD_PayOut
        '
        Me.NUD_PayOut.Location = New System.Drawing.Point(8, 16)
        Me.NUD_PayOut.Maximum = New Decimal(New Integer() {-469762049, -590869294, 5421010, 0})
        Me.NUD_PayOut.Name = "NUD_PayOut"
        Me.NUD_PayOut.Size = New System.Drawing.Size(72, 20)
        Me.NUD_PayOut.TabIndex = 1
        '
        'Button_PayOut
        '
        Me.Button_PayOut.Location = New System.Drawing.Point(80, 16)
        Me.Button_PayOut.Name = "Button_PayOut"
        Me.Button_PayOut.Size = New System.Drawing.Size(56, 24)
        Me.Button_PayOut.TabIndex = 2
        Me.Button_PayOut.Text = "Pay Out"
        '
        'GB_addingtokens
        '
        Me.GB_addingtokens.Controls.Add(Me.TB_TokenAvie)
        Me.GB_addingtokens.Controls.Add(Me.NUD_GetTokenAmount)
        Me.GB_addingtokens.Controls.Add(Me.Button_GetTokens)
        Me.GB_addingtokens.Controls.Add(Me.Button_AddTokens)
        Me.GB_addingtokens.Location = New System.Drawing.Point(8, 16)
        Me.GB_addingtokens.Name = "GB_addingtokens"
        Me.GB_addingtokens.Size = New System.Drawing.Size(144, 96)
        Me.GB_addingtokens.TabIndex = 0
        Me.GB_addingtokens.TabStop = False
        Me.GB_addingtokens.Text = "Adding Tokens"
        '
        'TB_TokenAvie
        '
        Me.TB_TokenAvie.Location = New System.Drawing.Point(8, 16)
        Me.TB_TokenAvie.Name = "TB_TokenAvie"
        Me.TB_TokenAvie.Size = New System.Drawing.Size(128, 20)
        Me.TB_TokenAvie.TabIndex = 0
        Me.TB_TokenAvie.Text = ""
        '
        'NUD_GetTokenAmount
        '
        Me.NUD_GetTokenAmount.Location = New System.Drawing.Point(8, 40)
        Me.NUD_GetTokenAmount.Maximum = New Decimal(New Integer() {-469762049, -590869294, 5421010, 0})
        Me.NUD_GetTokenAmount.Name = "NUD_GetTokenAmount"
        Me.NUD_GetTokenAmount.Size = New System.Drawing.Size(72, 20)
        Me.NUD_GetTokenAmount.TabIndex = 1
        '
        'Button_GetTokens
        '
        Me.Button_GetTokens.Location = New System.Drawing.Point(80, 40)
        Me.Button_GetTokens.Name = "Button_GetTokens"
        Me.Button_GetTokens.Size = New System.Drawing.Size(56, 48)
        Me.Button_GetTokens.TabIndex = 2
        Me.Button_GetTokens.Text = "Get Tokens"
        '
        'Button_AddTokens
        '
        Me.Button_AddTokens.Location = New System.Drawing.Point(8, 64)
        Me.Button_AddTokens.Name = "Button_AddTokens"
        Me.Button_AddTokens.Size = New System.Drawing.Size(72, 24)
        Me.Button_AddTokens.TabIndex = 2
        Me.Button_AddTokens.Text = "Add Tokens"
        '
        'Button_Delete
        '
        Me.Button_Delete.Enabled = False
        Me.Button_Delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Delete.Location = New System.Drawing.Point(72, 200)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(64, 24)
        Me.Button_Delete.TabIndex = 60
        Me.Button_Delete.Text = "Delete"
        '
        'Button_SpinWheel
        '
        Me.Button_SpinWheel.Enabled = False
        Me.Button_SpinWheel.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SpinWheel.Location = New System.Drawing.Point(136, 200)
        Me.Button_SpinWheel.Name = "Button_SpinWheel"
        Me.Button_SpinWheel.Size = New System.Drawing.Size(64, 24)
        Me.Button_SpinWheel.TabIndex = 60
        Me.Button_SpinWheel.Text = "Spin Wheel"
        '
        'Button_ListPlayers
        '
        Me.Button_ListPlayers.Enabled = False
        Me.Button_ListPlayers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListPlayers.Location = New System.Drawing.Point(8, 200)
        Me.Button_ListPlayers.Name = "Button_ListPlayers"
        Me.Button_ListPlayers.Size = New System.Drawing.Size(64, 24)
        Me.Button_ListPlayers.TabIndex = 60
        Me.Button_ListPlayers.Text = "List Players"
        '
        'Button_CheckBets
        '
        Me.Button_CheckBets.ContextMenu = Me.CM_Settings
        Me.Button_CheckBets.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_CheckBets.Location = New System.Drawing.Point(136, 176)
        Me.Button_CheckBets.Name = "Button_CheckBets"
        Me.Button_CheckBets.Size = New System.Drawing.Size(64, 24)
        Me.Button_CheckBets.TabIndex = 60
        Me.Button_CheckBets.Text = "Check Bets"
        '
        'CheckBetsBypass
        '
        Me.CheckBetsBypass.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ByPassNoneBetters})
        '
        'MI_ByPassNoneBetters
        '
        Me.MI_ByPassNoneBetters.Index = 0
        Me.MI_ByPassNoneBetters.Text = "ByPass None Betters"
        '
        'LB_TooLow
        '
        Me.LB_TooLow.Location = New System.Drawing.Point(320, 156)
        Me.LB_TooLow.Name = "LB_TooLow"
        Me.LB_TooLow.Size = New System.Drawing.Size(32, 30)
        Me.LB_TooLow.TabIndex = 74
        Me.LB_TooLow.Visible = False
        '
        'LB_TooHigh
        '
        Me.LB_TooHigh.Location = New System.Drawing.Point(360, 156)
        Me.LB_TooHigh.Name = "LB_TooHigh"
        Me.LB_TooHigh.Size = New System.Drawing.Size(40, 30)
        Me.LB_TooHigh.TabIndex = 74
        Me.LB_TooHigh.Visible = False
        '
        'Button_AskForRegs
        '
        Me.Button_AskForRegs.Enabled = False
        Me.Button_AskForRegs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AskForRegs.Location = New System.Drawing.Point(8, 152)
        Me.Button_AskForRegs.Name = "Button_AskForRegs"
        Me.Button_AskForRegs.Size = New System.Drawing.Size(96, 24)
        Me.Button_AskForRegs.TabIndex = 60
        Me.Button_AskForRegs.Text = "Ask For Regs"
        '
        'Button_SayLimits
        '
        Me.Button_SayLimits.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SayLimits.Location = New System.Drawing.Point(8, 176)
        Me.Button_SayLimits.Name = "Button_SayLimits"
        Me.Button_SayLimits.Size = New System.Drawing.Size(64, 24)
        Me.Button_SayLimits.TabIndex = 60
        Me.Button_SayLimits.Text = "Say Limits"
        '
        'Button_ListPlayersBets
        '
        Me.Button_ListPlayersBets.ContextMenu = Me.CM_PlayerBets
        Me.Button_ListPlayersBets.Enabled = False
        Me.Button_ListPlayersBets.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListPlayersBets.Location = New System.Drawing.Point(8, 224)
        Me.Button_ListPlayersBets.Name = "Button_ListPlayersBets"
        Me.Button_ListPlayersBets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button_ListPlayersBets.Size = New System.Drawing.Size(64, 24)
        Me.Button_ListPlayersBets.TabIndex = 60
        Me.Button_ListPlayersBets.Text = "Player Bets"
        '
        'CM_PlayerBets
        '
        Me.CM_PlayerBets.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ListAllBets, Me.MenuItem3, Me.MI_WinningBetsForAllPlayers})
        '
        'MI_ListAllBets
        '
        Me.MI_ListAllBets.Index = 0
        Me.MI_ListAllBets.Text = "List All Bets For Selected Player"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'MI_WinningBetsForAllPlayers
        '
        Me.MI_WinningBetsForAllPlayers.Index = 2
        Me.MI_WinningBetsForAllPlayers.Text = "List Winning Bets for ALL Players"
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(0, 96)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(136, 56)
        Me.ListBox1.TabIndex = 75
        '
        'LB_NumbersCalled
        '
        Me.LB_NumbersCalled.Location = New System.Drawing.Point(232, 96)
        Me.LB_NumbersCalled.Name = "LB_NumbersCalled"
        Me.LB_NumbersCalled.ScrollAlwaysVisible = True
        Me.LB_NumbersCalled.Size = New System.Drawing.Size(40, 56)
        Me.LB_NumbersCalled.TabIndex = 75
        '
        'Button_Summary
        '
        Me.Button_Summary.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Summary.Location = New System.Drawing.Point(144, 128)
        Me.Button_Summary.Name = "Button_Summary"
        Me.Button_Summary.Size = New System.Drawing.Size(80, 24)
        Me.Button_Summary.TabIndex = 76
        Me.Button_Summary.Text = "Say Summary"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 247)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.SBP_Round, Me.StatusBarPanel3, Me.StatusBarPanel5, Me.SBP_Paid, Me.StatusBarPanel4, Me.SBP_PlayersReged, Me.StatusBarPanel6, Me.SBP_RoundTotal, Me.StatusBarPanel2, Me.StatusBarPanel7, Me.SBP_LastRound})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(442, 16)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 78
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Text = "Round"
        Me.StatusBarPanel1.Width = 48
        '
        'SBP_Round
        '
        Me.SBP_Round.Text = "0"
        Me.SBP_Round.Width = 32
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel3.Width = 17
        '
        'StatusBarPanel5
        '
        Me.StatusBarPanel5.Text = "Paid"
        Me.StatusBarPanel5.Width = 37
        '
        'SBP_Paid
        '
        Me.SBP_Paid.Text = "0"
        Me.SBP_Paid.Width = 30
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Text = "Registered"
        Me.StatusBarPanel4.Width = 63
        '
        'SBP_PlayersReged
        '
        Me.SBP_PlayersReged.Text = "0"
        Me.SBP_PlayersReged.Width = 30
        '
        'StatusBarPanel6
        '
        Me.StatusBarPanel6.Text = "Total"
        Me.StatusBarPanel6.Width = 39
        '
        'SBP_RoundTotal
        '
        Me.SBP_RoundTotal.Text = "0"
        Me.SBP_RoundTotal.Width = 30
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel2.Width = 17
        '
        'StatusBarPanel7
        '
        Me.StatusBarPanel7.Text = "LastRound"
        Me.StatusBarPanel7.Width = 69
        '
        'SBP_LastRound
        '
        Me.SBP_LastRound.Text = "0"
        Me.SBP_LastRound.Width = 30
        '
        'Button_CountDown
        '
        Me.Button_CountDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_CountDown.Location = New System.Drawing.Point(144, 96)
        Me.Button_CountDown.Name = "Button_CountDown"
        Me.Button_CountDown.Size = New System.Drawing.Size(80, 32)
        Me.Button_CountDown.TabIndex = 76
        Me.Button_CountDown.Text = "Countdown Macro"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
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
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(442, 263)
        Me.ContextMenu = Me.CM_Settings
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Button_Summary)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button_macro1)
        Me.Controls.Add(Me.Button_macro2)
        Me.Controls.Add(Me.Button_macro3)
        Me.Controls.Add(Me.Button_macro4)
        Me.Controls.Add(Me.Button_macro5)
        Me.Controls.Add(Me.Button_DP)
        Me.Controls.Add(Me.Button_GetBets)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.Button_Exit)
        Me.Controls.Add(Me.Button_macro6)
        Me.Controls.Add(Me.Button_macro7)
        Me.Controls.Add(Me.Button_macro8)
        Me.Controls.Add(Me.Button_TieBreaker)
        Me.Controls.Add(Me.TB_Temp)
        Me.Controls.Add(Me.Button_NextRound)
        Me.Controls.Add(Me.Button_Recover)
        Me.Controls.Add(Me.GB_TieBreaker)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.RB_TokenMode)
        Me.Controls.Add(Me.RTB_FileTemp)
        Me.Controls.Add(Me.GroupBox_Macro)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_SpinWheel)
        Me.Controls.Add(Me.Button_ListPlayers)
        Me.Controls.Add(Me.Button_CheckBets)
        Me.Controls.Add(Me.LB_TooHigh)
        Me.Controls.Add(Me.LB_TooLow)
        Me.Controls.Add(Me.RB_FreeMode)
        Me.Controls.Add(Me.Button_AskForRegs)
        Me.Controls.Add(Me.Button_SayLimits)
        Me.Controls.Add(Me.GB_Settings)
        Me.Controls.Add(Me.Button_ListPlayersBets)
        Me.Controls.Add(Me.LB_NumbersCalled)
        Me.Controls.Add(Me.Button_CountDown)
        Me.Controls.Add(Me.GB_TokenMode)
        Me.Controls.Add(Me.Group_regular)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Roulette Host by Marlowe"
        Me.Group_regular.ResumeLayout(False)
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Macro.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_TieBreaker.ResumeLayout(False)
        Me.GB_Settings.ResumeLayout(False)
        Me.GB_MaxLimits.ResumeLayout(False)
        CType(Me.NUD_MaxBet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxPayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_BasicSettings.ResumeLayout(False)
        Me.GB_LimitsSettings.ResumeLayout(False)
        CType(Me.NUD_MinPlain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinSplit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinStreet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinCorner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxSplit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxStreet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxCorner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxPlain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinDozCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinSimple, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Min5Number, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxSimple, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxDozCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Max5Number, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_TokenMode.ResumeLayout(False)
        Me.GB_TotalTokens.ResumeLayout(False)
        Me.GB_PayingOut.ResumeLayout(False)
        CType(Me.NUD_PayOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_addingtokens.ResumeLayout(False)
        CType(Me.NUD_GetTokenAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_Round, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_Paid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_PlayersReged, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_RoundTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SBP_LastRound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
