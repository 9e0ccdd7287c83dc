' Handles starting a hosting session and running a number-guessing tie breaker. Start speaks
' banner lines and polls the chat text through DapiGetText until the newest banner shows the
' host's name. It then locks the settings controls and opens the first round. A tie breaker runs
' in order: Button_TieBreaker fills CheckedListBox1 from the points table chosen by TBAN, and
' Button_StartTie wipes the shared arrays and asks for picks. Button_GetNumbers then reads
' incoming ESP lines into RoundNames and RoundPick, and Button_PickNumber draws the host number
' and ranks entrants by distance. After each spoken line the code busy-waits, mostly for interval
' milliseconds, which delay_num sets.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the startup announcements, then reads the chat text to learn the host's name from the
    ''' banner line spoken here. Recovering = 0 is a fresh start; any other value only restores the
    ''' controls. Returns True only when a host name was found.
    ''' </summary>
    Private Function Start(ByVal Recovering As Integer)
        ' Recover stays disabled for the whole attempt; both failure branches turn it and Start
        ' back on.
        Button_Recover.Enabled = False
        'Check to see if Dapi Is active
        If DapiIsVZThere() = False Then
            ' With no chat client there is nothing to read, so the attempt ends here with both
            ' buttons restored and Nothing returned instead of True.
            MsgBox("VZones is not running")
            Button_Start.Enabled = True
            Button_Recover.Enabled = True
            Return Nothing
        End If
        Dim elapsed As New TimeSpan
        Static start_time, new_time As Date
        Dim ErrCode, P, Pt, PtNew, PtOld As Integer
        Dim Stringd As String
        Dim TextBuffer As Object
        ErrCode = 0
        ' Stringd holds the banner text, and the same string is searched for later, so whatever is
        ' spoken here is how the host's own line is found in the chat.
        Stringd = " * Roulette Hoster by Fenbedex " + version_no + " * "
        start_time = Now
        DapiSpeak(Stringd, 5000)
        new_time = Now
        elapsed = new_time.Subtract(start_time)
        ' Busy wait of 250 ms after the banner; the loop spins on the UI thread, so the form
        ' doesn't respond meanwhile.
        While (elapsed.TotalMilliseconds < 250)
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While
        DapiSpeak("To download the Card or Hoster, please goto http://www.vzfenbedex.example", 5000)
        new_time = Now
        elapsed = new_time.Subtract(start_time)
        ' start_time isn't reset, so this waits until one second after the banner was spoken, not
        ' one second after the second line.
        While (elapsed.TotalSeconds < 1)
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While
        ' A fresh ten-second window for reading the host name starts here.
        start_time = Now
        new_time = Now
        elapsed = new_time.Subtract(start_time)
        ' Each pass re-reads the chat; the loop ends once a host name is set, an error is flagged,
        ' or ten seconds pass.
        While (hostname = "Unknown") And (ErrCode = 0) And (elapsed.TotalSeconds < 10)
            RichTextBox1.Clear()
            ' A buffer of 32678 NUL characters is handed to DapiGetText with its length, and the
            ' returned text replaces the box contents.
            TextBuffer = New String(Chr(0), 32678)
            RichTextBox1.Text = DapiGetText(TextBuffer, Len(TextBuffer), 5000)
            ' Fewer than five characters counts as no text yet; reads repeat until more arrives,
            ' the chat client goes away or the ten-second window passes, the last two setting
            ' ErrCode to 1.
            While (RichTextBox1.TextLength < 5) And (ErrCode = 0)
                'Check to see if Dapi Is active
                If DapiIsVZThere() = False Then
                    MsgBox("VZones is not running")
                    ErrCode = 1
                Else
                    RichTextBox1.Text = DapiGetText(TextBuffer, Len(TextBuffer), 5000)
                End If
                new_time = Now
                elapsed = new_time.Subtract(start_time)
                If (elapsed.TotalSeconds > 10) Then
                    ErrCode = 1
                End If
            End While
            If (ErrCode = 0) Then
                ' Finds the first banner; the loop below walks forward to the newest one.
                PtNew = InStr(1, RichTextBox1.Text, Stringd)
                If PtNew > 0 Then
                    PtOld = 0
                    Pt = 1
                    ' Afterwards PtNew is the newest banner and PtOld the one before it, or 0 when
                    ' there is only one, so the name search starts just past the previous banner
                    ' or at the start of the text.
                    While (Pt > 0)
                        Pt = InStr(PtNew + 1, RichTextBox1.Text, Stringd)
                        If Pt > 0 Then
                            PtOld = PtNew
                            PtNew = Pt
                        End If
                    End While
                    'Collect the host's Name
                    P = PtOld
                    ' Moves PtOld to the last line feed before the newest banner, so PtOld+1 is
                    ' the start of the line holding it; with no line feed in between, PtOld stays
                    ' where it was.
                    While (P < PtNew)
                        P = InStr(PtOld + 1, RichTextBox1.Text, vbLf)
                        If P = 0 Then P = RichTextBox1.TextLength + 1
                        If P < PtNew Then
                            PtOld = P
                        End If
                    End While
                    ' Example: if that line is "Bob: " followed by the banner, PtOld is the line
                    ' feed before "Bob", P is the colon, and Mid takes P-PtOld-1 = 3 characters,
                    ' giving "Bob".
                    P = InStr(PtOld + 1, RichTextBox1.Text, ": ")
                    hostname = Mid(RichTextBox1.Text, PtOld + 1, (P - PtOld - 1))
                End If
            End If
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While
        If (ErrCode = 0) And (hostname <> "Unknown") Then
            ' Once hosting, the limit groups and settings loading are locked and the player-bets
            ' list opens.
            GB_LimitsSettings.Enabled = False
            GB_MaxLimits.Enabled = False
            Button_LoadSettings.Enabled = False
            Button_ListPlayersBets.Enabled = True
            ' Only a fresh start announces the host, locks the mode choice and clicks Next Round;
            ' a recovery leaves the round as it is.
            If (Recovering = 0) Then
                Stringd = "Your Host is " + hostname
                DapiSpeak(Stringd, 5000)
                Button_NextRound.Enabled = True
                RB_FreeMode.Enabled = False
                RB_TokenMode.Enabled = False
                Button_NextRound.PerformClick()
            End If
            ' In free mode panels 3, 4, 7 and 8 are blanked and lose their borders.
            If (RB_FreeMode.Checked = True) Then
                StatusBar1.Panels(3).Text = ""
                StatusBar1.Panels(3).BorderStyle = StatusBarPanelBorderStyle.None
                StatusBar1.Panels(4).Text = ""
                StatusBar1.Panels(4).BorderStyle = StatusBarPanelBorderStyle.None
                StatusBar1.Panels(7).Text = ""
                StatusBar1.Panels(7).BorderStyle = StatusBarPanelBorderStyle.None
                StatusBar1.Panels(8).Text = ""
                StatusBar1.Panels(8).BorderStyle = StatusBarPanelBorderStyle.None
            End If
            Return True
        Else
            MsgBox("Error Getting Host Name, Try Again...")
            Button_Start.Enabled = True
            Button_Recover.Enabled = True
        End If
        Return Nothing
    End Function

    Private Sub Button_GetBets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetBets.Click
        ' The button stays off while GetBetsFunction runs, so a second click can't start another
        ' pass.
        Button_GetBets.Enabled = False
        GetBetsFunction()
        Button_GetBets.Enabled = True
    End Sub

    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        ' The form closes only on a Yes answer.
        If MsgBox("Are You Sure ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub Button_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Start.Click
        ' Both buttons go off before Start(0); Start turns them back on if the host name can't be
        ' read.
        Button_Start.Enabled = False
        Button_Recover.Enabled = False
        Start(0)
    End Sub

    Private Sub delay_num_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delay_num.SelectedIndexChanged
        ' 500 ms is the default for any text not listed below; each match sets the pause used
        ' after spoken or sent lines in this form.
        interval = 500
        If delay_num.Text = "0.1 Seconds" Then
            interval = 100
        End If
        If delay_num.Text = "0.2 Seconds" Then
            interval = 200
        End If
        If delay_num.Text = "0.3 Seconds" Then
            interval = 300
        End If
        If delay_num.Text = "0.4 Seconds" Then
            interval = 400
        End If
        If delay_num.Text = "0.5 Seconds" Then
            interval = 500
        End If
        If delay_num.Text = "0.6 Seconds" Then
            interval = 600
        End If
        If delay_num.Text = "0.7 Seconds" Then
            interval = 700
        End If
        If delay_num.Text = "0.8 Seconds" Then
            interval = 800
        End If
        If delay_num.Text = "0.9 Seconds" Then
            interval = 900
        End If
        If delay_num.Text = "1 Second" Then
            interval = 1000
        End If
        If delay_num.Text = "2 Seconds" Then
            interval = 2000
        End If
    End Sub

    Private Sub Button_macro1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro1.Click
        ' Each macro button passes its own number, 1 to 8, to SayMacro.
        SayMacro(1)
    End Sub

    Private Sub Button_macro2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro2.Click
        SayMacro(2)
    End Sub

    Private Sub Button_macro3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro3.Click
        SayMacro(3)
    End Sub

    Private Sub Button_macro4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro4.Click
        SayMacro(4)
    End Sub

    Private Sub Button_macro5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro5.Click
        SayMacro(5)
    End Sub

    Private Sub Button_macro6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro6.Click
        SayMacro(6)
    End Sub

    Private Sub Button_macro7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro7.Click
        SayMacro(7)
    End Sub

    Private Sub Button_macro8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro8.Click
        SayMacro(8)
    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        Dim TB_Index As Integer
        ' The spinner value is used directly as the MacroArray index; the box and the group
        ' caption show that macro.
        TB_Index = Convert.ToInt32(NumericUpDown2.Value)
        RichTextBox2.Text = MacroArray.GetValue(TB_Index)
        GroupBox_Macro.Text = "Macro " & TB_Index
    End Sub

    Private Sub Button_TieBreaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TieBreaker.Click
        Dim x As Integer
        Dim StringTemp2 As String
        Button_TieBreaker.Enabled = False
        GB_TieBreaker.BringToFront()
        GB_TieBreaker.Enabled = True
        CheckedListBox1.Items.Clear()
        ' TBAN picks the points table from whichever points button is disabled: round 0, day 1,
        ' month 2. If none is disabled, TBAN keeps its previous value.
        If (Button_pointsround.Enabled = False) Then
            TBAN = 0
        ElseIf (Button_pointsday.Enabled = False) Then
            TBAN = 1
        ElseIf (Button_pointsmonth.Enabled = False) Then
            TBAN = 2
        End If
        ' TBArray(TBAN) holds player names and TBArray2(TBAN) the paired entry at the same index;
        ' each non-empty name becomes an item "paired - name". Button_GetNumbers rebuilds this
        ' text to find a player's item, so both places must match.
        For x = 0 To TBArray(TBAN).Length - 1
            If TBArray(TBAN).GetValue(x) <> Nothing Then
                StringTemp2 = TBArray2(TBAN).GetValue(x)
                CheckedListBox1.Items.Add(StringTemp2 + " - " + TBArray(TBAN).GetValue(x))
            End If
        Next
        Button_TieBreaker.Enabled = True
    End Sub

    Private Sub Button_ExitTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitTie.Click
        GB_TieBreaker.SendToBack()
        GB_TieBreaker.Enabled = False
    End Sub

    Private Sub Button_StartTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StartTie.Click
        Dim elapsed As New TimeSpan
        Static start_time, new_time As Date
        Dim Stringtemp As String
        ' Any SelectedIndexChanged raised here has index -1, which the toggle handler ignores, so
        ' no check marks change.
        CheckedListBox1.ClearSelected()
        GB_TieBreaker.Enabled = False
        Button_StartTie.Enabled = False
        'Wipe All TB Data
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(RoundNames, 0, RoundNames.Length)
        Array.Clear(RoundPick, 0, RoundPick.Length)
        RTB_TieBreaker.Clear()

        start_time = Now
        Stringtemp = "Starting New TieBreaker"
        DapiSpeak(Stringtemp, 5000)
        new_time = Now
        elapsed = new_time.Subtract(start_time)
        While (elapsed.TotalMilliseconds < interval)
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While

        'Jibe Code for TB Numbers
        Button_GetNumbers.Enabled = True
        GB_TieBreaker.Enabled = True
        Button_ListWhoCanAnswer.Enabled = True
        Button_NeedsToAnswer.Enabled = True
        ' The check list is frozen so the allowed players can't change once numbers are requested.
        CheckedListBox1.Enabled = False

        ' Passing 1 lists the allowed players without the end-of-list line, since the request for
        ' numbers follows at once.
        WhoCan(1)

        start_time = Now
        ' Button_GetNumbers searches the chat for this exact wording, so the two strings must
        ' change together.
        Stringtemp = "Please ESP " & hostname & " a Number from 1 to 100 now"
        DapiSpeak(Stringtemp, 5000)
        new_time = Now
        elapsed = new_time.Subtract(start_time)
        While (elapsed.TotalMilliseconds < interval)
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While
    End Sub

    Private Sub Button_GetNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetNumbers.Click
        GB_TieBreaker.Enabled = False

        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)

        Dim Index, Section, PtOld, PtNew, Sect, AddToArray, Number, TBPos As Integer
        Dim Holder As String
        Dim elapsed As New TimeSpan
        Static start_time, new_time As Date
        Dim TextBuffer As Object = New String(Chr(0), 32678)

        RichTextBox1.Text = DapiGetText(TextBuffer, Len(TextBuffer), 1500)
        Dim Stringtemp As String
        ' Fewer than five characters is treated as a timed-out read, and nothing is changed.
        If RichTextBox1.TextLength < 5 Then
            MsgBox("DapiTimeOut... Please Try again")
        Else
            Section = 1
            ' Looks for the host's request after a line feed; the loop leaves PtOld one past the
            ' last such request, so only ESP lines after the newest request are read. With no
            ' request found, the whole text is scanned.
            PtNew = InStr(Section, RichTextBox1.Text, vbLf & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
            PtOld = PtNew + 1
            If PtNew > 0 Then  'Found an Ending
                While PtNew > 0
                    PtNew = InStr(PtOld, RichTextBox1.Text, vbLf & hostname & ": Please ESP " & hostname & " a Number from 1 to 100 now")
                    If PtNew > 0 Then
                        PtOld = PtNew + 1
                    End If
                End While
            Else
                PtOld = 1
            End If

            'Collect the ESP's and Place in an Array
            While (PtOld < RichTextBox1.TextLength) And (PtOld > 0)
                ' Each ESP line follows a line feed; adding 1 steps past that line feed onto the E
                ' of "ESP from ".
                PtNew = InStr(PtOld, RichTextBox1.Text, vbLf & "ESP from ")
                If PtNew > 0 Then
                    PtNew = PtNew + 1
                    Sect = InStr(PtNew, RichTextBox1.Text, ": ")
                    If Sect < 1 Then
                        Sect = RichTextBox1.TextLength
                    End If
                    ' Example: for the line "ESP from Bob: 42", PtNew is the E and Sect the colon,
                    ' so the name from PtNew+9 is "Bob", and Holder, the text from Sect+2 to the
                    ' next line feed, is "42".
                    Stringtemp = Mid(RichTextBox1.Text, PtNew + 9, Sect - PtNew - 9)
                    PtOld = InStr(Sect, RichTextBox1.Text, vbLf)
                    ' With no later line feed, the pick runs to the end of the text and the outer
                    ' loop ends.
                    If PtOld = 0 Then PtOld = RichTextBox1.TextLength + 1
                    'Find out if the Number is in the Range
                    Holder = Mid(RichTextBox1.Text, Sect + 2, PtOld - Sect - 2)
                    Integer.TryParse(RemoveLetters(Holder), Number)
                    ' Only picks from 1 to 100 are kept. Text without digits, or with more than
                    ' an Integer holds, gives 0 and is dropped.
                    If (Number > 0) And (Number < 101) Then   'Found an ESP from Player.  Place them in the Array
                        ' A sender keeps one slot in GetText, so a later valid ESP from them
                        ' overwrites their earlier number and the newest pick wins; new senders
                        ' take the first empty slot.
                        AddToArray = Array.IndexOf(GetText, Stringtemp)
                        If AddToArray = -1 Then
                            AddToArray = Array.IndexOf(GetText, Nothing)
                            GetText.SetValue(Stringtemp, AddToArray)
                        End If
                        GetTextPick.SetValue(Number, AddToArray)
                    End If
                Else
                    PtOld = 0
                End If
            End While

            'Now Check to see if the ESP is a Tie Breaking user
            For Index = 0 To GetText.Length - 1
                If GetText.GetValue(Index) <> Nothing Then
                    Stringtemp = GetText.GetValue(Index)
                    TBPos = 0
                    ' A sender is eligible when their item is checked, or when nothing at all is
                    ' checked.
                    If Array.IndexOf(TBArray(TBAN), Stringtemp) > -1 Then
                        AddToArray = Array.IndexOf(TBArray(TBAN), Stringtemp)
                        Holder = TBArray2(TBAN).GetValue(AddToArray)
                        ' The item text is rebuilt as "paired - name" to find the sender's row in
                        ' the check list.
                        AddToArray = CheckedListBox1.Items.IndexOf(Holder + " - " + TBArray(TBAN).GetValue(AddToArray))
                        If CheckedListBox1.GetItemCheckState(AddToArray) = CheckState.Checked Then
                            TBPos = 1
                        End If
                    End If
                    If CheckedListBox1.CheckedItems.Count = 0 Then
                        TBPos = 1
                    End If
                    If TBPos = 1 Then
                        'This Person maybe allowed to place a bet.
                        TBPos = Array.IndexOf(RoundNames, Stringtemp)
                        ' The pick goes into RichTextBox1 only to turn it into text for the
                        ' messages; the chat text read earlier is no longer needed.
                        RichTextBox1.Text = GetTextPick.GetValue(Index)
                        If TBPos > -1 Then 'The ESP is already in the tiebreaker, unless their Number is already in use
                            ' Sending the same number again does nothing; a different number
                            ' replaces the old one only if no other entrant holds it.
                            If (GetTextPick.GetValue(Index) <> RoundPick.GetValue(TBPos)) Then
                                start_time = Now
                                'Is the Amount Already Used ?
                                If Array.IndexOf(RoundPick, GetTextPick.GetValue(Index)) > -1 Then
                                    TB_Temp.Text = RoundPick.GetValue(TBPos)
                                    Holder = "Your New Pick of " & RichTextBox1.Text & " Has Already been sent in, Your Number is still " & TB_Temp.Text
                                    DapiESP(Stringtemp, Holder, 5000)
                                Else
                                    RoundPick.SetValue(GetTextPick.GetValue(Index), TBPos)
                                    Holder = "Your Pick has been change to " & RichTextBox1.Text
                                    DapiESP(Stringtemp, Holder, 5000)
                                End If
                                new_time = Now
                                elapsed = new_time.Subtract(start_time)
                                While (elapsed.TotalMilliseconds < interval)
                                    new_time = Now
                                    elapsed = new_time.Subtract(start_time)
                                End While
                            End If
                        Else   'Add Tiebreaker users
                            start_time = Now
                            ' A new entrant gets a slot only with a number nobody holds; otherwise
                            ' they are asked to pick again and stay out.
                            If Array.IndexOf(RoundPick, GetTextPick.GetValue(Index)) > -1 Then
                                Holder = "Your Pick of " & RichTextBox1.Text & " Has Already been sent in, Please pick again"
                                DapiESP(Stringtemp, Holder, 5000)
                            Else
                                ' The name and the number share the first empty index, so
                                ' RoundNames and RoundPick stay paired.
                                AddToArray = Array.IndexOf(RoundNames, Nothing)
                                RoundPick.SetValue(GetTextPick.GetValue(Index), AddToArray)
                                RoundNames.SetValue(Stringtemp, AddToArray)
                                Holder = "Your Pick of " & RichTextBox1.Text & " Has been Accepted"
                                DapiESP(Stringtemp, Holder, 5000)
                            End If
                            new_time = Now
                            elapsed = new_time.Subtract(start_time)
                            While (elapsed.TotalMilliseconds < interval)
                                new_time = Now
                                elapsed = new_time.Subtract(start_time)
                            End While
                        End If
                    End If
                End If
            Next
            'For the Sake Of Collecting the TB Members to show them on Screen

            Array.Sort(RoundNames, RoundPick)
            ' The sort above orders RoundNames and carries RoundPick along, so each name keeps its
            ' number; empty slots sort ahead of names and are skipped below.
            RTB_TieBreaker.Clear()

            ' Lists every entrant as "name - number", one per line.
            For Index = 0 To RoundNames.Length - 1
                If RoundNames.GetValue(Index) <> Nothing Then
                    Stringtemp = RoundNames.GetValue(Index)
                    RTB_TieBreaker.AppendText(Stringtemp & " - ")
                    RTB_TieBreaker.AppendText(RoundPick.GetValue(Index))
                    RTB_TieBreaker.AppendText(vbCrLf)
                End If
            Next
        End If
        GB_TieBreaker.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps only the ASCII digits 0 to 9 (codes 48 to 57); for example "4x2!" gives "42". With no
    ''' digits it returns 0, which the range check in Button_GetNumbers drops.
    ''' </summary>
    Private Function RemoveLetters(ByVal word As String)
        Dim X, Y As Integer
        Dim Stringh As String
        For X = 1 To word.Length
            Y = Asc(Mid(word, X, 1))
            If (Y > 47) And (Y < 58) Then
                Stringh = Stringh + Mid(word, X, 1)
            End If
        Next
        If Stringh = "" Then
            Return (0)
        Else
            Return (Stringh)
        End If
    End Function

    Private Sub Button_PickNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PickNumber.Click
        ' Picks are collected one last time before the draw, so late ESPs still count; GetText and
        ' GetTextPick are then wiped and reused as the ranking arrays.
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim I, J, K, L, M As Integer
        Dim Random As New Random
        Dim Stringtemp As String
        Dim elapsed As New TimeSpan
        Static start_time, new_time As Date

        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)

        ' The upper bound of Random.Next is exclusive, so the host number runs from 1 to 100, the
        ' range players are asked for.
        I = Random.Next(1, 101)
        TB_Temp.Text = I
        start_time = Now
        Stringtemp = "The Host picks " + TB_Temp.Text
        DapiSpeak(Stringtemp, 5000)
        new_time = Now
        elapsed = new_time.Subtract(start_time)
        While (elapsed.TotalMilliseconds < interval)
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While

        For K = 0 To RoundNames.Length - 1
            If RoundNames.GetValue(K) <> Nothing Then
                ' The square root of J squared gives the distance; for example, a guess of 30
                ' against 42 gives J = -12 and L = 12.
                J = RoundPick.GetValue(K) - I
                L = Sqrt(J * J)
                M = Array.IndexOf(GetText, Nothing)
                GetText.SetValue(RoundNames.GetValue(K), M)
                GetTextPick.SetValue(L, M)
            End If
        Next
        ' Sorting by distance puts the closest guess first and carries the names along. Empty
        ' slots have distance 0 and no name, and are skipped. Entrants with equal distances may
        ' come out in either order, as Array.Sort isn't stable.
        Array.Sort(GetTextPick, GetText)

        For K = 0 To GetText.Length - 1
            If GetText.GetValue(K) <> Nothing Then
                ' The original guess is found again by name in RoundNames for the message.
                J = Array.IndexOf(RoundNames, GetText.GetValue(K))
                TB_Temp.Text = RoundPick.GetValue(J)
                RichTextBox1.Text = GetTextPick.GetValue(K)
                start_time = Now
                ' A distance of 0 means the guess matched the host number exactly.
                If GetTextPick.GetValue(K) = 0 Then
                    Stringtemp = GetText.GetValue(K) + " Got it Spot On WTG !!"
                    DapiSpeak(Stringtemp, 5000)
                Else
                    Stringtemp = GetText.GetValue(K) + " Was '" + RichTextBox1.Text + "' Away, with a guess of " + TB_Temp.Text
                    DapiSpeak(Stringtemp, 5000)
                End If
                new_time = Now
                elapsed = new_time.Subtract(start_time)
                While (elapsed.TotalMilliseconds < interval)
                    new_time = Now
                    elapsed = new_time.Subtract(start_time)
                End While
            End If
        Next
        start_time = Now
        Stringtemp = " ++ End of List ++ "
        DapiSpeak(Stringtemp, 5000)
        new_time = Now
        elapsed = new_time.Subtract(start_time)
        While (elapsed.TotalMilliseconds < interval)
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While
        GB_TieBreaker.Enabled = True
    End Sub

    ''' <summary>
    ''' Clicking an item flips its check mark, so selecting alone ticks and unticks players; index
    ''' -1 from a cleared selection is ignored.
    ''' </summary>
    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        If CheckedListBox1.SelectedIndex > -1 Then
            If CheckedListBox1.GetItemCheckState(CheckedListBox1.SelectedIndex) = CheckState.Checked Then
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, False)
            Else
                CheckedListBox1.SetItemChecked(CheckedListBox1.SelectedIndex, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Announces who may send a number, pausing interval ms after each line; EndList = 0 adds an
    ''' end-of-list line.
    ''' </summary>
    Private Function WhoCan(ByVal EndList As Integer)
        Dim I As Integer
        GB_TieBreaker.Enabled = False
        Dim Stringtemp As String
        Dim elapsed As New TimeSpan
        Static start_time, new_time As Date

        ' With any player checked, only those are named; with none checked, everyone may answer,
        ' matching the eligibility check in Button_GetNumbers.
        If CheckedListBox1.CheckedItems.Count > 0 Then
            start_time = Now
            Stringtemp = "Only The Following People May Answer"
            DapiSpeak(Stringtemp, 5000)
            new_time = Now
            elapsed = new_time.Subtract(start_time)
            While (elapsed.TotalMilliseconds < interval)
                new_time = Now
                elapsed = new_time.Subtract(start_time)
            End While

            While I < (CheckedListBox1.Items.Count)
                If CheckedListBox1.GetItemCheckState(I) = CheckState.Checked Then
                    start_time = Now
                    Stringtemp = ReturnAvieName(CheckedListBox1.Items(I))
                    DapiSpeak(Stringtemp, 5000)
                    new_time = Now
                    elapsed = new_time.Subtract(start_time)
                    While (elapsed.TotalMilliseconds < interval)
                        new_time = Now
                        elapsed = new_time.Subtract(start_time)
                    End While
                End If
                I = I + 1
            End While
            start_time = Now
            ' Only EndList = 0 speaks the end-of-list line, but the pause after it runs either
            ' way.
            If EndList = 0 Then
                Stringtemp = " ++ End Of List ++ "
                DapiSpeak(Stringtemp, 5000)
            End If
            new_time = Now
            elapsed = new_time.Subtract(start_time)
            While (elapsed.TotalMilliseconds < interval)
                new_time = Now
                elapsed = new_time.Subtract(start_time)
            End While
        Else
            start_time = Now
            Stringtemp = "Everyone May Answer"
            DapiSpeak(Stringtemp, 5000)
            new_time = Now
            elapsed = new_time.Subtract(start_time)
            While (elapsed.TotalMilliseconds < interval)
                new_time = Now
                elapsed = new_time.Subtract(start_time)
            End While
        End If

        GB_TieBreaker.Enabled = True

    End Function
End Class
