Imports System.Data.SqlClient
Imports Microsoft.Data.Sqlite
Imports InstaladorJalveLio

Public Class SqlServerTests

    ''' <summary>
    ''' The main window on a server, with the stand-in setup.exe (stubs/build) in Server64.
    ''' </summary>
    Private Shared Sub Servidor()
        ' Copies the files built under stubs/SqlServer/bin/saida into the Server64 media folder,
        ' so the install step finds its setup program there.
        AbrePrincipal("Server64")
        Dim Saida As String = Path.Combine(Application.StartupPath, "..", "..", "..", "..", "stubs", "SqlServer", "bin", "saida")
        For Each Arquivo As String In Directory.GetFiles(Saida)
            File.Copy(Arquivo, Path.Combine(Application.StartupPath, "Server64", Path.GetFileName(Arquivo)))
        Next
        ' Pools are cleared so no connection from an earlier test is reused against a server that
        ' has since stopped.
        SqlConnection.ClearAllPools()
    End Sub

    ''' <summary>
    ''' Stops the server that InstalaSQLServer started, and waits until its port is free.
    ''' </summary>
    Private Shared Sub Para()
        ' Tries the logins a test may leave usable: the application login with the database
        ' password, then with the changed one, then sa. The first that is not refused sends
        ' SHUTDOWN and ends the loop.
        For Each Conta As String() In {({"Elbera", SenhaBd}), ({"Elbera", "outra"}), ({"sa", SenhaBd})}
            If Consulta(Conta(0), Conta(1), "SHUTDOWN") <> "recusado" Then Exit For
        Next
        SqlConnection.ClearAllPools()
        ' Polls port 1433 up to 50 times, 100 ms apart, about five seconds in all. A refused
        ' connection means the port is free and ends the wait.
        For Tentativa As Integer = 1 To 50
            Try
                Using Cliente As New Net.Sockets.TcpClient("127.0.0.1", 1433)
                End Using
                Threading.Thread.Sleep(100)
            Catch ex As Net.Sockets.SocketException
                Exit For
            End Try
        Next
    End Sub

    Private Shared Function Consulta(Conta As String, Senha As String, Sql As String, Optional Banco As String = "") As String
        Try
            ' Pooling=false makes every call a real login, so a password change or a renamed login
            ' shows at once. The catalog is added only when a database name is given.
            Using Conexao As New SqlConnection("Data Source=LocalHost;User Id=" & Conta & ";Password=" & Senha & ";Pooling=false" & If(Banco = "", "", ";Initial Catalog=" & Banco))
                Conexao.Open()
                Return CStr(New SqlCommand(Sql, Conexao).ExecuteScalar())
            End Using
        Catch ex As SqlException
            ' Only a SqlException, a refused login included, becomes "recusado"; any other
            ' exception propagates to the test.
            Return "recusado"
        End Try
    End Function

    ''' <summary>
    ''' A database as the stand-in keeps it, an SQLite file, with the tables Produto and Parametros.
    ''' </summary>
    Private Shared Sub CriaBanco(Arquivo As String)
        ' The file gets a Produto table and one Parametros row holding 'farmacia', the value later
        ' queries read back.
        Using Banco As New SqliteConnection("Data Source=" & Arquivo)
            Banco.Open()
            Dim Comando As SqliteCommand = Banco.CreateCommand()
            Comando.CommandText = "CREATE TABLE Produto (Codigo INTEGER); CREATE TABLE Parametros (Geral TEXT); INSERT INTO Parametros VALUES ('farmacia')"
            Comando.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Sub Instala()
        Dim Instalado As Boolean
        ' The install must succeed without showing any dialog.
        Assert.Empty(Dialogos(Sub() Instalado = InstalaSQLServer()))
        Assert.True(Instalado)
    End Sub

    <Fact>
    Public Sub InstalaSQLServer_IniciaComSenhaDoSaEAvisaSeJaInstalado()
        Servidor()
        Try
            Instala()
            ' Right after install, sa answers with the database password.
            Assert.Equal("1", Consulta("sa", SenhaBd, "SELECT 1"))
            Assert.True(File.Exists("C:\Program Files (x86)\Microsoft SQL Server\100\Tools\Binn\VSShell\Common7\IDE\Ssms.exe"))
            Dim Resultado As Boolean
            ' A second install is reported as already present but still returns True.
            Assert.Equal({"O aplicativo Microsoft SQL Server já esta instalado." & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo."},
                         Dialogos(Sub() Resultado = InstalaSQLServer()))
            Assert.True(Resultado)
        Finally
            Para()
        End Try
    End Sub

    <Fact>
    Public Sub AtualizaUsuarioSQL_SaViraElbera()
        Servidor()
        Dim Resultado As Boolean
        Try
            Instala()
            ' The update replaces sa with the application login: afterwards that login works and
            ' sa is refused.
            Assert.Empty(Dialogos(Sub() Resultado = AtualizaUsuarioSQL()))
            Assert.True(Resultado)
            Assert.Equal("1", Consulta("Elbera", SenhaBd, "SELECT 1"))
            Assert.Equal("recusado", Consulta("sa", SenhaBd, "SELECT 1"))
            ' Elbera now logs in at once.
            Assert.Empty(Dialogos(Sub() Resultado = AtualizaUsuarioSQL()))
            Assert.True(Resultado)
            ' With Elbera's password changed, no login works.
            Consulta("Elbera", SenhaBd, "ALTER LOGIN [Elbera] WITH PASSWORD = 'outra'")
            ' Pools are cleared so the next attempts log in with the new password instead of
            ' reusing an open connection.
            SqlConnection.ClearAllPools()
            Assert.Equal({"Não foi possível atualizar os dados do usuário do SQL Server." & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo."},
                         Dialogos(Sub() Resultado = AtualizaUsuarioSQL()))
            ' No known password works any more, so the update reports it and returns False.
            Assert.False(Resultado)
        Finally
            Para()
        End Try
    End Sub

    <Fact>
    Public Sub AnexarBancoDeDados_AnexaMCDados()
        Servidor()
        Dim Resultado As Boolean
        Try
            Instala()
            ' Attach runs after the login update, as in a full run; any dialogs the update shows
            ' are discarded.
            Dialogos(Sub() AtualizaUsuarioSQL())
            ' Both folders are searched for MCDados.mdf, and the message names both when neither
            ' has it.
            Assert.Equal({"O arquivo 'C:\MBHSist\MCDados.mdf' ou 'C:\MCSngpc\MCDados.mdf' não foi encontrado."}, Dialogos(Sub() Resultado = AnexarBancoDeDados()))
            Assert.False(Resultado)
            ' Only the first folder gets the file, which is enough for the attach to succeed.
            CriaBanco("C:\MBHSist\MCDados.mdf")
            Assert.Empty(Dialogos(Sub() Resultado = AnexarBancoDeDados()))
            Assert.True(Resultado)
            ' The support login opens MCDados, its default database, and reads it.
            Assert.Equal("farmacia", Consulta("SuporteElbera", "<SENHA_PADRAO>", "SELECT Geral FROM Parametros"))
            ' Attaching again is reported, but it still counts as success.
            Assert.Equal({"Já existe um banco de dados MCDados anexado."}, Dialogos(Sub() Resultado = AnexarBancoDeDados()))
            Assert.True(Resultado)
        Finally
            Para()
        End Try
    End Sub

    <Fact>
    Public Sub RestaurarBancoDeDados_RestauraMCDados()
        Servidor()
        Dim Resultado As Boolean
        Try
            Instala()
            Dialogos(Sub() AtualizaUsuarioSQL())
            Assert.Equal({"O arquivo 'C:\MBHSist\MCDadosBackup.bak' ou 'C:\MCSngpc\MCDadosBackup.bak' não foi encontrado."}, Dialogos(Sub() Resultado = RestaurarBancoDeDados()))
            Assert.False(Resultado)
            ' The backup exists only in the second folder, so the restore must fall back to it and
            ' put the data and log files there.
            CriaBanco("C:\MCSngpc\MCDadosBackup.bak")
            Assert.Empty(Dialogos(Sub() Resultado = RestaurarBancoDeDados()))
            Assert.True(Resultado)
            Assert.True(File.Exists("C:\MCSngpc\MCDados.mdf") And File.Exists("C:\MCSngpc\MCDados_Log.ldf"))
            ' Connecting with MCDados as the catalog checks that the restored data lives in that
            ' database.
            Assert.Equal("farmacia", Consulta("Elbera", SenhaBd, "SELECT Geral FROM Parametros", "MCDados"))
        Finally
            Para()
        End Try
    End Sub

End Class
