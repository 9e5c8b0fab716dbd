Imports InstaladorJalveLio

Public Class AtalhosTests

    ''' <summary>
    ''' Builds a shortcut object for the given .lnk path through WScript.Shell; nothing is written
    ''' to disk until Save is called.
    ''' </summary>
    Private Shared Function Atalho(Arquivo As String) As IWshRuntimeLibrary.WshShortcut
        Return CType(CreateObject("WScript.Shell").CreateShortcut(Arquivo), IWshRuntimeLibrary.WshShortcut)
    End Function

    <Fact>
    Public Sub Desktop_TrocaAtalhosDoSistema()
        Dim F As frmPrincipal = AbrePrincipal("Sqlncli64", "Dlls", "Dlls impressora", "Fonts")
        ' The folder at index 4 is where the run writes its shortcuts, as the file list checked
        ' below shows.
        Dim Desktop As String = CreateObject("WScript.Shell").SpecialFolders(4)
        ' Two shortcuts are seeded first. One points into the old system folder and must be gone
        ' after the run; the other points elsewhere and must survive.
        For Each Antigo In {("Sistema antigo.lnk", "C:\MBHSist\MBHSist.exe"), ("Outro.lnk", "C:\Outro\Outro.exe")}
            Dim Lnk As IWshRuntimeLibrary.WshShortcut = Atalho(Path.Combine(Desktop, Antigo.Item1))
            Lnk.TargetPath = Antigo.Item2
            Lnk.Save()
        Next
        Instala("C:\MelnoTix", "MelnoTix.exe")
        Instala("C:\MCEcf", "MCEcf.exe")
        SoLiga(F.tgAtalhoT)
        ' With these two systems chosen, the desktop must end with exactly one shortcut per system
        ' plus the unrelated one.
        Assert.Equal({"Instalação concluída com sucesso!"}, Dialogos(Sub() F.btExecutar.PerformClick(), Escolhe("tgViaFarma", "tgEcf")))
        Assert.Equal({"JALVELIO ECF.lnk", "JALVELIO Farma.lnk", "Outro.lnk"}, Directory.GetFiles(Desktop).Select(Function(a) Path.GetFileName(a)).OrderBy(Function(a) a))
        Dim Farma As IWshRuntimeLibrary.WshShortcut = Atalho(Path.Combine(Desktop, "JALVELIO Farma.lnk"))
        Assert.Equal({"C:\MelnoTix\MelnoTix.exe", "C:\MelnoTix", "C:\MelnoTix\MelnoTix.exe"}, {Farma.TargetPath, Farma.WorkingDirectory, Farma.IconLocation})
        Dim Ecf As IWshRuntimeLibrary.WshShortcut = Atalho(Path.Combine(Desktop, "JALVELIO ECF.lnk"))
        ' The folder was created as C:\MCEcf, but the expected paths use C:\MCecf. The comparison
        ' is on text, so the shortcut must carry that exact casing.
        Assert.Equal({"C:\MCecf\MCecf.exe", "C:\MCecf"}, {Ecf.TargetPath, Ecf.WorkingDirectory})
    End Sub

    <Fact>
    Public Sub Inicializar_AtalhoDoBackup()
        Dim F As frmPrincipal = AbrePrincipal("Server64")
        ' DMBackup.exe is placed beside the main program so the backup shortcut has a target.
        Instala("C:\MelnoTix", "MelnoTix.exe", "DMBackup.exe")
        SoLiga(F.tgInicializar)
        Assert.Equal({"Instalação concluída com sucesso!"}, Dialogos(Sub() F.btExecutar.PerformClick(), Escolhe("tgViaFarma", "tgBackup")))
        Dim Inicializar As String = CreateObject("WScript.Shell").SpecialFolders(14)
        ' The folder at index 14 must hold the backup shortcut and nothing else.
        Assert.Equal({"JALVELIO - Backup.lnk"}, Directory.GetFiles(Inicializar).Select(Function(a) Path.GetFileName(a)))
        Dim Backup As IWshRuntimeLibrary.WshShortcut = Atalho(Path.Combine(Inicializar, "JALVELIO - Backup.lnk"))
        Assert.Equal({"C:\MelnoTix\DMBackup.exe", "C:\MelnoTix"}, {Backup.TargetPath, Backup.WorkingDirectory})
    End Sub

End Class
