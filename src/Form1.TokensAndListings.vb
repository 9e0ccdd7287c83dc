' Handles the token side of a roulette table run through VZones: it reads token-receipt messages
' from the chat text, credits them to players in ListView1, pays players out, and speaks
' announcements through DapiSpeak. ListView1 is the shared ledger: column 0 holds the player name,
' column 1 is checked against "0" as a bet marker, column 2 holds the player's tokens, and each
' column from 3 holds a bet amount for the RouletteCode entry at column minus 2. Label_TakenIn and
' Label_PaidOut keep running totals in their text, and both ledger-changing buttons disable
' Button_SpinWheel, call RunBackUp and recount the status bar. Multi-line announcements are spaced
' by busy-waiting until interval milliseconds have passed since each speech began.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The button and the menu item share ListPlayersBets and differ only in the Boolean passed:
    ''' False here, True for the all-bets menu item.
    ''' </summary>
    Private Sub Button_ListPlayersBets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListPlayersBets.Click
        ListPlayersBets(False)
    End Sub
    Private Sub MI_ListAllBets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListAllBets.Click
        ListPlayersBets(True)
    End Sub

    Private Sub Button_GetTokens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetTokens.Click
        Dim ThereIsVZ As Boolean
        Dim TextBuffer As String
        Dim Pos As Integer
        Dim Amount As Integer
        Dim phrasepos As Integer
        Dim finish As Integer
        Dim singularpos As Integer
        ' The whole form is disabled while the chat text is read and scanned, and re-enabled at
        ' the end whether or not VZones was found.
        Me.Enabled = False
        RichTextBox1.Clear()
        ' Buffer of 32678 null characters handed to DapiGetText together with its length.
        TextBuffer = New String(Chr(0), 32678)
        ThereIsVZ = DapiIsVZThere()
        If ThereIsVZ = False Then
            MsgBox("VZones is not running")
        Else
            RichTextBox1.Text = DapiGetText(TextBuffer, Len(TextBuffer), 5000)
            ' The search includes the preceding line feed, so only messages that start a line
            ' match; a message at the very start of the text has no line feed before it and is not
            ' found.
            Pos = InStr(RichTextBox1.Text, (ControlChars.Lf + "<system>: You've received"))
            ' Every receipt line is processed in turn and each overwrites the name and amount
            ' fields, so the last receipt in the text is the one left for Button_AddTokens.
            Do While Pos > 0
                phrasepos = InStr(Pos, RichTextBox1.Text, "tokens from ")
                singularpos = InStr(Pos, RichTextBox1.Text, "token from ")
                ' Whichever of the two phrases occurs first from Pos is used; a match that lies on
                ' a later line is rejected below by comparing it with finish.
                If singularpos > 0 And (singularpos < phrasepos Or phrasepos = 0) Then
                    phrasepos = singularpos
                End If
                ' Starting at Pos + 2 skips the line feed that opens this message, so finish is
                ' the line feed ending it, or one past the text when it is the last line.
                finish = InStr(Pos + 2, RichTextBox1.Text, ControlChars.Lf)
                If finish = 0 Then finish = RichTextBox1.TextLength + 1
                ' Only a phrase on this same line counts.
                If phrasepos < finish And phrasepos > 0 Then
                    ' The slice runs from the opening line feed up to the phrase, the "<system>:
                    ' You've received N " part, and RemoveLetters's result is taken as the amount;
                    ' zero or less leaves the fields unchanged.
                    Amount = RemoveLetters(Mid(RichTextBox1.Text, Pos, phrasepos - Pos))
                    If Amount > 0 Then
                        ' An amount of 1 selects the singular offsets, larger amounts the plural
                        ' ones.
                        If Amount = 1 Then
                            ' "token from " is 11 characters, so the name starts at phrasepos + 11.
                            ' The length stops one character short of the line break, so the
                            ' character just before it is left out. For example, phrasepos = 100
                            ' and finish = 120 takes characters 111 to 118.
                            TB_TokenAvie.Text = Mid(RichTextBox1.Text, phrasepos + 11, finish - phrasepos - 12)
                        Else
                            ' "tokens from " is 12 characters, so the name starts at phrasepos +
                            ' 12 and again stops one character before the line break: phrasepos =
                            ' 100 and finish = 120 takes characters 112 to 118.
                            TB_TokenAvie.Text = Mid(RichTextBox1.Text, phrasepos + 12, finish - phrasepos - 13)
                        End If
                        NUD_GetTokenAmount.Value = Amount
                    End If
                End If
                ' Searching from Pos + 2 moves past the current message's line feed so the loop
                ' advances; it ends when no further receipt line exists.
                Pos = InStr(Pos + 2, RichTextBox1.Text, (ControlChars.Lf + "<system>: You've received"))
            Loop
        End If
        Me.Enabled = True
    End Sub

    Private Sub Button_AddTokens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AddTokens.Click
        Dim avie As Integer
        Dim value As Integer
        Dim speech As String
        Dim index As Integer
        Dim PlayersThatBet As Integer
        Dim PlayersWithTokens As Integer
        ' The spin button is turned off, a backup is run and the status bar recounted after this
        ' block even when the name or amount was empty.
        Button_AddTokens.Enabled = False
        ' Nothing is credited unless a name is entered and the amount is positive.
        If TB_TokenAvie.Text <> "" And NUD_GetTokenAmount.Value > 0 Then
            ' A result of -1 from AvieIndex means the name is not yet in the ledger.
            avie = AvieIndex(TB_TokenAvie.Text)
            If avie > -1 Then
                ' The stored token text is converted to Integer, increased and written back as
                ' text, e.g. "20" plus 5 becomes "25".
                value = ListView1.Items.Item(avie).SubItems(2).Text
                value = value + NUD_GetTokenAmount.Value
                ListView1.Items.Item(avie).SubItems(2).Text = value
            Else
                'Add Avie
                ListView1.Items.Add(TB_TokenAvie.Text)
                avie = AvieIndex(TB_TokenAvie.Text)
                ' Counting 0 to Columns.Count - 2 adds Columns.Count - 1 sub-items, which with the
                ' name gives one cell per column, so the column indexes used elsewhere exist for
                ' the new row.
                For index = 0 To ListView1.Columns.Count - 2
                    ListView1.Items.Item(avie).SubItems.Add("0")  ' Inser Avie into list with 0 tokens
                Next
                value = NUD_GetTokenAmount.Value
                ' Overwrites the "0" token cell with the amount paid in.
                ListView1.Items.Item(avie).SubItems(2).Text = value
            End If
            ' The running total lives only in the label text, so it is parsed, increased and
            ' written back.
            value = Label_TakenIn.Text
            value = value + NUD_GetTokenAmount.Value
            Label_TakenIn.Text = value.ToString ' Add tokens Taken In
            'Speak that avie has paid in i tokens
            speech = TB_TokenAvie.Text + " Has paid in " + (NUD_GetTokenAmount.Value).ToString + "t"
            DapiSpeak(speech, 5000)
            ' Clearing both fields means a second click without a new Get Tokens credits nothing,
            ' since the check above needs a name and a positive amount.
            TB_TokenAvie.Text = "" ' clear avie name from type in box
            NUD_GetTokenAmount.Value = 0 ' Clear Token Amount
        End If
        Button_AddTokens.Enabled = True ' turn on add tokens button
        Button_SpinWheel.Enabled = False ' Turn off Spin button when token amount changes
        RunBackUp()
        ' Free mode shows only the row count, in panel 6; otherwise every row is recounted for
        ' panels 4, 6 and 8.
        If RB_FreeMode.Checked = True Then
            StatusBar1.Panels(6).Text = ListView1.Items.Count.ToString
        Else
            PlayersThatBet = 0
            PlayersWithTokens = 0
            For avie = 0 To ListView1.Items.Count - 1
                ' Column 1 counts as a bet and column 2 as holding tokens whenever its text is
                ' anything but exactly "0".
                If ListView1.Items.Item(avie).SubItems(1).Text <> "0" Then
                    PlayersThatBet = PlayersThatBet + 1
                End If
                If ListView1.Items.Item(avie).SubItems(2).Text <> "0" Then
                    PlayersWithTokens = PlayersWithTokens + 1
                End If
            Next
            StatusBar1.Panels(4).Text = PlayersWithTokens.ToString
            StatusBar1.Panels(6).Text = PlayersThatBet.ToString
            StatusBar1.Panels(8).Text = ListView1.Items.Count.ToString
        End If
    End Sub
    Private Sub Button_HowManyTokens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_HowManyTokens.Click
        ' Check to give out idle player , and speak how many tokens they had on the table
        Dim avie As Integer
        Dim speech As String
        ' Only the first selected row is used; with no selection a message box is shown instead of
        ' speech.
        If ListView1.SelectedIndices.Count > 0 Then
            avie = ListView1.SelectedIndices.Item(0)
            ' A token cell of exactly "0" gives the "no tokens" wording.
            If ListView1.Items.Item(avie).SubItems(2).Text = "0" Then
                speech = ListView1.Items.Item(avie).SubItems(0).Text + " Has no tokens on the Table"
            Else
                speech = ListView1.Items.Item(avie).SubItems(0).Text + " Has " + ListView1.Items.Item(avie).SubItems(2).Text + " tokens on the Table"
            End If
            DapiSpeak(speech, 5000)
        Else
            MsgBox("No Avie Selected")
        End If
    End Sub
    Private Sub Button_PayOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PayOut.Click
        Dim avie As Integer
        Dim value As Integer
        Dim speech As String
        Dim count As Integer
        Dim PlayersThatBet As Integer
        Dim PlayersWithTokens As Integer
        If ListView1.SelectedIndices.Count > 0 Then
            avie = ListView1.SelectedIndices.Item(0)
            ' The token cell is parsed and compared with the requested payout; asking for more
            ' than the player holds changes nothing but shows an error.
            value = ListView1.Items.Item(avie).SubItems(2).Text
            If value < NUD_PayOut.Value Then
                MsgBox("Error, Player doesnt have that many tokens")
            Else
                ' For example 30 tokens with a payout of 12 leaves "18" in the cell.
                value = value - NUD_PayOut.Value
                ListView1.Items.Item(avie).SubItems(2).Text = value
                speech = ListView1.Items.Item(avie).SubItems(0).Text + " has been paid out with " + NUD_PayOut.Value.ToString + "t"
                DapiSpeak(speech, 5000)
                'Remove Avie From Table if Nothing left on table
                If ListView1.Items.Item(avie).SubItems(1).Text = "0" And ListView1.Items.Item(avie).SubItems(2).Text = "0" Then
                    ListView1.Items.RemoveAt(avie)
                End If
                value = Label_PaidOut.Text
                value = value + NUD_PayOut.Value
                Label_PaidOut.Text = value.ToString ' Add tokens Paid Out In
            End If
            ' The payout box is reset, the spin button disabled, a backup run and the status bar
            ' recounted on both branches, including after the error message.
            NUD_PayOut.Value = 0 ' Empty PayOut Value
            Button_SpinWheel.Enabled = False
            RunBackUp()
            If RB_FreeMode.Checked = True Then
                StatusBar1.Panels(6).Text = ListView1.Items.Count.ToString
            Else
                PlayersThatBet = 0
                PlayersWithTokens = 0
                For count = 0 To ListView1.Items.Count - 1
                    If ListView1.Items.Item(count).SubItems(1).Text <> "0" Then
                        PlayersThatBet = PlayersThatBet + 1
                    End If
                    If ListView1.Items.Item(count).SubItems(2).Text <> "0" Then
                        PlayersWithTokens = PlayersWithTokens + 1
                    End If
                Next
                StatusBar1.Panels(4).Text = PlayersWithTokens.ToString
                StatusBar1.Panels(6).Text = PlayersThatBet.ToString
                StatusBar1.Panels(8).Text = ListView1.Items.Count.ToString
            End If
        Else
            MsgBox("No Avie Selected")
        End If
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim column As Integer
        Dim listindex As Integer
        Dim value As Integer
        ' Cleared first so the list is empty when nothing is selected.
        ListBox1.Items.Clear()
        If ListView1.SelectedIndices.Count > 0 Then
            listindex = ListView1.SelectedIndices.Item(0)
            ' Bet columns start at 3 and map to RouletteCode index column - 2, so column 3 is code
            ' index 1; only bets not equal to "0" are listed, as the amount, "t - " and
            ' ReturnCode's text.
            For column = 3 To ListView1.Columns.Count - 1
                If ListView1.Items.Item(listindex).SubItems(column).Text <> "0" Then
                    ListBox1.Items.Add(ListView1.Items.Item(listindex).SubItems(column).Text + "t - " + ReturnCode(RouletteCode.GetValue(column - 2)))   ' List Bets avie is making instead of reading out
                End If
            Next
            ' In token mode the payout box is prefilled with the player's whole token balance, so
            ' Button_PayOut pays out everything unless the value is edited.
            If RB_TokenMode.Checked = True Then
                value = ListView1.Items.Item(listindex).SubItems(2).Text
                NUD_PayOut.Value = value
            End If
        End If
    End Sub
    Private Function TokenWinners() As Object
        Dim c As Object
        ' StartOfSpeak and ProcessingSpeach are Static but are set before each use, so nothing
        ' carries over between calls.
        Static StartOfSpeak As Date
        Dim triggered As Integer
        Static ProcessingSpeach As Date
        Dim TimeDelay As TimeSpan
        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
        Else
            triggered = 0
            ' myarround holds winner names and myarround2 the win amount at the same index; each
            ' filled slot produces one "wins" announcement.
            For c = 0 To myarround.Length - 1
                If myarround.GetValue(c) <> Nothing Then      ' If Entery has an Avie in it
                    ' triggered records whether any winner was announced and chooses between the
                    ' "no one won" and "end of winners" closing lines.
                    triggered = 1
                    ' The start time is taken before DapiSpeak, so the wait below counts the
                    ' speaking time towards interval.
                    StartOfSpeak = Now()
                    Dim speach As String = myarround.GetValue(c) + " wins " + myarround2.GetValue(c).ToString + "t"
                    DapiSpeak(speach, 5000) ' Avie won this number
                    ProcessingSpeach = Now
                    TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                    ' Busy-waits on the UI thread until interval milliseconds have passed since
                    ' StartOfSpeak, spacing the announcements; the form does not respond
                    ' meanwhile.
                    While TimeDelay.TotalMilliseconds < interval
                        ProcessingSpeach = Now()
                        TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                    End While
                End If
            Next
            If triggered = 0 Then
                Dim speach As String = "No one Won any Tokens this Round"
                DapiSpeak(speach, 5000) 'Speak was a loosing Number
            Else
                Dim speach As String = " * End of Winners * "
                DapiSpeak(speach, 5000) 'Let players know end of winners
            End If
        End If
    End Function

    Private Sub Button_Summary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Summary.Click
        Dim c As Integer
        Dim aspeech As String
        Static StartOfSpeak As Date
        Static ProcessingSpeach As Date
        Dim TimeDelay As TimeSpan
        ' The button stays disabled while the summary is spoken.
        Button_Summary.Enabled = False
        If LB_NumbersCalled.Items.Count > 0 Then
            Dim numsum As String = ""
            StartOfSpeak = Now
            aspeech = " * There have been " + LB_NumbersCalled.Items.Count.ToString + " Numbers Called Today * "
            DapiSpeak(aspeech, 5000)
            ProcessingSpeach = Now
            TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
            While TimeDelay.TotalMilliseconds < interval
                ProcessingSpeach = Now()
                TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
            End While
            For c = 0 To LB_NumbersCalled.Items.Count - 1
                ' Entries are appended as the entry followed by " , " until the chunk reaches 245
                ' characters; if each entry were two characters, each adds 5, so after 49 entries
                ' the length is 245 and the next entry triggers a flush.
                If numsum.Length < 245 Then
                    numsum = numsum + LB_NumbersCalled.Items.Item(c).ToString + " , "
                Else
                    StartOfSpeak = Now
                    ' Mid drops the trailing " , " before the chunk is spoken.
                    aspeech = Mid(numsum, 1, numsum.Length - 3)
                    DapiSpeak(aspeech, 5000)
                    ProcessingSpeach = Now
                    TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                    While TimeDelay.TotalMilliseconds < interval
                        ProcessingSpeach = Now()
                        TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                    End While
                    numsum = ""
                    ' Decrementing c makes the For loop revisit the entry that triggered the
                    ' flush, so it starts the next chunk instead of being skipped.
                    c = c - 1
                End If
            Next
            ' The last chunk always holds at least one entry, since the list is not empty and
            ' every flush is followed by appending the revisited entry, so cutting three
            ' characters leaves a valid length.
            aspeech = Mid(numsum, 1, numsum.Length - 3)
            DapiSpeak(aspeech, 5000)
        Else
            MsgBox("Error, No Numbers have yet been called")
        End If
        Button_Summary.Enabled = True
    End Sub

    Private Sub Button_CountDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CountDown.Click
        Button_CountDown.Enabled = False
        Dim speech As String = "You have 5 Seconds left to bet"
        DapiSpeak(speech, 5000)
        ' Countdowntime is shared with Timer1_Tick, which counts it down; the button stays
        ' disabled until the count finishes.
        Countdowntime = 5
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped while speaking and restarted only if seconds remain: starting at 5,
        ' four ticks speak 4, 3, 2 and 1, and the fifth reaches 0, speaks CLOSED and re-enables
        ' the button.
        Timer1.Enabled = False
        Countdowntime = Countdowntime - 1
        If Countdowntime > 0 Then
            Dim speech As String = " * " + Countdowntime.ToString + " * "
            DapiSpeak(speech, 5000)
            Timer1.Enabled = True
        Else
            Dim speech As String = " * CLOSED !! * "
            DapiSpeak(speech, 5000)
            Button_CountDown.Enabled = True
        End If
    End Sub

    Private Sub MI_WinningBetsForAllPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_WinningBetsForAllPlayers.Click
        Static StartOfSpeak As Date
        Static ProcessingSpeach As Date
        Dim TimeDelay As TimeSpan
        Dim W As Integer
        Dim Avie As Integer
        Dim speech As String
        Dim value As Integer
        Dim somebets As String
        Dim i As Integer
        Dim winningbets As String()
        ' The form stays disabled for the whole listing and is re-enabled at the end, also when
        ' the user answers No.
        Me.Enabled = False
        Dim msg As String
        Dim generalnumber As Integer
        msg = "Are you Sure you want to List ALL Winning Bets for ALL players ?"
        If MsgBox(msg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' A LastWinningNumber of 0 or less is reported as no numbers called.
            If LastWinningNumber > 0 Then
                StartOfSpeak = Now
                speech = " * Listing ALL winning Bets for ALL players * "
                DapiSpeak(speech, 5000)
                ProcessingSpeach = Now
                TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                While TimeDelay.TotalMilliseconds < interval
                    ProcessingSpeach = Now()
                    TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                End While
                For W = 0 To ListView1.Items.Count - 1     ' check each avie on table for winning bets
                    ' Each row's name is looked up in myarround; the myarround2 entry at the same
                    ' index is the player's winnings, and -1 marks a player not in the winners
                    ' list.
                    Avie = Array.IndexOf(myarround, ListView1.Items.Item(W).SubItems(0).Text)   ' get avies place in array
                    If Avie > -1 Then
                        generalnumber = myarround2.GetValue(Avie)
                    Else
                        generalnumber = -1
                    End If
                    ' Only players with positive winnings get a per-bet breakdown.
                    If generalnumber > 0 Then
                        StartOfSpeak = Now
                        speech = "------------------------------------------------"
                        DapiSpeak(speech, 5000)
                        ProcessingSpeach = Now
                        TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                        While TimeDelay.TotalMilliseconds < interval
                            ProcessingSpeach = Now()
                            TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                        End While
                        ' Room for 21 codes; WinningBets returns the codes for the last winning
                        ' number as one string of two-character codes.
                        ReDim winningbets(20)
                        somebets = Me.WinningBets(LastWinningNumber)
                        ' Put Winning bet in the right location in bet array
                        i = 0
                        ' Avie is incremented both in the body and by Next, so the loop steps by
                        ' two: a six-character string fills slots 0, 1 and 2 with characters 1-2,
                        ' 3-4 and 5-6, and an odd trailing character is skipped by the bound
                        ' check.
                        For Avie = 1 To somebets.Length
                            If Avie + 1 <= somebets.Length Then
                                winningbets.SetValue(Mid(somebets, Avie, 2), i)
                            End If
                            Avie = Avie + 1
                            i = i + 1
                        Next
                        'List avie Name
                        StartOfSpeak = Now
                        speech = " * " + ListView1.Items.Item(W).SubItems(0).Text + "'s Winning Bets were as Follows * "
                        DapiSpeak(speech, 5000)
                        ProcessingSpeach = Now
                        TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                        While TimeDelay.TotalMilliseconds < interval
                            ProcessingSpeach = Now()
                            TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                        End While
                        ' List all the winning bets the avie had on the table
                        For Avie = 3 To ListView1.Columns.Count - 1
                            value = ListView1.Items.Item(W).SubItems(Avie).Text
                            If value <> 0 And Array.IndexOf(winningbets, RouletteCode.GetValue(Avie - 2)) > -1 Then
                                StartOfSpeak = Now
                                ' The announced win is the bet amount times the factor PayOut
                                ' returns for the bet's RouletteCodeType; a 5t bet with a factor
                                ' of 35 speaks 175.
                                speech = ListView1.Items.Item(W).SubItems(Avie).Text + "t bet on - " + ReturnCode(RouletteCode.GetValue(Avie - 2)) + " - Winning " + ((value * PayOut(RouletteCodeType.GetValue(Avie - 2))).ToString)
                                DapiSpeak(speech, 5000)
                                ProcessingSpeach = Now
                                TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                                While TimeDelay.TotalMilliseconds < interval
                                    ProcessingSpeach = Now()
                                    TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                                End While
                            End If
                        Next
                    End If
                Next
                ' The closing line is spoken and waited on even when no player had winnings.
                StartOfSpeak = Now
                speech = " * End Of List * "
                DapiSpeak(speech, 5000)
                ProcessingSpeach = Now
                TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                While TimeDelay.TotalMilliseconds < interval
                    ProcessingSpeach = Now()
                    TimeDelay = ProcessingSpeach.Subtract(StartOfSpeak)
                End While
            Else
                MsgBox("Error, No Numbers Called")
            End If
        End If
        Me.Enabled = True
    End Sub
End Class
