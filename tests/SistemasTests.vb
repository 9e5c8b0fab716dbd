Imports InstaladorJalveLio

Public Class SistemasTests

    ''' <summary>
    ''' Checks exactly the given toggles and clears the rest, then runs ValidaItens. It returns the
    ''' one message shown, or an empty string on a pass; a pass with a message, or a failure without
    ''' one, fails the test.
    ''' </summary>
    Private Shared Function Valida(S As frmSistemas, ParamArray ligados As CheckBox()) As String
        For Each Toggle As CheckBox In {S.tgViaFarma, S.tgViaShopper, S.tgEcf, S.tgNFe, S.tgSngpc, S.tgBackup}
            Toggle.Checked = ligados.Contains(Toggle)
        Next
        Dim Resultado As Boolean
        Dim Mensagens As List(Of String) = Dialogos(Sub() Resultado = S.ValidaItens())
        Assert.Equal(Resultado, Mensagens.Count = 0)
        ' Single also fails if two messages appear, so each refusal must stop validation at its
        ' first message.
        Return If(Resultado, "", Mensagens.Single())
    End Function

    <Fact>
    Public Sub Servidor_RegrasNaOrdem()
        Trabalho()
        ' True builds the server variant, where backup is required and one main system must be
        ' chosen.
        Dim S As New frmSistemas(True)
        ' The rules fire in a fixed order: nothing chosen, the two main systems together, no
        ' backup, no main system, then missing files. Each case below is built to trip only the
        ' next rule.
        Assert.Equal("Um dos itens devem ser selecionados.", Valida(S))
        Assert.Contains("não podem ser instalados em um mesmo computador", Valida(S, S.tgViaFarma, S.tgViaShopper, S.tgBackup))
        Assert.Equal("Na instalação de servidor é obrigatório a utilização do backup.", Valida(S, S.tgViaFarma))
        Assert.StartsWith("Na instalação de servidor é obrigatório a utilização de um dos sistemas", Valida(S, S.tgEcf, S.tgBackup))
        Assert.Equal("O arquivo 'C:\MelnoTix\DMBackup.exe' não foi encontrado.", Valida(S, S.tgViaShopper, S.tgBackup))
        ' The backup executable is looked up in the folder of the main system chosen; with SNGPC
        ' alone that is the SNGPC folder.
        Assert.Equal("O arquivo 'C:\MCSngpc\DMBackup.exe' não foi encontrado.", Valida(S, S.tgSngpc, S.tgBackup))
        Directory.CreateDirectory("C:\MelnoTix")
        Arquivo("C:\MelnoTix\MelnoTix.exe")
        Arquivo("C:\MelnoTix\DMBackup.exe")
        Directory.CreateDirectory("C:\MCSngpc")
        Arquivo("C:\MCSngpc\SngpcNet.exe")
        Arquivo("C:\MCSngpc\DMBackup.exe")
        Directory.CreateDirectory("C:\MCEcf")
        Arquivo("C:\MCEcf\MCEcf.exe")
        Directory.CreateDirectory("C:\MelnoTix\NFe")
        ' The NFe check needs the NFe subfolder, but its executable sits in the folder above it.
        Arquivo("C:\MelnoTix\NFEletronica.exe")
        Assert.Equal("", Valida(S, S.tgViaFarma, S.tgEcf, S.tgNFe, S.tgSngpc, S.tgBackup))
        Dim Lista As Dictionary(Of String, String) = S.GeraLista()
        ' GeraLista returns short keys in a fixed order, and the Backup key maps to the executable
        ' path.
        Assert.Equal({"Farma", "ECF", "NFe", "SNGPC", "Backup"}, Lista.Keys)
        Assert.Equal("C:\MelnoTix\DMBackup.exe", Lista("Backup"))
        Assert.Equal("", Valida(S, S.tgSngpc, S.tgBackup))
        Assert.Equal("C:\MCSngpc\DMBackup.exe", S.GeraLista()("Backup"))
    End Sub

    <Fact>
    Public Sub Terminal_SemBackup_PastaEExeDeCadaSistema()
        Trabalho()
        ' False builds the terminal variant, where backup is unchecked and disabled.
        Dim S As New frmSistemas(False)
        Assert.False(S.tgBackup.Checked Or S.tgBackup.Enabled)
        Dim Casos = {
            (S.tgViaShopper, "C:\MelnoTix", "C:\MelnoTix\MelnoTix.exe"),
            (S.tgEcf, "C:\MCEcf", "C:\MCEcf\MCEcf.exe"),
            (S.tgNFe, "C:\MelnoTix\NFe", "C:\MelnoTix\NFEletronica.exe"),
            (S.tgSngpc, "C:\MCSngpc", "C:\MCSngpc\SngpcNet.exe")}
        ' For each system the folder is checked before the executable: a missing folder fails,
        ' then a folder without the executable fails, then the pair passes.
        For Each Caso In Casos
            Assert.Equal("O diretório '" & Caso.Item2 & "' não foi encontrado.", Valida(S, Caso.Item1))
            Directory.CreateDirectory(Caso.Item2)
            Assert.Equal("O arquivo '" & Caso.Item3 & "' não foi encontrado.", Valida(S, Caso.Item1))
            Arquivo(Caso.Item3)
            Assert.Equal("", Valida(S, Caso.Item1))
        Next
        Assert.Equal("", Valida(S, S.tgViaShopper, S.tgEcf, S.tgNFe, S.tgSngpc))
        ' The shop system is keyed Shop, taking the first place that Farma has on a server.
        Assert.Equal({"Shop", "ECF", "NFe", "SNGPC"}, S.GeraLista().Keys)
    End Sub

End Class
