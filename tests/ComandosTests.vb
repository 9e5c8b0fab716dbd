Imports InstaladorJalveLio

Public Class ComandosTests

    ''' <summary>
    ''' Runs the installer and gives back the command lines that the stand-ins in stubs/bin recorded.
    ''' </summary>
    Private Shared Function Executa(F As frmPrincipal, ParamArray passos As Action(Of Form)()) As String()
        ' The steps answer the system-choice dialog, and the run must end with the success status
        ' before the log is read.
        Dim Mensagens As List(Of String) = Dialogos(Sub() F.btExecutar.PerformClick(), passos)
        Assert.Equal("Processo finalizado com sucesso !", F.lblStatus.Text)
        ' No recorded command can mean no log file, so a missing file is read as an empty list.
        Return If(File.Exists("comandos.log"), File.ReadAllLines("comandos.log"), {})
    End Function

    <Fact>
    Public Sub Servidor_ComandosDoWindows()
        Dim F As frmPrincipal = AbrePrincipal("Server64")
        Instala("C:\MelnoTix", "MelnoTix.exe", "DMBackup.exe")
        Instala("C:\MCSngpc", "SngpcNet.exe")
        ' Only these four options are on, and the log is compared line by line with the text
        ' below, so any added, dropped or reordered command fails the test.
        SoLiga(F.tgSegurancaDisco, F.tgFirewall, F.tgOpcoesEnergia, F.tgBackup)
        ' The expected order is: folder permissions, then each firewall rule deleted before it is
        ' added in and out, then every power timeout set to 0, then shares deleted and recreated.
        ' The backup share is deleted a second time right before it is created. The quotes keep
        ' the group name with a space as one argument.
        Dim Esperado As String = "ICACLS C:\MBHSist /GRANT Todos:(CI)(OI)F
ICACLS C:\MCSngpc /GRANT Todos:(CI)(OI)F
ICACLS C:\MCecf /GRANT Todos:(CI)(OI)F
ICACLS C:\MCutil /GRANT Todos:(CI)(OI)F
ICACLS C:\MCBkp /GRANT Todos:(CI)(OI)F
ICACLS C:\ /GRANT ""Usuários autenticados:(CI)(OI)M""
ICACLS C:\ /GRANT Usuários:(CI)(OI)M
ICACLS C:\ /GRANT Sistema:(CI)(OI)F
ICACLS C:\ /GRANT Administradores:(CI)(OI)F
netsh advfirewall set all state on
netsh advfirewall firewall delete rule name=PortaSql1666
netsh advfirewall firewall delete rule name=PortaSql1433
netsh advfirewall firewall delete rule name=PermitirTermServer
netsh advfirewall firewall delete rule name=PermitirVncViewer
netsh advfirewall firewall add rule name=PortaSql1666 dir=in action=allow protocol=TCP localport=1666
netsh advfirewall firewall add rule name=PortaSql1666 dir=out action=allow protocol=TCP localport=1666
netsh advfirewall firewall add rule name=PortaSql1433 dir=in action=allow protocol=TCP localport=1433
netsh advfirewall firewall add rule name=PortaSql1433 dir=out action=allow protocol=TCP localport=1433
netsh advfirewall firewall add rule name=PermitirTermServer dir=in program=C:\Suporte\Termserver.exe action=allow
netsh advfirewall firewall add rule name=PermitirTermServer dir=out program=C:\Suporte\Termserver.exe action=allow
netsh advfirewall firewall add rule name=PermitirVncViewer dir=in program=C:\Suporte\vncviewer.exe action=allow
netsh advfirewall firewall add rule name=PermitirVncViewer dir=out program=C:\Suporte\vncviewer.exe action=allow
POWERCFG /CHANGE monitor-timeout-ac 0
POWERCFG /CHANGE monitor-timeout-dc 0
POWERCFG /CHANGE disk-timeout-ac 0
POWERCFG /CHANGE disk-timeout-dc 0
POWERCFG /CHANGE standby-timeout-ac 0
POWERCFG /CHANGE standby-timeout-dc 0
POWERCFG /CHANGE hibernate-timeout-ac 0
POWERCFG /CHANGE hibernate-timeout-dc 0
net share MBHSist /delete
net share MCSngpc /delete
net share MCBkp /delete
net share MCUtil /delete
net share C /delete
net share Users /delete
net share MBHSist=C:\MBHSist /grant:Todos,Change
net share MCSngpc=C:\MCSngpc /grant:Todos,Change
net share MCUtil=C:\MCutil /grant:Todos,Change
net share MCBkp /delete
net share MCBkp=C:\MCBkp /grant:Todos,Change"
        ' Splitting on both CRLF and LF keeps the check independent of the line endings this file
        ' is saved with.
        Assert.Equal(Esperado.Split({vbCrLf, vbLf}, StringSplitOptions.None), Executa(F, Escolhe("tgViaFarma", "tgSngpc", "tgBackup")))
    End Sub

    <Fact>
    Public Sub Terminal_BackupENativeClient()
        Dim F As frmPrincipal = AbrePrincipal("Sqlncli64")
        ' An empty Setup.msi is enough for the Native Client step to find its package; without it
        ' the step fails, as ExecucaoTests checks.
        File.WriteAllText(Path.Combine(Application.StartupPath, "Sqlncli64", "Setup.msi"), "")
        Instala("C:\MelnoTix", "MelnoTix.exe")
        SoLiga(F.tgBackupT, F.tgNativeClient)
        Dim Msi As String = Application.StartupPath & "\Sqlncli64\Setup.msi"
        ' The package path is quoted only if it holds a space, so the expected line matches
        ' whatever folder the build runs from.
        Assert.Equal({"net share MCBkp /delete", "net share MCBkp=C:\MCBkp /grant:Todos,Change",
                      "msiexec /package " & If(Msi.Contains(" "), """" & Msi & """", Msi) & " /QN IACCEPTSQLNCLILICENSETERMS=YES"},
                     Executa(F, Escolhe("tgViaFarma")))
    End Sub

    <Fact>
    Public Sub Dlls_MovidasERegistradas()
        ' The extra names are folders under the startup path, which the test fills with files
        ' next.
        Dim F As frmPrincipal = AbrePrincipal("Server64", "Dlls")
        File.WriteAllText(Path.Combine(Application.StartupPath, "Dlls", "Comp.dll"), "dll")
        File.WriteAllText(Path.Combine(Application.StartupPath, "Dlls", "Grade.ocx"), "ocx")
        SoLiga(F.tgdll)
        ' Each file is registered silently (/s) from its new place under SysWOW64. The log is
        ' sorted because the order the files are listed in is not fixed.
        Assert.Equal({"regsvr32 /s C:\Windows\SysWOW64\Comp.dll", "regsvr32 /s C:\Windows\SysWOW64\Grade.ocx"}, Executa(F).OrderBy(Function(l) l))
        Assert.True(File.Exists("C:\Windows\SysWOW64\Comp.dll") And File.Exists("C:\Windows\SysWOW64\Grade.ocx"))
        ' The source folder ends empty, so the files are moved rather than copied.
        Assert.Empty(Directory.GetFiles(Path.Combine(Application.StartupPath, "Dlls")))
    End Sub

    <Fact>
    Public Sub DllsImpressora_Movidas()
        Dim F As frmPrincipal = AbrePrincipal("Sqlncli64", "Dlls impressora")
        File.WriteAllText(Path.Combine(Application.StartupPath, "Dlls impressora", "Fiscal.dll"), "fiscal")
        SoLiga(F.tgdllimpT)
        ' Printer DLLs are only moved and not registered, so no command is logged.
        Assert.Empty(Executa(F))
        Assert.True(File.Exists("C:\Windows\SysWOW64\Fiscal.dll"))
        Assert.Empty(Directory.GetFiles(Path.Combine(Application.StartupPath, "Dlls impressora")))
    End Sub

    <Fact>
    Public Sub Fontes_InstaladasEArquivoSemFonteAvisado()
        Dim F As frmPrincipal = AbrePrincipal("Server64", "Fonts")
        ' One real TrueType file and one text file with a .ttf name cover both the success path
        ' and the warning.
        File.Copy("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf", Path.Combine(Application.StartupPath, "Fonts", "DejaVuSans.ttf"))
        File.WriteAllText(Path.Combine(Application.StartupPath, "Fonts", "Falsa.ttf"), "não é uma fonte")
        SoLiga(F.tgFontes)
        ' The fonts key is removed first, so any value read afterwards can only have been written
        ' by this run.
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts", False)
        Dialogos(Sub() F.btExecutar.PerformClick())
        ' A font that fails is reported in the warnings list with its path under the fonts folder.
        Assert.Equal({"Ocorreu um erro ao instalar a fonte C:\Windows\Fonts\Falsa.ttf"}, Advertencias(F))
        Assert.True(File.Exists("C:\Windows\Fonts\DejaVuSans.ttf"))
        ' Registered, so that Windows loads it again after a restart; the file that is no font is not.
        Dim Fontes As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts"
        Assert.Equal("DejaVuSans.ttf", Microsoft.Win32.Registry.GetValue(Fontes, "DejaVuSans", Nothing))
        Assert.Null(Microsoft.Win32.Registry.GetValue(Fontes, "Falsa", Nothing))
        ' A failed font turns the fonts label red.
        Assert.Equal(Color.Red, F.lblfontes.ForeColor)
    End Sub

End Class
