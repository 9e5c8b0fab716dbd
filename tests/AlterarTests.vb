Imports InstaladorJalveLio

Public Class AlterarTests

    <Fact>
    Public Sub Alterar_PedeSenhaDoDia()
        ' Server64 media makes this a server install, so the right password should enable only the
        ' server panel.
        Dim F As frmPrincipal = AbrePrincipal("Server64")
        ' The expected password is the prefix plus the day code from SenhaDia, read as a number
        ' and padded to three digits, so a code of 7 gives "senha007".
        Dim Certa As String = "senha" & Format(Val(New frmSenha().SenhaDia()), "000")
        Dim Erradas As New List(Of String)
        Dim Mensagens As List(Of String) = Dialogos(Sub() F.btAlterar.PerformClick(),
            Sub(S) Digita(DirectCast(S, frmSenha).txtSenha, Certa, Chr(13)))
        Assert.Empty(Mensagens)
        Assert.True(F.pnServidor.Enabled)
        Assert.False(F.pnTerminal.Enabled)

        ' Too short, then the wrong last three digits: each is refused and the field cleared; Esc locks both panels.
        Dim Errada As String = "senha" & Format((Val(New frmSenha().SenhaDia()) + 1) Mod 1000, "000")
        ' The wrong code is the day code plus one, wrapped by Mod 1000 so 999 becomes 000; it
        ' stays three digits and never equals the right one.
        Mensagens = Dialogos(Sub() F.btAlterar.PerformClick(),
            Sub(S) Digita(DirectCast(S, frmSenha).txtSenha, Certa.Substring(0, 5), Chr(13)),
            Sub(S) Erradas.Add(DirectCast(S, frmSenha).txtSenha.Text),
            Sub(S) Digita(DirectCast(S, frmSenha).txtSenha, Errada, Chr(13)),
            Sub(S) Erradas.Add(DirectCast(S, frmSenha).txtSenha.Text),
            Sub(S) Digita(DirectCast(S, frmSenha).txtSenha, Certa, Chr(27)))
        Assert.Equal({"A senha informada não é válida", "A senha informada não é válida"}, Mensagens)
        Assert.Equal({"", ""}, Erradas)
        ' After Esc neither panel is enabled, not even the server panel that the earlier correct
        ' password opened.
        Assert.False(F.pnServidor.Enabled)
        Assert.False(F.pnTerminal.Enabled)

        F = AbrePrincipal("Sqlncli64")
        ' A fresh form on terminal media checks the mirror case, where the same password enables
        ' only the terminal panel.
        Dialogos(Sub() F.btAlterar.PerformClick(), Sub(S) Digita(DirectCast(S, frmSenha).txtSenha, Certa, Chr(13)))
        Assert.True(F.pnTerminal.Enabled)
        Assert.False(F.pnServidor.Enabled)
    End Sub

End Class
