' Stand-in for SQL Server 2008 R2's setup.exe, which belongs to the install media: it reads the sa
' password from /SAPWD=, starts the stand-in server (this program with /SERVIDOR) in the
' background, waits until it listens, leaves the Ssms.exe file that the installer looks for, and
' exits.
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Net.Sockets

Module Setup

    Function Main(Argumentos As String()) As Integer
        If Argumentos.Length = 2 AndAlso Argumentos(0) = "/SERVIDOR" Then
            Servidor.Executa(Argumentos(1))
            Return 0
        End If
        Dim Senha As String = Argumentos.Where(Function(a) a.StartsWith("/SAPWD=", StringComparison.OrdinalIgnoreCase)).Select(Function(a) a.Substring(7)).FirstOrDefault()
        If Senha Is Nothing Then
            Console.Error.WriteLine("setup: /SAPWD= is missing.")
            Return 1
        End If

        ' The installer names this program with backslashes, which MONO_IOMAP found; the server is
        ' started by its real path and without MONO_IOMAP, so that its Windows paths are the
        ' literal names that the installer checks.
        Dim Exe As String = Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, "/"c)
        Dim Info As New ProcessStartInfo(Exe, "/SERVIDOR """ & Senha & """") With {.UseShellExecute = False}
        Info.EnvironmentVariables.Remove("MONO_IOMAP")
        Process.Start(Info).Dispose()
        If Not Escutando() Then
            Console.Error.WriteLine("setup: the server did not start.")
            Return 1
        End If

        Dim Ssms As String = If(Environment.Is64BitOperatingSystem, "C:\Program Files (x86)", "C:\Program Files") & "\Microsoft SQL Server\100\Tools\Binn\VSShell\Common7\IDE\Ssms.exe"
        If Not File.Exists(Ssms) Then
            ' Moved into place: with MONO_IOMAP a file written there would land in nested folders.
            Dim Temporario As String = Path.GetTempFileName()
            File.Copy(Exe, Temporario, True)
            File.Move(Temporario, Ssms)
        End If
        Return 0
    End Function

    Private Function Escutando() As Boolean
        For Tentativa As Integer = 1 To 100
            Try
                Using Cliente As New TcpClient("127.0.0.1", 1433)
                    Return True
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
        Return False
    End Function

End Module
