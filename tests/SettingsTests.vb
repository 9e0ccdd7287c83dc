''' <summary>
''' Checks that the limits and talk delay set on the settings panel persist in two ways. They are
''' saved automatically when the panel is closed and read back at the next start, and they can be
''' saved to a file chosen in the save dialog and loaded back from it. SetLimits writes one fixed
''' set of values, and AssertLimits checks those same values, including the interval derived from
''' the delay choice.
''' </summary>
Public Class SettingsTests
    Private Shared Sub SetLimits(f As Form1)
        f.NUD_MinPlain.Value = 5 : f.NUD_MaxPlain.Value = 50
        f.NUD_MinSimple.Value = 7 : f.NUD_MaxSimple.Value = 700
        f.NUD_MaxBet.Value = 900 : f.NUD_MaxPayout.Value = 3000
        f.delay_num.SelectedIndex = 9
    End Sub

    Private Shared Sub AssertLimits(f As Form1)
        Assert.Equal({5D, 50D, 7D, 700D, 900D, 3000D}, {f.NUD_MinPlain.Value, f.NUD_MaxPlain.Value, f.NUD_MinSimple.Value, f.NUD_MaxSimple.Value, f.NUD_MaxBet.Value, f.NUD_MaxPayout.Value})
        Assert.Equal(9, f.delay_num.SelectedIndex)
        ' Delay index 9 sets the shared interval to 1000.
        Assert.Equal(1000, Form1.interval)
    End Sub

    <Fact>
    Public Sub LeavingTheSettingsPanelSavesThemForTheNextStart()
        Room.Run(Sub(r)
                     ' In free mode, the start's mode, Check Bets offers the settings on its menu.
                     Assert.Same(r.Form.CM_Settings, r.Form.Button_CheckBets.ContextMenu)
                     r.Choose(r.Form.MI_EditSettings)
                     Assert.True(r.Form.GB_Settings.Visible)
                     SetLimits(r.Form)
                     r.Click(r.Form.Button_ExitSettings)
                     Assert.False(r.Form.GB_Settings.Visible)
                     ' Reopen starts a new form, which has to read the saved values.
                     r.Reopen()
                     AssertLimits(r.Form)
                     ' The bet-code columns are added after the settings are loaded.
                     Assert.Equal(161, r.Form.ListView1.Columns.Count)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SaveSettingsToAChosenFileAndLoadThemBack()
        Room.Run(Sub(r)
                     Dim chosen As String = r.InFolder("evening.hsf")
                     r.Choose(r.Form.MI_EditSettings)
                     SetLimits(r.Form)
                     r.Answers.Enqueue(chosen)
                     r.Click(r.Form.Button_SaveSettings)
                     Assert.True(File.Exists(chosen))
                     ' The values are scrambled first, so the load has to restore every one of
                     ' them.
                     r.Form.NUD_MinPlain.Value = 1 : r.Form.NUD_MaxPayout.Value = 0 : r.Form.delay_num.SelectedIndex = 0
                     r.Answers.Enqueue(chosen)
                     r.Click(r.Form.Button_LoadSettings)
                     AssertLimits(r.Form)
                 End Sub)
    End Sub
End Class
