Imports System.Linq

''' <summary>Free mode's points lists (round, day, month, week by week) and the prize draw.</summary>
Public Class PointsTests
    <Fact>
    Public Sub AddChangeAndSayPointsSavingEachChange()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     ' Adding a name that is already listed adds to it: 5000 + 10000 = 15000,
                     ' reported as a change.
                     r.AddPoints("Ann", 5000)
                     r.AddPoints("Ann", 10000)
                     r.AddPoints("Bob", 12)
                     ' Selecting a name loads its current points into the change box.
                     f.CB_Pointsround.SelectedItem = "Ann"
                     Assert.Equal(15000D, f.NUD_pointschange.Value)
                     f.NUD_pointschange.Value = 12000
                     r.Click(f.Button_changepoints)
                     Assert.Equal({"Ann Has been Manually added to this round with 5000 Points",
                                   "This Rounds Points for Ann have been Manually Changed from 5000 to 15000",
                                   "Bob Has been Manually added to this round with 12 Points",
                                   "This Rounds Points for Ann have been Manually Changed from 15000 to 12000"}, r.Spoken().ToArray())
                     ' Each row reads "name = points", listed in the order the names were first
                     ' added.
                     Assert.Equal("Ann = 12000" & vbLf & "Bob = 12" & vbLf, f.rtb_pointsround.Text.Replace(vbCr, ""))
                     ' Each change is written to RoulettePoints.hps straight away.
                     Assert.Contains("Ann = 12000", File.ReadAllText(r.InFolder("RoulettePoints.hps")))
                     r.ClearChat()
                     r.Click(f.Button_saypoints)
                     ' Hosting never started, so the round number is still 0.
                     Assert.Equal({"Points For Round 0", "Ann = 12000", "Bob = 12", " ++ End of Points ++ "}, r.Spoken().ToArray())
                 End Sub)
    End Sub

    <Fact>
    Public Sub DayPointsMoveToTheMonthWithTheWeekByWeekLog()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     ' Ann's 10 goes into the month list; showing the day list relabels the move
                     ' button "Add to Month".
                     r.Click(f.Button_pointsmonth)
                     r.AddPoints("Ann", 10)
                     r.Click(f.Button_pointsday)
                     Assert.Equal("Add to Month", f.button_movepoints.Text)
                     r.AddPoints("Ann", 5)
                     r.AddPoints("Bob", 7)
                     ' A No at the confirmation leaves the day's points in place.
                     r.Answers.Enqueue(DialogResult.No)
                     r.Click(f.button_movepoints)
                     Assert.Contains("Ann = 5", f.rtb_pointsday.Text)
                     r.Click(f.Button_pointsday)
                     r.Answers.Enqueue(DialogResult.Yes)
                     ' Yes empties the day list and merges it into the month: Ann gets 10 + 5 = 15
                     ' and Bob is added with 7.
                     r.Click(f.button_movepoints)
                     Assert.Equal("", f.rtb_pointsday.Text)
                     Assert.Equal("Ann = 15" & vbLf & "Bob = 7" & vbLf, f.rtb_pointsmonth.Text.Replace(vbCr, ""))
                     Assert.False(f.Button_pointsmonth.Enabled)
                     Dim log = f.RTB_weekbyweek.Lines
                     Assert.Equal("=========Week by Week Points============", log(0))
                     Assert.StartsWith("====== Added on ", log(1))
                     ' The week-by-week log lists only the points moved from the day, with Bob
                     ' ahead of Ann.
                     Assert.Equal({"Bob = 7", "Ann = 5"}, log.Skip(2).Where(Function(l) l <> "").ToArray())
                     r.Click(f.Button_pointsWBW)
                     ' While the week-by-week list is on show, selecting and moving are both off.
                     Assert.False(f.CB_Pointsmonth.Enabled Or f.button_movepoints.Enabled)
                     Assert.Contains("Ann = 15", File.ReadAllText(r.InFolder("RoulettePoints.hps")))
                 End Sub)
    End Sub

    <Fact>
    Public Sub DrawAPrizeFromTodaysPlayersUntilAllHaveWon()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     ' With the day list empty there is no one to draw, and an error box is shown.
                     r.Click(f.Button_DP)
                     Assert.Equal("Error No Winners to Draw From", r.Messages.Last())
                     r.Click(f.Button_pointsday)
                     r.AddPoints("Ann", 5)
                     r.AddPoints("Bob", 7)
                     r.ClearChat()
                     ' Two draws from two players name each of them once; the draw order is
                     ' random, so the winners are sorted before comparing.
                     r.Click(f.Button_DP)
                     r.Click(f.Button_DP)
                     Dim winners = r.Spoken().Where(Function(l) l.StartsWith("The Winner Is - ")).ToArray()
                     Assert.Equal({"The Winner Is - Ann", "The Winner Is - Bob"}, winners.OrderBy(Function(w) w).ToArray())
                     ' When everyone has been called, answering No to the reset prompt draws
                     ' nobody.
                     r.Answers.Enqueue(DialogResult.No)
                     r.Click(f.Button_DP)
                     Assert.Equal(2, r.Spoken().Where(Function(l) l.StartsWith("The Winner Is - ")).Count())
                     r.Answers.Enqueue(DialogResult.Yes)
                     r.Click(f.Button_DP)
                     Assert.Equal("All current Players have been called" & vbLf & "Do you wish to Reset ?", r.Messages.Last())
                     ' After a reset, the reset notice and the drawing line come just before the
                     ' winner line.
                     Assert.Equal({"Everyone Called, Resetting List", "Drawing a Player at Random..."}, r.LastSpoken(3).Take(2).ToArray())
                     Assert.StartsWith("The Winner Is - ", r.Spoken().Last())
                 End Sub)
    End Sub
End Class
