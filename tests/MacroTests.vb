Imports System.Linq

Public Class MacroTests
    <Fact>
    Public Sub EditSaveAndSayAMacroOpenlyOrByEsp()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     ' The edit menu is reached through macro 3's context menu.
                     Assert.Same(f.CM_EditMacros, f.Button_macro3.ContextMenu)
                     r.Choose(f.MenuItemEditMacros)
                     Assert.True(f.GroupBox_Macro.Enabled)
                     ' Choosing slot 3 loads its default text, "Macro 3", into the editor and the
                     ' group caption.
                     f.NumericUpDown2.Value = 3
                     Assert.Equal("Macro 3", f.RichTextBox2.Text)
                     Assert.Equal("Macro 3", f.GroupBox_Macro.Text)
                     f.RichTextBox2.Text = "Welcome all to the table" & vbLf & vbLf & "Rules: one bet line each"
                     r.Click(f.Button_SaveMacros)
                     ' The tooltip shows only the macro's first line.
                     Assert.Equal("Welcome all to the table", f.ToolTip1.GetToolTip(f.Button_macro3))
                     r.Click(f.Button_MacroExit)
                     Assert.False(f.GroupBox_Macro.Enabled)

                     r.Click(f.Button_macro3)
                     ' Each non-blank line is spoken on its own, so the empty line between the two
                     ' is not sent.
                     Assert.Equal({"Welcome all to the table", "Rules: one bet line each"}, r.Spoken().ToArray())
                     r.ClearChat()
                     ' With the box ticked, the macro goes as ESPs to the name typed in.
                     f.CheckBox1.Checked = True : f.TextBox3.Text = "Ann"
                     r.Click(f.Button_macro3)
                     Assert.Equal({"ESP to Ann: Welcome all to the table", "ESP to Ann: Rules: one bet line each"}, r.ChatLines())

                     ' The macro file keeps it for the next start.
                     r.Reopen()
                     ' Reopen cleared MacroArray, so these values are read back from the macro
                     ' file; slot 4 keeps its default.
                     Assert.Equal("Welcome all to the table" & vbLf & vbLf & "Rules: one bet line each", Form1.MacroArray(3).Replace(vbCr, ""))
                     Assert.Equal("Macro 4", Form1.MacroArray(4))
                     Assert.Equal("Welcome all to the table", r.Form.ToolTip1.GetToolTip(r.Form.Button_macro3))
                 End Sub)
    End Sub
End Class
