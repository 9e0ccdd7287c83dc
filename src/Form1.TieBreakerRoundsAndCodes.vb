' Runs a host's tie-breaker and round bookkeeping for a roulette game. The tie-breaker handlers
' compare the checked avatars in CheckedListBox1 with the names already in RoundNames, then
' announce, message or auto-pick a number for each avatar still missing, pausing interval
' milliseconds after each DapiSpeak or DapiESP call. RoundNames and RoundPick are parallel arrays
' that keep a name and its number at the same index, and AutoGenPic fills the first empty slot of
' both. Player state lives in ListView1 rows found by AvieIndex: column 0 holds the name, column 1
' the bet total, column 2 the token balance, and column 3 onward one bet amount per code index.
' AddRegBetString turns two-letter codes into those columns through RouletteCode, so LoadCodeArray
' must have filled it first, and Button_NextRound_Click clears the bet columns between rounds.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Announces each checked avatar that has no entry in RoundNames yet. Button_GetNumbers is
    ''' clicked first so its handler runs before the comparison, and GB_TieBreaker stays disabled
    ''' for the whole announcement so its buttons cannot be pressed partway through.
    ''' </summary>
    Private Sub Button_NeedsToAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NeedsToAnswer.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim k As Integer
        ' kk is a flag that stays 0 unless at least one checked avatar is missing, and it chooses
        ' the closing announcement.
        Dim kk As Integer
        If CheckedListBox1.CheckedItems.Count > 0 Then
            ' Static keeps these variables between calls, but each is set to Now before it is
            ' read, so no value carries over from an earlier click.
            Static start_time As Date
            start_time = Now

            DapiSpeak("Checking Who Still needs to Send in a Number", 5000)

            Static new_time As Date
            new_time = Now
            Dim elapsed As TimeSpan = new_time.Subtract(start_time)
            ' Spins on the UI thread until interval milliseconds have passed since start_time,
            ' which spaces each DapiSpeak call from the next; the form takes no input and does not
            ' repaint while it waits.
            While elapsed.TotalMilliseconds < interval
                new_time = Now
                elapsed = new_time.Subtract(start_time)
            End While

            ' k walks every item index rather than only the checked items, so that
            ' GetItemCheckState can test each one; the loop ends when k reaches Items.Count.
            Do Until k = CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(k) = CheckState.Checked Then
                    ' ReturnAvieName strips the list prefix, and IndexOf returning -1 means no
                    ' slot of RoundNames holds exactly that name, so the avatar has not sent a
                    ' number.
                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items(k))) = -1 Then
                        kk = 1
                        start_time = Now
                        DapiSpeak(ReturnAvieName(CheckedListBox1.Items(k)), 5000)
                        new_time = Now
                        elapsed = new_time.Subtract(start_time)
                        While elapsed.TotalMilliseconds < interval
                            new_time = Now
                            elapsed = new_time.Subtract(start_time)
                        End While
                    End If
                End If
                k = k + 1
            Loop

            ' The timer restarts here so that the wait after the closing announcement is measured
            ' from that announcement.
            start_time = Now
            If kk > 0 Then

                DapiSpeak(" ++ End Of List ++ ", 5000)
            Else

                DapiSpeak("Everyone has Sent in a Number", 5000)
            End If


            new_time = Now
            elapsed = new_time.Subtract(start_time)
            While elapsed.TotalMilliseconds < interval
                new_time = Now
                elapsed = new_time.Subtract(start_time)
            End While
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If

        ' Both controls are re-enabled on every path, including the one where nothing was checked.
        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the tie-breaker to its setup stage: the action buttons are locked and the avatar
    ''' list can be edited again until Button_StartTie is pressed.
    ''' </summary>
    Private Sub Button_ReSetTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReSetTie.Click
        Button_PickNumber.Enabled = False
        Button_ListWhoCanAnswer.Enabled = False
        Button_GetNumbers.Enabled = False
        Button_NeedsToAnswer.Enabled = False
        CheckedListBox1.Enabled = True
        Button_StartTie.Enabled = True
    End Sub

    Private Sub Button_ListWhoCanAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListWhoCanAnswer.Click
        WhoCan(0)


    End Sub

    ''' <summary>
    ''' Runs the same scan as Button_NeedsToAnswer_Click, but sends each missing avatar a request
    ''' through DapiESP instead of announcing its name, and speaks no opening or closing line; the
    ''' host sees a message box only when nobody is missing.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim k As Integer
        Dim kk As Integer
        If CheckedListBox1.CheckedItems.Count > 0 Then
            Do Until k = CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(k) = CheckState.Checked Then
                    If Array.IndexOf(RoundNames, ReturnAvieName(CheckedListBox1.Items(k))) = -1 Then
                        kk = 1
                        Static start_time As Date
                        start_time = Now
                        DapiESP(ReturnAvieName(CheckedListBox1.Items(k)), "TieBreaker - Please ESP me a Number between 1 & 100", 5000)
                        Static new_time As Date
                        new_time = Now
                        Dim elapsed As TimeSpan = new_time.Subtract(start_time)
                        ' The same wait follows each message, so the requests go out at least
                        ' interval milliseconds apart.
                        While elapsed.TotalMilliseconds < interval
                            new_time = Now
                            elapsed = new_time.Subtract(start_time)
                        End While
                    End If
                End If
                k = k + 1
            Loop

            If Not kk = 1 Then
                MsgBox("Everyone has Answered")
            End If
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If

        GB_TieBreaker.Enabled = True
        Button_PickNumber.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the text after the first " - " in a list entry. InStr gives the 1-based start of the
    ''' separator, so for "12 - Bob" pos is 3 and Mid from position 6 yields "Bob". If there is no
    ''' separator, InStr returns 0 and Mid starts at position 3, which drops the first two
    ''' characters.
    ''' </summary>
    Private Function ReturnAvieName(ByVal aviename As String)
        Dim pos As Integer = InStr(aviename, " - ")
        Return Mid(aviename, pos + 3)
    End Function

    ''' <summary>
    ''' Works like Button_NeedsToAnswer_Click, but each missing checked avatar first gets a random
    ''' number through AutoGenPic and is then announced. Afterwards the whole RoundNames/RoundPick
    ''' table is sorted and written to RTB_TieBreaker.
    ''' </summary>
    Private Sub MI_AutoFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_AutoFill.Click
        Button_GetNumbers.PerformClick()
        GB_TieBreaker.Enabled = False
        Dim k As Integer
        Dim kk As Integer
        Dim AvieName As String
        If CheckedListBox1.CheckedItems.Count > 0 Then
            Static start_time As Date
            start_time = Now

            DapiSpeak("Checking Who Hasn't Sent in a Number & AutoGenerating", 5000)
            Static new_time As Date
            new_time = Now
            Dim elapsed As TimeSpan = new_time.Subtract(start_time)
            While elapsed.TotalMilliseconds < interval
                new_time = Now
                elapsed = new_time.Subtract(start_time)
            End While

            Do Until k = CheckedListBox1.Items.Count
                If CheckedListBox1.GetItemCheckState(k) = CheckState.Checked Then
                    ' The name is worked out once and then reused for the lookup, for AutoGenPic
                    ' and for the announcement.
                    AvieName = ReturnAvieName(CheckedListBox1.Items(k))
                    If Array.IndexOf(RoundNames, AvieName) = -1 Then
                        kk = 1
                        start_time = Now
                        ' AutoGenPic writes the name into RoundNames, so a later scan finds this
                        ' avatar and does not pick a number for it a second time.
                        AutoGenPic(AvieName)
                        DapiSpeak(AvieName + " Has not answered and a Number has been randomly picked for them", 5000)
                        new_time = Now
                        elapsed = new_time.Subtract(start_time)
                        While elapsed.TotalMilliseconds < interval
                            new_time = Now
                            elapsed = new_time.Subtract(start_time)
                        End While
                    End If
                End If
                k = k + 1
            Loop

            start_time = Now
            If kk > 0 Then
                DapiSpeak(" ++ End Of List ++ ", 5000)
            Else
                DapiSpeak("Everyone has Already Sent in a Number", 5000)
            End If
            new_time = Now
            elapsed = new_time.Subtract(start_time)
            While elapsed.TotalMilliseconds < interval
                new_time = Now
                elapsed = new_time.Subtract(start_time)
            End While
        Else
            MsgBox("No Selected Avatars - Everyone can answer")
        End If

        ' Array.Sort with two arrays sorts RoundNames as the keys and moves each RoundPick entry
        ' along with its name, so the pairs stay aligned. This step sits outside the If, so the
        ' display is rebuilt even when no avatar was checked.
        Array.Sort(RoundNames, RoundPick)
        RTB_TieBreaker.Clear()
        k = 0
        Dim entrant As String
        ' Rewrites the text box from scratch. Empty slots are skipped, so only filled pairs print,
        ' each as "name - number" on its own line.
        Do Until k = RoundNames.Length
            If RoundNames.GetValue(k) <> Nothing Then
                entrant = RoundNames.GetValue(k)
                RTB_TieBreaker.AppendText(entrant + " - ")
                RTB_TieBreaker.AppendText(RoundPick.GetValue(k))
                RTB_TieBreaker.AppendText(ControlChars.NewLine)
            End If
            k = k + 1
        Loop
        GB_TieBreaker.Enabled = True

        Button_PickNumber.Enabled = True
    End Sub

    ''' <summary>
    ''' Gives Avie a random number from 1 to 100 that no RoundPick slot already holds, and stores
    ''' the name and the number in the first empty slot of RoundNames. Random.Next excludes its
    ''' upper bound, hence 101. The numbers are unique because of the re-roll loop, not because of
    ''' the generator.
    ''' </summary>
    Private Function AutoGenPic(ByVal Avie As String)
        Dim uniquenumber As Integer
        Dim freeslot As Integer
        Dim myrandgen As New Random
        'generate first number
        uniquenumber = myrandgen.Next(1, 101)
        'test if it matches any existing numbers
        Do While Array.IndexOf(RoundPick, uniquenumber) > -1
            'if it does then roll the numbers again
            uniquenumber = myrandgen.Next(1, 101)
        Loop
        'find the first free slot in the names array
        freeslot = Array.IndexOf(RoundNames, Nothing)

        ' Both arrays are written at the same index so the pair stays aligned for the sort in
        ' MI_AutoFill_Click.
        RoundNames.SetValue(Avie, freeslot)
        RoundPick.SetValue(uniquenumber, freeslot)


    End Function

    ''' <summary>
    ''' Hides the settings group and saves the settings to RouletteHost.hsf under recoverpath each
    ''' time the panel is closed.
    ''' </summary>
    Private Sub Button_ExitSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitSettings.Click
        GB_Settings.SendToBack()
        GB_Settings.Enabled = False
        GB_Settings.Visible = False

        SaveSettings(recoverpath + "\RouletteHost.hsf")
    End Sub

    ''' <summary>
    ''' Showing the panel loads nothing; edits made here are written only when Button_ExitSettings
    ''' is clicked.
    ''' </summary>
    Private Sub MI_EditSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_EditSettings.Click
        GB_Settings.BringToFront()
        GB_Settings.Enabled = True
        GB_Settings.Visible = True
    End Sub

    ''' <summary>
    ''' Starts a new round. It switches the buttons to the registration stage, locks the limit
    ''' settings and increments RoundNumber. It then makes three announcements, each followed by a
    ''' wait of interval milliseconds, and finally resets the player list.
    ''' </summary>
    Private Sub Button_NextRound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_NextRound.Click
        Button_NextRound.Enabled = False
        Button_AskForRegs.Enabled = True

        Button_GetBets.Enabled = True
        Button_CheckBets.Enabled = True
        Button_Delete.Enabled = True
        Button_ListPlayers.Enabled = True

        GB_LimitsSettings.Enabled = False
        GB_MaxLimits.Enabled = False
        Button_LoadSettings.Enabled = False

        RoundNumber = RoundNumber + 1
        StatusBar1.Panels(1).Text = RoundNumber.ToString

        Static start_time As Date
        start_time = Now

        DapiSpeak(" * Starting Round " + RoundNumber.ToString + " * ", 5000)

        Static new_time As Date
        new_time = Now
        Dim elapsed As TimeSpan = new_time.Subtract(start_time)
        While elapsed.TotalMilliseconds < interval
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While

        start_time = Now

        DapiSpeak("*** Starting New Roulette Game ***", 5000)
        new_time = Now
        elapsed = new_time.Subtract(start_time)
        While elapsed.TotalMilliseconds < interval
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While

        start_time = Now
        DapiSpeak(" * Register Your Bets Now If You Want To Play * ", 5000)
        new_time = Now
        elapsed = new_time.Subtract(start_time)
        While elapsed.TotalMilliseconds < interval
            new_time = Now
            elapsed = new_time.Subtract(start_time)
        End While
        ' Panel 11 records the row count before the reset below removes any rows.
        StatusBar1.Panels(11).Text = ListView1.Items.Count

        ' In free mode every player row is dropped; otherwise players keep their rows and tokens,
        ' and only their bets are cleared.
        If RB_FreeMode.Checked = True Then
            Array.Clear(myarround, 0, myarround.Length)
            Array.Clear(myarround2, 0, myarround2.Length)
            ReSort_Points()
            ListView1.Items.Clear()
        Else
            Array.Clear(myarround, 0, myarround.Length)
            Array.Clear(myarround2, 0, myarround2.Length)
            ReSort_Points()
            Dim i, j As Integer
            ' The For end bound is evaluated once, so rows removed during the loop would push i
            ' past the shrunk list. The i < Count guard skips those indices, and i = i - 1
            ' re-examines the row that shifted into position i. Example: with three rows where row
            ' 0 is "0", row 0 is removed, i goes back to 0 for the former row 1, and i = 2 is then
            ' skipped because only two rows remain.
            For i = 0 To ListView1.Items.Count - 1
                If i < ListView1.Items.Count Then
                    If ListView1.Items.Item(i).SubItems(2).Text = "0" Then
                        ListView1.Items.RemoveAt(i)
                        i = i - 1
                    Else
                        ' Column 1, the total, and columns 3 onward, the per-code bets, are set to
                        ' "0", while column 2, the tokens, is kept.
                        ListView1.Items.Item(i).SubItems(1).Text = "0"
                        For j = 3 To ListView1.Columns.Count - 1
                            ListView1.Items.Item(i).SubItems(j).Text = "0"
                        Next
                    End If
                End If
            Next
        End If
        If RB_FreeMode.Checked = True Then
            StatusBar1.Panels(6).Text = ListView1.Items.Count
        Else
            Dim PlayersThatBet As Integer
            Dim PlayersWithTokens As Integer
            ' After the reset above, each remaining row has column 1 at "0" and column 2 not "0".
            ' So panel 6 shows 0 and panel 4 equals the row count.
            For cc = 0 To ListView1.Items.Count - 1
                If ListView1.Items.Item(cc).SubItems(1).Text <> "0" Then
                    PlayersThatBet = PlayersThatBet + 1
                End If
                If ListView1.Items.Item(cc).SubItems(2).Text <> "0" Then
                    PlayersWithTokens = PlayersWithTokens + 1
                End If
            Next
            StatusBar1.Panels(4).Text = PlayersWithTokens
            StatusBar1.Panels(6).Text = PlayersThatBet
            StatusBar1.Panels(8).Text = ListView1.Items.Count
        End If
    End Sub


    ''' <summary>
    ''' Adds bet to the token balance in column 2 of avie's row, creating the row if it does not
    ''' exist. The column text is converted implicitly to Integer, so "50" with a bet of 20 becomes
    ''' "70".
    ''' </summary>
    Private Function AddTokens(ByVal avie As String, ByVal bet As Integer)
        Dim playerindex As Integer
        Dim currentamt As Integer
        playerindex = AvieIndex(avie)
        If playerindex > -1 Then
            currentamt = ListView1.Items.Item(playerindex).SubItems(2).Text
            bet = bet + currentamt
            ListView1.Items.Item(playerindex).SubItems(2).Text = CStr(bet)
        Else ' add new player
            ListView1.Items.Add(avie)
            playerindex = AvieIndex(avie)
            Dim i As Integer
            ' Column 0 is the item text, and this loop adds Columns.Count - 1 "0" subitems, giving
            ' every column a cell before column 2 is set.
            For i = 0 To ListView1.Columns.Count - 2
                ListView1.Items.Item(playerindex).SubItems.Add("0")
            Next
            ListView1.Items.Item(playerindex).SubItems(2).Text = CStr(bet)
        End If
    End Function
    ''' <summary>
    ''' Records a registered bet. For each two-letter code in BetCode it sets that code's column to
    ''' BetAmount, then recomputes column 1 as the sum of all per-code columns. Nothing happens
    ''' unless the name and code are non-empty and the amount is above 0.
    ''' </summary>
    Private Function AddRegBetString(ByVal avie As String, ByVal BetAmount As Integer, ByVal BetCode As String)


        Dim y, i, j As Integer
        Dim total As Integer
        If avie.Length > 0 And BetAmount > 0 And BetCode.Length > 0 Then
            Dim playerindex As Integer = AvieIndex(avie)
            ' A new player row starts with every column at "0", including the token column 2,
            ' which this function never changes.
            If playerindex = -1 Then 'avie string doesnt exist yet
                ' add new player
                ListView1.Items.Add(avie)
                playerindex = AvieIndex(avie)
                For y = 0 To ListView1.Columns.Count - 2
                    ListView1.Items.Item(playerindex).SubItems.Add("0")
                Next
            End If

            ' Reads BetCode in pairs starting at positions 1, 3, 5 and so on, and the check below
            ' drops a trailing odd character. For example, "AABOX" yields "AA" and "BO" and
            ' ignores the "X".
            For i = 1 To BetCode.Length Step 2
                If i + 1 <= BetCode.Length Then
                    j = Array.IndexOf(RouletteCode, Mid(BetCode, i, 2))
                    ' The j > 0 test skips codes not found in RouletteCode, where IndexOf returns
                    ' -1. Code index j goes into column 2 + j, so "AA" (1) lands in column 3 and
                    ' "BO" (39) in column 41. The amount replaces an earlier bet on the same code
                    ' rather than adding to it, and the highest index, 158, needs ListView1 to
                    ' have at least 161 columns.
                    If j > 0 Then
                        ListView1.Items.Item(playerindex).SubItems(2 + j).Text = BetAmount.ToString
                    End If
                End If
            Next

            ' The total is rebuilt from every bet column, so bets from earlier calls are included.
            ' For example, "AABO" at 10 on an empty row gives 20.
            total = 0
            For y = 3 To ListView1.Columns.Count - 1
                total = total + ListView1.Items.Item(playerindex).SubItems(y).Text
            Next
            ListView1.Items.Item(playerindex).SubItems(1).Text = total
        End If
    End Function


    ''' <summary>
    ''' A linear search that returns the index of the first row whose text equals Avie, or -1 if
    ''' there is none. Setting i to Items.Count ends the For loop right after a match.
    ''' </summary>
    Private Function AvieIndex(ByVal Avie As String)

        Dim i As Integer
        Dim rowtext As String
        Dim returnvalue As Integer = -1

        For i = 0 To ListView1.Items.Count - 1
            rowtext = ListView1.Items.Item(i).Text


            If rowtext = Avie Then
                returnvalue = i
                i = ListView1.Items.Count
            End If
        Next
        Return (returnvalue)
    End Function

    ''' <summary>
    ''' Fills RouletteCode so that index n holds a two-letter code and RouletteCodeType index n
    ''' holds that code's category. The second letter runs A to X (24 values) before the first
    ''' letter advances, so index = (first − A) × 24 + (second − A) + 1. For example, "BA" is 24 + 0
    ''' + 1 = 25, and "GN" is 144 + 13 + 1 = 158. No code is placed at index 0, the slot that
    ''' AddRegBetString's j &gt; 0 test excludes, and both arrays need at least 159 slots.
    ''' </summary>
    Private Function LoadCodeArray()
        Array.Clear(RouletteCode, 0, RouletteCode.Length - 1)
        Array.Clear(RouletteCodeType, 0, RouletteCodeType.Length - 1)

        RouletteCode.SetValue("AA", 1)
        RouletteCode.SetValue("AB", 2)
        RouletteCode.SetValue("AC", 3)
        RouletteCode.SetValue("AD", 4)
        RouletteCode.SetValue("AE", 5)
        RouletteCode.SetValue("AF", 6)
        RouletteCode.SetValue("AG", 7)
        RouletteCode.SetValue("AH", 8)
        RouletteCode.SetValue("AI", 9)
        RouletteCode.SetValue("AJ", 10)
        RouletteCode.SetValue("AK", 11)
        RouletteCode.SetValue("AL", 12)
        RouletteCode.SetValue("AM", 13)
        RouletteCode.SetValue("AN", 14)
        RouletteCode.SetValue("AO", 15)
        RouletteCode.SetValue("AP", 16)
        RouletteCode.SetValue("AQ", 17)
        RouletteCode.SetValue("AR", 18)
        RouletteCode.SetValue("AS", 19)
        RouletteCode.SetValue("AT", 20)
        RouletteCode.SetValue("AU", 21)
        RouletteCode.SetValue("AV", 22)
        RouletteCode.SetValue("AW", 23)
        RouletteCode.SetValue("AX", 24)
        RouletteCode.SetValue("BA", 25)
        RouletteCode.SetValue("BB", 26)
        RouletteCode.SetValue("BC", 27)
        RouletteCode.SetValue("BD", 28)
        RouletteCode.SetValue("BE", 29)
        RouletteCode.SetValue("BF", 30)
        RouletteCode.SetValue("BG", 31)
        RouletteCode.SetValue("BH", 32)
        RouletteCode.SetValue("BI", 33)
        RouletteCode.SetValue("BJ", 34)
        RouletteCode.SetValue("BK", 35)
        RouletteCode.SetValue("BL", 36)
        RouletteCode.SetValue("BM", 37)
        RouletteCode.SetValue("BN", 38)
        Dim index As Integer
        For index = 1 To 38
            RouletteCodeType.SetValue("Plain", index)
        Next


        'Splits
        RouletteCode.SetValue("BO", 39)
        RouletteCode.SetValue("BP", 40)
        RouletteCode.SetValue("BQ", 41)
        RouletteCode.SetValue("BR", 42)
        RouletteCode.SetValue("BS", 43)
        RouletteCode.SetValue("BT", 44)
        RouletteCode.SetValue("BU", 45)
        RouletteCode.SetValue("BV", 46)
        RouletteCode.SetValue("BW", 47)
        RouletteCode.SetValue("BX", 48)
        RouletteCode.SetValue("CA", 49)
        RouletteCode.SetValue("CB", 50)
        RouletteCode.SetValue("CC", 51)
        RouletteCode.SetValue("CD", 52)
        RouletteCode.SetValue("CE", 53)
        RouletteCode.SetValue("CF", 54)
        RouletteCode.SetValue("CG", 55)
        RouletteCode.SetValue("CH", 56)
        RouletteCode.SetValue("CI", 57)
        RouletteCode.SetValue("CJ", 58)
        RouletteCode.SetValue("CK", 59)
        RouletteCode.SetValue("CL", 60)
        RouletteCode.SetValue("CM", 61)
        RouletteCode.SetValue("CN", 62)
        RouletteCode.SetValue("CO", 63)
        RouletteCode.SetValue("CP", 64)
        RouletteCode.SetValue("CQ", 65)
        RouletteCode.SetValue("CR", 66)
        RouletteCode.SetValue("CS", 67)
        RouletteCode.SetValue("CT", 68)
        RouletteCode.SetValue("CU", 69)
        RouletteCode.SetValue("CV", 70)
        RouletteCode.SetValue("CW", 71)
        RouletteCode.SetValue("CX", 72)
        RouletteCode.SetValue("DA", 73)
        RouletteCode.SetValue("DB", 74)
        RouletteCode.SetValue("DC", 75)
        RouletteCode.SetValue("DD", 76)
        RouletteCode.SetValue("DE", 77)
        RouletteCode.SetValue("DF", 78)
        RouletteCode.SetValue("DG", 79)
        RouletteCode.SetValue("DH", 80)
        RouletteCode.SetValue("DI", 81)
        RouletteCode.SetValue("DJ", 82)
        RouletteCode.SetValue("DK", 83)
        RouletteCode.SetValue("DL", 84)
        RouletteCode.SetValue("DM", 85)
        RouletteCode.SetValue("DN", 86)
        RouletteCode.SetValue("DO", 87)
        RouletteCode.SetValue("DP", 88)
        RouletteCode.SetValue("DQ", 89)
        RouletteCode.SetValue("DR", 90)
        RouletteCode.SetValue("DS", 91)
        RouletteCode.SetValue("DT", 92)
        RouletteCode.SetValue("DU", 93)
        RouletteCode.SetValue("DV", 94)
        RouletteCode.SetValue("DW", 95)
        RouletteCode.SetValue("DX", 96)
        For index = 39 To 96
            RouletteCodeType.SetValue("Split", index)
        Next

        'Corners
        RouletteCode.SetValue("EA", 97)
        RouletteCode.SetValue("EB", 98)
        RouletteCode.SetValue("EC", 99)
        RouletteCode.SetValue("ED", 100)
        RouletteCode.SetValue("EE", 101)
        RouletteCode.SetValue("EF", 102)
        RouletteCode.SetValue("EG", 103)
        RouletteCode.SetValue("EH", 104)
        RouletteCode.SetValue("EI", 105)
        RouletteCode.SetValue("EJ", 106)
        RouletteCode.SetValue("EK", 107)
        RouletteCode.SetValue("EL", 108)
        RouletteCode.SetValue("EM", 109)
        RouletteCode.SetValue("EN", 110)
        RouletteCode.SetValue("EO", 111)
        RouletteCode.SetValue("EP", 112)
        RouletteCode.SetValue("EQ", 113)
        RouletteCode.SetValue("ER", 114)
        RouletteCode.SetValue("ES", 115)
        RouletteCode.SetValue("ET", 116)
        RouletteCode.SetValue("EU", 117)
        RouletteCode.SetValue("EV", 118)
        For index = 97 To 118
            RouletteCodeType.SetValue("Corner", index)
        Next

        'Streets
        RouletteCode.SetValue("EW", 119)
        RouletteCode.SetValue("EX", 120)
        RouletteCode.SetValue("FA", 121)
        RouletteCode.SetValue("FB", 122)
        RouletteCode.SetValue("FC", 123)
        RouletteCode.SetValue("FD", 124)
        RouletteCode.SetValue("FE", 125)
        RouletteCode.SetValue("FF", 126)
        RouletteCode.SetValue("FG", 127)
        RouletteCode.SetValue("FH", 128)
        RouletteCode.SetValue("FI", 129)
        RouletteCode.SetValue("FJ", 130)
        For index = 119 To 130
            RouletteCodeType.SetValue("Street", index)
        Next

        'Lines
        RouletteCode.SetValue("FK", 131)
        RouletteCode.SetValue("FL", 132)
        RouletteCode.SetValue("FM", 133)
        RouletteCode.SetValue("FN", 134)
        RouletteCode.SetValue("FO", 135)
        RouletteCode.SetValue("FP", 136)
        RouletteCode.SetValue("FQ", 137)
        RouletteCode.SetValue("FR", 138)
        RouletteCode.SetValue("FS", 139)
        RouletteCode.SetValue("FT", 140)
        RouletteCode.SetValue("FU", 141)
        For index = 131 To 141
            RouletteCodeType.SetValue("Line", index)
        Next

        '5-Number
        RouletteCode.SetValue("FV", 142)
        RouletteCodeType.SetValue("5-Number", 142)


        'Columns & Dozens
        RouletteCode.SetValue("FW", 143)
        RouletteCode.SetValue("FX", 144)
        RouletteCode.SetValue("GA", 145)
        RouletteCode.SetValue("GB", 146)
        RouletteCode.SetValue("GC", 147)
        RouletteCode.SetValue("GD", 148)
        For index = 143 To 148
            RouletteCodeType.SetValue("ColDoz", index)
        Next

        'simple bets 
        RouletteCode.SetValue("GE", 149)
        RouletteCode.SetValue("GF", 150)
        RouletteCode.SetValue("GG", 151)
        RouletteCode.SetValue("GH", 152)
        RouletteCode.SetValue("GI", 153)
        RouletteCode.SetValue("GJ", 154)
        For index = 149 To 154
            RouletteCodeType.SetValue("Simple", index)
        Next

        ' Indices 155–158 reuse the Split category, so Split covers two separate ranges, 39–96 and
        ' 155–158.
        RouletteCode.SetValue("GK", 155)
        RouletteCode.SetValue("GL", 156)
        RouletteCode.SetValue("GM", 157)
        RouletteCode.SetValue("GN", 158)
        For index = 155 To 158
            RouletteCodeType.SetValue("Split", index)
        Next

    End Function

End Class
