Imports InstaladorJalveLio

Public Class ValidacaoTests

    ''' <summary>
    ''' Runs ValidaExecucao through Dialogos, which also applies the given steps to forms, and
    ''' returns the messages Dialogos collects; the assertion ties the Boolean result to an empty
    ''' list, so validation passes exactly when no message is returned.
    ''' </summary>
    Private Shared Function Valida(F As frmPrincipal, ParamArray passos As Action(Of Form)()) As List(Of String)
        Dim Resultado As Boolean
        Dim Mensagens As List(Of String) = Dialogos(Sub() Resultado = F.ValidaExecucao(), passos)
        Assert.Equal(Resultado, Mensagens.Count = 0)
        Return Mensagens
    End Function

    ''' <summary>
    ''' Prepares the C:\MelnoTix and C:\MCEcf folders with the executables named here, before any
    ''' validation that picks systems.
    ''' </summary>
    Private Shared Sub CriaSistemas()
        Instala("C:\MelnoTix", "MelnoTix.exe", "DMBackup.exe")
        Instala("C:\MCEcf", "MCEcf.exe")
    End Sub

    <Fact>
    Public Sub Servidor_Validacao()
        Dim F As frmPrincipal = AbrePrincipal("Server64")
        ' Clears every server item toggle, so the first validation has nothing selected.
        For Each Toggle As CheckBox In {F.tgCentralAcoes, F.tgSegurancaDisco, F.tgFirewall, F.tgOpcoesEnergia, F.tgFormatoData, F.tgUsuarioSQL, F.tgAtalho, F.tgBackup, F.tgdll, F.tgdllimp, F.tgFontes}
            Toggle.Checked = False
        Next
        Assert.Equal({"Pelo menos um dos itens devem ser selecionados para a execução ser iniciada."}, Valida(F))
        ' The systems dialog closed with nothing chosen.
        F.tgAtalho.Checked = True
        Assert.Equal({"Pelo menos um dos sistemas devem ser selecionados para a execução ser iniciada."}, Valida(F))
        F.tgAtalho.Checked = False
        F.tgAnexar.Checked = True
        ' Attaching needs MCDados.mdf in C:\MBHSist or C:\MCSngpc; the next assertion shows that a
        ' file in C:\MCSngpc alone is enough.
        Assert.Equal({"O arquivo 'C:\MBHSist\MCDados.mdf' ou 'C:\MCSngpc\MCDados.mdf' não foi encontrado."}, Valida(F))
        Arquivo("C:\MCSngpc\MCDados.mdf")
        Assert.Empty(Valida(F))
        F.tgRestaurar.Checked = True
        Assert.Equal({"O arquivo 'C:\MBHSist\MCDadosBackup.bak' ou 'C:\MCSngpc\MCDadosBackup.bak' não foi encontrado."}, Valida(F))
        ' At this point C:\MCUtil exists but C:\MCBkp does not, because Backup is still off.
        Assert.True(Directory.Exists("C:\MCUtil"))
        Assert.False(Directory.Exists("C:\MCBkp"))

        ' ECF forces the DLL, printer DLL and font steps on, and keeps them on; Backup makes C:\MCBkp.
        F.tgUsuarioSQL.Checked = False
        F.tgBackup.Checked = True
        CriaSistemas()
        Assert.Empty(Valida(F, Escolhe("tgViaFarma", "tgEcf", "tgBackup")))
        Assert.True(F.tgdll.Checked And F.tgdllimp.Checked And F.tgFontes.Checked)
        Assert.True(Directory.Exists("C:\MCBkp"))
        F.tgdll.Checked = False
        Assert.True(F.tgdll.Checked And F.tgdllimp.Checked And F.tgFontes.Checked)
    End Sub

    <Fact>
    Public Sub Terminal_Validacao()
        ' The "Sqlncli64" profile runs the terminal path, which reads the toggles ending in T.
        Dim F As frmPrincipal = AbrePrincipal("Sqlncli64")
        For Each Toggle As CheckBox In {F.tgCentralAcoesT, F.tgSegurancaDiscoT, F.tgFirewallT, F.tgOpcoesEnergiaT, F.tgFormatoDataT, F.tgNativeClient, F.tgBackupT, F.tgAtalhoT, F.tgdllT, F.tgdllimpT, F.tgfontesT}
            Toggle.Checked = False
        Next
        Assert.Equal({"Pelo menos um dos itens devem ser selecionados para a execução ser iniciada."}, Valida(F))
        F.tgAtalhoT.Checked = True
        Assert.Equal({"Pelo menos um dos sistemas devem ser selecionados para a execução ser iniciada."}, Valida(F))
        ' In this terminal run, the failed validations have not created C:\MCUtil.
        Assert.False(Directory.Exists("C:\MCUtil"))
        F.tgBackupT.Checked = True
        CriaSistemas()
        ' ECF is chosen here without tgBackup, yet tgBackupT alone makes both C:\MCBkp and
        ' C:\MCUtil.
        Assert.Empty(Valida(F, Escolhe("tgViaFarma", "tgEcf")))
        Assert.True(F.tgdllT.Checked And F.tgdllimpT.Checked And F.tgfontesT.Checked)
        Assert.True(Directory.Exists("C:\MCBkp") And Directory.Exists("C:\MCUtil"))
        ' The printer DLL toggle turns itself back on while ECF stays chosen.
        F.tgdllimpT.Checked = False
        Assert.True(F.tgdllimpT.Checked)
    End Sub

End Class
