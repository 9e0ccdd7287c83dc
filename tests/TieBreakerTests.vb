Imports System.Linq

Public Class TieBreakerTests
    ''' <summary>Hosting started, today's points Ann 10, Bob 10, Cid 5 shown; the tie breaker opened with Ann and Bob ticked and started.</summary>
    Private Shared Sub StartTie(r As Room)
        Dim f = r.Form
        r.StartHosting()
        r.Click(f.Button_pointsday)
        r.AddPoints("Ann", 10)
        r.AddPoints("Bob", 10)
        r.AddPoints("Cid", 5)
        r.Click(f.Button_TieBreaker)
        ' The list holds one entry for each player with day points, written as points, then name.
        Assert.Equal(3, f.CheckedListBox1.Items.Count)
        f.CheckedListBox1.SetItemChecked(f.CheckedListBox1.Items.IndexOf("10 - Ann"), True)
        f.CheckedListBox1.SetItemChecked(f.CheckedListBox1.Items.IndexOf("10 - Bob"), True)
        ' An ESP before the prompt does not count.
        r.Say("ESP from Ann: 77")
        r.Click(f.Button_StartTie)
    End Sub

    <Fact>
    Public Sub TieBreakerCollectsPicksAndRanksThemByDistance()
        Room.Run(Sub(r)
                     StartTie(r)
                     ' The starting announcement names only the ticked players, Ann and Bob,
                     ' before asking for a number.
                     Assert.Equal({"Starting New TieBreaker", "Only The Following People May Answer", "Ann", "Bob", "Please ESP Dealer a Number from 1 to 100 now"}, r.LastSpoken(5))
                     r.Say("ESP from Ann: 1")
                     ' The number is found inside the message text; it does not have to be sent on
                     ' its own.
                     r.Say("ESP from Bob: my pick is 100")
                     r.Click(r.Form.Button_GetNumbers)
                     ' Ann's earlier 77, sent before the start, is not among the picks.
                     Assert.Equal({"Ann - 1", "Bob - 100"}, r.Form.RTB_TieBreaker.Lines.Where(Function(l) l <> "").ToArray())
                     ' Each accepted pick is confirmed to its player by ESP.
                     Assert.Contains("ESP to Ann: Your Pick of 1 Has been Accepted", r.ChatLines())
                     r.ClearChat()
                     ' Pick Number is enabled by hand so the draw can run here.
                     r.Form.Button_PickNumber.Enabled = True
                     r.Click(r.Form.Button_PickNumber)
                     Dim spoken = r.Spoken()
                     ' The drawn number is read back from the first spoken line so the expected
                     ' ranking can be rebuilt. For example, a draw of 40 gives distances 39 and
                     ' 60, so Ann comes first as 39 away with a guess of 1.
                     Dim drawn = CInt(spoken(0).Substring("The Host picks ".Length))
                     Dim distances = {Math.Abs(drawn - 1), Math.Abs(drawn - 100)}
                     Dim closest = If(distances(0) <= distances(1), 0, 1)
                     ' A distance of 0 is announced as spot on instead of as a distance line.
                     Dim expect = Function(i As Integer) If(distances(i) = 0, {"Ann", "Bob"}(i) & " Got it Spot On WTG !!", {"Ann", "Bob"}(i) & " Was '" & distances(i) & "' Away, with a guess of " & {1, 100}(i))
                     Assert.Equal({expect(closest), expect(1 - closest), " ++ End of List ++ "}, spoken.Skip(1).ToArray())
                 End Sub)
    End Sub

    <Fact>
    Public Sub PicksOutOfRangeTakenChangedOrUntickedAreHandled()
        Room.Run(Sub(r)
                     StartTie(r)
                     r.Say("ESP from Ann: 0")
                     r.Say("ESP from Bob: 101")
                     r.Say("ESP from Bob: 12345678901")
                     r.Say("ESP from Cid: 30")
                     r.Click(r.Form.Button_GetNumbers)
                     ' 0 and 101 fall outside 1 to 100, the eleven-digit number is far above 100,
                     ' and Cid is not ticked, so nothing is recorded.
                     Assert.Equal("", r.Form.RTB_TieBreaker.Text)
                     r.Say("ESP from Ann: 42")
                     r.Say("ESP from Bob: 42")
                     r.Click(r.Form.Button_GetNumbers)
                     ' A number already held by another player is refused, and the sender is asked
                     ' to pick again.
                     Assert.Contains("ESP to Bob: Your Pick of 42 Has Already been sent in, Please pick again", r.ChatLines())
                     r.Say("ESP from Bob: 43")
                     r.Click(r.Form.Button_GetNumbers)
                     r.Say("ESP from Ann: 43")
                     r.Click(r.Form.Button_GetNumbers)
                     ' A change to a number someone else holds is refused, and the old pick stays.
                     Assert.Contains("ESP to Ann: Your New Pick of 43 Has Already been sent in, Your Number is still 42", r.ChatLines())
                     r.Say("ESP from Ann: 44")
                     r.Click(r.Form.Button_GetNumbers)
                     ' A change to a free number replaces the old pick.
                     Assert.Contains("ESP to Ann: Your Pick has been change to 44", r.ChatLines())
                     Assert.Equal({"Ann - 44", "Bob - 43"}, r.Form.RTB_TieBreaker.Lines.Where(Function(l) l <> "").ToArray())
                     ' The chat's last line need not end in a line feed.
                     File.AppendAllText(r.ChatFile, "ESP from Bob: 45")
                     r.Click(r.Form.Button_GetNumbers)
                     ' Bob's last line, which has no line feed, is still read, and his pick
                     ' changes to 45.
                     Assert.Equal({"Ann - 44", "Bob - 45"}, r.Form.RTB_TieBreaker.Lines.Where(Function(l) l <> "").ToArray())
                 End Sub)
    End Sub

    <Fact>
    Public Sub WhoStillNeedsToPickIsListedEspedAndAutoFilled()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     StartTie(r)
                     r.Say("ESP from Ann: 12")
                     r.ClearChat()
                     r.Say("ESP from Ann: 12")
                     r.Click(f.Button_ListWhoCanAnswer)
                     ' Although Ann has already picked, the list of who may answer still names
                     ' both ticked players.
                     Assert.Equal({"Only The Following People May Answer", "Ann", "Bob", " ++ End Of List ++ "}, r.Spoken().ToArray())
                     r.ClearChat()
                     r.Say("ESP from Ann: 12")
                     r.Click(f.Button_NeedsToAnswer)
                     ' Only Bob has not sent a number.
                     Assert.Equal({"Checking Who Still needs to Send in a Number", "Bob", " ++ End Of List ++ "}, r.Spoken().ToArray())
                     Assert.Same(f.CM_TieBreaker, f.Button_NeedsToAnswer.ContextMenu)
                     f.Button_PickNumber.Enabled = False
                     r.Choose(f.MenuItem1)
                     ' The menu item sends the reminder by ESP only to players without a pick.
                     Assert.Contains("ESP to Bob: TieBreaker - Please ESP me a Number between 1 & 100", r.ChatLines())
                     Assert.DoesNotContain("ESP to Ann: TieBreaker - Please ESP me a Number between 1 & 100", r.ChatLines())
                     ' Sending the reminders also enables Pick Number.
                     Assert.True(f.Button_PickNumber.Enabled)
                     r.Choose(f.MI_AutoFill)
                     ' Auto-fill draws a number for each player without one. Bob's drawn value
                     ' differs from Ann's 12.
                     Assert.Contains("Bob Has not answered and a Number has been randomly picked for them", r.Spoken())
                     Dim picks = f.RTB_TieBreaker.Lines.Where(Function(l) l <> "").ToArray()
                     Assert.Equal(2, picks.Length)
                     Assert.Equal("Ann - 12", picks(0))
                     Assert.NotEqual("Bob - 12", picks(1))
                     r.Click(f.Button_ReSetTie)
                     ' Reset returns to the state before Start Tie: ticking and starting are open
                     ' again, while collecting and drawing are closed.
                     Assert.True(f.Button_StartTie.Enabled And f.CheckedListBox1.Enabled)
                     Assert.False(f.Button_GetNumbers.Enabled Or f.Button_PickNumber.Enabled)
                     r.Click(f.Button_ExitTie)
                     ' Exit disables the whole tie breaker group.
                     Assert.False(f.GB_TieBreaker.Enabled)
                 End Sub)
    End Sub
End Class
