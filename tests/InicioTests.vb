Imports InstaladorJalveLio

Public Class InicioTests

    <Fact>
    Public Sub Servidor_SelecionaAbaEPadroes()
        Dim F As frmPrincipal = AbrePrincipal("Server64")
        ' Server64 media selects the server tab and blanks the terminal tab's caption.
        Assert.Same(F.tbServidor, F.tcPrincipal.SelectedTab)
        Assert.Equal("", F.tbTerminal.Text)
        ' The defaults and the toggles that their handlers switch on with them.
        Assert.True(F.tgCentralAcoes.Checked And F.tgSQL.Checked And F.tgUsuarioSQL.Checked And F.tgFontes.Checked)
        Assert.True(F.tgCompartilhamento.Checked And F.tgAtalho.Checked And F.tgInicializar.Checked)
        Assert.False(F.tgAnexar.Checked Or F.tgRestaurar.Checked Or F.tgBackup.Checked)
        Assert.True(F.tgBackupT.Checked And F.tgAtalhoT.Checked)
        ' Switching tabs is undone, and the server tab stays selected.
        F.tcPrincipal.SelectedIndex = 1
        Assert.Same(F.tbServidor, F.tcPrincipal.SelectedTab)
    End Sub

    <Fact>
    Public Sub Terminal_SelecionaAba()
        ' Sqlncli32 media counts as a terminal install, like Sqlncli64.
        Dim F As frmPrincipal = AbrePrincipal("Sqlncli32")
        Assert.Same(F.tbTerminal, F.tcPrincipal.SelectedTab)
        Assert.Equal("", F.tbServidor.Text)
        F.tcPrincipal.SelectedIndex = 0
        Assert.Same(F.tbTerminal, F.tcPrincipal.SelectedTab)
    End Sub

    <Fact>
    Public Sub SemMidia_AvisaEEncerra()
        Midia()
        ' A copy of the build, with no install media beside it, started as its own process.
        Dim Copia As String = Trabalho()
        ' Only files are copied, not subfolders, so the copy has no media folders beside it.
        For Each Arquivo As String In Directory.GetFiles(Application.StartupPath)
            File.Copy(Arquivo, Path.Combine(Copia, Path.GetFileName(Arquivo)))
        Next
        ' The test assembly itself is started under mono. Its output is decoded as UTF-8 so the
        ' accented notice compares equal.
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Copia, "InstaladorJalveLio.Tests.exe") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using Programa As Process = Process.Start(Info)
            ' Output is read to the end before waiting, so a full pipe cannot stall the child
            ' while the test waits on it.
            Dim Saida As String = Programa.StandardOutput.ReadToEnd()
            Assert.True(Programa.WaitForExit(60000))
            Assert.Equal("Não foi encontrado a pasta com os arquivos necessários para instalação.", Saida.Trim())
            ' Exit code 0 means a run with missing media ends normally after printing the notice.
            Assert.Equal(0, Programa.ExitCode)
        End Using
    End Sub

End Class
