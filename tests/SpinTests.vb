Imports System.Linq

''' <summary>Spinning the wheel and paying out. Seeds 22, 34 and 172 draw 17, 0 (37) and 00 (38).</summary>
Public Class SpinTests
    ''' <summary>2 on a winning spot of each type for 17, and on two losing spots; 186 wins on 17.</summary>
    Private Const AnnOn17 As String = "AQDJEIFDFOFXGCGFGJGGAAGE"
    ''' <summary>1 on Plain 0, Split 0,00, the 5-number and Split 0,1: 79 wins on 0, 25 on 00.</summary>
    Private Const BobOnZero As String = "BNDXFVGK"

    ''' <summary>
    ''' A cap of 0 leaves payouts unlimited: with it, Ann keeps her full 186. In token mode both
    ''' players pay in before betting, Ann 100 and Bob 10.
    ''' </summary>
    Private Shared Sub BetAndSpin(r As Room, seed As Integer, Optional tokenMode As Boolean = False, Optional cap As Integer = 0)
        r.StartHosting(tokenMode)
        r.OpenLimits()
        r.Form.NUD_MaxPayout.Value = cap
        If tokenMode Then
            r.PayIn("Ann", 100)
            r.PayIn("Bob", 10)
        End If
        r.Bet("Ann", 2, AnnOn17)
        r.Bet("Bob", 1, BobOnZero)
        r.Click(r.Form.Button_GetBets)
        r.Click(r.Form.Button_CheckBets)
        ' The seed is fixed right before the spin so the drawn number is known.
        Form1.randObj = New Random(seed)
        r.Click(r.Form.Button_SpinWheel)
    End Sub

    ''' <summary>
    ''' Names and round points sit in two parallel arrays at the same index. The name must be in the
    ''' list, because IndexOf gives -1 when it is not.
    ''' </summary>
    Private Shared Function RoundPoints(avie As String) As Integer
        Return Form1.myarround2(Array.IndexOf(Form1.myarround, avie))
    End Function

    <Fact>
    Public Sub SpinDrawsPaysAnnouncesAndBacksUp()
        Room.Run(Sub(r)
                     BetAndSpin(r, 22)
                     Assert.Equal(17, Form1.LastWinningNumber)
                     Assert.Equal("17", r.Form.LB_NumbersCalled.Items(0).ToString())
                     Assert.Equal({" * Dropping Ball Now, Where Will It Land ? * ", " * The Winning Number Is '17' * "}, r.LastSpoken(2))
                     Assert.Equal(186, RoundPoints("Ann"))
                     Assert.Equal(0, RoundPoints("Bob"))
                     Assert.Contains("Ann = 186", r.Form.rtb_pointsround.Text)
                     ' After a single spin, the round and day totals are equal.
                     Assert.Contains("Ann = 186", r.Form.rtb_pointsday.Text)
                     ' After the spin only Next Round is available, not a second spin.
                     Assert.True(r.Form.Button_NextRound.Enabled)
                     Assert.False(r.Form.Button_SpinWheel.Enabled)
                     ' Spinning also writes the backup file, which records the stage.
                     Assert.Contains("Stage Number = 1", File.ReadAllText(r.InFolder("RouletteHost.hbu")))
                 End Sub)
    End Sub

    <Fact>
    Public Sub ZeroAndDoubleZeroPayTheirOwnSpots()
        Room.Run(Sub(r)
                     BetAndSpin(r, 34)
                     Assert.Equal("0", r.Form.LB_NumbersCalled.Items(0).ToString())
                     Assert.Equal(" * The Winning Number Is '0' * ", r.Spoken().Last())
                     Assert.Equal(79, RoundPoints("Bob"))
                     Assert.Equal(0, RoundPoints("Ann"))
                 End Sub)
        Room.Run(Sub(r)
                     BetAndSpin(r, 172)
                     Assert.Equal("00", r.Form.LB_NumbersCalled.Items(0).ToString())
                     Assert.Equal(" * The Winning Number Is '00' * ", r.Spoken().Last())
                     ' The same bets score differently on 00: 25, against 79 on 0.
                     Assert.Equal(25, RoundPoints("Bob"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub MaximumPayoutCapsEachPlayersWinnings()
        Room.Run(Sub(r)
                     BetAndSpin(r, 22, cap:=50)
                     ' The cap clips Ann's 186 down to 50.
                     Assert.Equal(50, RoundPoints("Ann"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub TokenModeTakesBetsAndCreditsCappedWinnings()
        Room.Run(Sub(r)
                     BetAndSpin(r, 22, tokenMode:=True, cap:=150)
                     ' Ann: 100 - 24 bet + 150 capped win; Bob: 10 - 4 bet.
                     Assert.Equal("226", r.Row("Ann").SubItems(2).Text)
                     Assert.Equal("6", r.Row("Bob").SubItems(2).Text)
                     ' Bob is announced with 0t even though none of his bets won.
                     Assert.Equal({" * The Winning Number Is '17' * ", "Ann wins 150t", "Bob wins 0t", " * End of Winners * "}, r.LastSpoken(4))
                 End Sub)
    End Sub
End Class
