Imports System.Reflection
Imports InstaladorJalveLio

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Ajudantes

    ''' <summary>
    ''' When set, each message box that Dialogos answers is also written to the output.
    ''' </summary>
    Public Ecoar As Boolean

    ''' <summary>
    ''' Runs acao while a timer answers the modal dialogs that it opens: a message box is read and
    ''' closed, any other dialog gets the next of passos, or is closed when none is left. The
    ''' messages come back in the order they were shown.
    ''' </summary>
    Public Function Dialogos(acao As Action, ParamArray passos As Action(Of Form)()) As List(Of String)
        Dim Mensagens As New List(Of String)
        Dim Fila As New Queue(Of Action(Of Form))(passos)
        Dim Pendente As Boolean = False
        Dim Relogio As New Timer With {.Interval = 50}
        AddHandler Relogio.Tick,
            Sub()
                If Pendente Then Return
                Dim Topo As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If Topo Is Nothing Then Return
                If Topo.GetType().Name = "MessageBoxForm" Then
                    Dim Texto As String = CStr(Topo.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Topo)).Trim()
                    Mensagens.Add(Texto)
                    If Ecoar Then Console.WriteLine(Texto)
                    Topo.Close()
                Else
                    ' The step is posted, so that a dialog it opens is answered by later ticks.
                    Dim Passo As Action(Of Form) = If(Fila.Count > 0, Fila.Dequeue(), Sub(f) f.Close())
                    Pendente = True
                    Topo.BeginInvoke(Sub()
                                         Pendente = False
                                         Passo(Topo)
                                     End Sub)
                End If
            End Sub
        Relogio.Start()
        Try
            acao()
        Finally
            Relogio.Dispose()
        End Try
        Return Mensagens
    End Function

    ''' <summary>
    ''' Types texto into the field and presses the key tecla, as the user would.
    ''' </summary>
    Public Sub Digita(campo As Control, texto As String, tecla As Char)
        campo.Text = texto
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(campo, {New KeyPressEventArgs(tecla)})
    End Sub

    ''' <summary>
    ''' Leaves next to the exe only the given install-media folders.
    ''' </summary>
    Public Sub Midia(ParamArray pastas As String())
        For Each Pasta As String In {"Server64", "Server32", "Sqlncli64", "Sqlncli32", "Dlls", "Dlls impressora", "Fonts"}
            Dim Caminho As String = Path.Combine(Application.StartupPath, Pasta)
            If Directory.Exists(Caminho) Then Directory.Delete(Caminho, True)
        Next
        For Each Pasta As String In pastas
            Directory.CreateDirectory(Path.Combine(Application.StartupPath, Pasta))
        Next
    End Sub

    ''' <summary>
    ''' Makes a new scratch working folder the current one; Windows paths such as C:\MCUtil land in it.
    ''' </summary>
    Public Function Trabalho() As String
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "jalvelio-" & Path.GetRandomFileName())
        Directory.CreateDirectory(Pasta)
        Environment.CurrentDirectory = Pasta
        ' The desktop and the startup folder (under the config folder) are kept in it too.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(Pasta, "Desktop"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Pasta, "config"))
        Return Pasta
    End Function

    ''' <summary>
    ''' Makes an empty file of the given name in the working folder. It is moved into place, since
    ''' Mono with MONO_IOMAP would write a new file under C:\...\ into nested folders instead.
    ''' </summary>
    Public Sub Arquivo(nome As String)
        File.Move(Path.GetTempFileName(), nome)
    End Sub

    ''' <summary>
    ''' Makes a system's folder with the given files in it, as its install leaves them.
    ''' </summary>
    Public Sub Instala(pasta As String, ParamArray arquivos As String())
        Directory.CreateDirectory(pasta)
        For Each Nome As String In arquivos
            Arquivo(pasta & "\" & Nome)
        Next
    End Sub

    ''' <summary>
    ''' A step for Dialogos: turns the named toggles of the systems dialog on and saves.
    ''' </summary>
    Public Function Escolhe(ParamArray toggles As String()) As Action(Of Form)
        Return Sub(S)
                   For Each Nome As String In toggles
                       DirectCast(S.Controls(Nome), CheckBox).Checked = True
                   Next
                   DirectCast(S, frmSistemas).btGravar.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Opens the program's default instance of the main window anew, with the given install media
    ''' and a new working folder.
    ''' </summary>
    Public Function AbrePrincipal(ParamArray pastas As String()) As frmPrincipal
        Midia(pastas)
        Trabalho()
        Global.InstaladorJalveLio.My.MyProject.Forms.frmPrincipal = Nothing
        Dim Principal As frmPrincipal = Global.InstaladorJalveLio.My.MyProject.Forms.frmPrincipal
        Principal.Show()
        Return Principal
    End Function

    ''' <summary>
    ''' Turns every toggle of the tab off but the given ones.
    ''' </summary>
    Public Sub SoLiga(ParamArray ligados As CheckBox())
        ' Backup goes first: while it is on, the terminal's shortcut toggle can't be turned off.
        For Each Toggle As CheckBox In ligados(0).Parent.Controls.OfType(Of CheckBox)().OrderBy(Function(t) Not t.Name.StartsWith("tgBackup"))
            Toggle.Checked = False
        Next
        For Each Toggle As CheckBox In ligados
            Toggle.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' The messages that the Advertência button lists, read off frmErro's grid.
    ''' </summary>
    Public Function Advertencias(F As frmPrincipal) As List(Of String)
        Dim Linhas As New List(Of String)
        Dialogos(Sub() F.btAdvertencia.PerformClick(),
                 Sub(E) Linhas.AddRange(DirectCast(E, frmErro).Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value))))
        Return Linhas
    End Function

End Module

''' <summary>
''' Starts the installer as the system starts it, from this exe's folder, and writes out each
''' message box it shows.
''' </summary>
Public Module Inicio
    Public Sub Main()
        Console.OutputEncoding = Text.Encoding.UTF8
        Ecoar = True
        Dialogos(Sub() GetType(frmPrincipal).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
    End Sub
End Module
