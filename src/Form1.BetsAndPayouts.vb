' Collects roulette bets from chat text pulled out of VZones, pays them out for a winning number,
' and saves the game state to a recovery file. GetBetsFunction finds the latest start-of-round
' line for RoundNumber and parses each later "ESP from" line into a bet through AddRegBetString.
' It then refreshes the player counts on the status bar. AddScores later looks up the
' two-character codes that WinningBets returns for the winning number and adds each player's stake
' times PayOut into the parallel arrays myarround (names) and myarround2 (totals). In token mode
' it applies the optional payout cap and credits column 2 of ListView1. Both GetBetsFunction and
' AddScores finish by calling RunBackUp, which writes ListView1, the called numbers and the round
' state to disk.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim list_start As DateTime

    ''' <summary>
    ''' Needs VZones to be running. If fewer than 5 characters come back, the user can retry, and
    ''' the retry calls this function again, so each retry adds a nested call.
    ''' </summary>
    Private Function GetBetsFunction()
        Dim mypos As Integer
        Dim myint As Integer = 1
        If Not DapiIsVZThere() Then
            MsgBox("VZones is not running")
        Else
            RichTextBox1.Clear()
            ' A buffer of 32678 null characters is passed with its length so DapiGetText has room
            ' for the grabbed text.
            Dim TextBuffer As Object = New String(ChrW(0), 32678)
            RichTextBox1.Text = DapiGetText(TextBuffer, Len(TextBuffer), 5000)
            If RichTextBox1.TextLength < 5 Then
                If MsgBox("DapiTimeOut - No Text Grabbed, Do you want to Try Again ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    GetBetsFunction()
                End If
            Else
                ' Each match moves mypos one past the marker, so parsing starts at the last
                ' "Starting Round" line for this round. If there is no marker, mypos stays 1 and
                ' the whole text is scanned.
                mypos = 1
                Do
                    myint = InStr(mypos, RichTextBox1.Text, vbLf & hostname & ":  * Starting Round " & RoundNumber.ToString & " * ")
                    If myint > 0 Then mypos = myint + 1
                Loop Until myint = 0
                Dim myplayer As String
                Do While mypos < RichTextBox1.TextLength And mypos > 0
                    Dim myamount As Integer
                    Dim myint2 As Integer
                    myint = InStr(mypos, RichTextBox1.Text, vbLf & "ESP from ")
                    If myint > 0 Then
                        ' myint now points just past the line feed, at "ESP from ". Adding 9, the
                        ' length of "ESP from ", gives where the player name starts, running up to
                        ' the first ": ".
                        myint = myint + 1
                        myint2 = InStr(myint, RichTextBox1.Text, ": ")
                        ' Without a ": " the name runs to the end of the text.
                        If myint2 < 1 Then myint2 = RichTextBox1.TextLength
                        myplayer = Mid(RichTextBox1.Text, myint + 9, myint2 - myint - 9)
                        ' The bet text runs to the next line feed, or to the end of the text.
                        mypos = InStr(myint2, RichTextBox1.Text, vbLf)
                        If mypos = 0 Then mypos = RichTextBox1.TextLength + 1
                        ' Worked example: the bet text "XYZ:25:AB" has length 9, which is more
                        ' than 6. Its 4th character is ":", InStr(5, ..., ":") gives 7, the amount
                        ' text is "25", and "AB" is passed on as the bet.
                        Dim mystring2 As String = UCase(Mid(RichTextBox1.Text, myint2 + 2, mypos - myint2 - 2))
                        If mystring2.Length > 6 And OkToAdd(myplayer, myint) = True Then
                            Dim myindexer As Integer = InStr(5, mystring2, ":") ' is This where Points = Broke
                            ' The accepted shape is three characters, a colon, the amount, a
                            ' second colon and the rest, with no spaces anywhere.
                            If Mid(mystring2, 4, 1) = ":" And myindexer > 0 And InStr(mystring2, " ") = 0 Then
                                Integer.TryParse(RemoveLetters(Mid(mystring2, 5, myindexer - 5)), myamount)
                                ' Comparing the parsed number with its own text rejects amounts
                                ' such as "025", or too large for an Integer (parsed as 0), that
                                ' would not print back identically.
                                If RemoveLetters(Mid(mystring2, myindexer)) = 0 And myamount.ToString = Mid(mystring2, 5, myindexer - 5) Then
                                    AddRegBetString(myplayer, myamount, Mid(mystring2, myindexer + 1))
                                End If
                            End If
                        End If
                    Else
                        ' When no further "ESP from" line exists, mypos is set to 0, which ends
                        ' the loop.
                        mypos = 0
                    End If
                Loop
            End If
        End If
        ' Spinning stays disabled once bets have been read. RunBackUp then records the new bets;
        ' it also writes stage 2 if Next Round is disabled.
        Button_SpinWheel.Enabled = False
        ListView1.Sort()
        RunBackUp()
        If RB_FreeMode.Checked Then
            ' Free mode shows only the total number of rows, in panel 6.
            StatusBar1.Panels.Item(6).Text = ListView1.Items.Count.ToString
        Else
            ' PlayersThatBet counts rows with a non-zero column 1 and PlayersWithTokens rows with a
            ' non-zero column 2. Panels 4, 6 and 8 must exist.
            Dim PlayersThatBet As Integer = 0
            Dim PlayersWithTokens As Integer = 0
            For myint = 0 To ListView1.Items.Count - 1
                If ListView1.Items.Item(myint).SubItems.Item(1).Text <> "0" Then PlayersThatBet += 1
                If ListView1.Items.Item(myint).SubItems.Item(2).Text <> "0" Then PlayersWithTokens += 1
            Next
            StatusBar1.Panels.Item(4).Text = PlayersWithTokens.ToString
            StatusBar1.Panels.Item(6).Text = PlayersThatBet.ToString
            StatusBar1.Panels.Item(8).Text = ListView1.Items.Count.ToString
        End If
    End Function

    ''' <summary>
    ''' Returns False when a whole-line "Bets have been Cleared" announcement for this player
    ''' appears at or after Place, which is the position of the bet line. A bet followed later by a
    ''' clear is therefore dropped.
    ''' </summary>
    Private Function OkToAdd(ByVal Avie As String, ByVal Place As Integer)
        Dim pos As Integer = Place
        ' Searches only from the bet's position onward, so a clear announced before the bet does
        ' not cancel it. The match includes both line feeds, so the announcement must fill a whole
        ' line; the text's end counts as a line feed.
        If InStr(pos, RichTextBox1.Text & vbLf, vbLf & hostname & ": " & Avie & "'s Bets have been Cleared" & vbLf) > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns the multiplier that AddScores applies to each stake. For example, 10 on a "Split"
    ''' gives 180. An unknown type returns 0, so bets of that type win nothing.
    ''' </summary>
    Private Function PayOut(ByVal Type As String)
        Select Case Type  ' This determines the Total Pay Out Before Commission is applied....
            Case "Plain"
                Return 36
            Case "Split"
                Return 18
            Case "Corner"
                Return 9
            Case "Street"
                Return 12
            Case "Line"
                Return 6
            Case "5-Number"
                Return 7
            Case "ColDoz"
                Return 3
            Case "Simple"
                Return 2
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Returns the string "TooLow", "TooHigh" or "BetOk" for a known type, and the Boolean False
    ''' for any other type. Because of the amount &gt; 0 clause, 0 and negative amounts are never
    ''' "TooLow". With a minimum of 5 and a maximum of 100: 3 gives "TooLow", 0 gives "BetOk", and
    ''' 150 gives "TooHigh".
    ''' </summary>
    Private Function ValidBets(ByVal Type As String, ByVal amount As Integer)
        Select Case Type
            Case "Plain"
                If amount < NUD_MinPlain.Value And amount > 0 Then
                    Return "TooLow"
                ElseIf amount > NUD_MaxPlain.Value Then
                    Return "TooHigh"
                End If
                Return "BetOk"
            Case "Split"
                If amount < NUD_MinSplit.Value And amount > 0 Then
                    Return "TooLow"
                ElseIf amount > NUD_MaxSplit.Value Then
                    Return "TooHigh"
                End If
                Return "BetOk"
            Case "Corner"
                If amount < NUD_MinCorner.Value And amount > 0 Then
                    Return "TooLow"
                ElseIf amount > NUD_MaxCorner.Value Then
                    Return "TooHigh"
                End If
                Return "BetOk"
            Case "Street"
                If amount < NUD_MinStreet.Value And amount > 0 Then
                    Return "TooLow"
                ElseIf amount > NUD_MaxStreet.Value Then
                    Return "TooHigh"
                End If
                Return "BetOk"
            Case "Line"
                If amount < NUD_MinLine.Value And amount > 0 Then
                    Return "TooLow"
                ElseIf amount > NUD_MaxLine.Value Then
                    Return "TooHigh"
                End If
                Return "BetOk"
            Case "5-Number"
                If amount < NUD_Min5Number.Value And amount > 0 Then
                    Return "TooLow"
                ElseIf amount > NUD_Max5Number.Value Then
                    Return "TooHigh"
                End If
                Return "BetOk"
            Case "ColDoz"
                If amount < NUD_MinDozCol.Value And amount > 0 Then
                    Return "TooLow"
                ElseIf amount > NUD_MaxDozCol.Value Then
                    Return "TooHigh"
                End If
                Return "BetOk"
            Case "Simple"
                If amount < NUD_MinSimple.Value And amount > 0 Then
                    Return "TooLow"
                ElseIf amount > NUD_MaxSimple.Value Then
                    Return "TooHigh"
                End If
                Return "BetOk"
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Returns the winning bet codes for numbers 1 to 38, two characters per code. AddScores
    ''' announces 37 as "0" and 38 as "00". Any other number returns a single space, which is too
    ''' short to form a pair, so nothing is paid.
    ''' </summary>
    Private Function WinningBets(ByVal WinningNumber As Integer)
        Select Case WinningNumber
            Case 1
                Return "FVFKGIFWEAGBGFAAGGGKCXBOEW"
            Case 2
                Return "FVFKGJFXEAEBGBGEABGGGLGMCXDABPEW"
            Case 3
                Return "FVFKGIGAEBGBGFACGGGNDABQEW"
            Case 4
                Return "FKFLGJFWEAECGBGEADGGBODBBREX"
            Case 5
                Return "FKFLGIFXEAEBECEDGBGFAEGGBPDBDCBSEX"
            Case 6
                Return "FKFLGJGAEBEDGBGEAFGGBQDCBTEX"
            Case 7
                Return "FLFMGIFWECEEGBGFAGGGBRBUDDFA"
            Case 8
                Return "FLFMGJFXECEDEEEFGBGEAHGGBSDDBVDEFA"
            Case 9
                Return "FLFMGIGAEDEFGBGFAIGGBTDEBWFA"
            Case 10
                Return "FNFMGJFWEGEEGBGEAJGGDFBXBUFB"
            Case 11
                Return "FNFMGJFXEGEHEEEFGBGFAKGGDFDGCABVFB"
            Case 12
                Return "FNFMGIGAEHEFGBGEALGGDGCBBWFB"
            Case 13
                Return "FNFOGJFWEGEIGCGFAMGGBXDHCCFC"
            Case 14
                Return "FNFOGIFXEGEHEIEJGCGEANGGCADHDICDFC"
            Case 15
                Return "FNFOGJGAEHEJGCGFAOGGCBDICEFC"
            Case 16
                Return "FOFPGIFWEIEKGCGEAPGGCCDJCFFD"
            Case 17
                Return "FOFPGJFXEIEJEKELGCGFAQGGCDDJDKCGFD"
            Case 18
                Return "FOFPGIGAEJELGCGEARGGCEDKCHFD"
            Case 19
                Return "FPFQGIFWEKEMGCGFASGHCFDLCIFE"
            Case 20
                Return "FPFQGJFXEKELEMENGCGEATGHCGDLDMCJFE"
            Case 21
                Return "FPFQGIGAELENGCGFAUGHCHDMCKFE"
            Case 22
                Return "FQFRGJFWEMEOGCGEAVGHCIDNCLFF"
            Case 23
                Return "FQFRGIFXEMENEOEPGCGFAWGHCJDNDOCMFF"
            Case 24
                Return "FQFRGJGAENEPGCGEAXGHCKDOCNFF"
            Case 25
                Return "FRFSGIFWEOEQGDGFBAGHCLDPCOFG"
            Case 26
                Return "FRFSGJFXEOEPEQERGDGEBBGHCMDPDQCPFG"
            Case 27
                Return "FRFSGIGAEPERGDGFBCGHCNDQCQFG"
            Case 28
                Return "FSFTGJFWEQESGDGEBDGHCODRCRFH"
            Case 29
                Return "FSFTGJFXEQERESETGDGFBEGHCPDRDSCSFH"
            Case 30
                Return "FSFTGIGAERETGDGEBFGHCQDSCTFH"
            Case 31
                Return "FTFUGJFWESEUGDGFBGGHCRDTCUFI"
            Case 32
                Return "FTFUGIFXESETEUEVGDGEBHGHCSDTDUCVFI"
            Case 33
                Return "FTFUGJGAETEVGDGFBIGHCTDUCWFI"
            Case 34
                Return "FUGIFWEUGDGEBJGHCUDVFJ"
            Case 35
                Return "FUGJFXEUEVGDGFBKGHCVDVDWFJ"
            Case 36
                Return "FUGIGAEVGDGEBLGHCWDWFJ"
            Case 37
                Return "FVBNDXGKGL"
            Case 38
                Return "FVBMDXGMGN"
            Case Else
                Return " "
        End Select
    End Function

    ''' <summary>
    ''' Adds to myarround/myarround2 without clearing them first, so the totals build on whatever
    ''' the arrays already hold.
    ''' </summary>
    Private Function AddScores(ByVal winningnumber As Integer)
        Dim tempbets As String = WinningBets(winningnumber)
        Dim myint, myint2, myint3, newplayerpos, betcolumn, winningvalue As Integer
        DapiSpeak(" * Dropping Ball Now, Where Will It Land ? * ", 5000)
        ' Each two-character code selects an index into RouletteCode. The stake column in
        ' ListView1 is that index plus 2, and RouletteCodeType at the same index gives the bet
        ' type passed to PayOut.
        For myint = 1 To tempbets.Length Step 2
                If myint + 1 <= tempbets.Length Then
                    newplayerpos = Array.IndexOf(RouletteCode, Mid(tempbets, myint, 2))
                    betcolumn = newplayerpos + 2
                    winningvalue = PayOut(RouletteCodeType.GetValue(newplayerpos))
                    For myint2 = 0 To ListView1.Items.Count - 1
                        ' Player names are matched against myarround. A player not yet there takes
                        ' the first Nothing slot, and myarround2 uses that same index for the
                        ' running total.
                        newplayerpos = Array.IndexOf(myarround, ListView1.Items.Item(myint2).SubItems(0).Text)
                        If newplayerpos = -1 Then ' NEW PLAYER -- ADD NAME
                            newplayerpos = Array.IndexOf(myarround, Nothing)
                            myarround.SetValue(ListView1.Items.Item(myint2).SubItems(0).Text, newplayerpos)
                        End If
                        ' The cell must hold an integer or CInt throws. A stake of 10 on a "Plain"
                        ' code adds 360 to the player's total.
                        myint3 = CInt(ListView1.Items.Item(myint2).SubItems(betcolumn).Text)
                        myarround2.SetValue(myarround2.GetValue(newplayerpos) + (myint3 * winningvalue), newplayerpos)
                    Next
                End If
        Next
        ' Totals of zero are skipped, so players with no win are neither capped nor credited.
        If RB_TokenMode.Checked Or NUD_MaxPayout.Value > 0 Then
            For myint = 0 To myarround.Length - 1
                If myarround2.GetValue(myint) <> 0 Then ' NO WINS DON'T HAVE TOKENS DEDUCTED....
                    ' A maximum payout of 0 means no cap. Otherwise any larger total is reduced to
                    ' the maximum, for example 500 with a cap of 200 becomes 200.
                    If NUD_MaxPayout.Value > 0 Then
                        If myarround2.GetValue(myint) > NUD_MaxPayout.Value Then
                            myint3 = Convert.ToInt32(NUD_MaxPayout.Value)
                            myarround2.SetValue(myint3, myint)
                        End If
                    End If
                    ' In token mode the capped total is added to the tokens in column 2 of the row
                    ' that AvieIndex finds for the name.
                    If RB_TokenMode.Checked Then
                        newplayerpos = AvieIndex(myarround.GetValue(myint))
                        myint2 = CInt(ListView1.Items.Item(newplayerpos).SubItems.Item(2).Text)
                        ListView1.Items.Item(newplayerpos).SubItems(2).Text = (myint2 + myarround2.GetValue(myint)).ToString
                    End If
                End If
            Next
        End If
        roundtoday2()
        ReSort_Points()
        ' Numbers 1 to 36 are spoken as they are. 37 and 38 are the codes for "0" and "00".
        If winningnumber < 37 Then
            DapiSpeak(" * The Winning Number Is '" & winningnumber.ToString & "' * ", 5000)
        ElseIf winningnumber = 37 Then
            DapiSpeak(" * The Winning Number Is '" & "0" & "' * ", 5000)
        ElseIf winningnumber = 38 Then
            DapiSpeak(" * The Winning Number Is '" & "00" & "' * ", 5000)
        End If
        If RB_TokenMode.Checked Then TokenWinners()
        ' Re-enabling Next Round before RunBackUp means the backup records stage 1.
        Button_NextRound.Enabled = True
        Button_DP.Enabled = True
        GB_LimitsSettings.Enabled = True
        GB_MaxLimits.Enabled = True
        Button_LoadSettings.Enabled = True
        RunBackUp()
    End Function

    ''' <summary>
    ''' Overwrites the recovery file on each call. Every ListView1 row must have at least 161
    ''' subitems, because columns 1 to 160 are written comma-separated and the name from column 0
    ''' goes last on the line.
    ''' </summary>
    Private Function RunBackUp()
        RTB_FileTemp.Clear()
        Dim myint, myint2 As Integer
        For myint = 0 To ListView1.Items.Count - 1
            For myint2 = 1 To 160
                RTB_FileTemp.AppendText(ListView1.Items.Item(myint).SubItems(myint2).Text & ",")
            Next
            RTB_FileTemp.AppendText(ListView1.Items.Item(myint).SubItems(0).Text & vbLf)
        Next
        ' The marker lines separate the sections so that the list rows and the called numbers can
        ' be told apart when the file is read back.
        RTB_FileTemp.AppendText(" *** END OF LISTVIEW *** " & vbLf)
        For myint = 0 To LB_NumbersCalled.Items.Count - 1
            RTB_FileTemp.AppendText(LB_NumbersCalled.Items.Item(myint).ToString & vbLf)
        Next
        RTB_FileTemp.AppendText(" *** END OF CALLED NUMBERS *** " & vbLf)
        RTB_FileTemp.AppendText("Round Number = " & RoundNumber.ToString & vbLf)
        RTB_FileTemp.AppendText("Stage Number = ")
        ' Stage 1 is written when Next Round is enabled, as after a payout. Otherwise stage 2 is
        ' written.
        If Button_NextRound.Enabled Then
            RTB_FileTemp.AppendText("1" & vbLf)
        Else
            RTB_FileTemp.AppendText("2" & vbLf)
        End If
        RTB_FileTemp.AppendText("Game Mode = ")
        ' Game mode is written as 1 for free mode and 2 for any other mode.
        If RB_FreeMode.Checked Then
            RTB_FileTemp.AppendText("1" & vbLf)
        Else
            RTB_FileTemp.AppendText("2" & vbLf)
        End If
        RTB_FileTemp.AppendText("Last Number Called = " & LastWinningNumber.ToString & vbLf)
        RTB_FileTemp.AppendText("Tokens Taken In = " & Label_TakenIn.Text & vbLf)
        RTB_FileTemp.AppendText("Tokens Paid Out = " & Label_PaidOut.Text & vbLf)
        ' The file is saved as plain text under recoverpath with the fixed name RouletteHost.hbu.
        RTB_FileTemp.SaveFile(recoverpath + "\RouletteHost.hbu", RichTextBoxStreamType.PlainText)
    End Function
End Class
