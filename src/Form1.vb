' Declares the fields that hold a Windows Forms window's controls, and binds six functions
' exported by the native vzdapi.dll so the rest of the class can call them as ordinary shared
' methods. The controls are Friend WithEvents fields, so handlers in any part of this partial
' class attach to them through Handles clauses. Every field starts as Nothing, and touching one
' before it is assigned throws NullReferenceException. Text passed to the native functions goes
' through by-reference ANSI string marshaling, named here through this import. Five shared fields
' hold counters and a path that every Form1 instance and any other class read and write in common.
Imports System.Runtime.InteropServices


Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#Region "Declarations"
    ''' <summary>
    ''' Components added to this container can be disposed together through its Dispose; the field
    ''' stays Nothing until something creates it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a method declared with Handles RichTextBox1.SomeEvent run for this field's
    ''' events, and assigning a new control to the field moves that wiring to the new instance.
    ''' </summary>
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' A ToolTip shows text only for controls registered with it through SetToolTip, so one
    ''' instance serves the whole form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A ComboBox's Text is a String, SelectedItem is an Object, and SelectedIndex is -1 when
    ''' nothing is picked, so reading this as a number needs a conversion and a check for the empty
    ''' case.
    ''' </summary>
    Friend WithEvents delay_num As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal held within Minimum and Maximum, and assigning an
    ''' out-of-range value in code throws ArgumentOutOfRangeException. Each NUD_Min and NUD_Max pair
    ''' is two separate controls, so nothing in these declarations ties a minimum to its maximum.
    ''' </summary>
    Friend WithEvents NUD_MaxBet As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_DP As System.Windows.Forms.Button
    Friend WithEvents NUD_MaxPayout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_macro6 As System.Windows.Forms.Button
    Friend WithEvents Group_regular As System.Windows.Forms.GroupBox
    Friend WithEvents NUD_MinPlain As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_macro7 As System.Windows.Forms.Button
    Friend WithEvents NUD_MinSplit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_macro8 As System.Windows.Forms.Button
    ''' <summary>
    ''' A MenuItem raises Click when chosen and appears only after it is added to a menu's MenuItems
    ''' collection.
    ''' </summary>
    Friend WithEvents MI_AutoFill As System.Windows.Forms.MenuItem
    Friend WithEvents rtb_pointsround As System.Windows.Forms.RichTextBox
    Friend WithEvents rtb_pointsmonth As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' A ContextMenu opens on right-click only for controls whose ContextMenu property points to
    ''' it, and its Popup event fires just before it shows.
    ''' </summary>
    Friend WithEvents CM_AutoFill As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_pointsround As System.Windows.Forms.Button
    Friend WithEvents Button_pointsday As System.Windows.Forms.Button
    Friend WithEvents Button_pointsmonth As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsday As System.Windows.Forms.RichTextBox
    Friend WithEvents NUD_MinStreet As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinCorner As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxSplit As System.Windows.Forms.NumericUpDown
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents NUD_MaxStreet As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxCorner As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxPlain As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinDozCol As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_Pointsround As System.Windows.Forms.ComboBox
    Friend WithEvents NUD_MinSimple As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Min5Number As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_NextRound As System.Windows.Forms.Button
    Friend WithEvents NUD_MinLine As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxLine As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxSimple As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxDozCol As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Max5Number As System.Windows.Forms.NumericUpDown
    Friend WithEvents GB_TokenMode As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents Button_SpinWheel As System.Windows.Forms.Button
    Friend WithEvents Button_CountDown As System.Windows.Forms.Button
    Friend WithEvents Button_ListPlayers As System.Windows.Forms.Button
    Friend WithEvents Button_ExitSettings As System.Windows.Forms.Button
    Friend WithEvents Button_CheckBets As System.Windows.Forms.Button
    Friend WithEvents Button_GetBets As System.Windows.Forms.Button
    ''' <summary>
    ''' A ListBox stores Objects in Items and displays each one through ToString, so the values held
    ''' here can be richer than the text shown.
    ''' </summary>
    Friend WithEvents LB_TooLow As System.Windows.Forms.ListBox
    Friend WithEvents Button_Recover As System.Windows.Forms.Button
    Friend WithEvents LB_TooHigh As System.Windows.Forms.ListBox
    Friend WithEvents CB_Pointsday As System.Windows.Forms.ComboBox
    Friend WithEvents Button_AskForRegs As System.Windows.Forms.Button
    Friend WithEvents Button_SayLimits As System.Windows.Forms.Button
    Friend WithEvents RTB_FileTemp As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GB_MaxLimits As System.Windows.Forms.GroupBox
    Friend WithEvents Button_ListPlayersBets As System.Windows.Forms.Button
    Friend WithEvents CM_PlayerBets As System.Windows.Forms.ContextMenu
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MI_ListAllBets As System.Windows.Forms.MenuItem
    Friend WithEvents Button_GetTokens As System.Windows.Forms.Button
    Friend WithEvents Button_AddTokens As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB_TokenAvie As System.Windows.Forms.TextBox
    Friend WithEvents NUD_GetTokenAmount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GB_addingtokens As System.Windows.Forms.GroupBox
    Friend WithEvents GB_PayingOut As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button_HowManyTokens As System.Windows.Forms.Button
    Friend WithEvents GB_TotalTokens As System.Windows.Forms.GroupBox
    Friend WithEvents NUD_PayOut As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button_PayOut As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label_TakenIn As System.Windows.Forms.Label
    Friend WithEvents Label_PaidOut As System.Windows.Forms.Label
    Friend WithEvents LB_NumbersCalled As System.Windows.Forms.ListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button_Summary As System.Windows.Forms.Button
    Friend WithEvents CheckBetsBypass As System.Windows.Forms.ContextMenu
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MI_ByPassNoneBetters As System.Windows.Forms.MenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A StatusBar draws its panels only when ShowPanels is True; otherwise only the bar's own Text
    ''' appears and the panel fields below are not visible.
    ''' </summary>
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' Each StatusBarPanel carries its own Text, so updating a figure shown here means assigning a
    ''' string to that panel rather than to the bar.
    ''' </summary>
    Friend WithEvents SBP_Round As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents SBP_PlayersReged As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents SBP_Paid As System.Windows.Forms.StatusBarPanel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents StatusBarPanel6 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents SBP_RoundTotal As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents GB_Settings As System.Windows.Forms.GroupBox
    Friend WithEvents StatusBarPanel7 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents SBP_LastRound As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MI_WinningBetsForAllPlayers As System.Windows.Forms.MenuItem
    Friend WithEvents GB_TieBreaker As System.Windows.Forms.GroupBox
    Friend WithEvents RTB_TieBreaker As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_ExitTie As System.Windows.Forms.Button
    Friend WithEvents Button_StartTie As System.Windows.Forms.Button
    Friend WithEvents Button_GetNumbers As System.Windows.Forms.Button
    Friend WithEvents CB_Pointsmonth As System.Windows.Forms.ComboBox
    Friend WithEvents NUD_pointschange As System.Windows.Forms.NumericUpDown
    Friend WithEvents tb_pointsmanual As System.Windows.Forms.TextBox
    Friend WithEvents NUD_manualadd As System.Windows.Forms.NumericUpDown
    Friend WithEvents button_movepoints As System.Windows.Forms.Button
    Friend WithEvents Button_changepoints As System.Windows.Forms.Button
    Friend WithEvents Button_PickNumber As System.Windows.Forms.Button
    Friend WithEvents Button_addpoints As System.Windows.Forms.Button
    Friend WithEvents Button_Loadpoints As System.Windows.Forms.Button
    Friend WithEvents Button_savepoints As System.Windows.Forms.Button
    Friend WithEvents RTB_Points As System.Windows.Forms.RichTextBox
    Friend WithEvents RTB_weekbyweek As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_pointsWBW As System.Windows.Forms.Button
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckedItems reflects the ticked entries; by default the first click selects an entry and a
    ''' second click toggles it, unless CheckOnClick is True.
    ''' </summary>
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox

    Friend WithEvents CM_EditMacros As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_ListWhoCanAnswer As System.Windows.Forms.Button
    ''' <summary>
    ''' RadioButtons with AutoCheck clear each other only when they share one parent control, so
    ''' this button and RB_FreeMode form a single choice only inside the same container.
    ''' </summary>
    Friend WithEvents RB_TokenMode As System.Windows.Forms.RadioButton
    Friend WithEvents Button_SaveMacros As System.Windows.Forms.Button
    Friend WithEvents Button_NeedsToAnswer As System.Windows.Forms.Button
    Friend WithEvents RB_FreeMode As System.Windows.Forms.RadioButton
    Friend WithEvents Button_ReSetTie As System.Windows.Forms.Button
    Friend WithEvents Button_MacroExit As System.Windows.Forms.Button
    Friend WithEvents Button_TieBreaker As System.Windows.Forms.Button
    Friend WithEvents Button_LoadSettings As System.Windows.Forms.Button
    Friend WithEvents TB_Temp As System.Windows.Forms.TextBox
    Friend WithEvents MenuItemEditMacros As System.Windows.Forms.MenuItem
    Friend WithEvents Button_SaveSettings As System.Windows.Forms.Button
    Friend WithEvents GB_LimitsSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Button_macro5 As System.Windows.Forms.Button
    Friend WithEvents GB_BasicSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Button_macro4 As System.Windows.Forms.Button
    ''' <summary>
    ''' A ColumnHeader is shown only once it is added to a ListView's Columns collection and the
    ''' view is Details; subitems line up with columns by index.
    ''' </summary>
    Friend WithEvents CH_Tokens As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_macro3 As System.Windows.Forms.Button
    Friend WithEvents Button_macro2 As System.Windows.Forms.Button
    Friend WithEvents CH_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_macro1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Each row is a ListViewItem whose Text fills the first column and whose SubItems fill the
    ''' following columns in order.
    ''' </summary>
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents GroupBox_Macro As System.Windows.Forms.GroupBox
    Friend WithEvents MI_EditSettings As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents CM_Settings As System.Windows.Forms.ContextMenu
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CM_TieBreaker As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    ''' <summary>
    ''' This Windows Forms Timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly. Ticks come only while Enabled is True, and a slow handler delays later ticks
    ''' instead of running alongside them.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button_saypoints As System.Windows.Forms.Button


    ''' <summary>
    ''' The empty body never runs. DllImport binds the call to the named export on first use,
    ''' raising DllNotFoundException if vzdapi.dll cannot be loaded or EntryPointNotFoundException
    ''' if the export is absent. ExactSpelling stops the runtime from trying A- or W-suffixed names.
    ''' VBByRefStr passes AppName as a writable ANSI buffer and copies whatever the native side
    ''' writes back into the caller's variable.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("vzdapi.dll", exactspelling:=True, charset:=System.Runtime.InteropServices.CharSet.Ansi, setlasterror:=True, _
    EntryPoint:="DapiStart")> Private Shared Function DapiStart (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef AppName As String) As Boolean
    End Function

    ''' <summary>
    ''' SetLastError makes the runtime save the thread's Win32 error after the call, so
    ''' Marshal.GetLastWin32Error can read it; the Integer result comes back unchanged.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("vzdapi.dll", exactspelling:=True, charset:=System.Runtime.InteropServices.CharSet.Ansi, setlasterror:=True, _
    EntryPoint:="DapiStop")> Private Shared Function DapiStop () As Integer
    End Function

    ''' <summary>
    ''' A Boolean return is marshaled by default as a 4-byte Win32 BOOL, so any nonzero value
    ''' becomes True.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("vzdapi.dll", exactspelling:=True, charset:=System.Runtime.InteropServices.CharSet.Ansi, setlasterror:=True, _
    EntryPoint:="DapiIsVZThere")> Private Shared Function DapiIsVZThere () As Boolean
    End Function

    ''' <summary>
    ''' Under CharSet.Ansi, characters outside the system code page cannot survive the trip into
    ''' Buffer. The String result is built by the marshaler from the ANSI pointer the function
    ''' returns, while length and Timeout go across as plain 32-bit values.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("vzdapi.dll", exactspelling:=True, charset:=System.Runtime.InteropServices.CharSet.Ansi, setlasterror:=True, _
    EntryPoint:="DapiGetText")> Private Shared Function DapiGetText (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Buffer As String, length As Integer, Timeout As Integer) As String
    End Function

    ''' <summary>
    ''' txt is ByRef, so the caller sees native changes only when it passes a variable; passing a
    ''' literal or expression hands over a temporary copy that is then discarded.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("vzdapi.dll", exactspelling:=True, charset:=System.Runtime.InteropServices.CharSet.Ansi, setlasterror:=True,  _
    EntryPoint:="DapiSpeak")> Private Shared Function DapiSpeak (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef txt As String, Timeout As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Avatar and txt both get the same by-reference ANSI marshaling, and Timeout is passed through
    ''' as-is, with its units set by the native function.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("vzdapi.dll", exactspelling:=True, charset:=System.Runtime.InteropServices.CharSet.Ansi, setlasterror:=True,  _
    EntryPoint:="DapiESP")> Private Shared Function DapiESP (<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Avatar As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef txt As String, Timeout As Integer) As Boolean
    End Function

    ''' <summary>
    ''' With no As clause this is typed Object under Option Strict Off, so it can hold any value,
    ''' reads of it are late-bound, and it is Nothing until assigned.
    ''' </summary>
    Public Shared recoverpath
    ''' <summary>
    ''' Shared fields exist once for the whole program rather than once per form, start at zero, and
    ''' are reachable elsewhere as Form1.Total_Round. Adding past Integer.MaxValue throws
    ''' OverflowException unless overflow checks are turned off.
    ''' </summary>
    Public Shared Total_Round As Integer
    Public Shared Total_Day As Integer
    Public Shared Total_Month As Integer
    ''' <summary>
    ''' Like the totals above, this starts at zero and is shared by every Form1 instance, so two
    ''' open forms would read and change the same value.
    ''' </summary>
    Public Shared Countdowntime As Integer


#End Region

#End Region
End Class
