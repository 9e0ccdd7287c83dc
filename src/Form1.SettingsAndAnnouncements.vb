' Saves and loads the table's bet-limit settings as a plain text file of "Label = value" lines,
' and speaks announcements for a new round, the bet limits, and one player's bets or winnings.
' SaveSettings writes each limit control and the talk-delay index into RTB_FileTemp and saves that
' text. LoadSetting loads a file into the same box and finds each value by searching for its
' label, so the labels in the two methods must match exactly. Each announcement disables its
' button, then for every spoken line records a start time, calls DapiSpeak and spins until
' interval milliseconds have passed, and finally re-enables the button. ListPlayersBets reads the
' selected ListView1 row, where each column from index 3 on holds a bet amount that maps to a
' RouletteCode entry.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Variables for Sleep Command
    Private limits_start As Date
    Private bets_start As Date
    Private regs_now As Date
    Private limits_now As Date
    Private bets_now As Date

    ' ======================================= Load and Save Game Settings ======================================================================
    Private Function SaveSettings(ByVal filename As String)
        ' Clearing first matters because the box is shared with LoadSetting, and leftover text
        ' would be saved with the new settings.
        RTB_FileTemp.Clear()
        ' Lines end with vbLf alone, because LoadSetting looks for vbLf to find where each value
        ' ends.
        RTB_FileTemp.AppendText("Plain Min = " + NUD_MinPlain.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Plain Max = " + NUD_MaxPlain.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Split Min = " + NUD_MinSplit.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Split Max = " + NUD_MaxSplit.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Corner Min = " + NUD_MinCorner.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Corner Max = " + NUD_MaxCorner.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Street Min = " + NUD_MinStreet.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Street Max = " + NUD_MaxStreet.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Line Min = " + NUD_MinLine.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Line Max = " + NUD_MaxLine.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("FiveNumber Min = " + NUD_Min5Number.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("FiveNumber Max = " + NUD_Max5Number.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("DozCol Min = " + NUD_MinDozCol.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("DozCol Max = " + NUD_MaxDozCol.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Simple Min = " + NUD_MinSimple.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Simple Max = " + NUD_MaxSimple.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Max Total Bet = " + NUD_MaxBet.Value.ToString + vbLf)
        RTB_FileTemp.AppendText("Max Payout = " + NUD_MaxPayout.Value.ToString + vbLf)
        ' The combo box's SelectedIndex is saved rather than its text. LoadSetting restores it as
        ' an index, so the list items must stay in the same order for a saved file to mean the
        ' same delay. The label is spelled "Talk Dealy" in both methods and must stay that way in
        ' each.
        RTB_FileTemp.AppendText("Talk Dealy = " + delay_num.SelectedIndex.ToString + vbLf)
        ' PlainText output writes only the text, with no rich text formatting, so the file can be
        ' read back with the same stream type.
        RTB_FileTemp.SaveFile(filename, RichTextBoxStreamType.PlainText)
    End Function
    Private Function LoadSetting(ByVal filename As String)
        RTB_FileTemp.LoadFile(filename, RichTextBoxStreamType.PlainText)
        ' The extra line feed means the last label's line is followed by a vbLf even if the file
        ' does not end with one. Without it, the final InStr for vbLf could return 0 and give a
        ' negative length to Mid.
        RTB_FileTemp.AppendText(vbLf)
        ' InStr is 1-based and finds the first occurrence of the label. Each label is expected to
        ' appear once in the file.
        Dim startPos As Integer = InStr(RTB_FileTemp.Text, "Plain Min = ")
        Dim endPos As Integer = InStr(startPos, RTB_FileTemp.Text, vbLf)
        ' Mid takes everything from the start of the label up to, but not including, the line
        ' feed. For "Plain Min = 25" followed by vbLf at position 15, startPos is 1 and the length
        ' is 14, so the whole labelled line "Plain Min = 25" goes to RemoveLetters, and its result
        ' is assigned to the control.
        NUD_MinPlain.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        ' The search restarts from the top of the text for every label, so the lines can appear in
        ' any order in the file.
        startPos = InStr(RTB_FileTemp.Text, "Plain Max = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MaxPlain.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Split Min = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MinSplit.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Split Max = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MaxSplit.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Corner Min = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MinCorner.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Corner Max = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MaxCorner.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Street Min = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MinStreet.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Street Max = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MaxStreet.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Line Min = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MinLine.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Line Max = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MaxLine.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "FiveNumber Min = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_Min5Number.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "FiveNumber Max = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_Max5Number.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "DozCol Min = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MinDozCol.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "DozCol Max = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MaxDozCol.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Simple Min = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MinSimple.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Simple Max = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MaxSimple.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Max Total Bet = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MaxBet.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Max Payout = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        NUD_MaxPayout.Value = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))
        startPos = InStr(RTB_FileTemp.Text, "Talk Dealy = ")
        endPos = InStr(startPos, RTB_FileTemp.Text, vbLf)
        ' The result becomes the combo box index. It must fall within the list's item range for
        ' the assignment to succeed.
        delay_num.SelectedIndex = RemoveLetters(Mid(RTB_FileTemp.Text, startPos, endPos - startPos))

        ' Emptying the box afterwards leaves no settings text behind for the next save.
        RTB_FileTemp.Clear()
    End Function
    Private Sub Button_SaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveSettings.Click
        Dim SaveFileDialog1 As New SaveFileDialog()
        SaveFileDialog1.DefaultExt = "*.hsf"
        SaveFileDialog1.Filter = "Marlow's Settings Files|*.hsf"
        Dim result As DialogResult = SaveFileDialog1.ShowDialog
        ' The length check skips saving when the dialog returns no file name. And evaluates both
        ' sides, which is harmless here.
        If result = DialogResult.OK And SaveFileDialog1.FileName.Length > 0 Then
            SaveSettings(SaveFileDialog1.FileName)
        End If
    End Sub
    Private Sub Button_LoadSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_LoadSettings.Click
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.DefaultExt = "*.hsf"
        OpenFileDialog1.Filter = "Marlow's Settings Files|*.hsf"
        Dim result As DialogResult = OpenFileDialog1.ShowDialog
        ' Same guard as for saving. A cancelled dialog leaves the current control values
        ' unchanged.
        If result = DialogResult.OK And OpenFileDialog1.FileName.Length > 0 Then
            LoadSetting(OpenFileDialog1.FileName)
        End If
    End Sub
    '======================================================== Say Commands ============================================================================
    ' Command to Say Starting a New Round of Roulette
    Private Sub Button_AskForRegs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AskForRegs.Click
        ' The button stays disabled for all three lines, so a second click cannot start an
        ' overlapping announcement.
        Button_AskForRegs.Enabled = False
        regs_start = Now()
        Dim txt As String = "*** Starting New Roulette Game ***"
        ' regs_start is taken before speaking, so interval is counted from the start of each line,
        ' not from its end.
        DapiSpeak(txt, 5000)
        regs_now = Now()
        ' This busy wait keeps the UI thread spinning until interval milliseconds have passed
        ' since regs_start, so the form does not repaint or take clicks during the announcement.
        Do While regs_now.Subtract(regs_start).TotalMilliseconds < interval
            regs_now = Now()
        Loop
        regs_start = Now()
        ' RoundNumber is read at the moment of speaking, so it must already hold the current round
        ' before this button is pressed.
        txt = " * We are Currently on Round " + RoundNumber.ToString + " * "
        DapiSpeak(txt, 5000)
        regs_now = Now()
        Do While regs_now.Subtract(regs_start).TotalMilliseconds < interval
            regs_now = Now()
        Loop
        regs_start = Now()
        txt = " * Register Your Bets Now If You Want To Play * "
        DapiSpeak(txt, 5000)
        regs_now = Now()
        Do While regs_now.Subtract(regs_start).TotalMilliseconds < interval
            regs_now = Now()
        Loop
        ' Re-enabled only after the last wait, which means the button is unavailable for at least
        ' three intervals.
        Button_AskForRegs.Enabled = True
    End Sub
    ' Command to Say THe Bet Limits
    Private Sub Button_SayLimits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SayLimits.Click
        ' Same disable, speak, wait and re-enable pattern as the new-round announcement, using the
        ' limits_* timing pair.
        Button_SayLimits.Enabled = False
        limits_start = Now()
        Dim txt As String = " * The Bet Limits Are As Follows (Min/Max)* "
        DapiSpeak(txt, 5000)
        limits_now = Now()
        Do While limits_now.Subtract(limits_start).TotalMilliseconds < interval
            limits_now = Now()
        Loop
        limits_start = Now()
        ' Four bet types are packed into one spoken line as min/max pairs. For example, limits of
        ' 1 and 100 on Plain are spoken as "Plain: '1/100'", which keeps the whole announcement to
        ' five lines.
        txt = "Plain: '" + NUD_MinPlain.Value.ToString + "/" + NUD_MaxPlain.Value.ToString + "' - Split: '" + NUD_MinSplit.Value.ToString + "/" + NUD_MaxSplit.Value.ToString + "' - Corner: '" + NUD_MinCorner.Value.ToString + "/" + NUD_MaxCorner.Value.ToString + "' - Street: '" + NUD_MinStreet.Value.ToString + "/" + NUD_MaxStreet.Value.ToString + "' "
        DapiSpeak(txt, 5000)
        limits_now = Now()
        Do While limits_now.Subtract(limits_start).TotalMilliseconds < interval
            limits_now = Now()
        Loop
        limits_start = Now()
        txt = "Line: '" + NUD_MinLine.Value.ToString + "/" + NUD_MaxLine.Value.ToString + "' - 5-No: '" + NUD_Min5Number.Value.ToString + "/" + NUD_Max5Number.Value.ToString + "' - Doz/Col: '" + NUD_MinDozCol.Value.ToString + "/" + NUD_MaxDozCol.Value.ToString + "' - Simple: '" + NUD_MinSimple.Value.ToString + "/" + NUD_MaxSimple.Value.ToString + "' "
        DapiSpeak(txt, 5000)
        limits_now = Now()
        Do While limits_now.Subtract(limits_start).TotalMilliseconds < interval
            limits_now = Now()
        Loop
        limits_start = Now()
        ' A zero maximum total bet is read as "no limit", so zero is announced with a different
        ' sentence instead of a number.
        If NUD_MaxBet.Value = 0 Then
            txt = " * There is No Maximum Bet Limit * "
            DapiSpeak(txt, 5000)
        Else
            txt = " * The Maximum Bet Limit is - " + NUD_MaxBet.Value.ToString + "* "
            DapiSpeak(txt, 5000)
        End If
        limits_now = Now()
        Do While limits_now.Subtract(limits_start).TotalMilliseconds < interval
            limits_now = Now()
        Loop
        limits_start = Now()
        ' The same zero-means-unlimited rule applies to the maximum payout.
        If NUD_MaxPayout.Value = 0 Then
            txt = " * There is No Maximum Payout * "
            DapiSpeak(txt, 5000)
        Else
            txt = " * The Maximum Payout is - " + NUD_MaxPayout.Value.ToString + "* "
            DapiSpeak(txt, 5000)
        End If
        limits_now = Now()
        Do While limits_now.Subtract(limits_start).TotalMilliseconds < interval
            limits_now = Now()
        Loop
        Button_SayLimits.Enabled = True
    End Sub
    ' Sub to Say and List a Specific Avi's Bets Also a winning
    Private Function ListPlayersBets(ByVal All As String)
        ' All is used in a Boolean test below, so it is expected to hold a value such as "True" or
        ' "False" that converts to Boolean.
        Button_ListPlayersBets.Enabled = False
        ' Only the first selected row is used, so with multi-select any other selected players are
        ' ignored.
        If ListView1.SelectedIndices.Count > 0 Then
            Dim Index As Integer = ListView1.SelectedIndices.Item(0)
            ' The bets are listed while Button_NextRound is disabled, or when All is true.
            ' Otherwise the method switches to announcing the player's winnings for the last
            ' result.
            If Button_NextRound.Enabled = False Or All Then
                bets_start = Now()
                Dim txt As String = " * " + ListView1.Items(Index).SubItems.Item(0).Text + "'s Bets are as Follows * "
                DapiSpeak(txt, 5000)
                bets_now = Now()
                Do While bets_now.Subtract(bets_start).TotalMilliseconds < interval
                    bets_now = Now()
                Loop
                Dim Column As Integer
                ' Bet columns start at index 3, and column N maps to RouletteCode entry N minus 2.
                ' For example, column 3 reads RouletteCode(1), so the two arrays must stay aligned
                ' with the ListView column order.
                For Column = 3 To ListView1.Columns.Count - 1
                    ' Only cells whose text is not exactly "0" are announced. The amount is spoken
                    ' with a "t" appended, as in "5t bet on - ...".
                    If ListView1.Items(Index).SubItems.Item(Column).Text <> "0" Then
                        bets_start = Now()
                        txt = ListView1.Items(Index).SubItems.Item(Column).Text + "t bet on - " + ReturnCode(CStr(RouletteCode.GetValue(Column - 2)))
                        DapiSpeak(txt, 5000)
                        bets_now = Now()
                        Do While bets_now.Subtract(bets_start).TotalMilliseconds < interval
                            bets_now = Now()
                        Loop
                    End If
                Next Column
                bets_start = Now()
                txt = " * End Of List * "
                DapiSpeak(txt, 5000)
                bets_now = Now()
                Do While bets_now.Subtract(bets_start).TotalMilliseconds < interval
                    bets_now = Now()
                Loop
            Else
                ' Winnings are only announced once LastWinningNumber is above zero.
                If LastWinningNumber > 0 Then
                    ' The player's name is looked up in myarround, and the value at the same index
                    ' in myarround2 is used. A name that is not found leaves Value at -1, which
                    ' leads to the "did not win" message.
                    Dim Value As Integer = Array.IndexOf(myarround, ListView1.Items(Index).SubItems.Item(0).Text)
                    If Value > -1 Then Value = CInt(myarround2.GetValue(Value))
                    If Value > 0 Then
                        Dim WinningBetCode(0 To 20) As String
                        Dim WinningBetList As String = WinningBets(LastWinningNumber)
                        Dim CodeIndex As Integer = 0
                        Dim Pos As Integer = 1
                        ' Pos is also incremented inside the loop, so it advances by two each
                        ' pass, while CodeIndex advances by one. For a list such as "AABBC", the
                        ' slots get "AA" and "BB". The odd trailing character is skipped, although
                        ' CodeIndex still moves past a slot. The array has room for 21
                        ' two-character codes.
                        For Pos = 1 To WinningBetList.Length
                            If Pos + 1 <= WinningBetList.Length Then WinningBetCode.SetValue(Mid(WinningBetList, Pos, 2), CodeIndex)
                            Pos = Pos + 1
                            CodeIndex = CodeIndex + 1
                        Next
                        bets_start = Now()
                        Dim txt As String = " * " + ListView1.Items(Index).SubItems.Item(0).Text + "'s Winning Bets were as Follows * "
                        DapiSpeak(txt, 5000)
                        bets_now = Now()
                        Do While bets_now.Subtract(bets_start).TotalMilliseconds < interval
                            bets_now = Now()
                        Loop
                        For Pos = 3 To ListView1.Columns.Count - 1
                            ' Value is reused here to hold the bet amount in this column. Its
                            ' earlier role in the player lookup is finished by this point.
                            Value = CInt(ListView1.Items(Index).SubItems.Item(Pos).Text)
                            ' A line is spoken only for a non-zero bet whose RouletteCode entry is
                            ' among the codes taken from WinningBets for the last winning number.
                            If Value <> 0 And Array.IndexOf(WinningBetCode, RouletteCode.GetValue(Pos - 2)) > -1 Then
                                bets_start = Now()
                                ' The amount won is the stake times PayOut for that column's entry
                                ' in RouletteCodeType. For example, a stake of 10 where PayOut
                                ' returns 35 is spoken as "Winning 350".
                                txt = ListView1.Items(Index).SubItems.Item(Pos).Text + "t bet on - " + ReturnCode(CStr(RouletteCode.GetValue(Pos - 2))) + " - Winning " + (Value * PayOut(CStr(RouletteCodeType.GetValue(Pos - 2)))).ToString()
                                DapiSpeak(txt, 5000)
                                bets_now = Now()
                                Do While bets_now.Subtract(bets_start).TotalMilliseconds < interval
                                    bets_now = Now()
                                Loop
                            End If
                        Next Pos
                        bets_start = Now()
                        txt = " * End Of List * "
                        DapiSpeak(txt, 5000)
                        bets_now = Now()
                        Do While bets_now.Subtract(bets_start).TotalMilliseconds < interval
                            bets_now = Now()
                        Loop
                    Else
                        ' This message is shown when the player is not found or the value from
                        ' myarround2 is zero or less. In that case nothing is spoken.
                        MsgBox("Error " + ListView1.Items(Index).SubItems.Item(0).Text + " Did not Win anything this round", MsgBoxStyle.OkOnly)
                    End If
                End If
            End If
        Else
            MsgBox("No Avie Selected", MsgBoxStyle.OkOnly)
        End If
        ' Reached on every path, so the button is re-enabled even when no row was selected or
        ' there was nothing to announce.
        Button_ListPlayersBets.Enabled = True
    End Function

End Class
