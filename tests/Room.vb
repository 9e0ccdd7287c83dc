Imports System.Collections.Generic
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports RouletteHost

''' <summary>
''' Runs the real Form1, shown under the display, on a UI thread of its own, in a working folder
''' and with a chat file of the test's own, read and written through the vzdapi stand-in. Message
''' boxes and file dialogs the program opens are answered from the queue Answers.
''' </summary>
Public Class Room
    Public Const HostName As String = "Dealer"
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "roulettehost-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly ChatFile As String
    Public Form As Form1
    ''' <summary>What each answered box said (a file dialog records its title).</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>DialogResult for a message box, or a file path for a file dialog.</summary>
    Public ReadOnly Answers As New Queue(Of Object)
    Private ReadOnly Watcher As New System.Windows.Forms.Timer With {.Interval = 50}

    Private Sub New()
        Directory.CreateDirectory(Folder)
        ChatFile = Path.Combine(Folder, "vzchat.txt")
        AddHandler Watcher.Tick, AddressOf AnswerBoxes
    End Sub

    ''' <summary>Opens Form1 with a running chat client (or none), runs body, then closes it.</summary>
    Public Shared Sub Run(body As Action(Of Room), Optional chatRunning As Boolean = True)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim ui As New Thread(Sub()
                                 Dim r As New Room()
                                 Try
                                     If chatRunning Then File.WriteAllText(r.ChatFile, "")
                                     r.Open()
                                     body(r)
                                 Catch ex As Exception
                                     failure = ExceptionDispatchInfo.Capture(ex)
                                 Finally
                                     r.Watcher.Stop()
                                     If r.Form IsNot Nothing Then r.Form.Dispose()
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        ' The form's garbage is finalized here, while no form is in use (see run-tests.sh).
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub Open()
        Directory.SetCurrentDirectory(Folder)
        Environment.SetEnvironmentVariable("VZDAPI_CHAT", ChatFile)
        Environment.SetEnvironmentVariable("VZDAPI_NAME", HostName)
        Watcher.Start()
        Reopen()
        Form.delay_num.SelectedIndex = 0
    End Sub

    ''' <summary>Closes the form, if open, and starts the program again in the same folder.</summary>
    Public Sub Reopen()
        If Form IsNot Nothing Then Form.Close() : Form.Dispose()
        ' A new process starts with the program's shared state fresh.
        Form1.hostname = "Unknown"
        Form1.RoundNumber = 0
        Form1.LastWinningNumber = 0
        Form1.TBAN = 1
        For Each state As Array In New Array() {Form1.MacroArray, Form1.AlreadyWon, Form1.myarround, Form1.myarround2, Form1.myarrday, Form1.myarrday2,
                                                  Form1.myarrmonth, Form1.myarrmonth2, Form1.GetText, Form1.GetTextPick, Form1.RoundNames, Form1.RoundPick}
            Array.Clear(state, 0, state.Length)
        Next
        Form = New Form1()
        Form.Show()
        Pump()
    End Sub

    Public Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>Pumps messages until done() or the timeout.</summary>
    Public Function WaitFor(done As Func(Of Boolean), Optional seconds As Integer = 15) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        While Not done() And Now < limit
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return done()
    End Function

    Public Sub Click(button As Button)
        Assert.True(button.Enabled, button.Name & " is disabled")
        button.PerformClick()
        Pump()
    End Sub

    Public Sub Choose(item As MenuItem)
        item.PerformClick()
        Pump()
    End Sub

    ''' <summary>A line said in the room by another avatar or the system.</summary>
    Public Sub Say(line As String)
        File.AppendAllText(ChatFile, line & vbLf)
    End Sub

    ''' <summary>An ESP bet from avie: amount on each two-letter code.</summary>
    Public Sub Bet(avie As String, amount As Integer, codes As String)
        Say("ESP from " & avie & ": RLC:" & amount & ":" & codes)
    End Sub

    ''' <summary>Adds tokens paid in by avie, as Add Tokens does with the name and amount typed in.</summary>
    Public Sub PayIn(avie As String, tokens As Integer)
        Form.TB_TokenAvie.Text = avie : Form.NUD_GetTokenAmount.Value = tokens
        Click(Form.Button_AddTokens)
    End Sub

    ''' <summary>Adds points to avie in the points list on show, as Add does with the name and points typed in.</summary>
    Public Sub AddPoints(avie As String, points As Integer)
        Form.tb_pointsmanual.Text = avie : Form.NUD_manualadd.Value = points
        Click(Form.Button_addpoints)
    End Sub

    ''' <summary>The table's row of avie, or Nothing.</summary>
    Public Function Row(avie As String) As ListViewItem
        For Each item As ListViewItem In Form.ListView1.Items
            If item.Text = avie Then Return item
        Next
        Return Nothing
    End Function

    ''' <summary>The stake avie has on a bet code, as the table shows it.</summary>
    Public Function Stake(avie As String, code As String) As String
        Return Row(avie).SubItems(2 + Array.IndexOf(Form1.RouletteCode, code)).Text
    End Function

    ''' <summary>Limits that let any bet of 1 to 1000 pass, no maximum total and no payout cap.</summary>
    Public Sub OpenLimits()
        For Each limit As NumericUpDown In New NumericUpDown() {Form.NUD_MinPlain, Form.NUD_MinSplit, Form.NUD_MinCorner, Form.NUD_MinStreet, Form.NUD_MinLine, Form.NUD_Min5Number, Form.NUD_MinDozCol, Form.NUD_MinSimple}
            limit.Value = 1
        Next
        For Each limit As NumericUpDown In New NumericUpDown() {Form.NUD_MaxPlain, Form.NUD_MaxSplit, Form.NUD_MaxCorner, Form.NUD_MaxStreet, Form.NUD_MaxLine, Form.NUD_Max5Number, Form.NUD_MaxDozCol, Form.NUD_MaxSimple}
            limit.Value = 1000
        Next
        Form.NUD_MaxBet.Value = 0
        Form.NUD_MaxPayout.Value = 0
    End Sub

    ''' <summary>The lines the host has spoken, without the speaker's name.</summary>
    Public Function Spoken() As List(Of String)
        Dim result As New List(Of String)
        For Each line As String In File.ReadAllLines(ChatFile)
            If line.StartsWith(HostName & ": ") Then result.Add(line.Substring(HostName.Length + 2))
        Next
        Return result
    End Function

    ''' <summary>The last count lines the host has spoken.</summary>
    Public Function LastSpoken(count As Integer) As String()
        Dim lines As List(Of String) = Spoken()
        Return lines.GetRange(lines.Count - count, count).ToArray()
    End Function

    Public Function ChatLines() As String()
        Return File.ReadAllLines(ChatFile)
    End Function

    ''' <summary>Empties the chat file, as if the room's earlier text had scrolled away.</summary>
    Public Sub ClearChat()
        File.WriteAllText(ChatFile, "")
    End Sub

    Public Function InFolder(name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    ''' <summary>Starts hosting as Button_Start does and waits for round 1.</summary>
    Public Sub StartHosting(Optional tokenMode As Boolean = False)
        If tokenMode Then Form.RB_TokenMode.Checked = True
        Click(Form.Button_Start)
        Assert.Equal(1, Form1.RoundNumber)
    End Sub

    Private Sub AnswerBoxes(sender As Object, e As EventArgs)
        For Each open As Form In Application.OpenForms
            If open Is Form OrElse Not open.Visible Then Continue For
            Dim dialogType As Type = open.GetType()
            Dim text As FieldInfo = dialogType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(text IsNot Nothing, CStr(text.GetValue(open)), open.Text))
            Dim answer As Object = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Cancel)
            If TypeOf answer Is String Then
                FillFileDialog(open, CStr(answer))
            Else
                open.DialogResult = CType(answer, DialogResult)
            End If
            Exit For
        Next
    End Sub

    ''' <summary>Types the file name into a file dialog and presses its Open or Save button.</summary>
    Private Sub FillFileDialog(dialog As Control, fileName As String)
        Dim queue As New Queue(Of Control)
        queue.Enqueue(dialog)
        Dim nameBox As Control = Nothing, okButton As Button = Nothing
        While queue.Count > 0
            Dim c As Control = queue.Dequeue()
            If TypeOf c Is ComboBox AndAlso nameBox Is Nothing AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then nameBox = c
            If TypeOf c Is Button AndAlso (c.Text.Contains("Open") Or c.Text.Contains("Save")) Then okButton = CType(c, Button)
            For Each child As Control In c.Controls
                queue.Enqueue(child)
            Next
        End While
        nameBox.Text = fileName
        okButton.PerformClick()
    End Sub
End Class
