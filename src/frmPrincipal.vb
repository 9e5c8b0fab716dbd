' Drives the setup of a Windows machine in one of two roles, server or terminal, chosen at load by
' which installer folders sit beside the executable. The user unlocks the options panel with a
' password dialog, then sets toggles for each setup step. Linked toggles are kept consistent by
' their change handlers. On run, ValidaExecucao checks preconditions, asks which systems to set up
' and creates working folders. The matching branch of btExecutar_Click then runs each enabled step
' in a fixed order and collects failure messages in Erro, which the warning button later shows.
Imports MetroFramework
Imports System.IO

Public Class frmPrincipal

    ''' <summary>
    ''' Folder of the running executable. Every installer source folder is resolved relative to it,
    ''' such as Server64, Sqlncli32, Dlls, "Dlls impressora" and Fonts.
    ''' </summary>
    Private MyPath As String = Application.StartupPath
    ''' <summary>
    ''' Systems picked in the frmSistemas dialog. Only the keys "ECF" and "Backup" are tested here.
    ''' It starts empty, so the ECF-related toggle handlers do nothing until a validation has filled
    ''' it.
    ''' </summary>
    Private Sistemas As New Dictionary(Of String, String)
    ''' <summary>
    ''' Failure messages of the latest run, rebuilt at the start of each run and handed to frmErro
    ''' by the warning button. It is Nothing until the first run.
    ''' </summary>
    Private Erro As List(Of String)

    ''' <summary>
    ''' Picks the role from folder presence and sets the default toggle states. Setting Checked here
    ''' fires the change handlers below, so, for example, tgCompartilhamento = True also turns
    ''' tgAtalho and tgInicializar on, and tgSQL = True turns tgUsuarioSQL on.
    ''' </summary>
    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Server folders take priority. If both the server and native-client folders exist, the
        ' machine is treated as a server. Blanking the other tab's caption leaves only the active
        ' role's caption to match the SelectedTab.Text tests used later to choose a branch.
        If IO.Directory.Exists(MyPath & "\Server64") Or IO.Directory.Exists(MyPath & "\Server32") Then
            tcPrincipal.SelectTab("tbServidor")
            tbTerminal.Text = ""
        ElseIf IO.Directory.Exists(MyPath & "\Sqlncli64") Or IO.Directory.Exists(MyPath & "\Sqlncli32") Then
            tcPrincipal.SelectTab("tbTerminal")
            tbServidor.Text = ""
        Else
            ' With neither folder set present there is nothing to install, so the message is shown
            ' and End terminates the process at once.
            MetroMessageBox.Show(Me, vbCrLf & "Não foi encontrado a pasta com os arquivos necessários para instalação.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
            Application.Exit()
        End If

        ' Server defaults: every step is on except attach, restore and backup share. Attach and
        ' restore are mutually exclusive and need database files checked at validation.
        tgCentralAcoes.Checked = True
        tgSegurancaDisco.Checked = True
        tgFirewall.Checked = True
        tgOpcoesEnergia.Checked = True
        tgFormatoData.Checked = True
        tgSQL.Checked = True
        tgUsuarioSQL.Checked = True
        tgAnexar.Checked = False
        tgRestaurar.Checked = False
        tgCompartilhamento.Checked = True
        tgAtalho.Checked = True
        tgBackup.Checked = False
        tgdll.Checked = True
        tgdllimp.Checked = True
        tgFontes.Checked = True

        ' Terminal defaults: every terminal step starts on, including the backup share. Through
        ' tgBackupT_CheckedChanged, that also keeps the terminal shortcut toggle on.
        tgCentralAcoesT.Checked = True
        tgSegurancaDiscoT.Checked = True
        tgFirewallT.Checked = True
        tgOpcoesEnergiaT.Checked = True
        tgFormatoDataT.Checked = True
        tgNativeClient.Checked = True
        tgAtalhoT.Checked = True
        tgBackupT.Checked = True
        tgdllT.Checked = True
        tgdllimpT.Checked = True
        tgfontesT.Checked = True
    End Sub

    ''' <summary>
    ''' Unlocks the options panel of the active role only after frmSenha reports success. A failed
    ''' or cancelled password locks both panels again.
    ''' </summary>
    Private Sub btAlterar_Click(sender As Object, e As EventArgs) Handles btAlterar.Click
        Dim S As New frmSenha
        S.Icon = Icon
        S.Style = Style
        S.ShowDialog()
        ' Retorno is read before Dispose, because the form's state is not used after it is
        ' released.
        Dim Retorno As Boolean = S.Retorno
        S.Dispose()
        S = Nothing

        If Retorno Then
            ' The active role is found by comparing the selected tab's trimmed caption with each
            ' tab's caption. Since Load blanked the other tab's caption, only one branch can
            ' match.
            If Trim(tcPrincipal.SelectedTab.Text) = Trim(tbServidor.Text) Then
                pnServidor.Enabled = True
                pnTerminal.Enabled = False
            ElseIf Trim(tcPrincipal.SelectedTab.Text) = Trim(tbTerminal.Text) Then
                pnTerminal.Enabled = True
                pnServidor.Enabled = False
            End If
        Else
            pnServidor.Enabled = False
            pnTerminal.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the setup for the active role. Each step is gated by its toggle. A failing step adds a
    ''' message to Erro and turns its label red, but never stops the run, so later steps still
    ''' execute. The buttons and the tab control are disabled during the run and re-enabled at the
    ''' end.
    ''' </summary>
    Private Sub btExecutar_Click(sender As Object, e As EventArgs) Handles btExecutar.Click
        ' Validation may show dialogs, replace Sistemas and force toggles on. It must therefore
        ' run before any toggle is read below.
        If ValidaExecucao() = False Then Exit Sub
        ' Disabling the buttons first blocks a second click or a password change while the
        ' long-running steps execute on the UI thread. DoEvents lets the disabled state repaint
        ' before work starts.
        btAlterar.Enabled = False
        btExecutar.Enabled = False
        Application.DoEvents()
        lblStatus.Text = "Aguarde o término do processo de instalação..."
        Pause(0)
        If Trim(tcPrincipal.SelectedTab.Text) = Trim(tbServidor.Text) Then
            ' A fresh list per run, so the warning window lists only this run's failures.
            Erro = New List(Of String)
            tcPrincipal.Enabled = False
            ' Runs in both roles whatever the toggles are. Its failure is recorded like any other
            ' step.
            If ModoCompatibilidadeECF() = False Then
                Erro.Add("Erro ao colocar o MCEcf.exe em modo de compatibilidade com Win XP SP3.")
            End If
            ' Every step below follows the same pattern: update lblStatus, call Pause, run a
            ' helper that returns a Boolean, and on False record the message and mark the step's
            ' label red.
            If tgCentralAcoes.Checked Then
                lblStatus.Text = "Configurando central de ações..."
                Pause(1)
                If ConfiguraControledeUsuarios() = False Then
                    Erro.Add("Erro ao configurar a Central de ações do Windows.")
                    lblCentralAcoes.ForeColor = Color.Red
                End If
            End If
            If tgSegurancaDisco.Checked Then
                lblStatus.Text = "Configurando segurança do disco local..."
                Pause(1)
                If ConfiguraSegurancaDiscoLocal() = False Then
                    Erro.Add("Erro ao configurar a segurança do Disco Local C:\")
                    lblSegurancaDisco.ForeColor = Color.Red
                End If
            End If
            If tgFirewall.Checked Then
                lblStatus.Text = "Configurando exceções no firewall..."
                Pause(0)
                If ConfiguraFirewall() = False Then
                    Erro.Add("Erro ao configurar o firewall do Windows.")
                    lblFirewall.ForeColor = Color.Red
                End If
            End If
            If tgOpcoesEnergia.Checked Then
                lblStatus.Text = "Configurando opções de energia..."
                Pause(1)
                If ConfiguraOpcoesEnergia() = False Then
                    Erro.Add("Erro ao configurar as opções de energia do Windows.")
                    lblOpcoesEnergia.ForeColor = Color.Red
                End If
            End If
            If tgFormatoData.Checked Then
                lblStatus.Text = "Configurando formato de data e hora..."
                Pause(1)
                If ConfiguraFormatoDataHora() = False Then
                    Erro.Add("Erro ao configurar o formato de data e hora do Windows.")
                    lblFormatoData.ForeColor = Color.Red
                End If
            End If
            If tgCompartilhamento.Checked Then
                lblStatus.Text = "Configurando compartilhamento do diretório..."
                Pause(1)
                ' Sistemas was filled by the frmSistemas dialog during validation. Sharing,
                ' desktop shortcuts and startup shortcuts therefore apply only to the systems
                ' picked there.
                If ConfiguraCompartilhamentoServidor(Sistemas) = False Then
                    Erro.Add("Erro ao compartilhar as pastas do sistema.")
                    lblCompartilhamento.ForeColor = Color.Red
                End If
            End If
            If tgAtalho.Checked Then
                lblStatus.Text = "Criando atalhos na área de trabalho..."
                Pause(1)
                If CriaAtalho(Sistemas) = False Then
                    Erro.Add("Erro ao criar os atalhos do sistema na área de trabalho.")
                    lblAtalho.ForeColor = Color.Red
                End If
            End If
            ' tgInicializar has no entry in the Load defaults. It follows tgAtalho and
            ' tgCompartilhamento through their change handlers.
            If tgInicializar.Checked Then
                lblStatus.Text = "Criando atalhos no inicializar..."
                Pause(1)
                If CriaInicializar(Sistemas) = False Then
                    Erro.Add("Erro ao criar os atalhos do sistema no inicializar.")
                    lblInicializar.ForeColor = Color.Red
                End If
            End If
            If tgBackup.Checked Then
                lblStatus.Text = "Configurando compartilhamento de backup..."
                Pause(0)
                If ConfiguraCompartilhamentoBackup() = False Then
                    Erro.Add("Erro ao compartilhar o diretorio de arquivos do backup.")
                    lblBackup.ForeColor = Color.Red
                End If
            End If
            ' The user update, attach and restore steps are nested under a successful install, so
            ' all three are skipped when the install helper returns False.
            If tgSQL.Checked Then
                lblStatus.Text = "Instalando SQL Server 2008 R2..."
                Pause(0)
                If InstalaSQLServer() = False Then
                    Erro.Add("Erro ao instalar o SQL Server 2008 R2")
                    lblSQL.ForeColor = Color.Red
                Else
                    If tgUsuarioSQL.Checked Then
                        lblStatus.Text = "Atualizando definições de usuário SQL..."
                        Pause(0)
                        If AtualizaUsuarioSQL() = False Then
                            Erro.Add("Erro ao atualizar os dados do usuário do SQL Server.")
                            lblUsuarioSQL.ForeColor = Color.Red
                        End If
                    End If
                    ' Attach and restore cannot both be on, because their handlers uncheck each
                    ' other. At most one of the two runs.
                    If tgAnexar.Checked Then
                        lblStatus.Text = "Anexando banco de dados..."
                        Pause(0)
                        If AnexarBancoDeDados() = False Then
                            Erro.Add("Erro ao anexar o banco de dados.")
                            lblAnexar.ForeColor = Color.Red
                        End If
                    End If
                    If tgRestaurar.Checked Then
                        lblStatus.Text = "Restaurando banco de dados..."
                        Pause(0)
                        If RestaurarBancoDeDados() = False Then
                            Erro.Add("Erro ao restaurar o banco de dados.")
                            lblRestaurar.ForeColor = Color.Red
                        End If
                    End If
                End If
            End If
            ' The DLL, printer DLL and font helpers return a list of messages instead of a
            ' Boolean. An empty list means success. Each returned entry is copied into Erro, and
            ' the label is marked red when any entry exists.
            If tgdll.Checked Then
                lblStatus.Text = "Registrando dlls..."
                Pause(1)
                Dim Lista As New List(Of String)
                ' The list created on the line above is replaced by the helper's result. Only the
                ' returned list is used.
                Lista = RegistraDLL(MyPath & "\Dlls")

                If Lista.Count > 0 Then
                    For i As Integer = 0 To Lista.Count - 1
                        Erro.Add(Lista(i))
                    Next
                    lbldll.ForeColor = Color.Red
                End If
            End If
            If tgdllimp.Checked Then
                lblStatus.Text = "Registrando dlls fiscais..."
                Pause(1)
                Dim Lista As New List(Of String)
                Lista = DllImpressora(MyPath & "\Dlls impressora")

                If Lista.Count > 0 Then
                    For i As Integer = 0 To Lista.Count - 1
                        Erro.Add(Lista(i))
                    Next
                    lbldllimp.ForeColor = Color.Red
                End If
            End If
            If tgFontes.Checked Then
                lblStatus.Text = "Registrando fontes..."
                Pause(1)
                Dim Lista As New List(Of String)
                Lista = InstalaFonte(MyPath & "\Fonts")

                If Lista.Count > 0 Then
                    For i As Integer = 0 To Lista.Count - 1
                        Erro.Add(Lista(i))
                    Next
                    lblfontes.ForeColor = Color.Red
                End If
            End If

        ElseIf Trim(tcPrincipal.SelectedTab.Text) = Trim(tbTerminal.Text) Then
            ' The terminal branch runs the shared steps with the T-suffixed toggles. It has no
            ' database install, folder sharing or startup shortcuts, and it installs the native
            ' client instead.
            Erro = New List(Of String)
            tcPrincipal.Enabled = False
            If ModoCompatibilidadeECF() = False Then
                Erro.Add("Erro ao colocar o MCEcf.exe em modo de compatibilidade com Win XP SP3.")
            End If
            If tgCentralAcoesT.Checked Then
                lblStatus.Text = "Configurando central de ações..."
                Pause(1)
                If ConfiguraControledeUsuarios() = False Then
                    Erro.Add("Erro ao configurar a Central de ações do Windows.")
                    lblCentralAcoesT.ForeColor = Color.Red
                End If
            End If
            If tgSegurancaDiscoT.Checked Then
                lblStatus.Text = "Configurando segurança do disco local..."
                Pause(1)
                If ConfiguraSegurancaDiscoLocal() = False Then
                    Erro.Add("Erro ao configurar a segurança do Disco Local C:\")
                    lblSegurancaDiscoT.ForeColor = Color.Red
                End If
            End If
            If tgFirewallT.Checked Then
                lblStatus.Text = "Configurando exceções no firewall..."
                Pause(1)
                If ConfiguraFirewall() = False Then
                    Erro.Add("Erro ao configurar o firewall do Windows.")
                    lblFirewallT.ForeColor = Color.Red
                End If
            End If
            If tgOpcoesEnergiaT.Checked Then
                lblStatus.Text = "Configurando opções de energia..."
                Pause(1)
                If ConfiguraOpcoesEnergia() = False Then
                    Erro.Add("Erro ao configurar as opções de energia do Windows.")
                    lblOpcoesEnergiaT.ForeColor = Color.Red
                End If
            End If
            If tgFormatoDataT.Checked Then
                lblStatus.Text = "Configurando formato de data e hora..."
                Pause(1)
                If ConfiguraFormatoDataHora() = False Then
                    Erro.Add("Erro ao configurar o formato de data e hora do Windows.")
                    lblFormatoDataT.ForeColor = Color.Red
                End If
            End If
            If tgAtalhoT.Checked Then
                lblStatus.Text = "Criando atalhos na área de trabalho..."
                Pause(1)
                If CriaAtalho(Sistemas) = False Then
                    Erro.Add("Erro ao criar os atalhos do sistema na área de trabalho.")
                    lblAtalhoT.ForeColor = Color.Red
                End If
            End If
            If tgBackupT.Checked Then
                lblStatus.Text = "Configurando compartilhamento de backup..."
                Pause(1)
                If ConfiguraCompartilhamentoBackup() = False Then
                    Erro.Add("Erro ao compartilhar o diretorio de arquivos do backup.")
                    lblBackupT.ForeColor = Color.Red
                End If
            End If
            ' Runs after the backup share and before DLL registration. The only SQL-related step
            ' in the terminal role.
            If tgNativeClient.Checked Then
                lblStatus.Text = "Instalando Native Client 10.0 ..."
                Pause(1)
                If InstalaSQLNativeClient() = False Then
                    Erro.Add("Erro ao instalar o Native Client 10.")
                    lblNativeClient.ForeColor = Color.Red
                End If
            End If
            If tgdllT.Checked Then
                lblStatus.Text = "Registrando dlls..."
                Pause(1)
                Dim Lista As New List(Of String)
                Lista = RegistraDLL(MyPath & "\Dlls")
                If Lista.Count > 0 Then
                    For i As Integer = 0 To Lista.Count - 1
                        Erro.Add(Lista(i))
                    Next
                    lbldllT.ForeColor = Color.Red
                End If
            End If
            If tgdllimpT.Checked Then
                lblStatus.Text = "Registrando dlls fiscais..."
                Pause(1)
                Dim Lista As New List(Of String)
                Lista = DllImpressora(MyPath & "\Dlls impressora")
                If Lista.Count > 0 Then
                    For i As Integer = 0 To Lista.Count - 1
                        Erro.Add(Lista(i))
                    Next
                    lbldllimpT.ForeColor = Color.Red
                End If
            End If
            If tgfontesT.Checked Then
                lblStatus.Text = "Registrando fontes..."
                Pause(1)
                Dim Lista As New List(Of String)
                Lista = InstalaFonte(MyPath & "\Fonts")

                If Lista.Count > 0 Then
                    For i As Integer = 0 To Lista.Count - 1
                        Erro.Add(Lista(i))
                    Next
                    lblfontesT.ForeColor = Color.Red
                End If
            End If
        End If
        ' Reached after either branch. The controls are restored even when steps failed, because
        ' no step throws out of this method.
        tcPrincipal.Enabled = True
        btAlterar.Enabled = True
        btExecutar.Enabled = True
        ' Erro holds at least one entry whenever any step failed, including a single bad DLL or
        ' font. That is the only thing that decides the final status text and whether
        ' btAdvertencia is shown.
        If Erro.Count > 0 Then
            lblStatus.Text = "Processo finalizado com ERROS."
            Pause(0)
            btAdvertencia.Visible = True
            MetroMessageBox.Show(Me, vbCrLf & "Instalação concluída !" & vbCrLf & vbCrLf & "Existe advertência pendente.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            lblStatus.Text = "Processo finalizado com sucesso !"
            Pause(0)
            btAdvertencia.Visible = False
            MetroMessageBox.Show(Me, vbCrLf & "Instalação concluída com sucesso!", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Checks preconditions for the active role and returns False at the first failed check, after
    ''' showing a message. It also has side effects that stay even when it later fails: it replaces
    ''' Sistemas, may force the DLL and font toggles on, and creates C:\MCBkp and C:\MCUtil.
    ''' </summary>
    Function ValidaExecucao() As Boolean

        If Trim(tcPrincipal.SelectedTab.Text) = Trim(tbServidor.Text) Then
            ' The empty Then branch is intentional: any single enabled toggle passes. Only "all
            ' off" reaches the error message.
            If tgCentralAcoes.Checked Or tgSegurancaDisco.Checked Or tgFirewall.Checked Or tgOpcoesEnergia.Checked Or tgFormatoData.Checked _
                        Or tgSQL.Checked Or tgUsuarioSQL.Checked Or tgAnexar.Checked Or tgRestaurar.Checked Or tgCompartilhamento.Checked _
                        Or tgAtalho.Checked Or tgInicializar.Checked Or tgBackup.Checked Or tgdll.Checked Or tgdllimp.Checked Or tgFontes.Checked Then
            Else
                MetroMessageBox.Show(Me, vbCrLf &
                                     "Pelo menos um dos itens devem ser selecionados para a execução ser iniciada.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' Sharing, desktop shortcuts and startup shortcuts need a list of systems, so the
            ' selection dialog is shown only when one of them is on. Cancelling or selecting
            ' nothing leaves an empty dictionary and aborts the run.
            If tgCompartilhamento.Checked Or tgAtalho.Checked Or tgInicializar.Checked Then
                Dim Sist As New frmSistemas(True)
                Sist.Icon = Icon
                Sist.Style = Style
                Sist.ShowDialog()
                Sistemas = Sist.Sistemas
                Sist.Dispose()
                Sist = Nothing
                If Sistemas.Count = 0 Then
                    MetroMessageBox.Show(Me, vbCrLf &
                                     "Pelo menos um dos sistemas devem ser selecionados para a execução ser iniciada.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
                ' Choosing the "ECF" system forces DLL, printer DLL and font registration on. From
                ' then on, the tgdll and tgdllimp handlers snap them back on if the user clears
                ' them.
                If Sistemas.ContainsKey("ECF") Then
                    tgdll.Checked = True
                    tgdllimp.Checked = True
                    tgFontes.Checked = True
                End If
            End If

            ' The backup folder is created only when the "Backup" system was chosen and the backup
            ' share is enabled. A creation failure is caught and ignored, and validation still
            ' passes.
            If Sistemas.ContainsKey("Backup") And tgBackup.Checked And IO.Directory.Exists("C:\MCBkp") = False Then
                Try
                    IO.Directory.CreateDirectory("C:\MCBkp")
                Catch ex As Exception

                End Try
            End If

            ' The SQL check runs only when the database install is enabled.
            If tgSQL.Checked Then
                Dim usuario As String = Environment.UserName
                Dim computador As String = Environment.MachineName
                ' The comparison ignores case. For example, user "caixa" on machine "CAIXA" blocks
                ' the run.
                If UCase(usuario) = UCase(computador) Then
                    MetroMessageBox.Show(Me, vbCrLf &
                                     "O nome do usuário logado deve ser diferente do nome do computador.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If

            If tgAnexar.Checked Then
                ' The file may be in either of two folders. Validation fails only when both are
                ' missing.
                If IO.File.Exists("C:\MBHSist\MCDados.mdf") = False And IO.File.Exists("C:\MCSngpc\MCDados.mdf") = False Then
                    MetroMessageBox.Show(Me, vbCrLf &
                                     "O arquivo 'C:\MBHSist\MCDados.mdf' ou 'C:\MCSngpc\MCDados.mdf' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If

            ' Same rule as attach: either of the two backup locations is enough.
            If tgRestaurar.Checked Then
                If IO.File.Exists("C:\MBHSist\MCDadosBackup.bak") = False And IO.File.Exists("C:\MCSngpc\MCDadosBackup.bak") = False Then
                    MetroMessageBox.Show(Me, vbCrLf &
                                     "O arquivo 'C:\MBHSist\MCDadosBackup.bak' ou 'C:\MCSngpc\MCDadosBackup.bak' não foi encontrado.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If

        ElseIf Trim(tcPrincipal.SelectedTab.Text) = Trim(tbTerminal.Text) Then
            ' Terminal equivalent of the "at least one step" check, using the T-suffixed toggles.
            If tgCentralAcoesT.Checked Or tgSegurancaDiscoT.Checked Or tgFirewallT.Checked Or tgOpcoesEnergiaT.Checked Or tgFormatoDataT.Checked Or tgNativeClient.Checked Or tgAtalhoT.Checked Or tgBackupT.Checked Or tgdllT.Checked Or tgdllimpT.Checked Or tgfontesT.Checked Then
            Else
                MetroMessageBox.Show(Me, vbCrLf &
                                     "Pelo menos um dos itens devem ser selecionados para a execução ser iniciada.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' On the terminal only, shortcuts need the system list. The dialog is built with
            ' False, and the same empty-selection and "ECF" rules as the server branch follow.
            If tgAtalhoT.Checked Then
                Dim Sist As New frmSistemas(False)
                Sist.Icon = Icon
                Sist.ShowDialog()
                Sistemas = Sist.Sistemas
                Sist.Dispose()
                Sist = Nothing

                If Sistemas.Count = 0 Then
                    MetroMessageBox.Show(Me, vbCrLf &
                                     "Pelo menos um dos sistemas devem ser selecionados para a execução ser iniciada.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

                If Sistemas.ContainsKey("ECF") Then
                    tgdllT.Checked = True
                    tgdllimpT.Checked = True
                    tgfontesT.Checked = True
                End If
            End If

            ' Unlike the server branch, the terminal creates the backup folder without requiring
            ' the "Backup" system to be selected.
            If tgBackupT.Checked And IO.Directory.Exists("C:\MCBkp") = False Then
                Try
                    IO.Directory.CreateDirectory("C:\MCBkp")
                Catch ex As Exception

                End Try
            End If
        End If

        ' Created for both roles on every validation that gets this far. Errors are ignored, as
        ' with the backup folder.
        If IO.Directory.Exists("C:\MCUtil") = False Then
            Try
                IO.Directory.CreateDirectory("C:\MCUtil")
            Catch ex As Exception

            End Try
        End If

        Return True
    End Function

#Region "Eventos"
    ''' <summary>
    ''' Shortcuts, sharing and startup shortcuts move together. Switching any of the three on or off
    ''' sets the other two to the same state, through this handler and its two siblings below.
    ''' </summary>
    Private Sub tgAtalho_CheckedChanged(sender As Object, e As EventArgs) Handles tgAtalho.CheckedChanged
        If tgAtalho.Checked Then
            tgCompartilhamento.Checked = True
            tgInicializar.Checked = True
        Else
            tgCompartilhamento.Checked = False
            tgInicializar.Checked = False
        End If
    End Sub

    Private Sub tgCompartilhamento_CheckedChanged(sender As Object, e As EventArgs) Handles tgCompartilhamento.CheckedChanged
        If tgCompartilhamento.Checked Then
            tgAtalho.Checked = True
            tgInicializar.Checked = True
        Else
            tgAtalho.Checked = False
            tgInicializar.Checked = False
        End If
    End Sub

    Private Sub tgInicializar_CheckedChanged(sender As Object, e As EventArgs) Handles tgInicializar.CheckedChanged
        If tgInicializar.Checked Then
            tgAtalho.Checked = True
            tgCompartilhamento.Checked = True
        Else
            tgAtalho.Checked = False
            tgCompartilhamento.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Attach and restore exclude each other. Either one also turns on the database install and
    ''' user update it depends on. Unchecking attach changes nothing else.
    ''' </summary>
    Private Sub tgAnexar_CheckedChanged(sender As Object, e As EventArgs) Handles tgAnexar.CheckedChanged
        If tgAnexar.Checked Then
            tgRestaurar.Checked = False
            tgSQL.Checked = True
            tgUsuarioSQL.Checked = True
        End If
    End Sub

    Private Sub tgRestaurar_CheckedChanged(sender As Object, e As EventArgs) Handles tgRestaurar.CheckedChanged
        If tgRestaurar.Checked Then
            tgAnexar.Checked = False
            tgSQL.Checked = True
            tgUsuarioSQL.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The install and user update toggles are tied together. Turning the install off clears the
    ''' user update, whose handler then also clears attach and restore.
    ''' </summary>
    Private Sub tgSQL_CheckedChanged(sender As Object, e As EventArgs) Handles tgSQL.CheckedChanged
        If tgSQL.Checked Then
            tgUsuarioSQL.Checked = True
        Else
            tgUsuarioSQL.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Clearing the user update also clears the install, attach and restore, so a database step can
    ''' never stay on without the install.
    ''' </summary>
    Private Sub tgUsuarioSQL_CheckedChanged(sender As Object, e As EventArgs) Handles tgUsuarioSQL.CheckedChanged
        If tgUsuarioSQL.Checked Then
            tgSQL.Checked = True
        Else
            tgSQL.Checked = False
            tgAnexar.Checked = False
            tgRestaurar.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Backup sharing requires the share, shortcut and startup group, so turning it on forces the
    ''' group on. Turning it off leaves the group as it was.
    ''' </summary>
    Private Sub tgBackup_CheckedChanged(sender As Object, e As EventArgs) Handles tgBackup.CheckedChanged
        If tgBackup.Checked Then
            tgCompartilhamento.Checked = True
            tgAtalho.Checked = True
            tgInicializar.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' After a validation has put "ECF" in Sistemas, any change to this toggle resets all three DLL
    ''' and font toggles to on, so they cannot be switched off. Before that, the dictionary is empty
    ''' and the handler does nothing.
    ''' </summary>
    Private Sub tgdll_CheckedChanged(sender As Object, e As EventArgs) Handles tgdll.CheckedChanged
        If Sistemas.ContainsKey("ECF") Then
            tgdll.Checked = True
            tgdllimp.Checked = True
            tgFontes.Checked = True
        End If
    End Sub

    Private Sub tgdllimp_CheckedChanged(sender As Object, e As EventArgs) Handles tgdllimp.CheckedChanged
        If Sistemas.ContainsKey("ECF") Then
            tgdll.Checked = True
            tgdllimp.Checked = True
            tgFontes.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Terminal equivalent of the ECF lock, for the T-suffixed DLL and font toggles.
    ''' </summary>
    Private Sub tgdllimpT_CheckedChanged(sender As Object, e As EventArgs) Handles tgdllimpT.CheckedChanged
        If Sistemas.ContainsKey("ECF") Then
            tgdllT.Checked = True
            tgdllimpT.Checked = True
            tgfontesT.Checked = True
        End If
    End Sub

    Private Sub tgdllT_CheckedChanged(sender As Object, e As EventArgs) Handles tgdllT.CheckedChanged
        If Sistemas.ContainsKey("ECF") Then
            tgdllT.Checked = True
            tgdllimpT.Checked = True
            tgfontesT.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The terminal backup share requires the shortcut step, so enabling it turns shortcuts on.
    ''' </summary>
    Private Sub tgBackupT_CheckedChanged(sender As Object, e As EventArgs) Handles tgBackupT.CheckedChanged
        If tgBackupT.Checked Then
            tgAtalhoT.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' While the terminal backup share is on, any attempt to clear the shortcut toggle is
    ''' immediately undone. With backup off, the shortcut toggle changes freely.
    ''' </summary>
    Private Sub tgAtalhoT_CheckedChanged(sender As Object, e As EventArgs) Handles tgAtalhoT.CheckedChanged
        If tgBackupT.Checked Then
            tgAtalhoT.Checked = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Opens frmErro with the message list from the latest run. The button only becomes visible
    ''' after a run that produced errors.
    ''' </summary>
    Private Sub btAdvertencia_Click(sender As Object, e As EventArgs) Handles btAdvertencia.Click
        Dim Errou As New frmErro(Erro)
        Errou.Style = Style
        Errou.Icon = Icon
        Errou.ShowDialog()
        Errou.Dispose()
        Errou = Nothing
    End Sub

    ''' <summary>
    ''' Any tab change runs the same folder test as Load and re-selects the tab of the detected
    ''' role, so the user cannot switch roles. If neither folder set exists, the message is shown
    ''' but the application keeps running.
    ''' </summary>
    Private Sub tcPrincipal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcPrincipal.SelectedIndexChanged
        If Directory.Exists(MyPath & "\Server64") Or Directory.Exists(MyPath & "\Server32") Then
            tcPrincipal.SelectTab("TbServidor")
            tbTerminal.Text = ""
        ElseIf Directory.Exists(MyPath & "\Sqlncli64") Or Directory.Exists(MyPath & "\Sqlncli32") Then
            tcPrincipal.SelectTab("TbTerminal")
            tbServidor.Text = ""
        Else
            MetroMessageBox.Show(Me, vbCrLf & "Não foi encontrado a pasta com os arquivos necessários para instalação.", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
End Class
