' Tracks player points across three tiers (round, day and month), reads them aloud, keeps up to
' eight text macros, and draws a random prize winner. Round scores merge into the daily arrays and
' daily scores into the monthly arrays, each pair being a name array and a parallel points array
' indexed alike. The disabled one of the four view buttons marks which tier is on show, and the
' say and move handlers branch on that. Every spoken line is followed by a busy-wait until the
' form's interval (milliseconds) has passed since the line started. Macros persist to a single
' text file as slots separated by numbered markers.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Threading.Thread
Imports System.IO.Path
Imports System.IO.File
Imports System.Environment

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches to the week-by-week log view: the period combo boxes are locked, and only this
    ''' view's button is disabled, which is how other handlers tell that this view is active.
    ''' </summary>
    Private Sub Button_pointsWBW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsWBW.Click

        RTB_weekbyweek.BringToFront()

        'and Disabled
        CB_Pointsmonth.Enabled = False
        CB_Pointsday.Enabled = False
        CB_Pointsround.Enabled = False

        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = False
        ' Nothing is moved out of the week-by-week log, so the move button is blanked and disabled
        ' here.
        button_movepoints.Text = ""
        button_movepoints.Enabled = False


    End Sub

    ''' <summary>
    ''' Reads the round points box aloud one line at a time, preceded by a heading that carries
    ''' RoundNumber and followed by an end marker; returns no value.
    ''' </summary>
    Private Function say_roundpoints()
        Dim mystartt As Date
        Dim myend As Date
        Dim myinterval As TimeSpan
        Dim ipos As Object
        Dim count As Object
        count = 1

        ' Nothing is said unless DapiIsVZThere reports True.
        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            Exit Function
        End If
        Dim mystrt As String
        ' Fewer than 4 characters counts as no points, so only the "no one got points" line is
        ' said and the loop is skipped.
        If rtb_pointsround.TextLength < 4 Then
            TextBox1.Text = RoundNumber
            mystrt = "No one got any points for Round " & TextBox1.Text
            DapiSpeak(mystrt, 5000)
            Exit Function
        Else
            mystartt = Now
            TextBox1.Text = RoundNumber
            mystrt = "Points For Round " & TextBox1.Text
            DapiSpeak(mystrt, 5000)
            myend = Now
            myinterval = myend.Subtract(mystartt)
            ' Busy-waits on the UI thread until interval milliseconds have passed since mystartt,
            ' which spaces out consecutive DapiSpeak calls; the form does not repaint meanwhile.
            While myinterval.TotalMilliseconds < interval
                myend = Now
                myinterval = myend.Subtract(mystartt)
            End While

        End If

        ' Splits the text on Chr(10) (line feed) using 1-based InStr/Mid. For example, with "Ann
        ' 5" & LF & "Bob 3" & LF, count=1 finds ipos=6 and says "Ann 5", then count=7 finds
        ' ipos=12 and says "Bob 3", then count=13 is past TextLength 12 and the loop ends. Every
        ' line, including the last, is expected to end in a line feed.
        While count < rtb_pointsround.TextLength
            mystartt = Now
            ipos = InStr(count, rtb_pointsround.Text, Chr(10))
            mystrt = Mid(rtb_pointsround.Text, count, ipos - count)
            DapiSpeak(mystrt, 5000)
            myend = Now
            myinterval = myend.Subtract(mystartt)
            While myinterval.TotalMilliseconds < interval
                myend = Now
                myinterval = myend.Subtract(mystartt)
            End While
            ' Steps past the line feed so the next InStr starts at the next line.
            count = ipos + 1
        End While
        mystrt = " ++ End of Points ++ "
        DapiSpeak(mystrt, 5000)

    End Function
    ''' <summary>
    ''' Same read-aloud loop for the daily box, but an empty box gives a message box instead of
    ''' speech, and saying daily points enables the tie-breaker button.
    ''' </summary>
    Private Function say_daypoints()
        Dim mystartt As Date
        Dim myend As Date
        Dim myinterval As TimeSpan
        Dim ipos As Object
        Dim count As Object
        count = 1

        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            Exit Function
        End If

        If rtb_pointsday.TextLength < 4 Then
            MsgBox("Error, No Points to Say")
        Else
            'Enable Tiebreaker
            Button_TieBreaker.Enabled = True
            mystartt = Now
            Dim mystrt As String
            mystrt = "Points For Today"
            DapiSpeak(mystrt, 5000)
            myend = Now
            myinterval = myend.Subtract(mystartt)
            While myinterval.TotalMilliseconds < interval
                myend = Now
                myinterval = myend.Subtract(mystartt)
            End While
            While count < rtb_pointsday.TextLength

                mystartt = Now
                ipos = InStr(count, rtb_pointsday.Text, Chr(10))
                mystrt = Mid(rtb_pointsday.Text, count, ipos - count)
                DapiSpeak(mystrt, 5000)
                myend = Now
                myinterval = myend.Subtract(mystartt)
                While myinterval.TotalMilliseconds < interval
                    myend = Now
                    myinterval = myend.Subtract(mystartt)
                End While
                count = ipos + 1
            End While
            mystrt = " ++ End of Points ++ "
            DapiSpeak(mystrt, 5000)
        End If

    End Function
    ''' <summary>
    ''' Same read-aloud loop for the monthly box with its own heading; an empty box gives a message
    ''' box.
    ''' </summary>
    Private Function say_monthpoints()
        Dim mystartt As Date
        Dim myend As Date
        Dim myinterval As TimeSpan
        Dim ipos As Object
        Dim count As Object
        count = 1

        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            Exit Function
        End If

        If rtb_pointsmonth.TextLength < 4 Then
            MsgBox("Error, No Points to Say")
        Else
            mystartt = Now
            Dim mystrt As String
            mystrt = "Total Points for this Month"
            DapiSpeak(mystrt, 5000)
            myend = Now
            myinterval = myend.Subtract(mystartt)
            While myinterval.TotalMilliseconds < interval
                myend = Now
                myinterval = myend.Subtract(mystartt)
            End While

            While count < rtb_pointsmonth.TextLength

                mystartt = Now
                ipos = InStr(count, rtb_pointsmonth.Text, Chr(10))
                mystrt = Mid(rtb_pointsmonth.Text, count, ipos - count)
                DapiSpeak(mystrt, 5000)
                myend = Now
                myinterval = myend.Subtract(mystartt)
                While myinterval.TotalMilliseconds < interval
                    myend = Now
                    myinterval = myend.Subtract(mystartt)
                End While
                count = ipos + 1
            End While
            mystrt = " ++ End of Points ++ "
            DapiSpeak(mystrt, 5000)

        End If
    End Function

    ''' <summary>
    ''' The button is disabled while speaking so a second click cannot start an overlapping run,
    ''' then re-enabled when the chosen routine returns.
    ''' </summary>
    Private Sub Button_saypoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_saypoints.Click
        Button_saypoints.Enabled = False

        ' The view whose button is disabled is the one on show, so at most one of these three
        ' branches runs; the week view says nothing.
        If Button_pointsround.Enabled = False Then
            say_roundpoints()
        End If
        If Button_pointsday.Enabled = False Then
            say_daypoints()
        End If
        If Button_pointsmonth.Enabled = False Then
            say_monthpoints()
        End If
        Button_saypoints.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves points up one tier from the view on show: round to day, or day to month. In the week
    ''' or month view it does nothing.
    ''' </summary>
    Private Sub button_movepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_movepoints.Click
        If Button_pointsround.Enabled = False Then
            round_to_day()
            ' Clicking the day button afterwards switches the display to the tier that just
            ' received the points.
            Button_pointsday.PerformClick()

        Else
            If Button_pointsday.Enabled = False Then
                Day_to_month()
                Button_pointsmonth.PerformClick()
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, adds every round score into the daily totals. For example, round
    ''' "Ann"=3 with daily "Ann"=5 at index 2 leaves myarrday2(2)=8. A name not yet in the daily
    ''' list gets its round score in a new slot. The round arrays are then emptied and ReSort_Points
    ''' is called.
    ''' </summary>
    Private Function round_to_day()
        Dim i As Integer
        Dim iloc As Integer
        Dim polddays As Integer
        Dim ipoints As Integer
        If MsgBox("Are You Sure you want to Move the Points to the Daily Total ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            For i = 0 To myarround.Length - 1
                tb_pointsmanual.Clear()
                tb_pointsmanual.Text = myarround.GetValue(i)
                If tb_pointsmanual.Text = "" Then
                Else
                    ' Matching is by exact string equality through Array.IndexOf, so names
                    ' differing only in case or spacing count as different players.
                    iloc = Array.IndexOf(myarrday, tb_pointsmanual.Text)
                    ' ############Find out if name is in already, update it and return if it is
                    If iloc > -1 Then
                        ipoints = myarround2.GetValue(i)
                        polddays = myarrday2.GetValue(iloc)
                        ipoints = ipoints + polddays
                        myarrday2.SetValue(ipoints, iloc)
                    Else
                        ' #############Add New Player
                        iloc = Array.IndexOf(myarrday, Nothing)
                        ' A new name takes the first Nothing slot in myarrday, so the daily arrays
                        ' need one free slot for each new name; the points go to the same index in
                        ' myarrday2 to keep the pair aligned.
                        myarrday.SetValue(tb_pointsmanual.Text, iloc)
                        ipoints = myarround2.GetValue(i)
                        myarrday2.SetValue(ipoints, iloc)
                    End If
                End If
            Next
            tb_pointsmanual.Clear()
            ' Array.Clear sets the round names back to Nothing, which both skips them in later
            ' merges and makes the slots free again.
            Array.Clear(myarround, 0, myarround.Length)
            Array.Clear(myarround2, 0, myarround2.Length)
            ReSort_Points()
        End If
    End Function


    ''' <summary>
    ''' Performs the same round-to-day merge as round_to_day, but without asking for confirmation
    ''' and without clearing the round arrays afterwards. Calling it twice would therefore add the
    ''' same round scores twice.
    ''' </summary>
    Private Function roundtoday2()
        Dim i As Integer
        Dim iloc As Integer
        Dim polddays As Integer
        Dim ipoints As Integer
        For i = 0 To myarround.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarround.GetValue(i)
            If tb_pointsmanual.Text = "" Then
            Else
                iloc = Array.IndexOf(myarrday, tb_pointsmanual.Text)
                ' ############Find out if name is in already, update it and return if it is
                If iloc > -1 Then
                    ipoints = myarround2.GetValue(i)
                    polddays = myarrday2.GetValue(iloc)
                    ipoints = ipoints + polddays
                    myarrday2.SetValue(ipoints, iloc)
                Else
                    ' #############Add New Player
                    iloc = Array.IndexOf(myarrday, Nothing)
                    myarrday.SetValue(tb_pointsmanual.Text, iloc)
                    ipoints = myarround2.GetValue(i)
                    myarrday2.SetValue(ipoints, iloc)
                End If
            End If

        Next
        tb_pointsmanual.Clear()
        ReSort_Points()

    End Function

    ''' <summary>
    ''' After a Yes confirmation, archives the daily text into the week-by-week log and then merges
    ''' the daily totals into the monthly arrays, using the same find-or-add rule as the round
    ''' merge. The daily arrays are cleared and ReSort_Points is called.
    ''' </summary>
    Private Function Day_to_month()
        If MsgBox("Are You Sure you want to Move the Points to the Monthly Total ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The same more-than-3-characters test used by the say routines decides whether there
            ' is anything to archive. The block is stamped with the current date and time so
            ' successive days stay distinguishable.
            If rtb_pointsday.TextLength > 3 Then
                Dim mydate As Date
                mydate = Now
                RTB_weekbyweek.AppendText("=========Week by Week Points============")
                RTB_weekbyweek.AppendText(vbNewLine)
                RTB_weekbyweek.AppendText("====== Added on " & mydate & " ======")
                RTB_weekbyweek.AppendText(vbNewLine)
                RTB_weekbyweek.AppendText(rtb_pointsday.Text)
            End If

            Dim i As Integer
            Dim iloc As Integer
            Dim poldmonths As Integer
            Dim ipoints As Integer
            ' Nothing entries come back from GetValue as an empty Text and are skipped, so only
            ' real names reach the monthly arrays.
            For i = 0 To myarrday.Length - 1
                tb_pointsmanual.Clear()
                tb_pointsmanual.Text = myarrday.GetValue(i)
                If tb_pointsmanual.Text = "" Then
                Else
                    iloc = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)
                    ' ############Find out if name is in already, update it and return if it is
                    If iloc > -1 Then
                        ipoints = myarrday2.GetValue(i)
                        poldmonths = myarrmonth2.GetValue(iloc)
                        ipoints = ipoints + poldmonths
                        myarrmonth2.SetValue(ipoints, iloc)
                    Else
                        ' #############Add New Player
                        iloc = Array.IndexOf(myarrmonth, Nothing)
                        myarrmonth.SetValue(tb_pointsmanual.Text, iloc)
                        ipoints = myarrday2.GetValue(i)
                        myarrmonth2.SetValue(ipoints, iloc)
                    End If
                End If

            Next
            tb_pointsmanual.Clear()
            ' Clearing the daily arrays only after the loop matters because the loop reads
            ' myarrday2(i) for each index.
            Array.Clear(myarrday, 0, myarrday.Length)
            Array.Clear(myarrday2, 0, myarrday2.Length)
            ReSort_Points()
        End If
    End Function
    ''' <summary>
    ''' Loads a points file picked through an open-file dialog filtered to *.hps; the reading itself
    ''' happens in loadpointsfile.
    ''' </summary>
    Private Sub Button_Loadpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Loadpoints.Click
        Dim opd As New OpenFileDialog
        Dim opddr As DialogResult
        opd.DefaultExt = "*.hps"
        opd.Filter = "Fenbedex's Points Files|*.hps"
        opddr = opd.ShowDialog()
        ' Cancel gives a result other than OK, so nothing loads. And does not short-circuit, so
        ' FileName.Length is read in both cases; the name is an empty string when no file was
        ' picked.
        If opddr = DialogResult.OK And opd.FileName.Length > 0 Then
            loadpointsfile(opd.FileName)
        End If
    End Sub

    Private Sub Button_savepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_savepoints.Click
        Dim psd As New SaveFileDialog
        Dim psddr As DialogResult
        psd.DefaultExt = "*.hps"

        psd.Filter = "Fenbedex's Points Files|*.hps"
        psddr = psd.ShowDialog()
        If psddr = DialogResult.OK And psd.FileName.Length > 0 Then
            savePointsfile(psd.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Says the macro stored in slot MacroNo one line at a time, waiting interval milliseconds
    ''' after each spoken line. When CheckBox1 is checked and TextBox3 has text, each line goes to
    ''' DapiESP with that text as the first argument instead of DapiSpeak. The whole form is
    ''' disabled for the duration.
    ''' </summary>
    Private Function SayMacro(ByVal MacroNo As Integer)
        Dim mystartt As Date
        Dim myend As Date
        Dim myinterval As TimeSpan
        Dim ipos1 As Integer
        Dim opos1 As Integer
        Dim MyMacro As String
        Dim mystrt As String

        Me.Enabled = False
        ' In Visual Basic string comparison an empty string equals Nothing, so an empty slot also
        ' reaches the "No Macro to Say" message.
        If MacroArray.GetValue(MacroNo) <> Nothing Then
            MyMacro = MacroArray.GetValue(MacroNo)
            If DapiIsVZThere() = False Then
                MsgBox("VZones is not running")
            Else
                ipos1 = 1
                ' opos1 starts above 0 only so that the loop condition lets the first pass run.
                opos1 = 2

                ' For example, with "Hi" & LF & LF & "Bye", the first pass finds opos1=3 and says
                ' "Hi". The second finds opos1=4 with ipos1=4, a zero-length line, so nothing is
                ' said. The third finds no line feed (opos1=0) and says the rest, "Bye".
                While ipos1 < MyMacro.Length + 1 And opos1 > 0
                    opos1 = InStr(ipos1, MyMacro, Chr(10))

                    If opos1 > 0 Then
                        ' Blank lines produce no speech and no wait.
                        If (opos1 - ipos1) > 0 Then
                            mystartt = Now
                            If CheckBox1.Checked = False Or TextBox3.TextLength < 1 Then
                                mystrt = Mid(MyMacro, ipos1, opos1 - ipos1)
                                DapiSpeak(mystrt, 60000)
                            Else
                                DapiESP(TextBox3.Text, Mid(MyMacro, ipos1, opos1 - ipos1), 60000)
                            End If

                            myend = Now
                            myinterval = myend.Subtract(mystartt)
                            While myinterval.TotalMilliseconds < interval
                                myend = Now
                                myinterval = myend.Subtract(mystartt)
                            End While
                        End If
                    Else
                        ' The final segment has no trailing line feed; it is spoken unless it
                        ' starts with a line feed.
                        If Mid(MyMacro, ipos1, 1) = Chr(10) Then
                        Else
                            mystartt = Now
                            If CheckBox1.Checked = False Or TextBox3.TextLength < 1 Then
                                mystrt = Mid(MyMacro, ipos1)
                                DapiSpeak(mystrt, 60000)
                            Else
                                DapiESP(TextBox3.Text, Mid(MyMacro, ipos1), 60000)
                            End If
                            myend = Now
                            myinterval = myend.Subtract(mystartt)
                            While myinterval.TotalMilliseconds < interval
                                myend = Now
                                myinterval = myend.Subtract(mystartt)
                            End While
                        End If
                    End If
                    ' Once opos1 is 0 this sets ipos1 to 1, but the opos1 > 0 test still ends the
                    ' loop.
                    ipos1 = opos1 + 1

                End While
            End If

        Else
            MsgBox("No Macro to Say")
        End If
        Me.Enabled = True

    End Function
    ''' <summary>
    ''' Writes every MacroArray slot to one file. Each slot is preceded by a marker built from
    ''' Chr(64) and Chr(126) around the slot index, and a final marker numbered MacroArray.Length
    ''' closes the last slot. LoadMacrosFromfile depends on exactly this layout. The file is
    ''' overwritten through FileMode.Create.
    ''' </summary>
    Private Function SaveMacrostofile(ByVal filename As String)
        Dim i As Integer
        Dim u As String
        u = "0"
        Dim myfilestream As FileStream
        Dim macroData As String


        While i < MacroArray.Length

            ' Marker for slot u; u is the slot index as text, so markers grow longer at index 10
            ' and above.
            macroData = macroData + Chr(64) + Chr(126) + Chr(64) + u + Chr(64) + Chr(126) + Chr(64)

            If MacroArray.GetValue(i) <> Nothing Then
                macroData = macroData + MacroArray.GetValue(i)
            Else
                ' Empty slots are saved as "Macro " plus the index. After a reload the slot
                ' therefore holds that text rather than Nothing.
                macroData = macroData + "Macro " & u
            End If
            i = i + 1
            u = i
        End While
        u = i
        ' Closing marker, so the last slot has a following marker to measure against on load.
        macroData = macroData + Chr(64) + Chr(126) + Chr(64) + u + Chr(64) + Chr(126) + Chr(64)
        myfilestream = New FileStream(filename, FileMode.Create)
        Dim mywriter As StreamWriter = New StreamWriter(myfilestream)
        mywriter.WriteLine(macroData)
        mywriter.Close()
        myfilestream.Close()


    End Function
    ''' <summary>
    ''' Reads the whole file and fills each MacroArray slot with the text between marker i and
    ''' marker i+1. The first search is for marker 1, and the slot text is taken to start just past
    ''' a marker of the same length at position 1, which is marker 0 as written by SaveMacrostofile.
    ''' Afterwards the editor shows slot 1 and the button tooltips are rebuilt.
    ''' </summary>
    Private Function LoadMacrosFromfile(ByVal filename As String)
        Dim i As Integer = 0
        Dim u As String
        u = "1"
        Dim inext As Integer
        Dim ipos1, opos1, ipos2 As Integer
        ipos1 = 1
        Dim myfilestream As FileStream
        Dim mytext As String
        Dim mymarker As String

        myfilestream = New FileStream(filename, FileMode.Open)
        Dim myreader As StreamReader = New StreamReader(myfilestream)
        mytext = myreader.ReadToEnd
        myreader.Close()
        myfilestream.Close()

        ' InStr with compare mode 0 is a binary, case-sensitive search.
        mymarker = Chr(64) + Chr(126) + Chr(64) + u + Chr(64) + Chr(126) + Chr(64)
        opos1 = InStr(ipos1, mytext, mymarker, 0)
        ipos2 = mymarker.Length

        While i < MacroArray.Length

            ' For example, with 7-character markers and a file that starts with marker 0, then
            ' "hi", then marker 1, opos1 is 10, and slot 0 gets Mid(text, 8, 10-1-7) = "hi".
            MacroArray.SetValue(Mid(mytext, ipos1 + ipos2, (opos1 - ipos1) - ipos2), i)
            i = i + 1
            inext = i + 1
            u = inext
            ' ipos2 takes the length of the marker just found before mymarker moves on. This keeps
            ' the skip correct when the next marker has one more digit, for example going from 9
            ' to 10.
            ipos2 = mymarker.Length
            mymarker = Chr(64) + Chr(126) + Chr(64) + u + Chr(64) + Chr(126) + Chr(64)
            ipos1 = opos1
            opos1 = InStr(ipos1, mytext, mymarker, 0)
        End While
        ' The editor starts on slot 1; slot 0 is loaded but has no macro button.
        NumericUpDown2.Value = 1
        RichTextBox2.Text = MacroArray.GetValue(1)
        GroupBox_Macro.Text = "Macro 1"
        SetMacroToolTips()

    End Function

    ''' <summary>
    ''' Builds a tooltip from the start of a macro: the first line if it is at most 29 characters,
    ''' otherwise the first 30 characters. A leading line feed gives a single space, and an empty
    ''' macro gives "MacroEmpty".
    ''' </summary>
    Private Function ToolTipText(ByVal MacroNo As Integer)
        Dim ipos As Integer
        Dim temp2 As String
        temp2 = MacroArray.GetValue(MacroNo)
        ipos = InStr(temp2, Chr(10))
        ' For example, "Welcome all" & LF gives ipos=12 and a tooltip of "Welcome all". A line
        ' feed at position 40 gives the first 30 characters.
        If ipos > 30 Then
            ToolTipText = Mid(temp2, 1, 30)
        Else : If ipos Then
                If ipos = 1 Then
                    ToolTipText = " "

                Else
                    ToolTipText = Mid(temp2, 1, ipos - 1)
                End If
            Else
                If temp2.Length > 30 Then
                    ToolTipText = Mid(temp2, 1, 30)
                Else : If temp2.Length > 0 Then
                        ToolTipText = temp2
                    Else
                        ToolTipText = "MacroEmpty"
                    End If

                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Shows the macro editor panel and enables it; Button_MacroExit_Click disables it again.
    ''' </summary>
    Private Sub MenuItemEditMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEditMacros.Click
        GroupBox_Macro.BringToFront()
        GroupBox_Macro.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to whichever main panel matches the selected mode, either free mode or token mode.
    ''' </summary>
    Private Sub Button_MacroExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MacroExit.Click
        If RB_FreeMode.Checked = True Then
            Group_regular.BringToFront()
        Else
            GB_TokenMode.BringToFront()
        End If
        GroupBox_Macro.Enabled = False

    End Sub
    ''' <summary>
    ''' Buttons 1 to 8 map directly onto MacroArray slots 1 to 8, so slot 0 has no button or
    ''' tooltip.
    ''' </summary>
    Private Function SetMacroToolTips()
        ToolTip1.SetToolTip(Button_macro1, ToolTipText(1))
        ToolTip1.SetToolTip(Button_macro2, ToolTipText(2))
        ToolTip1.SetToolTip(Button_macro3, ToolTipText(3))
        ToolTip1.SetToolTip(Button_macro4, ToolTipText(4))
        ToolTip1.SetToolTip(Button_macro5, ToolTipText(5))
        ToolTip1.SetToolTip(Button_macro6, ToolTipText(6))
        ToolTip1.SetToolTip(Button_macro7, ToolTipText(7))
        ToolTip1.SetToolTip(Button_macro8, ToolTipText(8))
    End Function

    ''' <summary>
    ''' Stores the editor text in the slot chosen by NumericUpDown2, then rewrites every slot to the
    ''' fixed file under recoverpath so the change persists. The tooltips are refreshed to match.
    ''' </summary>
    Private Sub Button_SaveMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveMacros.Click
        Dim ichange As Integer
        ichange = NumericUpDown2.Value
        MacroArray.SetValue(RichTextBox2.Text, ichange)
        SaveMacrostofile(recoverpath + "\RouletteHost.file")
        SetMacroToolTips()

    End Sub

    ''' <summary>
    ''' Draws a random winner from the daily name list, skipping anyone already in AlreadyWon, and
    ''' says the result. When everyone has won, the user may reset AlreadyWon before drawing. The
    ''' button stays disabled for the whole draw.
    ''' </summary>
    Private Sub Button_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DP.Click
        Button_DP.Enabled = False
        If rtb_pointsday.Text = "" Then
            MsgBox("Error No Winners to Draw From")
        Else

            Dim iRound As Integer
            Dim iSpeaking As Integer
            Dim mystartt As Date
            Dim myend As Date
            Dim myinterval As TimeSpan
            Dim myrndgen As New System.Random
            Dim icount As Integer
            iRound = 0
            iSpeaking = 0

            ' Finds whether any daily name has not yet won; setting iRound to the array length is
            ' what ends the scan early.
            While iRound < myarrday.Length
                If Array.IndexOf(AlreadyWon, myarrday.GetValue(iRound)) = -1 And Not myarrday.GetValue(iRound) = Nothing Then
                    iRound = myarrday.Length
                    iSpeaking = 1
                End If
                iRound = iRound + 1
            End While

            ' With no eligible name, declining the reset leaves iSpeaking at 0, so no draw
            ' happens.
            If iSpeaking = 0 Then
                If MsgBox("All current Players have been called" & vbLf & "Do you wish to Reset ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    mystartt = Now
                    Array.Clear(AlreadyWon, 0, AlreadyWon.Length)
                    DapiSpeak("Everyone Called, Resetting List", 5000)
                    iSpeaking = 1

                    myend = Now
                    myinterval = myend.Subtract(mystartt)
                    While myinterval.TotalMilliseconds < interval
                        myend = Now
                        myinterval = myend.Subtract(mystartt)
                    End While
                End If
            End If

            If iSpeaking = 1 Then
                mystartt = Now

                Dim mystrt As String
                mystrt = "Drawing a Player at Random..."
                DapiSpeak(mystrt, 5000)
                ' Picks a count from 1 to 9999 and walks the daily array cyclically, counting only
                ' eligible names until that count is reached. For example, with eligible names at
                ' indices 0 and 3 of 5 and a count of 3, the walk hits 0, then 3, wraps, and stops
                ' on index 0. An eligible name must exist, or the walk never ends.
                iRound = myrndgen.Next(1, 10000)
                iSpeaking = 0
                icount = -1
                While iSpeaking < iRound
                    icount = icount + 1
                    If icount >= myarrday.Length Then
                        icount = 0
                    End If
                    If Not myarrday.GetValue(icount) = Nothing And Array.IndexOf(AlreadyWon, myarrday.GetValue(icount)) = -1 Then
                        iSpeaking = iSpeaking + 1
                    End If
                End While
                myend = Now
                myinterval = myend.Subtract(mystartt)
                While myinterval.TotalMilliseconds < interval
                    myend = Now
                    myinterval = myend.Subtract(mystartt)
                End While
                TextBox1.Text = myarrday.GetValue(icount)

                ' The winner goes into the first Nothing slot of AlreadyWon, so later draws skip
                ' that name until a reset clears the list.
                iRound = Array.IndexOf(AlreadyWon, Nothing)
                AlreadyWon.SetValue(myarrday.GetValue(icount), iRound)

                mystrt = "The Winner Is - " & TextBox1.Text
                DapiSpeak(mystrt, 5000)

            End If
        End If
        ' Re-enabled on every path, including the empty-list message.
        Button_DP.Enabled = True

    End Sub
End Class
