Imports System.Linq

''' <summary>Rounds, announcements, the table's players and the called numbers.</summary>
Public Class RoundTests
    ''' <summary>Hosting started, open limits, Ann's 10 on Plain 17 and Simple Odd, Bob's 5 on Plain 1 taken.</summary>
    Private Shared Sub TwoPlayersBet(r As Room, Optional tokenMode As Boolean = False)
        ' StartHosting takes the mode flag, so the same setup serves both free and token rounds.
        r.StartHosting(tokenMode)
        r.OpenLimits()
        ' Only Ann pays in, so in token mode Bob ends up with 0 tokens, and that later decides
        ' whether he stays at the table.
        If tokenMode Then r.PayIn("Ann", 50)
        r.Bet("Ann", 10, "AQGF")
        r.Bet("Bob", 5, "AA")
        ' Get Bets pulls the chat bets onto the table. Each test then goes on from this state,
        ' either to Check Bets and the spin or to the listings.
        r.Click(r.Form.Button_GetBets)
    End Sub

    <Fact>
    Public Sub NextRoundInFreeModeClearsTheTableAndRoundPoints()
        Room.Run(Sub(r)
                     TwoPlayersBet(r)
                     r.Click(r.Form.Button_CheckBets)
                     ' Seed 22 is set just before the spin so the draw is 17, which wins both of
                     ' Ann's bets.
                     Form1.randObj = New Random(22)
                     r.Click(r.Form.Button_SpinWheel)
                     r.Click(r.Form.Button_NextRound)
                     Assert.Equal(2, Form1.RoundNumber)
                     ' LastSpoken returns the newest three lines in the order spoken: first the
                     ' new round, then the game banner, then the call for registrations.
                     Assert.Equal({" * Starting Round 2 * ", "*** Starting New Roulette Game ***", " * Register Your Bets Now If You Want To Play * "}, r.LastSpoken(3))
                     Assert.Equal(0, r.Form.ListView1.Items.Count)
                     Assert.Equal("", r.Form.rtb_pointsround.Text)
                     ' The round points and the bet table are cleared, but the day total keeps the
                     ' round's win. The 10 on Plain 17 pays 360 and the 10 on Odd pays 20, so Ann
                     ' = 380.
                     Assert.Contains("Ann = 380", r.Form.rtb_pointsday.Text)
                     ' Panel 1 of the status bar shows the round number.
                     Assert.Equal("2", r.Form.StatusBar1.Panels(1).Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub NextRoundInTokenModeKeepsPlayersWithTokensWithBetsZeroed()
        Room.Run(Sub(r)
                     TwoPlayersBet(r, tokenMode:=True)
                     ' Next Round is enabled by hand because this test skips Check Bets and the
                     ' spin.
                     r.Form.Button_NextRound.Enabled = True
                     r.Click(r.Form.Button_NextRound)
                     ' Bob paid in nothing and is dropped, while Ann, holding 50 tokens, stays.
                     Assert.Equal({"Ann"}, r.Form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                     ' Every cell after the name is either a zeroed bet or her 50 tokens, so no
                     ' stake survives into the new round.
                     Assert.True(r.Row("Ann").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).All(Function(c) c.Text = "0" Or c.Text = "50"))
                     Assert.Equal("50", r.Row("Ann").SubItems(2).Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AskForRegistrationsAndSayLimitsAnnounceTheRoundAndLimits()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     r.StartHosting()
                     f.NUD_MinPlain.Value = 5 : f.NUD_MaxPlain.Value = 50 : f.NUD_MaxBet.Value = 0 : f.NUD_MaxPayout.Value = 900
                     r.Click(f.Button_AskForRegs)
                     Assert.Equal({"*** Starting New Roulette Game ***", " * We are Currently on Round 1 * ", " * Register Your Bets Now If You Want To Play * "}, r.LastSpoken(3))
                     r.Click(f.Button_SayLimits)
                     ' Only the Plain limits were changed here, so the other types still show
                     ' 100/100. A max bet of 0 is announced as no limit, and the payout cap is
                     ' read back as 900.
                     Assert.Equal({" * The Bet Limits Are As Follows (Min/Max)* ",
                                   "Plain: '5/50' - Split: '100/100' - Corner: '100/100' - Street: '100/100' ",
                                   "Line: '100/100' - 5-No: '100/100' - Doz/Col: '100/100' - Simple: '100/100' ",
                                   " * There is No Maximum Bet Limit * ", " * The Maximum Payout is - 900* "}, r.LastSpoken(5))
                 End Sub)
    End Sub

    <Fact>
    Public Sub DeleteListAndShowPlayers()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     TwoPlayersBet(r, tokenMode:=True)
                     r.Click(f.Button_ListPlayers)
                     ' Ann's total bet is 20 from her two 10 stakes. Bob's 5 is counted even
                     ' though he paid in nothing.
                     Assert.Equal({" * Listing Players & Bet Totals * ", "Ann - Total Bet = 20 - Total Tokens = 50", "Bob - Total Bet = 5 - Total Tokens = 0", " * End Of List * "}, r.LastSpoken(4))
                     r.Row("Ann").Selected = True
                     r.Pump()
                     ' Selecting a row fills ListBox1 with that player's stakes. Pump lets the
                     ' selection event run before the check.
                     Assert.Equal({"10t - Plain 17", "10t - Number Odd"}, f.ListBox1.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray())
                     ' Ann holds tokens: her card is cleared and she stays.
                     r.Answers.Enqueue(DialogResult.Yes)
                     r.Click(f.Button_Delete)
                     ' Her total bet and her AQ stake are back to 0, while her token count stays
                     ' at 50.
                     Assert.Equal({"0", "50", "0"}, {r.Row("Ann").SubItems(1).Text, r.Row("Ann").SubItems(2).Text, r.Stake("Ann", "AQ")})
                     ' Bob holds none: he leaves the table, but only when the host says yes.
                     r.Row("Bob").Selected = True
                     r.Answers.Enqueue(DialogResult.No)
                     r.Click(f.Button_Delete)
                     Assert.NotNull(r.Row("Bob"))
                     r.Answers.Enqueue(DialogResult.Yes)
                     r.Click(f.Button_Delete)
                     Assert.Null(r.Row("Bob"))
                     ' Every prompt is recorded, including the refused one, so Bob's question
                     ' appears twice.
                     Assert.Equal({"Are you sure you want to Remove Ann's card ?", "Are you sure you want to Delete Bob ?", "Are you sure you want to Delete Bob ?"}, r.Messages.ToArray())
                 End Sub)
    End Sub

    <Fact>
    Public Sub ListAPlayersBetsThenWinningBets()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     TwoPlayersBet(r)
                     r.Row("Ann").Selected = True
                     r.Click(f.Button_ListPlayersBets)
                     Assert.Equal({" * Ann's Bets are as Follows * ", "10t bet on - Plain 17", "10t bet on - Number Odd", " * End Of List * "}, r.LastSpoken(4))
                     r.Click(f.Button_CheckBets)
                     Form1.randObj = New Random(22)
                     r.Click(f.Button_SpinWheel)
                     ' A bet placed after the spin appears in neither of the listings below.
                     r.Bet("Ann", 10, "AB")
                     r.Click(f.Button_ListPlayersBets)
                     Assert.Equal({" * Ann's Winning Bets were as Follows * ", "10t bet on - Plain 17 - Winning 360", "10t bet on - Number Odd - Winning 20", " * End Of List * "}, r.LastSpoken(4))
                     ' After the spin the button lists only winning bets, while this menu item
                     ' still lists all of the round's bets.
                     r.Choose(f.MI_ListAllBets)
                     Assert.Equal({" * Ann's Bets are as Follows * ", "10t bet on - Plain 17", "10t bet on - Number Odd", " * End Of List * "}, r.LastSpoken(4))
                     r.Row("Bob").Selected = True
                     r.Click(f.Button_ListPlayersBets)
                     ' Bob's single stake lost on 17, so listing his winners is refused with a
                     ' message.
                     Assert.Equal("Error Bob Did not Win anything this round", r.Messages.Last())
                     r.Answers.Enqueue(DialogResult.Yes)
                     ' The Yes answers the confirmation this menu item asks for. Only Ann appears
                     ' because Bob won nothing.
                     r.Choose(f.MI_WinningBetsForAllPlayers)
                     Assert.Equal({" * Listing ALL winning Bets for ALL players * ", "------------------------------------------------", " * Ann's Winning Bets were as Follows * ",
                                   "10t bet on - Plain 17 - Winning 360", "10t bet on - Number Odd - Winning 20", " * End Of List * "}, r.LastSpoken(6))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CountDownToClosedAndSummaryOfCalledNumbers()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     r.Click(f.Button_CountDown)
                     ' The countdown runs on its own and re-enables its button when it is done.
                     ' WaitFor polls for that, with a limit of 10.
                     Assert.True(r.WaitFor(Function() f.Button_CountDown.Enabled, 10))
                     Assert.Equal({"You have 5 Seconds left to bet", " * 4 * ", " * 3 * ", " * 2 * ", " * 1 * ", " * CLOSED !! * "}, r.Spoken().ToArray())
                     r.Click(f.Button_Summary)
                     Assert.Equal("Error, No Numbers have yet been called", r.Messages.Last())
                     ' Sixty numbers are said in chunks that lose none of them.
                     For n = 0 To 59
                         ' The first item is 00, followed by 1 to 59, giving 60 entries.
                         f.LB_NumbersCalled.Items.Add(If(n = 0, "00", CStr(n)))
                     Next
                     ' Clearing the chat leaves only the summary's lines for Spoken to return.
                     r.ClearChat()
                     r.Click(f.Button_Summary)
                     Dim spoken = r.Spoken()
                     Assert.Equal(" * There have been 60 Numbers Called Today * ", spoken(0))
                     ' More than two lines means the list was split into at least two chunks after
                     ' the count line.
                     Assert.True(spoken.Count > 2)
                     ' Joining the chunks with the same separator rebuilds the full list, so no
                     ' number is dropped or repeated at a chunk boundary.
                     Assert.Equal(String.Join(" , ", f.LB_NumbersCalled.Items.Cast(Of String)()), String.Join(" , ", spoken.Skip(1)))
                 End Sub)
    End Sub
End Class
