' Stand-in for the Windows Script Host object model (COM object WScript.Shell, IWshRuntimeLibrary),
' which this machine lacks: special folders and shortcuts kept as plain text files.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary

    <ProgId("WScript.Shell")>
    Public Class WshShell

        ' The folders in the order that WScript.Shell numbers them: 4 is the desktop, 14 the startup folder.
        Private Shared ReadOnly Ordem As Environment.SpecialFolder() = {
            Environment.SpecialFolder.CommonDesktopDirectory, Environment.SpecialFolder.CommonStartMenu,
            Environment.SpecialFolder.CommonPrograms, Environment.SpecialFolder.CommonStartup,
            Environment.SpecialFolder.DesktopDirectory, Environment.SpecialFolder.Favorites,
            Environment.SpecialFolder.Fonts, Environment.SpecialFolder.MyDocuments,
            Environment.SpecialFolder.NetworkShortcuts, Environment.SpecialFolder.PrinterShortcuts,
            Environment.SpecialFolder.Programs, Environment.SpecialFolder.Recent,
            Environment.SpecialFolder.SendTo, Environment.SpecialFolder.StartMenu,
            Environment.SpecialFolder.Startup, Environment.SpecialFolder.Templates}

        Public ReadOnly Property SpecialFolders As WshCollection
            Get
                Dim Pastas As New List(Of String)
                For Each Pasta As Environment.SpecialFolder In Ordem
                    Dim Caminho As String = Environment.GetFolderPath(Pasta)
                    ' Linux has no startup folder of its own; the desktop's autostart folder serves.
                    If Pasta = Environment.SpecialFolder.Startup AndAlso Caminho = "" Then
                        Caminho = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "autostart")
                    End If
                    If Caminho <> "" AndAlso (Pasta = Environment.SpecialFolder.DesktopDirectory OrElse Pasta = Environment.SpecialFolder.Startup) Then
                        Directory.CreateDirectory(Caminho)
                    End If
                    Pastas.Add(Caminho)
                Next
                Return New WshCollection(Pastas)
            End Get
        End Property

        Public Function CreateShortcut(PathLink As String) As Object
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshCollection
        Private ReadOnly Itens As List(Of String)

        Friend Sub New(pItens As List(Of String))
            Itens = pItens
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                Return Itens(CInt(Index))
            End Get
        End Property
    End Class

    ' A shortcut file holds one "Name=value" line for each of its properties.
    Public Class WshShortcut

        Private ReadOnly Arquivo As String
        Public Property TargetPath As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property IconLocation As String = ""

        Friend Sub New(PathLink As String)
            Arquivo = PathLink
            If Not File.Exists(Arquivo) Then Return
            For Each Linha As String In File.ReadAllLines(Arquivo)
                Dim Partes As String() = Linha.Split(New Char() {"="c}, 2)
                If Partes.Length < 2 Then Continue For
                Select Case Partes(0)
                    Case "TargetPath" : TargetPath = Partes(1)
                    Case "WorkingDirectory" : WorkingDirectory = Partes(1)
                    Case "IconLocation" : IconLocation = Partes(1)
                End Select
            Next
        End Sub

        Public Sub Save()
            File.WriteAllLines(Arquivo, {"TargetPath=" & TargetPath, "WorkingDirectory=" & WorkingDirectory, "IconLocation=" & IconLocation})
        End Sub
    End Class

End Namespace
