Public Class frmSistemas
    ''' <summary>
    ''' True for a server install, as passed to the constructor.
    ''' </summary>
    Dim TipoInstall As Boolean

    ''' <summary>
    ''' Module name mapped to executable path. It stays empty unless Gravar passes validation.
    ''' </summary>
    Public Sistemas As New Dictionary(Of String, String)

    Public Sub New(Servidor As Boolean)

        ' Esta chamada é necessária pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        TipoInstall = Servidor

        'Bug Solution - If is Server Desktop then install Backup
        If Not TipoInstall Then
            ' On a desktop install backup is forced off and locked, so the server backup rules
            ' never apply and GeraLista never adds a Backup entry there.
            tgBackup.Checked = False
            tgBackup.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks run in this order and the first failure shows one message and returns False.
    ''' Selection rules come first, then server-only rules, then folder and file checks.
    ''' </summary>
    Function ValidaItens() As Boolean
        'Testa se pelo menos 1 elemento foi marcado
        If Not (tgViaFarma.Checked Or tgViaShopper.Checked Or tgEcf.Checked Or tgNFe.Checked Or tgSngpc.Checked Or tgBackup.Checked) Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "Um dos itens devem ser selecionados.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        'Testa se sistema de gerenciamento é compatível
        If tgViaFarma.Checked And tgViaShopper.Checked Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "JALVELIO - Farma e JALVELIO - Shop não podem ser instalados em um mesmo computador.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        ' Server installs must include backup and at least one of Farma, Shop or SNGPC.
        If TipoInstall Then 'Tratativas exclusivas para instalações de servidores
            'Obriga a utilização do backup na instalação do servidor
            If (Not tgBackup.Checked) Then
                MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "Na instalação de servidor é obrigatório a utilização do backup.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            'Garante que exista um sistema de gerenciamento
            If Not (tgViaFarma.Checked Or tgViaShopper.Checked Or tgSngpc.Checked) Then
                MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "Na instalação de servidor é obrigatório a utilização de um dos sistemas de gerenciamento principal." & vbCrLf & vbCrLf & "Sistemas de gerenciamento: JALVELIO - Farma, JALVELIO - Shop ou JALVELIO - SNGPC.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            'Verifica se o arquivo de backup está disponível para instalação
            If ((tgViaFarma.Checked Or tgViaShopper.Checked) And tgBackup.Checked And (Not System.IO.File.Exists("C:\MelnoTix\DMBackup.exe"))) Then
                MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O arquivo '" & "C:\MelnoTix\DMBackup.exe" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            'Verifica se o arquivo de backup está disponível para instalação - Caso não tenha sistema de gerenciamento JALVELIO
            If (tgSngpc.Checked And ((Not (tgViaFarma.Checked Or tgViaShopper.Checked)) And tgBackup.Checked And (Not System.IO.File.Exists("C:\MCSngpc\DMBackup.exe")))) Then
                MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O arquivo '" & "C:\MCSngpc\DMBackup.exe" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If
        'Garante que o diretório de instalação existe (JALVELIO - Farma e Shop)
        If ((tgViaFarma.Checked Or tgViaShopper.Checked) And Not System.IO.Directory.Exists("C:\MelnoTix")) Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O diretório '" & "C:\MelnoTix" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False 'Não existe MelnoTix.exe / Diretório de instalação não existe.
            'Garante que o sistema necessário para instalação está disponível para instalação
        ElseIf ((tgViaFarma.Checked Or tgViaShopper.Checked) And Not System.IO.File.Exists("C:\MelnoTix\MelnoTix.exe")) Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O arquivo '" & "C:\MelnoTix\MelnoTix.exe" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False 'Não existe MelnoTix.exe / Diretório de instalação existe.
            'Garante que o diretório de instalação existe
        ElseIf (tgEcf.Checked And Not System.IO.Directory.Exists("C:\MCEcf")) Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O diretório '" & "C:\MCEcf" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False 'Não existe MCEcf.exe / Diretório de instalação não existe.
            'Garante que o sistema necessário para instalação está disponível para instalação
        ElseIf (tgEcf.Checked And Not System.IO.File.Exists("C:\MCEcf\MCEcf.exe")) Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O arquivo '" & "C:\MCEcf\MCEcf.exe" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False 'Não existe MCEcf.exe / Diretório de instalação existe.

            'Garante que o diretório de instalação existe
        ElseIf (tgNFe.Checked And Not System.IO.Directory.Exists("C:\MelnoTix\NFe")) Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O diretório '" & "C:\MelnoTix\NFe" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False 'Não existe NFEletronica.exe / Diretório de instalação não existe.
            'Garante que o sistema necessário para instalação está disponível para instalação
        ElseIf (tgNFe.Checked And Not System.IO.File.Exists("C:\MelnoTix\NFEletronica.exe")) Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O arquivo '" & "C:\MelnoTix\NFEletronica.exe" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False 'Não existe NFEletronica.exe / Diretório de instalação existe.

            'Garante que o diretório de instalação existe
        ElseIf (tgSngpc.Checked And Not System.IO.Directory.Exists("C:\MCSngpc")) Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O diretório '" & "C:\MCSngpc" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False 'Não existe SngpcNet.exe / Diretório de instalação não existe.
            'Garante que o sistema necessário para instalação está disponível para instalação
        ElseIf (tgSngpc.Checked And Not System.IO.File.Exists("C:\MCSngpc\SngpcNet.exe")) Then
            MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "O arquivo '" & "C:\MCSngpc\SngpcNet.exe" & "' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False 'Não existe SngpcNet.exe / Diretório de instalação existe.
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds the module-to-executable map from the toggles. It relies on ValidaItens having
    ''' passed: Farma and Shop share one path and are never both chosen.
    ''' </summary>
    Function GeraLista() As Dictionary(Of String, String)
        Dim Objetos As New Dictionary(Of String, String)
        If tgViaFarma.Checked Then Objetos.Add("Farma", "C:\MelnoTix\MelnoTix.exe")
        If tgViaShopper.Checked Then Objetos.Add("Shop", "C:\MelnoTix\MelnoTix.exe")
        If tgEcf.Checked Then Objetos.Add("ECF", "C:\MCecf\MCecf.exe")
        If tgNFe.Checked Then Objetos.Add("NFe", "C:\MelnoTix\NFEletronica.exe")
        If tgSngpc.Checked Then Objetos.Add("SNGPC", "C:\MCSngpc\SngpcNet.exe")
        If tgBackup.Checked Then
            ' Farma or Shop takes precedence over SNGPC for the backup path, matching the file
            ' check in ValidaItens.
            If Objetos.ContainsKey("Farma") Or Objetos.ContainsKey("Shop") Then
                Objetos.Add("Backup", "C:\MelnoTix\DMBackup.exe")
            ElseIf Objetos.ContainsKey("SNGPC") Then
                Objetos.Add("Backup", "C:\MCSngpc\DMBackup.exe")
            Else
                ' Backup is left out of the list here, and the list is still returned.
                MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "Occoreu um erro na inclusão do backup na lista de sistemas escolhidos." & vbCrLf & vbCrLf & "Favor contactar o responsável pelo aplicativo.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        Return Objetos
    End Function

    Private Sub btGravar_Click(sender As Object, e As EventArgs) Handles btGravar.Click
        ' On failure the form stays open and Sistemas keeps its previous contents.
        If Not ValidaItens() Then Exit Sub
        Sistemas = GeraLista()
        ' Sistemas is assigned before closing so the caller can read it after the dialog ends.
        Me.Close()
    End Sub
End Class
