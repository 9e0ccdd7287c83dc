''' <summary>
''' Covers the form's first start and its exit. On start the default macro file is written and
''' loaded, bet-code columns are added to the player table, and the title ends with the version; on
''' exit the user is asked to confirm. The tests also time the talk delay between spoken lines,
''' check what starting to host says and learns, and check the message shown when the chat client is
''' not running. Every test runs inside Room.Run, whose object supplies the form, the queued dialog
''' answers and the recorded chat and messages.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub FirstStartWritesTheMacroFileAndAddsTheBetCodeColumns()
        Room.Run(Sub(r)
                     Assert.StartsWith("@~@0@~@Macro 0@~@1@~@Macro 1@~@2@~@Macro 2@~@", File.ReadAllText(r.InFolder("RouletteHost.file")))
                     Assert.Equal("Macro 8", Form1.MacroArray(8))
                     Assert.Equal("Macro 1", r.Form.ToolTip1.GetToolTip(r.Form.Button_macro1))
                     Assert.Equal(161, r.Form.ListView1.Columns.Count)
                     ' The three leading columns are followed by the code columns 3 to 160, 158 in
                     ' all, running from AA to GN.
                     Assert.Equal({"AA", "GN"}, {r.Form.ListView1.Columns(3).Text, r.Form.ListView1.Columns(160).Text})
                     Assert.EndsWith(" " & Form1.version_no, r.Form.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksBeforeClosing()
        Room.Run(Sub(r)
                     r.Answers.Enqueue(DialogResult.No)
                     r.Click(r.Form.Button_Exit)
                     Assert.True(r.Form.Visible)
                     r.Answers.Enqueue(DialogResult.Yes)
                     r.Click(r.Form.Button_Exit)
                     Assert.True(r.Form.IsDisposed)
                     Assert.Equal({"Are You Sure ?", "Are You Sure ?"}, r.Messages.ToArray())
                 End Sub)
    End Sub

    <Fact>
    Public Sub TalkDelayPausesBetweenSpokenLines()
        Room.Run(Sub(r)
                     Form1.MacroArray(1) = "One" & vbLf & "Two" & vbLf & "Three"
                     r.Form.delay_num.SelectedItem = "1 Second"
                     Dim started = Now
                     r.Click(r.Form.Button_macro1)
                     ' Three spoken lines with a one second delay take about three seconds, so one
                     ' pause falls to each line.
                     Assert.InRange(Now.Subtract(started).TotalSeconds, 3, 5)
                     r.Form.delay_num.SelectedItem = "0.1 Seconds"
                     started = Now
                     r.Click(r.Form.Button_macro1)
                     Assert.InRange(Now.Subtract(started).TotalSeconds, 0.3, 1)
                     Assert.Equal({"One", "Two", "Three", "One", "Two", "Three"}, r.Spoken().ToArray())
                 End Sub)
    End Sub
    <Fact>
    Public Sub StartSpeaksBannerLearnsHostAndStartsRoundOne()
        Room.Run(Sub(r)
                     r.StartHosting()
                     Assert.Equal(Room.HostName, Form1.hostname)
                     Dim spoken = r.Spoken()
                     Assert.StartsWith(" * Roulette Hoster", spoken(0))
                     Assert.Contains("Your Host is " & Room.HostName, spoken)
                     Assert.Contains(" * Starting Round 1 * ", spoken)
                 End Sub)
    End Sub

    <Fact>
    Public Sub StartWithoutChatClientSaysNotRunning()
        Room.Run(Sub(r)
                     r.Click(r.Form.Button_Start)
                     Assert.Equal({"VZones is not running"}, r.Messages.ToArray())
                     ' The failed start leaves Start enabled so it can be tried again.
                     Assert.True(r.Form.Button_Start.Enabled)
                 End Sub, chatRunning:=False)
    End Sub
End Class
