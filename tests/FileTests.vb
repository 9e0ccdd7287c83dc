Imports System.Linq

''' <summary>The program's own files written and read back: recovery backup, points file, macros.</summary>
Public Class FileTests
    ''' <summary>
    ''' Joins every cell of each row with commas, so comparing tables covers all the stakes, not
    ''' just the names.
    ''' </summary>
    Private Shared Function TableOf(f As Form1) As String()
        Return f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(item) String.Join(",", item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text))).ToArray()
    End Function

    ''' <summary>
    ''' Plays one round to a spin, records the table, the numbers called, the takings and the day's
    ''' points, then starts a fresh form and checks that Recover restores each of them.
    ''' </summary>
    Private Shared Sub PlayARoundAndRecover(tokenMode As Boolean)
        Room.Run(Sub(r)
                     r.StartHosting(tokenMode)
                     r.OpenLimits()
                     If tokenMode Then
                         ' Get Tokens reads the system line and Add Tokens credits Ann with 60,
                         ' which covers her 30 on three codes.
                         r.Say("<system>: You've received 60 tokens from Ann.")
                         r.Click(r.Form.Button_GetTokens)
                         r.Click(r.Form.Button_AddTokens)
                     End If
                     r.Bet("Ann", 10, "AAGIGE")
                     r.Bet("Bob Smith", 20, "BLFW")
                     r.Click(r.Form.Button_GetBets)
                     ' Bob has no tokens, so his row is removed; otherwise the check would fail,
                     ' and Click would then fail on the disabled Spin button.
                     If tokenMode Then r.Form.ListView1.Items.RemoveAt(r.Form.ListView1.Items.IndexOf(r.Row("Bob Smith")))
                     r.Click(r.Form.Button_CheckBets)
                     ' A fixed seed makes the spin's number the same on every run.
                     Form1.randObj = New Random(7)
                     r.Click(r.Form.Button_SpinWheel)
                     Dim table = TableOf(r.Form)
                     Dim called = r.Form.LB_NumbersCalled.Items.Cast(Of Object)().Select(Function(n) n.ToString()).ToArray()
                     Dim takenIn = r.Form.Label_TakenIn.Text
                     Dim today = r.Form.rtb_pointsday.Text

                     ' Reopen resets the shared fields as a new process would, so everything
                     ' checked below must come from the backup files.
                     r.Reopen()
                     r.Click(r.Form.Button_Recover)
                     Assert.Equal(table, TableOf(r.Form))
                     Assert.Equal(called, r.Form.LB_NumbersCalled.Items.Cast(Of Object)().Select(Function(n) n.ToString()).ToArray())
                     Assert.Equal(1, Form1.RoundNumber)
                     Assert.Equal(tokenMode, r.Form.RB_TokenMode.Checked)
                     Assert.Equal(takenIn, r.Form.Label_TakenIn.Text)
                     ' Carriage returns are removed on both sides, so only the text and its line
                     ' breaks are compared.
                     Assert.Equal(today.Replace(vbCr, ""), r.Form.rtb_pointsday.Text.Replace(vbCr, ""))
                     ' Guards against the check above passing with both lists empty.
                     Assert.NotEqual("", today)
                     Assert.True(r.Form.Button_NextRound.Enabled)
                     Assert.Equal("Recovery complete", r.Spoken().Last())
                 End Sub)
    End Sub

    <Fact>
    Public Sub RecoverAFreeGameStoppedAfterASpin()
        PlayARoundAndRecover(False)
    End Sub

    <Fact>
    Public Sub RecoverATokenGameStoppedAfterASpin()
        PlayARoundAndRecover(True)
    End Sub

    <Fact>
    Public Sub RecoverWithoutBackupSaysSo()
        ' Hosting never started in this new folder, so no backup exists; Messages records the text
        ' of the error box.
        Room.Run(Sub(r)
                     r.Click(r.Form.Button_Recover)
                     Assert.Equal({"Error, No Recover Files Found"}, r.Messages.ToArray())
                 End Sub)
    End Sub

    ''' <summary>The round, day, month and week-by-week lists, line by line.</summary>
    Private Shared Function PointsLists(f As Form1) As String()
        Return {f.rtb_pointsround.Text, f.rtb_pointsday.Text, f.rtb_pointsmonth.Text, f.RTB_weekbyweek.Text}.Select(Function(list) list.Replace(vbCr, "")).ToArray()
    End Function

    <Fact>
    Public Sub SavedPointsFileLoadsBackWithTheSameLists()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     ' Points go to the list on show, then to the day list. Yes moves the day into
                     ' the month and writes the week-by-week log, which is where Cid's 30 is
                     ' found.
                     r.AddPoints("Ann Longname", 5)
                     r.AddPoints("Bob", 12)
                     r.Click(f.Button_pointsday)
                     r.AddPoints("Cid", 30)
                     r.Answers.Enqueue(DialogResult.Yes)
                     r.Click(f.button_movepoints)
                     r.AddPoints("Dee", 8)
                     Dim lists = PointsLists(f)
                     Assert.Contains("Cid = 30", lists(3))

                     ' A string in Answers makes AnswerBoxes type this path into the save dialog
                     ' and press Save.
                     r.Answers.Enqueue(r.InFolder("week.hps"))
                     r.Click(f.Button_savepoints)
                     r.Reopen()
                     f = r.Form
                     ' The reopened form starts empty, so the lists compared next can only come
                     ' from the loaded file.
                     Assert.Equal("", f.rtb_pointsround.Text)
                     r.Answers.Enqueue(r.InFolder("week.hps"))
                     r.Click(f.Button_Loadpoints)
                     Assert.Equal(lists, PointsLists(f))
                 End Sub)
    End Sub
End Class
