Imports InstaladorJalveLio

Public Class OpcoesTests

    <Fact>
    Public Sub Servidor_OpcoesLigadas()
        Dim F As frmPrincipal = AbrePrincipal("Server64")
        ' Shortcuts, sharing and startup move together.
        F.tgAtalho.Checked = False
        ' Turning shortcuts off also clears sharing and startup.
        Assert.False(F.tgCompartilhamento.Checked Or F.tgInicializar.Checked)
        ' Turning startup on brings the other two back.
        F.tgInicializar.Checked = True
        Assert.True(F.tgAtalho.Checked And F.tgCompartilhamento.Checked)
        F.tgCompartilhamento.Checked = False
        Assert.False(F.tgAtalho.Checked Or F.tgInicializar.Checked)
        ' Backup turns the three on; off, it leaves them.
        F.tgBackup.Checked = True
        Assert.True(F.tgAtalho.Checked And F.tgCompartilhamento.Checked And F.tgInicializar.Checked)
        F.tgBackup.Checked = False
        ' Unchecking backup leaves the three as they were.
        Assert.True(F.tgAtalho.Checked)
        ' Attach and restore exclude each other and need SQL Server and its user.
        F.tgUsuarioSQL.Checked = False
        ' Clearing the SQL user also clears SQL Server.
        Assert.False(F.tgSQL.Checked)
        F.tgAnexar.Checked = True
        ' Attach turns both SQL Server and its user back on.
        Assert.True(F.tgSQL.Checked And F.tgUsuarioSQL.Checked)
        F.tgRestaurar.Checked = True
        Assert.False(F.tgAnexar.Checked)
        F.tgAnexar.Checked = True
        Assert.False(F.tgRestaurar.Checked)
        F.tgSQL.Checked = False
        ' With SQL Server off, everything that depends on it is cleared.
        Assert.False(F.tgUsuarioSQL.Checked Or F.tgAnexar.Checked Or F.tgRestaurar.Checked)
        F.tgUsuarioSQL.Checked = True
        Assert.True(F.tgSQL.Checked)
    End Sub

    <Fact>
    Public Sub Terminal_BackupPrendeAtalho()
        Dim F As frmPrincipal = AbrePrincipal("Sqlncli64")
        F.tgAtalhoT.Checked = False
        ' While terminal backup is checked, unchecking the shortcut is reverted.
        Assert.True(F.tgAtalhoT.Checked)
        ' Once backup is off, the shortcut can be cleared, and turning backup on again rechecks
        ' it.
        F.tgBackupT.Checked = False
        F.tgAtalhoT.Checked = False
        Assert.False(F.tgAtalhoT.Checked)
        F.tgBackupT.Checked = True
        Assert.True(F.tgAtalhoT.Checked)
    End Sub

End Class
