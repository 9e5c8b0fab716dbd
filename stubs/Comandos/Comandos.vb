' Stand-in for the Windows commands that the installer runs through Shell (netsh, net, POWERCFG,
' ICACLS, msiexec, regsvr32): it appends the command line it got, under the name it was started
' as, to comandos.log in the working folder, and succeeds.
Imports System.IO
Imports System.Linq

Module Comandos
    Function Main(Argumentos As String()) As Integer
        Dim Nome As String = Path.GetFileNameWithoutExtension(Environment.GetCommandLineArgs()(0))
        Dim Partes = Argumentos.Select(Function(a) If(a.Contains(" "), """" & a & """", a))
        File.AppendAllText("comandos.log", Nome & " " & String.Join(" ", Partes) & Environment.NewLine)
        Return 0
    End Function
End Module
