Imports System.Linq

Public Class TokenTests
    <Fact>
    Public Sub TokensAreReadAddedCountedAndPaidOut()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     r.StartHosting(tokenMode:=True)
                     r.Say("<system>: You've received 50 tokens from Ann Lee.")
                     r.Click(f.Button_GetTokens)
                     ' Get Tokens parses the system transfer line into the sender's full name,
                     ' spaces included, and the amount.
                     Assert.Equal({"Ann Lee", "50"}, {f.TB_TokenAvie.Text, f.NUD_GetTokenAmount.Value.ToString()})
                     r.Click(f.Button_AddTokens)
                     Assert.Equal("Ann Lee Has paid in 50t", r.Spoken().Last())
                     ' Adding credits the row's token column, raises the Taken In total and clears
                     ' both input fields.
                     Assert.Equal({"50", "50", "", "0"}, {r.Row("Ann Lee").SubItems(2).Text, f.Label_TakenIn.Text, f.TB_TokenAvie.Text, f.NUD_GetTokenAmount.Value.ToString()})
                     r.Row("Ann Lee").Selected = True
                     r.Pump()
                     r.Click(f.Button_HowManyTokens)
                     Assert.Equal("Ann Lee Has 50 tokens on the Table", r.Spoken().Last())
                     ' Asking for a player's balance also fills the pay-out amount with it.
                     Assert.Equal(50D, f.NUD_PayOut.Value)
                     f.NUD_PayOut.Value = 60
                     r.Click(f.Button_PayOut)
                     Assert.Equal("Error, Player doesnt have that many tokens", r.Messages.Last())
                     ' A pay-out above the balance is refused, and the balance stays unchanged.
                     Assert.Equal("50", r.Row("Ann Lee").SubItems(2).Text)
                     f.NUD_PayOut.Value = 20
                     r.Click(f.Button_PayOut)
                     Assert.Equal("Ann Lee has been paid out with 20t", r.Spoken().Last())
                     ' 50 minus 20 leaves 30, and Paid Out keeps a running total.
                     Assert.Equal({"30", "20"}, {r.Row("Ann Lee").SubItems(2).Text, f.Label_PaidOut.Text})
                     ' Paid out in full with no bet on the table, the player leaves it.
                     f.NUD_PayOut.Value = 30
                     r.Click(f.Button_PayOut)
                     Assert.Null(r.Row("Ann Lee"))
                     ' The running total is 20 plus 30.
                     Assert.Equal("50", f.Label_PaidOut.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub GetTokensTakesTheLastTransferOneTokenOrSeveral()
        Room.Run(Sub(r)
                     Dim f = r.Form
                     r.StartHosting(tokenMode:=True)
                     r.Say("<system>: You've received 5 tokens from Bob.")
                     r.Say("<system>: You've received 1 token from Cid.")
                     r.Say("Bob: I sent you tokens from my stash")
                     r.Click(f.Button_GetTokens)
                     ' The newest transfer line wins over Bob's earlier one. Ordinary chat after
                     ' it is skipped, and the singular form "token" is read too.
                     Assert.Equal({"Cid", "1"}, {f.TB_TokenAvie.Text, f.NUD_GetTokenAmount.Value.ToString()})
                     ' The chat's last line need not end in a line feed.
                     File.AppendAllText(r.ChatFile, "<system>: You've received 12 tokens from Dee 2.")
                     r.Click(f.Button_GetTokens)
                     ' A name ending in a digit and a final line without a line feed are both
                     ' handled.
                     Assert.Equal({"Dee 2", "12"}, {f.TB_TokenAvie.Text, f.NUD_GetTokenAmount.Value.ToString()})
                 End Sub)
    End Sub
End Class
