' Sets up the form on load and keeps three ranked score tables (round, day and month), each held
' as a pair of parallel arrays of avatar names and point totals. The add and change handlers edit
' those arrays, then ReSort_Points sorts each table by points from high to low, redraws its text
' box and combo box, and writes everything to RoulettePoints.hps in the starting directory.
' loadpointsfile parses that same plain-text layout back into the arrays, so the header strings
' and the "name = points" lines must stay in step with the parser. Which table the add and change
' buttons act on depends on which view button is disabled.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup order matters here: recoverpath must be set before any file is read or written, and
    ''' setinterval must fill delay_num before its SelectedIndex is set.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Group_regular.BringToFront()
        GB_Settings.Location = New Point(0, 0)
        GB_TokenMode.Location = New Point(280, 0)

        SetControlArray() 'set arrays for holding points and lists
        Me.Text = Me.Text & " " & version_no 'update version info in title
        DapiStart("RouletteHost") ''start Dapi for RL chat control

        ' Captured once, so every later save or load uses the directory that was current at
        ' startup, even if the current directory changes afterwards.
        recoverpath = CurDir()

        ' When there is no macro file, the defaults are written first and then read back, so both
        ' paths load macros the same way.
        If File.Exists(recoverpath & "\RouletteHost.file") Then
            LoadMacrosFromfile(recoverpath & "\RouletteHost.file")
        Else
            SaveMacrostofile(recoverpath & "\RouletteHost.file")
            LoadMacrosFromfile(recoverpath & "\RouletteHost.file")
        End If

        SetMacroToolTips()
        setinterval()

        If File.Exists(recoverpath & "\RouletteHost.hsf") Then
            LoadSetting(recoverpath & "\RouletteHost.hsf")
        Else 'set defaults if no file found
            ' Index 4 is "0.5 Seconds" in the list that setinterval builds; assigning it before
            ' that list exists would fail.
            delay_num.SelectedIndex = 4
        End If


        ' LoadCodeArray must fill RouletteCode before the loop reads it. The loop adds one
        ' zero-width column for each index from 1 to 158; index 159 stops it and index 0 is
        ' skipped.
        LoadCodeArray()
        Dim a As Integer = 1
        Do Until a = 159
            ListView1.Columns.Add(CStr(RouletteCode.GetValue(a)), 0, HorizontalAlignment.Left)
            a = a + 1
        Loop
    End Sub

    ''' <summary>
    ''' Pairs with the DapiStart call in Form1_Load.
    ''' </summary>
    Private Sub Form1_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        DapiStop()
    End Sub

    ''' <summary>
    ''' Item order is the index order that delay_num.SelectedIndex relies on, both for the default
    ''' of 4 and for any saved setting.
    ''' </summary>
    Private Sub setinterval()
        With delay_num.Items
            .Add("0.1 Seconds")
            .Add("0.2 Seconds")
            .Add("0.3 Seconds")
            .Add("0.4 Seconds")
            .Add("0.5 Seconds")
            .Add("0.6 Seconds")
            .Add("0.7 Seconds")
            .Add("0.8 Seconds")
            .Add("0.9 Seconds")
            .Add("1 Second")
            .Add("2 Seconds")
        End With
    End Sub

    ''' <summary>
    ''' TBArray holds the name arrays and TBArray2 the matching points arrays, in round, day, month
    ''' order. Each slot refers to the array itself, so changes made through either name are seen by
    ''' the other.
    ''' </summary>
    Sub SetControlArray()
        TBArray(0) = myarround
        TBArray(1) = myarrday
        TBArray(2) = myarrmonth
        TBArray2(0) = myarround2
        TBArray2(1) = myarrday2
        TBArray2(2) = myarrmonth2
    End Sub

    ''' <summary>
    ''' An empty filename leaves RTB_Points cleared and writes nothing.
    ''' </summary>
    Private Function savePointsfile(ByVal filename As String)

        RTB_Points.Clear()
        If filename = "" Then ' no save file selected
            Exit Function
        End If

        ' Each header is followed by a line break and then the table text that the Show methods
        ' built, one "name = points" line per entry. loadpointsfile finds these exact header
        ' strings, so changing one here breaks loading.
        RTB_Points.Text = "============Round Points==============="
        RTB_Points.AppendText(Chr(13) & Chr(10))
        RTB_Points.AppendText(rtb_pointsround.Text)
        RTB_Points.AppendText("============Daily Points===============")
        RTB_Points.AppendText(Chr(13) & Chr(10))
        RTB_Points.AppendText(rtb_pointsday.Text)
        RTB_Points.AppendText("===========Monthly Points==============")
        RTB_Points.AppendText(Chr(13) & Chr(10))
        RTB_Points.AppendText(rtb_pointsmonth.Text)

        ' The week-by-week text is added as it stands. When it came from loadpointsfile it still
        ' begins with its own header, which lets it be found again on the next load.
        RTB_Points.AppendText(RTB_weekbyweek.Text)

        RTB_Points.SaveFile(filename, RichTextBoxStreamType.PlainText)

    End Function

    ''' <summary>
    ''' Fills the six score arrays from a file in the layout that savePointsfile writes. It always
    ''' ends with ReSort_Points, even for an empty filename or a rejected file, so the tables are
    ''' redrawn and the recovery file is rewritten in every case.
    ''' </summary>
    Private Function loadpointsfile(ByVal filename As String)

        RTB_Points.Clear()
        If filename <> "" Then ' file selected

            RTB_Points.LoadFile(filename, RichTextBoxStreamType.PlainText)
            ' The extra line feed gives the last entry a Chr(10) to end on, since each value is
            ' read up to the next line feed.
            RTB_Points.AppendText(vbLf)

            Dim startpos As Integer
            Dim endpos As Integer
            Dim loadid As Integer
            Dim loadpoints As Integer

            Dim start_round As Integer
            Dim start_day As Integer
            Dim start_month As Integer
            Dim start_weekbyweek As Integer

            ' InStr positions are 1-based, and 0 means the header was not found.
            start_round = InStr(1, RTB_Points.Text, "============Round Points===============", CompareMethod.Binary)
            start_day = InStr(1, RTB_Points.Text, "============Daily Points===============", CompareMethod.Binary)
            start_month = InStr(1, RTB_Points.Text, "===========Monthly Points==============", CompareMethod.Binary)
            start_weekbyweek = InStr(1, RTB_Points.Text, "=========Week by Week Points============", CompareMethod.Binary)

            ' Without a week-by-week section, the month table runs to the end of the text.
            If start_weekbyweek < 1 Then
                start_weekbyweek = RTB_Points.TextLength
            End If

            ' The round, daily and monthly headers are all required. If any is missing, the arrays
            ' are left untouched.
            If start_round < 1 Or start_day < 1 Or start_month < 1 Then
                MsgBox("Error Unable to Load, Unsupported File")
            Else

                Array.Clear(myarround, 0, myarround.Length)
                Array.Clear(myarround2, 0, myarround.Length)
                Array.Clear(myarrday, 0, myarrday.Length)
                Array.Clear(myarrday2, 0, myarrday2.Length)
                Array.Clear(myarrmonth, 0, myarrmonth.Length)
                Array.Clear(myarrmonth2, 0, myarrmonth2.Length)

                ' The loader treats each header plus its line break as 40 characters, so the first
                ' entry after the round header starts at position 41.
                startpos = 41

                ' A gap of more than 40 means at least one entry follows the header. Each pass
                ' takes the name up to " = " and the number up to the next line feed. For example,
                ' with "Alice = 12" at position 41, " = " is found at 46, the name is Mid(41, 5) =
                ' "Alice", the value starts at 49, the line feed is at 51 and Mid(49, 2) = "12".
                If start_day - start_round > 40 Then 'check to see if round table has data

                    loadid = 0

                    'find round table data
                    Do Until startpos >= start_day

                        endpos = InStr(startpos, RTB_Points.Text, " = ", CompareMethod.Binary)

                        tb_pointsmanual.Text = (Mid(RTB_Points.Text, startpos, endpos - startpos))
                        myarround.SetValue(tb_pointsmanual.Text, loadid)
                        ' Skips the three characters of " = " to reach the number.
                        startpos = endpos + 3
                        endpos = InStr(startpos, RTB_Points.Text, Chr(10), CompareMethod.Binary)
                        tb_pointsmanual.Text = (Mid(RTB_Points.Text, startpos, endpos - startpos))
                        ' CInt raises an error if the text between " = " and the line feed is not
                        ' a whole number.
                        loadpoints = CInt(tb_pointsmanual.Text)
                        myarround2.SetValue(loadpoints, loadid)

                        ' Moves past the line feed. In a well-formed file this makes startpos land
                        ' exactly on the next header once the section's last entry has been read.
                        startpos = endpos + 1
                        loadid = loadid + 1
                    Loop
                End If

                loadid = 0
                ' Whether or not the round table had entries, startpos now points at the Daily
                ' header, so adding 40 skips it. With an empty round table, the Daily header is at
                ' 41 and day data begins at 81.
                startpos = startpos + 40

                If start_month - start_day > 40 Then

                    Do Until startpos >= start_month
                        endpos = InStr(startpos, RTB_Points.Text, " = ", CompareMethod.Binary)
                        tb_pointsmanual.Text = (Mid(RTB_Points.Text, startpos, endpos - startpos))
                        myarrday.SetValue(tb_pointsmanual.Text, loadid)
                        startpos = endpos + 3
                        endpos = InStr(startpos, RTB_Points.Text, Chr(10), CompareMethod.Binary)
                        tb_pointsmanual.Text = (Mid(RTB_Points.Text, startpos, endpos - startpos))
                        loadpoints = CInt(tb_pointsmanual.Text)
                        myarrday2.SetValue(loadpoints, loadid)
                        startpos = endpos + 1
                        loadid = loadid + 1
                    Loop
                End If

                loadid = 0
                startpos = startpos + 40

                ' start_weekbyweek is either the week header's position or the text length. In the
                ' second case the loop stops once startpos passes the appended line feed.
                If start_weekbyweek - start_month > 40 Then

                    Do Until startpos >= start_weekbyweek
                        endpos = InStr(startpos, RTB_Points.Text, " = ", CompareMethod.Binary)
                        tb_pointsmanual.Text = (Mid(RTB_Points.Text, startpos, endpos - startpos))
                        myarrmonth.SetValue(tb_pointsmanual.Text, loadid)
                        startpos = endpos + 3
                        endpos = InStr(startpos, RTB_Points.Text, Chr(10), CompareMethod.Binary)
                        tb_pointsmanual.Text = (Mid(RTB_Points.Text, startpos, endpos - startpos))
                        loadpoints = CInt(tb_pointsmanual.Text)
                        myarrmonth2.SetValue(loadpoints, loadid)
                        startpos = endpos + 1
                        loadid = loadid + 1
                    Loop
                End If

                ' Keeps everything from the week header onward. Without that header, Mid returns
                ' only the trailing line feed, and the length check below clears it.
                RTB_weekbyweek.Clear()
                RTB_weekbyweek.Text = Mid(RTB_Points.Text, start_weekbyweek)
                If RTB_weekbyweek.TextLength < 10 Then
                    RTB_weekbyweek.Clear()
                End If
            End If
        End If

        ReSort_Points()
    End Function

    ''' <summary>
    ''' Array.Sort orders the names by their points in ascending order. Reversing both arrays then
    ''' gives descending order with each name still beside its points. For example, points 5, 20, 0
    ''' with names A, B, empty become 20, 5, 0 with B, A, empty.
    ''' </summary>
    Private Function ReSort_Points()

        Array.Sort(myarround2, myarround)
        Array.Reverse(myarround)
        Array.Reverse(myarround2)
        Array.Sort(myarrday2, myarrday)
        Array.Reverse(myarrday)
        Array.Reverse(myarrday2)
        Array.Sort(myarrmonth2, myarrmonth)
        Array.Reverse(myarrmonth)
        Array.Reverse(myarrmonth2)

        ' Each Show method rebuilds the text that savePointsfile reads, so they must run before
        ' the save.
        ShowPointsround()
        ShowPointsDay()
        ShowPointsMonth()

        ' This rewrites the recovery file after every sort, including the ones started by loads,
        ' adds and changes.
        savePointsfile(recoverpath & "\RoulettePoints.hps")

    End Function

    ''' <summary>
    ''' Writes one "name = points" line per filled slot and rebuilds the combo box from the same
    ''' names in sorted order. Total_Round is rebuilt here from scratch as the sum of the shown
    ''' points.
    ''' </summary>
    Private Function ShowPointsround()

        rtb_pointsround.Clear()
        rtb_pointsround.SelectionAlignment = HorizontalAlignment.Right
        Total_Round = 0

        CB_Pointsround.Items.Clear() ' clear list box

        Dim add As Integer
        For add = 0 To myarround.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarround.GetValue(add)
            ' An empty slot, whether from Array.Clear or never filled, shows as empty text and is
            ' skipped. Empty slots are therefore neither listed nor counted.
            If tb_pointsmanual.Text = "" Then
            Else
                CB_Pointsround.Items.Add(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(" = ")
                tb_pointsmanual.Clear()
                Total_Round = Total_Round + myarround2.GetValue(add)
                tb_pointsmanual.Text = myarround2.GetValue(add)
                rtb_pointsround.AppendText(tb_pointsmanual.Text)
                rtb_pointsround.AppendText(Chr(13) & Chr(10))
            End If
        Next add

        tb_pointsmanual.Clear()
        ' "Pick Avatar" acts as a marker; the change handlers and selection handlers ignore it.
        CB_Pointsround.Text = "Pick Avatar"

    End Function

    ''' <summary>
    ''' Same as ShowPointsround, but for the day arrays and Total_Day.
    ''' </summary>
    Private Function ShowPointsDay()

        rtb_pointsday.Clear()
        rtb_pointsday.SelectionAlignment = HorizontalAlignment.Right
        Total_Day = 0

        CB_Pointsday.Items.Clear() ' clear list box

        Dim add As Integer
        For add = 0 To myarrday.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrday.GetValue(add)
            If tb_pointsmanual.Text = "" Then
            Else
                CB_Pointsday.Items.Add(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(" = ")
                tb_pointsmanual.Clear()
                Total_Day = Total_Day + myarrday2.GetValue(add)
                tb_pointsmanual.Text = myarrday2.GetValue(add)
                rtb_pointsday.AppendText(tb_pointsmanual.Text)
                rtb_pointsday.AppendText(Chr(13) & Chr(10))
            End If
        Next add

        tb_pointsmanual.Clear()
        CB_Pointsday.Text = "Pick Avatar"

    End Function

    ''' <summary>
    ''' Same as ShowPointsround, but for the month arrays and Total_Month.
    ''' </summary>
    Private Function ShowPointsMonth()
        rtb_pointsmonth.Clear()
        rtb_pointsmonth.SelectionAlignment = HorizontalAlignment.Right
        Total_Month = 0
        CB_Pointsmonth.Items.Clear()

        Dim add As Integer
        For add = 0 To myarrmonth.Length - 1
            tb_pointsmanual.Clear()
            tb_pointsmanual.Text = myarrmonth.GetValue(add)
            If tb_pointsmanual.Text = "" Then
            Else
                CB_Pointsmonth.Items.Add(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(" = ")
                tb_pointsmanual.Clear()
                Total_Month = Total_Month + myarrmonth2.GetValue(add)
                tb_pointsmanual.Text = myarrmonth2.GetValue(add)
                rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                rtb_pointsmonth.AppendText(Chr(13) & Chr(10))
            End If
        Next add

        tb_pointsmanual.Clear()
        CB_Pointsmonth.Text = "Pick Avatar"

    End Function

    ''' <summary>
    ''' Adds NUD_manualadd to the round score of the avatar named in tb_pointsmanual. The name must
    ''' match an array entry exactly, or it is treated as a new entry. Either way, the change is
    ''' announced through DapiSpeak and the tables are resorted and saved.
    ''' </summary>
    Private Function Manual_add_round()

        Dim compare As Integer
        Dim newpoints As Integer
        Dim msg As String
        Dim oldpoints As Integer
        Dim oldscore As String
        Dim newscore As String

        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
        Else
            ' The result is -1 when the name is not in the round table.
            compare = Array.IndexOf(myarround, tb_pointsmanual.Text)

            If compare > -1 Then
                newpoints = NUD_manualadd.Value

                oldpoints = myarround2.GetValue(compare)
                newpoints = newpoints + oldpoints
                newscore = CStr(newpoints)
                oldscore = CStr(oldpoints)

                msg = "This Rounds Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & oldscore & " to " & newscore

                DapiSpeak(msg, 5000)

                myarround2.SetValue(newpoints, compare)
            Else
                ' A new avatar takes the first empty name slot, and its starting points are the
                ' add amount itself. For example, adding 3 for a new name stores 3.
                compare = Array.IndexOf(myarround, Nothing)
                myarround.SetValue(tb_pointsmanual.Text, compare)
                newpoints = NUD_manualadd.Value
                myarround2.SetValue(newpoints, compare)
                newscore = CStr(newpoints)

                msg = tb_pointsmanual.Text & " Has been Manually added to this round with " & newscore & " Points"

                DapiSpeak(msg, 5000)
            End If
            ' ReSort_Points redraws through the Show methods, which end by clearing
            ' tb_pointsmanual, so the name has to be typed again for the next add.
            ReSort_Points()
        End If

    End Function

    ''' <summary>
    ''' Same as Manual_add_round, but for the day table.
    ''' </summary>
    Private Function Manual_add_score_day()

        Dim compare As Integer
        Dim newpoints As Integer
        Dim msg As String
        Dim oldpoints As Integer
        Dim oldscore As String
        Dim newscore As String

        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
        Else
            compare = Array.IndexOf(myarrday, tb_pointsmanual.Text)

            If compare > -1 Then
                newpoints = NUD_manualadd.Value

                oldpoints = myarrday2.GetValue(compare)
                newpoints = newpoints + oldpoints
                newscore = CStr(newpoints)
                oldscore = CStr(oldpoints)

                msg = "Todays Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & oldscore & " to " & newscore

                DapiSpeak(msg, 5000)

                myarrday2.SetValue(newpoints, compare)
            Else
                compare = Array.IndexOf(myarrday, Nothing)
                myarrday.SetValue(tb_pointsmanual.Text, compare)
                newpoints = NUD_manualadd.Value
                myarrday2.SetValue(newpoints, compare)
                newscore = CStr(newpoints)

                msg = tb_pointsmanual.Text & " Has been Manually added to Today with " & newscore & " Points"

                DapiSpeak(msg, 5000)
            End If
            ReSort_Points()
        End If

    End Function

    ''' <summary>
    ''' Same as Manual_add_round, but for the month table.
    ''' </summary>
    Private Function Manual_add_month()

        Dim compare As Integer
        Dim newpoints As Integer
        Dim msg As String
        Dim oldpoints As Integer
        Dim oldscore As String
        Dim newscore As String

        If tb_pointsmanual.Text = "" Then
            MsgBox("No Avatar Selected")
        Else
            compare = Array.IndexOf(myarrmonth, tb_pointsmanual.Text)

            If compare > -1 Then
                newpoints = NUD_manualadd.Value

                oldpoints = myarrmonth2.GetValue(compare)
                newpoints = newpoints + oldpoints
                newscore = CStr(newpoints)
                oldscore = CStr(oldpoints)

                msg = "The Monthly Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & oldscore & " to " & newscore

                DapiSpeak(msg, 5000)

                myarrmonth2.SetValue(newpoints, compare)
            Else
                compare = Array.IndexOf(myarrmonth, Nothing)
                myarrmonth.SetValue(tb_pointsmanual.Text, compare)
                newpoints = NUD_manualadd.Value
                myarrmonth2.SetValue(newpoints, compare)
                newscore = CStr(newpoints)

                msg = tb_pointsmanual.Text & " Has been Manually added to The Monthly Score with " & newscore & " Points"

                DapiSpeak(msg, 5000)
            End If
            ReSort_Points()
        End If

    End Function

    ''' <summary>
    ''' The view click handlers here leave only the chosen view's button disabled, so this runs the
    ''' add for that one table. The add button is disabled while the add runs.
    ''' </summary>
    Private Sub Button_addpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_addpoints.Click

        Button_addpoints.Enabled = False
        If Button_pointsround.Enabled = False Then
            Manual_add_round()
        End If
        If Button_pointsday.Enabled = False Then
            Manual_add_score_day()
        End If
        If Button_pointsmonth.Enabled = False Then
            Manual_add_month()
        End If
        Button_addpoints.Enabled = True

    End Sub

    ''' <summary>
    ''' Unlike the add methods, this replaces the selected avatar's round score with
    ''' NUD_pointschange. Choosing 10 for someone at 4 stores 10, not 14.
    ''' </summary>
    Private Function ChangeRoundScore()

        Dim avatar As String
        Dim compare As Integer
        avatar = CB_Pointsround.Text

        ' The marker text means no avatar has been picked. In that case nothing changes and no
        ' resort happens.
        If CB_Pointsround.Text <> "Pick Avatar" Then
            compare = Array.IndexOf(myarround, avatar)

            If compare > -1 Then
                Dim newscore As Integer
                Dim newscorestr As String
                Dim oldscorestr As String
                Dim msg As String

                newscore = NUD_pointschange.Value
                newscorestr = CStr(newscore)
                oldscorestr = myarround2.GetValue(compare)

                msg = "This Rounds Points for " & avatar & " have been Manually Changed from " & oldscorestr & " to " & newscorestr

                DapiSpeak(msg, 5000)

                myarround2.SetValue(newscore, compare)
            End If
            ' Resorts and saves even when the typed combo text matched no entry.
            ReSort_Points()
        End If

    End Function

    ''' <summary>
    ''' Same as ChangeRoundScore, but for the day table.
    ''' </summary>
    Private Function ChangeDayScore()

        Dim avatar As String
        Dim compare As Integer
        avatar = CB_Pointsday.Text

        If CB_Pointsday.Text <> "Pick Avatar" Then
            compare = Array.IndexOf(myarrday, avatar)

            If compare > -1 Then
                Dim newscore As Integer
                Dim newscorestr As String
                Dim oldscorestr As String
                Dim msg As String

                newscore = NUD_pointschange.Value
                newscorestr = CStr(newscore)
                oldscorestr = myarrday2.GetValue(compare)

                msg = "Todays Points for " & avatar & " have been Manually Changed from " & oldscorestr & " to " & newscorestr

                DapiSpeak(msg, 5000)

                myarrday2.SetValue(newscore, compare)
            End If
            ReSort_Points()
        End If

    End Function

    ''' <summary>
    ''' Same as ChangeRoundScore, but for the month table.
    ''' </summary>
    Private Function ChangeMonthScore()

        Dim avatar As String
        Dim compare As Integer
        avatar = CB_Pointsmonth.Text

        If CB_Pointsmonth.Text <> "Pick Avatar" Then
            compare = Array.IndexOf(myarrmonth, avatar)

            If compare > -1 Then
                Dim newscore As Integer
                Dim newscorestr As String
                Dim oldscorestr As String
                Dim msg As String

                newscore = NUD_pointschange.Value
                newscorestr = CStr(newscore)
                oldscorestr = myarrmonth2.GetValue(compare)

                msg = "The Monthly Points for " & avatar & " have been Manually Changed from " & oldscorestr & " to " & newscorestr

                DapiSpeak(msg, 5000)

                myarrmonth2.SetValue(newscore, compare)
            End If
            ReSort_Points()
        End If

    End Function

    ''' <summary>
    ''' Works like Button_addpoints_Click but calls the change methods, so only the table whose view
    ''' button is disabled is edited.
    ''' </summary>
    Private Sub Button_changepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_changepoints.Click

        Button_changepoints.Enabled = False
        If Button_pointsround.Enabled = False Then
            ChangeRoundScore()
        End If
        If Button_pointsday.Enabled = False Then
            ChangeDayScore()
        End If
        If Button_pointsmonth.Enabled = False Then
            ChangeMonthScore()
        End If
        Button_changepoints.Enabled = True

    End Sub

    ''' <summary>
    ''' Picking an avatar fills NUD_pointschange with its round score, so a change starts from the
    ''' current value.
    ''' </summary>
    Private Sub CB_Pointsround_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsround.SelectedIndexChanged

        Dim avatar As String
        Dim compare As Integer
        avatar = CB_Pointsround.Text

        If CB_Pointsround.Text <> "Pick Avatar" Then
            compare = Array.IndexOf(myarround, avatar)

            If compare > -1 Then
                Dim currentscore As Integer

                currentscore = myarround2.GetValue(compare)
                ' Preloads the change box with the current score.
                NUD_pointschange.Value = currentscore
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the change box with the selected avatar's day score.
    ''' </summary>
    Private Sub CB_Pointsday_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsday.SelectedIndexChanged

        Dim avatar As String
        Dim compare As Integer
        avatar = CB_Pointsday.Text

        If CB_Pointsday.Text <> "Pick Avatar" Then
            compare = Array.IndexOf(myarrday, avatar)

            If compare > -1 Then
                Dim currentscore As Integer

                currentscore = myarrday2.GetValue(compare)
                NUD_pointschange.Value = currentscore
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the change box with the selected avatar's month score.
    ''' </summary>
    Private Sub CB_Pointsmonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsmonth.SelectedIndexChanged

        Dim avatar As String
        Dim compare As Integer
        avatar = CB_Pointsmonth.Text

        If CB_Pointsmonth.Text <> "Pick Avatar" Then
            compare = Array.IndexOf(myarrmonth, avatar)

            If compare > -1 Then
                Dim currentscore As Integer

                currentscore = myarrmonth2.GetValue(compare)
                NUD_pointschange.Value = currentscore
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows the round table and marks it active by disabling its own button. The add and change
    ''' handlers read that disabled state to pick the round arrays.
    ''' </summary>
    Private Sub Button_pointsround_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsround.Click

        rtb_pointsround.BringToFront()
        CB_Pointsround.BringToFront()
        CB_Pointsround.Enabled = True
        Button_pointsround.Enabled = False
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = True
        ' Moving points is not offered from the round view.
        button_movepoints.Text = ""
        button_movepoints.Enabled = False

    End Sub

    ''' <summary>
    ''' Shows the day table and makes it the target of add and change.
    ''' </summary>
    Private Sub Button_pointsday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsday.Click

        rtb_pointsday.BringToFront()
        CB_Pointsday.BringToFront()
        CB_Pointsday.Enabled = True
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = False
        Button_pointsmonth.Enabled = True
        Button_pointsWBW.Enabled = True
        ' Only the day view enables the move button, labelled for moving day points into the month
        ' table.
        button_movepoints.Text = "Add to Month"
        button_movepoints.Enabled = True

    End Sub

    ''' <summary>
    ''' Shows the month table and makes it the target of add and change. The move button is turned
    ''' off because month is the last table.
    ''' </summary>
    Private Sub Button_pointsmonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsmonth.Click

        rtb_pointsmonth.BringToFront()
        CB_Pointsmonth.BringToFront()
        CB_Pointsmonth.Enabled = True
        Button_pointsround.Enabled = True
        Button_pointsday.Enabled = True
        Button_pointsmonth.Enabled = False
        button_movepoints.Text = ""
        button_movepoints.Enabled = False
        Button_pointsWBW.Enabled = True

    End Sub

End Class
