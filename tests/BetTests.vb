Imports System.Linq

''' <summary>Bets read from ESPs (Get Bets) and checked against the limits (Check Bets).</summary>
Public Class BetTests
    ''' <summary>
    ''' Get Bets reads every ESP line from the chat file; the line here is lowercase and has no
    ''' trailing line feed, and the test still expects it to be taken.
    ''' </summary>
    <Fact>
    Public Sub GetBetsFillsTheTableFromEspsAndBacksUp()
        Room.Run(Sub(r)
                     r.StartHosting()
                     ' The chat's last line need not end in a line feed.
                     File.AppendAllText(r.ChatFile, "ESP from Ann Lee: rlc:10:aablgi")
                     r.Click(r.Form.Button_GetBets)
                     ' Stake reads column 2 plus the code's index in Form1.RouletteCode, so an
                     ' untouched code such as AB shows "0".
                     Assert.Equal({"10", "10", "10", "0"}, {r.Stake("Ann Lee", "AA"), r.Stake("Ann Lee", "BL"), r.Stake("Ann Lee", "GI"), r.Stake("Ann Lee", "AB")})
                     ' The second column holds the player's total: 10 on each of three codes gives
                     ' 30.
                     Assert.Equal("30", r.Row("Ann Lee").SubItems(1).Text)
                     Assert.Equal("1", r.Form.StatusBar1.Panels(6).Text)
                     ' Taking bets also writes RouletteHost.hbu in the working folder, and its
                     ' first line ends with the better's name.
                     Assert.EndsWith("Ann Lee", File.ReadAllLines(r.InFolder("RouletteHost.hbu"))(0))
                 End Sub)
    End Sub

    <Fact>
    Public Sub OnlyWellFormedBetsSinceThisRoundAndNotClearedAreTaken()
        Room.Run(Sub(r)
                     r.StartHosting()
                     ' Old's bet is taken and checked in round 1, and Next Round is forced on;
                     ' after the round moves on, Old must not reappear, so earlier chat lines are
                     ' no longer read.
                     r.Bet("Old", 10, "AA")
                     r.Click(r.Form.Button_GetBets)
                     r.Click(r.Form.Button_CheckBets)
                     r.Form.Button_NextRound.Enabled = True
                     r.Click(r.Form.Button_NextRound)
                     ' Each of Ann's lines is malformed or is not an ESP, and the table at the end
                     ' has no row for Ann, so every one is rejected.
                     r.Say("ESP from Ann: RLC:025:AA")
                     r.Say("ESP from Ann: RLC:10: AA")
                     r.Say("ESP from Ann: RLC-10-AB")
                     r.Say("ESP from Ann: RLC:10AC")
                     r.Say("ESP from Ann: RLC:99999999999:AA")
                     r.Say("Ann: RLC:10:AD")
                     ' ZZ is not kept as a stake. Bob's later 6 on AE replaces the 5 rather than
                     ' adding to it, so the total is 6 + 5 = 11.
                     r.Bet("Bob", 5, "AEAFZZ")
                     r.Bet("Cid", 7, "AG")
                     r.Bet("Bob", 6, "AE")
                     r.Click(r.Form.Button_GetBets)
                     Assert.Equal({"Bob", "Cid"}, r.Form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
                     Assert.Equal({"6", "5", "11"}, {r.Stake("Bob", "AE"), r.Stake("Bob", "AF"), r.Row("Bob").SubItems(1).Text})
                     ' Cid's card is cleared: the bet sent before the clear is not taken again.
                     r.Row("Cid").Selected = True
                     ' The Yes answers the confirmation box Button_Delete opens; AnswerBoxes takes
                     ' it from the queue.
                     r.Answers.Enqueue(DialogResult.Yes)
                     r.Click(r.Form.Button_Delete)
                     Assert.Equal("Cid's Bets have been Cleared", r.Spoken().Last())
                     ' Re-reading the chat must not bring back the bet Cid sent before the clear.
                     r.Click(r.Form.Button_GetBets)
                     Assert.Null(r.Row("Cid"))
                     r.Bet("Cid", 8, "AG")
                     r.Click(r.Form.Button_GetBets)
                     Assert.Equal("8", r.Stake("Cid", "AG"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CheckBetsPassesBetsWithinTheLimitsAndEnablesSpin()
        Room.Run(Sub(r)
                     r.StartHosting()
                     ' Opens all limits so only the flow of Checking Bets is tested, not the
                     ' limits themselves.
                     r.OpenLimits()
                     r.Bet("Ann", 10, "AAGI")
                     r.Click(r.Form.Button_GetBets)
                     ' Spin stays disabled until a check has passed.
                     Assert.False(r.Form.Button_SpinWheel.Enabled)
                     r.Click(r.Form.Button_CheckBets)
                     Assert.Equal({"Checking Bets", "Check OK, Time To Play"}, r.LastSpoken(2))
                     Assert.True(r.Form.Button_SpinWheel.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub CheckBetsNamesBetsTooLowTooHighAndOverTheMaximumTotal()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     r.StartHosting()
                     r.OpenLimits()
                     ' Plain minimum 5, simple maximum 20, total maximum 40. Ann's 3 is under 5.
                     ' Bob's 25 is over 20 and his two codes total 50. Cid's 11 on four codes is
                     ' within each limit but totals 44.
                     f.NUD_MinPlain.Value = 5 : f.NUD_MaxSimple.Value = 20 : f.NUD_MaxBet.Value = 40
                     r.Bet("Ann", 3, "AAAB")
                     r.Bet("Bob", 25, "GIGE")
                     r.Bet("Cid", 11, "ACADAEAF")
                     r.Click(f.Button_GetBets)
                     ' Emptying the chat leaves only what Check Bets says for Spoken to read.
                     r.ClearChat()
                     r.Click(f.Button_CheckBets)
                     Assert.Equal({"Checking Bets",
                                   " - Ann - ", "Your Bets are Too low in - Plain",
                                   " - Bob - ", "Your Bets are Too High in - Simple", "Your TotalBets are over the Maximum of 40",
                                   " - Cid - ", "Your TotalBets are over the Maximum of 40"}, r.Spoken().ToArray())
                     Assert.False(f.Button_SpinWheel.Enabled)
                 End Sub)
    End Sub

    <Fact>
    Public Sub TokenModeChecksTokensHeldAndPlayersWithNoBet()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     r.StartHosting(tokenMode:=True)
                     r.OpenLimits()
                     r.PayIn("Ann", 5)
                     r.PayIn("Cid", 9)
                     ' Ann stakes 6 on two codes, which is 12 against her 5 tokens, so she owes 7.
                     ' Bob owes all 12. Cid holds 9 but has no bet.
                     r.Bet("Ann", 6, "AAAB")
                     r.Bet("Bob", 12, "AA")
                     r.Click(f.Button_GetBets)
                     r.ClearChat()
                     r.Click(f.Button_CheckBets)
                     Assert.Equal({"Checking Bets", " - Ann - ", "You Need to Pay 7t More", " - Bob - ", "You Need to Pay 12t",
                                   "Cid you have Tokens on the table, but have not made a bet"}, r.Spoken().ToArray())
                     Assert.False(f.Button_SpinWheel.Enabled)

                     ' With Ann and Bob paid up, the bypass lets the spin go ahead without Cid's bet.
                     r.PayIn("Ann", 7)
                     r.PayIn("Bob", 12)
                     r.ClearChat()
                     Assert.Same(f.CheckBetsBypass, f.Button_CheckBets.ContextMenu)
                     ' The bypass runs the check again and skips players who hold tokens but have
                     ' no bet, so Cid no longer blocks the spin.
                     r.Choose(f.MI_ByPassNoneBetters)
                     Assert.Equal({"Checking Bets", " * Bypassing None Betters * ", "Check OK, Time To Play"}, r.Spoken().ToArray())
                     Assert.True(f.Button_SpinWheel.Enabled)
                 End Sub)
    End Sub
End Class
