Public Class StartTests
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
                     Assert.True(r.Form.Button_Start.Enabled)
                 End Sub, chatRunning:=False)
    End Sub
End Class
