Imports Microsoft.Win32
Imports InstaladorJalveLio

Public Class ExecucaoTests

    Private Const Internacional As String = "HKEY_CURRENT_USER\Control Panel\International"
    ''' <summary>
    ''' Per-program compatibility settings, where the run must record a mode for the ECF executable.
    ''' </summary>
    Private Const Camadas As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers"
    ''' <summary>
    ''' The run writes EnableLUA here; a value of 0 switches off User Account Control.
    ''' </summary>
    Private Const Politicas As String = "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Policies\System"

    ''' <summary>
    ''' Runs with central de ações and the date format on, from a registry without their values:
    ''' the run ends in success and the values are written.
    ''' </summary>
    Private Shared Sub ExecutaRegistro(F As frmPrincipal, Central As CheckBox, Formato As CheckBox)
        SoLiga(Central, Formato)
        ' Passing False makes a missing key raise no error. Deleting the keys forces the run to
        ' create its values instead of finding old ones.
        Registry.CurrentUser.DeleteSubKeyTree("Control Panel\International", False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags", False)
        Registry.LocalMachine.DeleteSubKeyTree("Software\Microsoft\Windows\CurrentVersion\Policies", False)
        Assert.Equal({"Instalação concluída com sucesso!"}, Dialogos(Sub() F.btExecutar.PerformClick()))
        Assert.Equal("Processo finalizado com sucesso !", F.lblStatus.Text)
        ' The warning button stays hidden when every step succeeded.
        Assert.False(F.btAdvertencia.Visible)
        Assert.Equal("WINXPSP3", Registry.GetValue(Camadas, "C:\MCECF\McEcf.exe", Nothing))
        Assert.Equal(0, Registry.GetValue(Politicas, "EnableLUA", Nothing))
        Assert.Equal("dd/MM/yyyy", Registry.GetValue(Internacional, "sShortDate", Nothing))
        Assert.Equal("pt-BR", Registry.GetValue(Internacional, "LocaleName", Nothing))
        Assert.Equal("R$ ", Registry.GetValue(Internacional, "sCurrency", Nothing))
    End Sub

    <Fact>
    Public Sub Servidor_GravaRegistroETerminaComSucesso()
        Dim F As frmPrincipal = AbrePrincipal("Server64")
        ' Server and terminal tabs have their own pair of toggles, so the same checks run against
        ' each pair.
        ExecutaRegistro(F, F.tgCentralAcoes, F.tgFormatoData)
    End Sub

    <Fact>
    Public Sub Terminal_GravaRegistroETerminaComSucesso()
        Dim F As frmPrincipal = AbrePrincipal("Sqlncli64")
        ExecutaRegistro(F, F.tgCentralAcoesT, F.tgFormatoDataT)
    End Sub

    <Fact>
    Public Sub PassoComFalha_MostraAdvertencia()
        ' The Native Client step fails without Sqlncli64\Setup.msi.
        Dim F As frmPrincipal = AbrePrincipal("Sqlncli64")
        ' Only Native Client is switched on, so its failure is the only warning expected.
        SoLiga(F.tgNativeClient)
        Assert.Equal({"Instalação concluída !" & vbCrLf & vbCrLf & "Existe advertência pendente."}, Dialogos(Sub() F.btExecutar.PerformClick()))
        Assert.Equal("Processo finalizado com ERROS.", F.lblStatus.Text)
        Assert.Equal(Color.Red, F.lblNativeClient.ForeColor)
        ' Other step labels keep their colour, so only the failed step is marked red.
        Assert.NotEqual(Color.Red, F.lblCentralAcoesT.ForeColor)
        Assert.True(F.btAdvertencia.Visible)
        Assert.Equal({"Erro ao instalar o Native Client 10."}, Advertencias(F))
    End Sub

End Class
