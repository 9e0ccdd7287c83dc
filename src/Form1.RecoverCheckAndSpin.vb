' Restores a saved game from text backups, checks each player's bets with spoken announcements,
' spins the wheel, clears a player's bets and reads out the player list. All of it reads and
' writes the rows of ListView1, where subitem 0 holds the player name, subitem 1 the total bet,
' subitem 2 the tokens, and columns 3 onward one bet amount per bet type. Each announcement is
' followed by a busy-wait on the UI thread that lasts until `interval` ms have passed since a
' start timestamp. CheckBets is the only code here that enables Button_SpinWheel, and it does so
' only when every check passes. Spinning then disables the betting buttons until something
' re-enables them.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Timestamp taken just before each announcement in CheckBets; every pacing loop there measures
    ''' elapsed time from it.
    ''' </summary>
    Private check_start As DateTime
    Private regs_start As DateTime
    ''' <summary>
    ''' Current time, refreshed on each pass of CheckBets' pacing loops and compared against
    ''' check_start.
    ''' </summary>
    Private check_now As DateTime
    ''' <summary>
    ''' Current time for the pacing loops in Button_ListPlayers_Click, compared against list_start.
    ''' </summary>
    Private list_now As DateTime

    ''' <summary>
    ''' Acts only if RouletteHost.hbu exists under recoverpath. Start and Recover are disabled
    ''' before Start(1) is called, so if Start returns False nothing is loaded and both buttons stay
    ''' disabled.
    ''' </summary>
    Private Sub Button_Recover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Recover.Click
        Dim val As Integer
        Dim xtra As Integer
        Dim k As Integer
        Dim f As Integer
        Dim j As Integer
        Dim i As Integer
        If IO.File.Exists(recoverpath + "\RouletteHost.hbu") Then
            Button_Start.Enabled = False
            Button_Recover.Enabled = False
            If (Start(1) = True) Then

                DapiSpeak("Attempting to Recover", 5000)

                ' The points file is optional and is loaded before the host backup is parsed.
                If IO.File.Exists(recoverpath + "\RoulettePoints.hps") Then   'If Regular Load Points File
                    loadpointsfile(recoverpath + "\RoulettePoints.hps") 'Also Load Points
                End If

                ' The trailing line feed ensures the last line also ends in vbLf, because every
                ' field below is cut out up to the next line feed found by InStr.
                RTB_FileTemp.LoadFile(recoverpath + "\RouletteHost.hbu", RichTextBoxStreamType.PlainText)   'Load backup file
                RTB_FileTemp.AppendText(vbLf)
                ' Rows are rebuilt from the file, so existing rows are cleared first to avoid
                ' duplicates.
                ListView1.Items.Clear()   'Clear Listview
                'Reload Avies
                i = 1 : val = InStr(RTB_FileTemp.Text, " *** END OF LISTVIEW *** " & vbLf)
                xtra = InStr(RTB_FileTemp.Text, vbLf)

                ' Parses one row per line until the next line feed falls at or after the start of
                ' the listview marker, so the marker line itself is never parsed. If the marker is
                ' absent, val is 0 and no rows load. Example with 4 columns, line "5,20,5,Bob": j
                ' runs 0 to 2 and adds "5", "20" and "5" as subitems 1 to 3, then "Bob" goes into
                ' subitem 0.
                While (xtra < val And xtra > 0) 'Test while alive - then find next line
                    ' The new row is found by looking up its placeholder text through AvieIndex.
                    ' The placeholder is then overwritten with the real name at the end of this
                    ' iteration.
                    ListView1.Items.Add("BLANK AVIE FOR RECOVER")   'Add An Avie
                    f = AvieIndex("BLANK AVIE FOR RECOVER")  'Avie Index


                    ' A new item already owns subitem 0, so adding Columns.Count - 1 subitems
                    ' gives every column a value. Each of these fields must end in a comma.
                    For j = 0 To ListView1.Columns.Count() - 2  'for the number of columns (-2 as starting on column 0
                        k = InStr(i, RTB_FileTemp.Text, ",") 'find comma seperator
                        ListView1.Items(f).SubItems.Add(Mid(RTB_FileTemp.Text, i, k - i))  'fill the column
                        i = k + 1   'skip to next position
                    Next

                    ListView1.Items(f).SubItems(0).Text = Mid(RTB_FileTemp.Text, i, xtra - i)   'fill the avie name column
                    i = xtra + 1
                    xtra = InStr(i, RTB_FileTemp.Text, vbLf)
                End While

                ' Sorting is done once, after every row has been filled in.
                ListView1.Sort()


                'Reload CalledNumbers
                i = InStr(val, RTB_FileTemp.Text, vbLf) + 1 'move to next line after End Of Listview Marker as this marks Begin
                ' The called-numbers section starts on the line after the listview marker and ends
                ' before this second marker. Each whole line goes into LB_NumbersCalled as text.
                val = InStr(RTB_FileTemp.Text, " *** END OF CALLED NUMBERS *** " & vbLf)

                xtra = InStr(i, RTB_FileTemp.Text, vbLf)
                While (xtra < val And xtra > 0)
                    LB_NumbersCalled.Items.Add(Mid(RTB_FileTemp.Text, i, xtra - i)) 'load into box
                    i = xtra + 1
                    xtra = InStr(i, RTB_FileTemp.Text, vbLf)
                End While


                'LoadRoundNumber
                i = InStr(RTB_FileTemp.Text, "Round Number = ")
                ' Round number, game mode and stage number are read without checking that their
                ' labels exist. The whole line, label included, is passed to RemoveLetters.
                f = InStr(i, RTB_FileTemp.Text, vbLf)
                RoundNumber = RemoveLetters(Mid(RTB_FileTemp.Text, i, f - i))

                'certain settings arrive at a later point
                i = InStr(RTB_FileTemp.Text, "Game Mode = ")
                f = InStr(i, RTB_FileTemp.Text, vbLf)
                ' A mode value of 1 selects free mode and any other value selects token mode.
                ' Setting Checked raises the CheckedChanged handlers below, which swap the visible
                ' group and the context menu on Button_CheckBets.
                If RemoveLetters(Mid(RTB_FileTemp.Text, i, f - i)) = 1 Then
                    RB_FreeMode.Checked = True
                Else
                    RB_TokenMode.Checked = True
                End If

                i = InStr(RTB_FileTemp.Text, "Last Number Called = ")
                ' Last number, tokens taken in and tokens paid out are optional; each falls back
                ' to 0 when its label is missing.
                If i > 0 Then
                    f = InStr(i, RTB_FileTemp.Text, vbLf)
                    LastWinningNumber = RemoveLetters(Mid(RTB_FileTemp.Text, i, f - i))
                Else
                    LastWinningNumber = 0
                End If

                i = InStr(RTB_FileTemp.Text, "Tokens Taken In = ")

                If i > 0 Then
                    f = InStr(i, RTB_FileTemp.Text, vbLf)
                    Label_TakenIn.Text = RemoveLetters(Mid(RTB_FileTemp.Text, i, f - i))
                Else
                    Label_TakenIn.Text = 0
                End If

                i = InStr(RTB_FileTemp.Text, "Tokens Paid Out = ")
                If i > 0 Then
                    f = InStr(i, RTB_FileTemp.Text, vbLf)
                    Label_PaidOut.Text = RemoveLetters(Mid(RTB_FileTemp.Text, i, f - i))
                Else
                    Label_PaidOut.Text = 0
                End If

                'Method to check the stagenumber
                i = InStr(RTB_FileTemp.Text, "Stage Number = ")
                f = InStr(i, RTB_FileTemp.Text, vbLf)
                j = RemoveLetters(Mid(RTB_FileTemp.Text, i, f - i))
                ' Stage 1 enables the next-round and settings controls. Any other stage re-enables
                ' the bet-handling buttons and locks the settings. Neither branch enables
                ' Button_SpinWheel, so a check must pass before the wheel can be spun.
                If j = 1 Then
                    Button_NextRound.Enabled = True
                    GB_LimitsSettings.Enabled = True
                    GB_MaxLimits.Enabled = True
                    Button_LoadSettings.Enabled = True
                Else
                    Button_NextRound.Enabled = False
                    Button_AskForRegs.Enabled = True
                    Button_GetBets.Enabled = True
                    Button_CheckBets.Enabled = True
                    Button_Delete.Enabled = True
                    Button_ListPlayers.Enabled = True
                    GB_LimitsSettings.Enabled = False
                    GB_MaxLimits.Enabled = False
                    Button_LoadSettings.Enabled = False
                End If

                Button_DP.Enabled = True
                ' The game mode cannot be changed after a recovery.
                RB_FreeMode.Enabled = False
                RB_TokenMode.Enabled = False

                'Count Bets/Tokens, update round number    -   used for free mode
                'Count Tokens                              -   used for token mode
                StatusBar1.Panels(1).Text = RoundNumber.ToString


                ' Free mode shows only the row count, in panel 6. Token mode shows players with
                ' nonzero tokens in panel 4, players with a nonzero total bet in panel 6 and all
                ' rows in panel 8, using the same count as Button_Delete_Click. The tests are text
                ' comparisons against "0", so "00" or an empty cell counts as nonzero.
                If RB_FreeMode.Checked = True Then
                    StatusBar1.Panels(6).Text = ListView1.Items.Count.ToString
                Else
                    'count tokens and avies
                    val = 0
                    xtra = 0
                    For i = 0 To ListView1.Items.Count - 1
                        If ListView1.Items(i).SubItems(1).Text <> "0" Then
                            val += 1
                        End If

                        If ListView1.Items(i).SubItems(2).Text <> "0" Then
                            xtra += 1
                        End If
                    Next

                    StatusBar1.Panels(4).Text = xtra.ToString
                    StatusBar1.Panels(6).Text = val.ToString
                    StatusBar1.Panels(8).Text = ListView1.Items.Count.ToString
                End If
                DapiSpeak("Recovery complete", 5000)
            End If


        Else
            ' Shown when the host backup is missing, even if a points file exists.
            MsgBox("Error, No Recover Files Found")
        End If
    End Sub

    ''' <summary>
    ''' Free mode shows Group_regular in front and gives the check button the CM_Settings context
    ''' menu.
    ''' </summary>
    Private Sub RB_FreeMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_FreeMode.CheckedChanged
        Group_regular.BringToFront()
        Button_CheckBets.ContextMenu = CM_Settings
    End Sub

    ''' <summary>
    ''' Token mode shows GB_TokenMode in front and gives the check button the CheckBetsBypass
    ''' context menu.
    ''' </summary>
    Private Sub RB_TokenMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_TokenMode.CheckedChanged
        GB_TokenMode.BringToFront()
        Button_CheckBets.ContextMenu = CheckBetsBypass
    End Sub

    ''' <summary>
    ''' Disables the betting buttons, charges bets in token mode, draws a number from 1 to 38,
    ''' records it and passes it to AddScores.
    ''' </summary>
    Private Sub Button_SpinWheel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SpinWheel.Click

        Dim i As Integer
        Dim x As Integer
        Dim NumberCalled As Integer
        Dim randarray() As Integer

        Button_SpinWheel.Enabled = False
        Button_GetBets.Enabled = False
        Button_CheckBets.Enabled = False
        Button_Delete.Enabled = False
        Button_AskForRegs.Enabled = False
        Button_ListPlayers.Enabled = False

        'Extract Tokens from Account, if not stopped.
        If RB_TokenMode.Checked = True Then
            ' Each player's total bet is subtracted from their tokens. For example, bet "5" and
            ' tokens "20" leave "15". NumberCalled is only used as a temporary here before it
            ' receives the drawn number.
            For i = 0 To ListView1.Items.Count - 1
                x = ListView1.Items(i).SubItems(1).Text
                NumberCalled = ListView1.Items(i).SubItems(2).Text
                NumberCalled -= x
                ListView1.Items(i).SubItems(2).Text = NumberCalled.ToString
            Next
        End If

        ' i starts at 0 and the array is zeroed, so the first IndexOf finds 0 and forces a draw.
        ' randObj.Next(1, 39) yields values from 1 to 38, and a value is redrawn until it is not
        ' already in the array. The result is a shuffle of 1 to 38.
        i = 0
        ' ReDim(38) gives 39 slots, indices 0 to 38. Only slots 0 to 37 are filled, so slot 38
        ' stays 0.
        ReDim randarray(38)
        Array.Clear(randarray, 0, randarray.Length)
        'fill array with numbers 1 to 38
        For x = 0 To 38 - 1
            While (Array.IndexOf(randarray, i) > -1)
                i = randObj.Next(1, 39)
            End While
            randarray.SetValue(i, x)
        Next

        ' Next(0, 38) picks an index from 0 to 37, so the unfilled slot 38 is never chosen.
        NumberCalled = randarray.GetValue(randObj.Next(0, 38))
        If NumberCalled < 1 Then NumberCalled = 1
        If NumberCalled > 38 Then NumberCalled = 38
        LastWinningNumber = NumberCalled

        'save last Winning Number
        If NumberCalled = 37 Then
            LB_NumbersCalled.Items.Add("0")
        Else
            If NumberCalled = 38 Then
                LB_NumbersCalled.Items.Add("00")
            Else
                LB_NumbersCalled.Items.Add(NumberCalled)
            End If
        End If
        AddScores(NumberCalled)
    End Sub


    ''' <summary>
    ''' The button is disabled while CheckBets runs and re-enabled whatever the result. The spin
    ''' button's state is set inside CheckBets.
    ''' </summary>
    Private Sub Button_CheckBets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CheckBets.Click
        Button_CheckBets.Enabled = False
        CheckBets(False)
        Button_CheckBets.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs the check with the bypass flag, which in token mode skips the per-player warnings for
    ''' players whose total bet is "0".
    ''' </summary>
    Private Sub MI_ByPassNoneBetters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ByPassNoneBetters.Click
        CheckBets(True)
    End Sub


    ''' <summary>
    ''' bypass is declared as String but receives a Boolean, and it is compared with False later
    ''' through implicit conversion.
    ''' </summary>
    Private Function CheckBets(ByVal bypass As String)

        'this function scores, and checks the avies before scoring

        Dim i As Integer
        Dim curr_tokenbet As Integer
        ' Starts as True and is set to False by any failing player. The final value decides
        ' whether Button_SpinWheel is enabled.
        Dim curr_status As String = True
        Dim curr_tokens As Integer
        Dim curr_BetCode As Integer
        Dim speech As String
        Dim curr_low As Integer
        Dim test As Object
        Dim curr_high As Integer
        Dim ts As TimeSpan

        check_start = Now
        DapiSpeak("Checking Bets", 5000)
        check_now = Now : ts = check_now.Subtract(check_start)

        ' check_start is taken before DapiSpeak, so time spent inside the call counts toward
        ' interval. This loop blocks the UI thread until interval ms have passed, so announcements
        ' don't overlap. An interval of 0 or less gives no wait.
        While (ts.TotalMilliseconds < interval)
            check_now = Now : ts = check_now.Subtract(check_start)
        End While


        'For scoring - in Token Mode - if someone has a bet on table but does not bet more - not refund - and can not score - do not call them again.
        '(tokenmode) If bet has a token, but no bet, make sure they know.
        'For free mode, if they have bet, check they have not exceeded totalbet - only free mode needed.

        For i = 0 To ListView1.Items.Count - 1
            ' The lists are cleared for each player, so they name only that player's out-of-range
            ' bet types, and each type appears at most once.
            LB_TooLow.Items.Clear()
            LB_TooHigh.Items.Clear()
            ' Bet columns start at 3, and column n maps to RouletteCodeType element n - 2, so
            ' column 3 uses element 1. Only nonzero cells are validated.
            For curr_BetCode = 3 To ListView1.Columns.Count - 1
                If ListView1.Items(i).SubItems(curr_BetCode).Text <> "0" Then
                    test = ValidBets(RouletteCodeType.GetValue(curr_BetCode - 2), ListView1.Items(i).SubItems(curr_BetCode).Text)
                    If test = "TooHigh" Then
                        If LB_TooHigh.Items.IndexOf(RouletteCodeType.GetValue(curr_BetCode - 2)) = -1 Then LB_TooHigh.Items.Add(RouletteCodeType.GetValue(curr_BetCode - 2))
                    ElseIf test = "TooLow" Then
                        If LB_TooLow.Items.IndexOf(RouletteCodeType.GetValue(curr_BetCode - 2)) = -1 Then LB_TooLow.Items.Add(RouletteCodeType.GetValue(curr_BetCode - 2))
                    End If
                End If
            Next
            curr_tokenbet = ListView1.Items(i).SubItems(1).Text
            curr_tokens = ListView1.Items(i).SubItems(2).Text
            ' And binds tighter than Or, so a player fails on any out-of-range bet, or on a total
            ' bet above NUD_MaxBet when that limit is above 0, or in token mode on a total bet
            ' above their tokens. A limit of 0 disables the total check. All operands are
            ' evaluated, because Or and And do not short-circuit.
            If (LB_TooLow.Items.Count() + LB_TooHigh.Items.Count()) <> 0 Or NUD_MaxBet.Value < curr_tokenbet And NUD_MaxBet.Value > 0 Or curr_tokenbet > curr_tokens And RB_TokenMode.Checked = True Then 'Not bet or too little or too high
                curr_status = False
                check_start = Now
                ' The player's name is announced first, followed by one paced announcement for
                ' each failing reason.
                DapiSpeak(" - " & ListView1.Items(i).SubItems(0).Text & " - ", 5000)
                check_now = Now : ts = check_now.Subtract(check_start)
                While (ts.TotalMilliseconds < interval)
                    check_now = Now : ts = check_now.Subtract(check_start)
                End While
                If LB_TooLow.Items.Count <> 0 Then
                    speech = "Your Bets are Too low in - "
                    For curr_low = 0 To LB_TooLow.Items.Count - 1
                        speech = speech + LB_TooLow.Items(curr_low) + ", "
                    Next
                    check_start = Now
                    ' Trimming the last two characters removes the trailing ", ". For example,
                    ' "Your Bets are Too low in - Red, " becomes "... Red".
                    DapiSpeak(Mid(speech, 1, speech.Length - 2), 5000)
                    check_now = Now : ts = check_now.Subtract(check_start)
                    While (ts.TotalMilliseconds < interval)
                        check_now = Now : ts = check_now.Subtract(check_start)
                    End While
                End If
                If LB_TooHigh.Items.Count <> 0 Then
                    speech = "Your Bets are Too High in - "
                    For curr_high = 0 To LB_TooHigh.Items.Count - 1
                        speech = speech + LB_TooHigh.Items(curr_high) + ", "
                    Next
                    check_start = Now
                    DapiSpeak(Mid(speech, 1, speech.Length - 2), 5000)
                    check_now = Now : ts = check_now.Subtract(check_start)
                    While (ts.TotalMilliseconds < interval)
                        check_now = Now : ts = check_now.Subtract(check_start)
                    End While
                End If
                If NUD_MaxBet.Value < curr_tokenbet And NUD_MaxBet.Value > 0 Then
                    check_start = Now
                    DapiSpeak("Your TotalBets are over the Maximum of " + NUD_MaxBet.Value.ToString, 5000)
                    check_now = Now : ts = check_now.Subtract(check_start)
                    While (ts.TotalMilliseconds < interval)
                        check_now = Now : ts = check_now.Subtract(check_start)
                    End While
                End If

                If curr_tokenbet > curr_tokens And RB_TokenMode.Checked = True Then

                    'say message
                    check_start = Now
                    ' With bet 8 and tokens 3 the message is "You Need to Pay 5t More". With 0
                    ' tokens the word "More" is left out.
                    If curr_tokens <> 0 Then
                        DapiSpeak("You Need to Pay " + (curr_tokenbet - curr_tokens).ToString + "t More", 5000)
                    Else
                        DapiSpeak("You Need to Pay " + (curr_tokenbet - curr_tokens).ToString + "t", 5000)
                    End If

                    'say message end
                    check_now = Now : ts = check_now.Subtract(check_start)
                    While (ts.TotalMilliseconds < interval)
                        check_now = Now : ts = check_now.Subtract(check_start)
                    End While
                End If

            End If
        Next


        '(tokenmode) If bet has a token, but no bet, make sure they know.
        If RB_TokenMode.Checked = True Then
            ' Without bypass, every token-mode player whose total bet is "0" is warned and fails
            ' the check. With bypass, this pass is skipped and a notice is spoken only if nothing
            ' has failed so far; no wait loop follows that notice.
            If bypass = False Then
                For i = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).SubItems(1).Text = "0" Then
                        check_start = Now
                        DapiSpeak(ListView1.Items(i).SubItems(0).Text + " you have Tokens on the table, but have not made a bet", 5000)
                        check_now = Now : ts = check_now.Subtract(check_start)
                        While (ts.TotalMilliseconds < interval)
                            check_now = Now : ts = check_now.Subtract(check_start)
                        End While
                        curr_status = False
                    End If
                Next
            Else
                If curr_status = True Then
                    'say message
                    DapiSpeak(" * Bypassing None Betters * ", 5000)
                End If
            End If
        End If

        ' Only a fully passing check enables the spin button; any failure disables it, even if it
        ' was enabled before.
        If curr_status = True Then 'status of bets that is being checked, so they can all be set to a state.
            'say message
            Button_SpinWheel.Enabled = True
            check_start = Now
            DapiSpeak("Check OK, Time To Play", 5000)
            check_now = Now : ts = check_now.Subtract(check_start)
            While (ts.TotalMilliseconds < interval)
                check_now = Now : ts = check_now.Subtract(check_start)
            End While

        Else
            Button_SpinWheel.Enabled = False
        End If
    End Function

    ''' <summary>
    ''' Acts on the first selected row only. A row with tokens "0" is removed entirely. Otherwise
    ''' its bet columns and total bet are reset to "0" and its tokens are kept.
    ''' </summary>
    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click

        Dim num As Integer
        Dim count As Integer
        Dim PlayersThatBet As Integer
        Dim PlayersWithTokens As Integer
        Dim loop1 As Integer
        Dim speech As String

        If ListView1.SelectedIndices.Count > 0 Then
            Button_Delete.Enabled = False
            num = ListView1.SelectedIndices.Item(0)
            If ListView1.Items(num).SubItems(2).Text = "0" Then 'no token - completely removing from listview
                If MsgBox("Are you sure you want to Delete " & ListView1.Items(num).SubItems(0).Text & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    speech = ListView1.Items(num).SubItems(0).Text & "'s Bets have been Cleared"
                    DapiSpeak(speech, 5000)
                    ListView1.Items.RemoveAt(num) 'remove from listview
                End If
            Else
                If MsgBox("Are you sure you want to Remove " & ListView1.Items(num).SubItems(0).Text & "'s card ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    speech = ListView1.Items(num).SubItems(0).Text & "'s Bets have been Cleared"
                    DapiSpeak(speech, 5000)
                    For count = 3 To ListView1.Columns.Count - 1
                        ListView1.Items(num).SubItems(count).Text = "0" 'reset all points
                    Next
                    ListView1.Items(num).SubItems(1).Text = "0" 'reset all points also remove pending tokens
                End If
            End If

            ' The backup and the status-bar recount run whether or not the deletion was confirmed.
            RunBackUp()

            If RB_FreeMode.Checked = True Then
                StatusBar1.Panels(6).Text = ListView1.Items.Count.ToString
            Else
                'for token mode
                PlayersThatBet = 0
                PlayersWithTokens = 0
                For loop1 = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(loop1).SubItems(1).Text <> "0" Then
                        PlayersThatBet += 1
                    End If

                    If ListView1.Items(loop1).SubItems(2).Text <> "0" Then
                        PlayersWithTokens += 1
                    End If

                Next
                StatusBar1.Panels(4).Text = PlayersWithTokens.ToString
                StatusBar1.Panels(6).Text = PlayersThatBet.ToString

                StatusBar1.Panels(8).Text = ListView1.Items.Count.ToString

            End If
        Else
            MsgBox("No Avie Selected")
        End If
        ' Re-enabled on every path, including when no row is selected.
        Button_Delete.Enabled = True
    End Sub

    ''' <summary>
    ''' Speaks a header, one line per player and a footer, each followed by the same interval
    ''' busy-wait. Free mode reads the total bet only, and token mode adds the token count.
    ''' </summary>
    Private Sub Button_ListPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListPlayers.Click

        Dim i As Integer
        Dim ts As TimeSpan

        'to list registerd players
        Button_ListPlayers.Enabled = False
        ' list_start and list_now time the pacing loops here, separately from the check_ pair used
        ' by CheckBets.
        list_start = Now
        DapiSpeak(" * Listing Players & Bet Totals * ", 5000)
        list_now = Now : ts = list_now.Subtract(list_start)

        While (ts.TotalMilliseconds < interval)
            list_now = Now : ts = list_now.Subtract(list_start)
        End While

        For i = 0 To ListView1.Items.Count - 1
            list_start = Now
            If RB_FreeMode.Checked = True Then
                DapiSpeak(ListView1.Items(i).SubItems(0).Text + " - Total Bet = " + ListView1.Items(i).SubItems(1).Text, 5000)
            Else
                DapiSpeak(ListView1.Items(i).SubItems(0).Text + " - Total Bet = " + ListView1.Items(i).SubItems(1).Text + " - Total Tokens = " + ListView1.Items(i).SubItems(2).Text, 5000)
            End If
            list_now = Now : ts = list_now.Subtract(list_start)
            While (ts.TotalMilliseconds < interval)
                list_now = Now : ts = list_now.Subtract(list_start)
            End While
        Next
        list_start = Now
        DapiSpeak(" * End Of List * ", 5000)
        list_now = Now : ts = list_now.Subtract(list_start)

        While (ts.TotalMilliseconds < interval)
            list_now = Now : ts = list_now.Subtract(list_start)
        End While

        ' The button comes back only after the whole list has been spoken, because the pacing
        ' loops block the UI thread until then.
        Button_ListPlayers.Enabled = True
    End Sub

End Class
