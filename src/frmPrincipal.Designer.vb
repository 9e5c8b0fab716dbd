<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
    Inherits MetroFramework.Forms.MetroForm

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.tcPrincipal = New MetroFramework.Controls.MetroTabControl()
        Me.tbServidor = New MetroFramework.Controls.MetroTabPage()
        Me.pnServidor = New MetroFramework.Controls.MetroPanel()
        Me.lblfontes = New MetroFramework.Controls.MetroLabel()
        Me.tgFontes = New MetroFramework.Controls.MetroToggle()
        Me.lbldllimp = New MetroFramework.Controls.MetroLabel()
        Me.tgdllimp = New MetroFramework.Controls.MetroToggle()
        Me.lbldll = New MetroFramework.Controls.MetroLabel()
        Me.tgdll = New MetroFramework.Controls.MetroToggle()
        Me.lblRestaurar = New MetroFramework.Controls.MetroLabel()
        Me.tgRestaurar = New MetroFramework.Controls.MetroToggle()
        Me.lblFormatoData = New MetroFramework.Controls.MetroLabel()
        Me.tgFormatoData = New MetroFramework.Controls.MetroToggle()
        Me.lblAnexar = New MetroFramework.Controls.MetroLabel()
        Me.tgAnexar = New MetroFramework.Controls.MetroToggle()
        Me.lblUsuarioSQL = New MetroFramework.Controls.MetroLabel()
        Me.tgUsuarioSQL = New MetroFramework.Controls.MetroToggle()
        Me.lblBackup = New MetroFramework.Controls.MetroLabel()
        Me.tgBackup = New MetroFramework.Controls.MetroToggle()
        Me.lblInicializar = New MetroFramework.Controls.MetroLabel()
        Me.tgInicializar = New MetroFramework.Controls.MetroToggle()
        Me.lblAtalho = New MetroFramework.Controls.MetroLabel()
        Me.tgAtalho = New MetroFramework.Controls.MetroToggle()
        Me.lblSQL = New MetroFramework.Controls.MetroLabel()
        Me.tgSQL = New MetroFramework.Controls.MetroToggle()
        Me.lblOpcoesEnergia = New MetroFramework.Controls.MetroLabel()
        Me.tgOpcoesEnergia = New MetroFramework.Controls.MetroToggle()
        Me.lblFirewall = New MetroFramework.Controls.MetroLabel()
        Me.tgFirewall = New MetroFramework.Controls.MetroToggle()
        Me.lblCompartilhamento = New MetroFramework.Controls.MetroLabel()
        Me.tgCompartilhamento = New MetroFramework.Controls.MetroToggle()
        Me.lblSegurancaDisco = New MetroFramework.Controls.MetroLabel()
        Me.tgSegurancaDisco = New MetroFramework.Controls.MetroToggle()
        Me.lblCentralAcoes = New MetroFramework.Controls.MetroLabel()
        Me.tgCentralAcoes = New MetroFramework.Controls.MetroToggle()
        Me.tbTerminal = New MetroFramework.Controls.MetroTabPage()
        Me.pnTerminal = New MetroFramework.Controls.MetroPanel()
        Me.lblfontesT = New MetroFramework.Controls.MetroLabel()
        Me.tgfontesT = New MetroFramework.Controls.MetroToggle()
        Me.lbldllimpT = New MetroFramework.Controls.MetroLabel()
        Me.tgdllimpT = New MetroFramework.Controls.MetroToggle()
        Me.lbldllT = New MetroFramework.Controls.MetroLabel()
        Me.tgdllT = New MetroFramework.Controls.MetroToggle()
        Me.lblFormatoDataT = New MetroFramework.Controls.MetroLabel()
        Me.tgFormatoDataT = New MetroFramework.Controls.MetroToggle()
        Me.lblBackupT = New MetroFramework.Controls.MetroLabel()
        Me.tgBackupT = New MetroFramework.Controls.MetroToggle()
        Me.lblAtalhoT = New MetroFramework.Controls.MetroLabel()
        Me.tgAtalhoT = New MetroFramework.Controls.MetroToggle()
        Me.lblNativeClient = New MetroFramework.Controls.MetroLabel()
        Me.tgNativeClient = New MetroFramework.Controls.MetroToggle()
        Me.lblOpcoesEnergiaT = New MetroFramework.Controls.MetroLabel()
        Me.tgOpcoesEnergiaT = New MetroFramework.Controls.MetroToggle()
        Me.lblFirewallT = New MetroFramework.Controls.MetroLabel()
        Me.tgFirewallT = New MetroFramework.Controls.MetroToggle()
        Me.lblSegurancaDiscoT = New MetroFramework.Controls.MetroLabel()
        Me.tgSegurancaDiscoT = New MetroFramework.Controls.MetroToggle()
        Me.lblCentralAcoesT = New MetroFramework.Controls.MetroLabel()
        Me.tgCentralAcoesT = New MetroFramework.Controls.MetroToggle()
        Me.btAlterar = New MetroFramework.Controls.MetroTile()
        Me.btExecutar = New MetroFramework.Controls.MetroTile()
        Me.btAdvertencia = New MetroFramework.Controls.MetroTile()
        Me.lblStatus = New MetroFramework.Controls.MetroLabel()
        Me.tcPrincipal.SuspendLayout()
        Me.tbServidor.SuspendLayout()
        Me.pnServidor.SuspendLayout()
        Me.tbTerminal.SuspendLayout()
        Me.pnTerminal.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcPrincipal
        '
        Me.tcPrincipal.Controls.Add(Me.tbServidor)
        Me.tcPrincipal.Controls.Add(Me.tbTerminal)
        Me.tcPrincipal.Location = New System.Drawing.Point(19, 63)
        Me.tcPrincipal.Name = "tcPrincipal"
        Me.tcPrincipal.SelectedIndex = 0
        Me.tcPrincipal.Size = New System.Drawing.Size(711, 392)
        Me.tcPrincipal.Style = MetroFramework.MetroColorStyle.Green
        Me.tcPrincipal.TabIndex = 0
        Me.tcPrincipal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tcPrincipal.UseSelectable = True
        '
        'tbServidor
        '
        Me.tbServidor.Controls.Add(Me.pnServidor)
        Me.tbServidor.HorizontalScrollbarBarColor = True
        Me.tbServidor.HorizontalScrollbarHighlightOnWheel = False
        Me.tbServidor.HorizontalScrollbarSize = 10
        Me.tbServidor.Location = New System.Drawing.Point(4, 38)
        Me.tbServidor.Name = "tbServidor"
        Me.tbServidor.Size = New System.Drawing.Size(703, 350)
        Me.tbServidor.TabIndex = 0
        Me.tbServidor.Text = "                                    Servidor                                    "
        Me.tbServidor.VerticalScrollbarBarColor = True
        Me.tbServidor.VerticalScrollbarHighlightOnWheel = False
        Me.tbServidor.VerticalScrollbarSize = 10
        '
        'pnServidor
        '
        Me.pnServidor.Controls.Add(Me.lblfontes)
        Me.pnServidor.Controls.Add(Me.tgFontes)
        Me.pnServidor.Controls.Add(Me.lbldllimp)
        Me.pnServidor.Controls.Add(Me.tgdllimp)
        Me.pnServidor.Controls.Add(Me.lbldll)
        Me.pnServidor.Controls.Add(Me.tgdll)
        Me.pnServidor.Controls.Add(Me.lblRestaurar)
        Me.pnServidor.Controls.Add(Me.tgRestaurar)
        Me.pnServidor.Controls.Add(Me.lblFormatoData)
        Me.pnServidor.Controls.Add(Me.tgFormatoData)
        Me.pnServidor.Controls.Add(Me.lblAnexar)
        Me.pnServidor.Controls.Add(Me.tgAnexar)
        Me.pnServidor.Controls.Add(Me.lblUsuarioSQL)
        Me.pnServidor.Controls.Add(Me.tgUsuarioSQL)
        Me.pnServidor.Controls.Add(Me.lblBackup)
        Me.pnServidor.Controls.Add(Me.tgBackup)
        Me.pnServidor.Controls.Add(Me.lblInicializar)
        Me.pnServidor.Controls.Add(Me.tgInicializar)
        Me.pnServidor.Controls.Add(Me.lblAtalho)
        Me.pnServidor.Controls.Add(Me.tgAtalho)
        Me.pnServidor.Controls.Add(Me.lblSQL)
        Me.pnServidor.Controls.Add(Me.tgSQL)
        Me.pnServidor.Controls.Add(Me.lblOpcoesEnergia)
        Me.pnServidor.Controls.Add(Me.tgOpcoesEnergia)
        Me.pnServidor.Controls.Add(Me.lblFirewall)
        Me.pnServidor.Controls.Add(Me.tgFirewall)
        Me.pnServidor.Controls.Add(Me.lblCompartilhamento)
        Me.pnServidor.Controls.Add(Me.tgCompartilhamento)
        Me.pnServidor.Controls.Add(Me.lblSegurancaDisco)
        Me.pnServidor.Controls.Add(Me.tgSegurancaDisco)
        Me.pnServidor.Controls.Add(Me.lblCentralAcoes)
        Me.pnServidor.Controls.Add(Me.tgCentralAcoes)
        Me.pnServidor.Enabled = False
        Me.pnServidor.HorizontalScrollbarBarColor = True
        Me.pnServidor.HorizontalScrollbarHighlightOnWheel = False
        Me.pnServidor.HorizontalScrollbarSize = 10
        Me.pnServidor.Location = New System.Drawing.Point(3, 3)
        Me.pnServidor.Name = "pnServidor"
        Me.pnServidor.Size = New System.Drawing.Size(690, 345)
        Me.pnServidor.TabIndex = 2
        Me.pnServidor.VerticalScrollbarBarColor = True
        Me.pnServidor.VerticalScrollbarHighlightOnWheel = False
        Me.pnServidor.VerticalScrollbarSize = 10
        '
        'lblfontes
        '
        Me.lblfontes.Location = New System.Drawing.Point(414, 263)
        Me.lblfontes.Name = "lblfontes"
        Me.lblfontes.Size = New System.Drawing.Size(254, 19)
        Me.lblfontes.TabIndex = 33
        Me.lblfontes.Text = "Instalar fontes"
        Me.lblfontes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblfontes.UseCustomForeColor = True
        '
        'tgFontes
        '
        Me.tgFontes.AutoSize = True
        Me.tgFontes.DisplayStatus = False
        Me.tgFontes.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgFontes.Location = New System.Drawing.Point(358, 265)
        Me.tgFontes.Name = "tgFontes"
        Me.tgFontes.Size = New System.Drawing.Size(50, 17)
        Me.tgFontes.Style = MetroFramework.MetroColorStyle.Green
        Me.tgFontes.TabIndex = 32
        Me.tgFontes.Text = "Off"
        Me.tgFontes.UseSelectable = True
        '
        'lbldllimp
        '
        Me.lbldllimp.Location = New System.Drawing.Point(414, 233)
        Me.lbldllimp.Name = "lbldllimp"
        Me.lbldllimp.Size = New System.Drawing.Size(254, 19)
        Me.lbldllimp.TabIndex = 31
        Me.lbldllimp.Text = "DLL's Impressoras fiscais"
        Me.lbldllimp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbldllimp.UseCustomForeColor = True
        '
        'tgdllimp
        '
        Me.tgdllimp.AutoSize = True
        Me.tgdllimp.DisplayStatus = False
        Me.tgdllimp.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgdllimp.Location = New System.Drawing.Point(358, 235)
        Me.tgdllimp.Name = "tgdllimp"
        Me.tgdllimp.Size = New System.Drawing.Size(50, 17)
        Me.tgdllimp.Style = MetroFramework.MetroColorStyle.Green
        Me.tgdllimp.TabIndex = 30
        Me.tgdllimp.Text = "Off"
        Me.tgdllimp.UseSelectable = True
        '
        'lbldll
        '
        Me.lbldll.Location = New System.Drawing.Point(414, 203)
        Me.lbldll.Name = "lbldll"
        Me.lbldll.Size = New System.Drawing.Size(254, 19)
        Me.lbldll.TabIndex = 29
        Me.lbldll.Text = "Registrar DLL VB6"
        Me.lbldll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbldll.UseCustomForeColor = True
        '
        'tgdll
        '
        Me.tgdll.AutoSize = True
        Me.tgdll.DisplayStatus = False
        Me.tgdll.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgdll.Location = New System.Drawing.Point(358, 205)
        Me.tgdll.Name = "tgdll"
        Me.tgdll.Size = New System.Drawing.Size(50, 17)
        Me.tgdll.Style = MetroFramework.MetroColorStyle.Green
        Me.tgdll.TabIndex = 28
        Me.tgdll.Text = "Off"
        Me.tgdll.UseSelectable = True
        '
        'lblRestaurar
        '
        Me.lblRestaurar.Location = New System.Drawing.Point(70, 293)
        Me.lblRestaurar.Name = "lblRestaurar"
        Me.lblRestaurar.Size = New System.Drawing.Size(245, 19)
        Me.lblRestaurar.TabIndex = 27
        Me.lblRestaurar.Text = "Restaurar banco de dados"
        Me.lblRestaurar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRestaurar.UseCustomForeColor = True
        '
        'tgRestaurar
        '
        Me.tgRestaurar.AutoSize = True
        Me.tgRestaurar.DisplayStatus = False
        Me.tgRestaurar.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgRestaurar.Location = New System.Drawing.Point(14, 295)
        Me.tgRestaurar.Name = "tgRestaurar"
        Me.tgRestaurar.Size = New System.Drawing.Size(50, 17)
        Me.tgRestaurar.Style = MetroFramework.MetroColorStyle.Green
        Me.tgRestaurar.TabIndex = 26
        Me.tgRestaurar.Text = "Off"
        Me.tgRestaurar.UseSelectable = True
        '
        'lblFormatoData
        '
        Me.lblFormatoData.Location = New System.Drawing.Point(70, 143)
        Me.lblFormatoData.Name = "lblFormatoData"
        Me.lblFormatoData.Size = New System.Drawing.Size(254, 19)
        Me.lblFormatoData.TabIndex = 25
        Me.lblFormatoData.Text = "Formato de data e hora"
        Me.lblFormatoData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFormatoData.UseCustomForeColor = True
        '
        'tgFormatoData
        '
        Me.tgFormatoData.AutoSize = True
        Me.tgFormatoData.DisplayStatus = False
        Me.tgFormatoData.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgFormatoData.Location = New System.Drawing.Point(14, 145)
        Me.tgFormatoData.Name = "tgFormatoData"
        Me.tgFormatoData.Size = New System.Drawing.Size(50, 17)
        Me.tgFormatoData.Style = MetroFramework.MetroColorStyle.Green
        Me.tgFormatoData.TabIndex = 24
        Me.tgFormatoData.Text = "Off"
        Me.tgFormatoData.UseSelectable = True
        '
        'lblAnexar
        '
        Me.lblAnexar.Location = New System.Drawing.Point(70, 263)
        Me.lblAnexar.Name = "lblAnexar"
        Me.lblAnexar.Size = New System.Drawing.Size(245, 19)
        Me.lblAnexar.TabIndex = 23
        Me.lblAnexar.Text = "Anexar banco de dados"
        Me.lblAnexar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAnexar.UseCustomForeColor = True
        '
        'tgAnexar
        '
        Me.tgAnexar.AutoSize = True
        Me.tgAnexar.DisplayStatus = False
        Me.tgAnexar.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgAnexar.Location = New System.Drawing.Point(14, 265)
        Me.tgAnexar.Name = "tgAnexar"
        Me.tgAnexar.Size = New System.Drawing.Size(50, 17)
        Me.tgAnexar.Style = MetroFramework.MetroColorStyle.Green
        Me.tgAnexar.TabIndex = 22
        Me.tgAnexar.Text = "Off"
        Me.tgAnexar.UseSelectable = True
        '
        'lblUsuarioSQL
        '
        Me.lblUsuarioSQL.Location = New System.Drawing.Point(70, 233)
        Me.lblUsuarioSQL.Name = "lblUsuarioSQL"
        Me.lblUsuarioSQL.Size = New System.Drawing.Size(245, 19)
        Me.lblUsuarioSQL.TabIndex = 21
        Me.lblUsuarioSQL.Text = "Atualizar usuário do SQL Server"
        Me.lblUsuarioSQL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblUsuarioSQL.UseCustomForeColor = True
        '
        'tgUsuarioSQL
        '
        Me.tgUsuarioSQL.AutoSize = True
        Me.tgUsuarioSQL.DisplayStatus = False
        Me.tgUsuarioSQL.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgUsuarioSQL.Location = New System.Drawing.Point(14, 235)
        Me.tgUsuarioSQL.Name = "tgUsuarioSQL"
        Me.tgUsuarioSQL.Size = New System.Drawing.Size(50, 17)
        Me.tgUsuarioSQL.Style = MetroFramework.MetroColorStyle.Green
        Me.tgUsuarioSQL.TabIndex = 20
        Me.tgUsuarioSQL.Text = "Off"
        Me.tgUsuarioSQL.UseSelectable = True
        '
        'lblBackup
        '
        Me.lblBackup.Location = New System.Drawing.Point(414, 85)
        Me.lblBackup.Name = "lblBackup"
        Me.lblBackup.Size = New System.Drawing.Size(254, 19)
        Me.lblBackup.TabIndex = 19
        Me.lblBackup.Text = "Terminal de Backup"
        Me.lblBackup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBackup.UseCustomForeColor = True
        '
        'tgBackup
        '
        Me.tgBackup.AutoSize = True
        Me.tgBackup.DisplayStatus = False
        Me.tgBackup.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgBackup.Location = New System.Drawing.Point(358, 87)
        Me.tgBackup.Name = "tgBackup"
        Me.tgBackup.Size = New System.Drawing.Size(50, 17)
        Me.tgBackup.Style = MetroFramework.MetroColorStyle.Green
        Me.tgBackup.TabIndex = 18
        Me.tgBackup.Text = "Off"
        Me.tgBackup.UseSelectable = True
        '
        'lblInicializar
        '
        Me.lblInicializar.Location = New System.Drawing.Point(414, 143)
        Me.lblInicializar.Name = "lblInicializar"
        Me.lblInicializar.Size = New System.Drawing.Size(254, 19)
        Me.lblInicializar.TabIndex = 17
        Me.lblInicializar.Text = "Atalhos do Sistema no inicializar"
        Me.lblInicializar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInicializar.UseCustomForeColor = True
        Me.lblInicializar.Visible = False
        '
        'tgInicializar
        '
        Me.tgInicializar.AutoSize = True
        Me.tgInicializar.DisplayStatus = False
        Me.tgInicializar.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgInicializar.Location = New System.Drawing.Point(358, 145)
        Me.tgInicializar.Name = "tgInicializar"
        Me.tgInicializar.Size = New System.Drawing.Size(50, 17)
        Me.tgInicializar.Style = MetroFramework.MetroColorStyle.Green
        Me.tgInicializar.TabIndex = 16
        Me.tgInicializar.Text = "Off"
        Me.tgInicializar.UseSelectable = True
        Me.tgInicializar.Visible = False
        '
        'lblAtalho
        '
        Me.lblAtalho.Location = New System.Drawing.Point(414, 53)
        Me.lblAtalho.Name = "lblAtalho"
        Me.lblAtalho.Size = New System.Drawing.Size(254, 19)
        Me.lblAtalho.TabIndex = 15
        Me.lblAtalho.Text = "Atalhos do Sistema no desktop"
        Me.lblAtalho.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAtalho.UseCustomForeColor = True
        '
        'tgAtalho
        '
        Me.tgAtalho.AutoSize = True
        Me.tgAtalho.DisplayStatus = False
        Me.tgAtalho.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgAtalho.Location = New System.Drawing.Point(358, 55)
        Me.tgAtalho.Name = "tgAtalho"
        Me.tgAtalho.Size = New System.Drawing.Size(50, 17)
        Me.tgAtalho.Style = MetroFramework.MetroColorStyle.Green
        Me.tgAtalho.TabIndex = 14
        Me.tgAtalho.Text = "Off"
        Me.tgAtalho.UseSelectable = True
        '
        'lblSQL
        '
        Me.lblSQL.Location = New System.Drawing.Point(70, 203)
        Me.lblSQL.Name = "lblSQL"
        Me.lblSQL.Size = New System.Drawing.Size(245, 19)
        Me.lblSQL.TabIndex = 13
        Me.lblSQL.Text = "SQL Server 2008 R2"
        Me.lblSQL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSQL.UseCustomForeColor = True
        '
        'tgSQL
        '
        Me.tgSQL.AutoSize = True
        Me.tgSQL.DisplayStatus = False
        Me.tgSQL.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgSQL.Location = New System.Drawing.Point(14, 205)
        Me.tgSQL.Name = "tgSQL"
        Me.tgSQL.Size = New System.Drawing.Size(50, 17)
        Me.tgSQL.Style = MetroFramework.MetroColorStyle.Green
        Me.tgSQL.TabIndex = 12
        Me.tgSQL.Text = "Off"
        Me.tgSQL.UseSelectable = True
        '
        'lblOpcoesEnergia
        '
        Me.lblOpcoesEnergia.Location = New System.Drawing.Point(70, 113)
        Me.lblOpcoesEnergia.Name = "lblOpcoesEnergia"
        Me.lblOpcoesEnergia.Size = New System.Drawing.Size(254, 19)
        Me.lblOpcoesEnergia.TabIndex = 11
        Me.lblOpcoesEnergia.Text = "Opções de energia do Windows"
        Me.lblOpcoesEnergia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOpcoesEnergia.UseCustomForeColor = True
        '
        'tgOpcoesEnergia
        '
        Me.tgOpcoesEnergia.AutoSize = True
        Me.tgOpcoesEnergia.DisplayStatus = False
        Me.tgOpcoesEnergia.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgOpcoesEnergia.Location = New System.Drawing.Point(14, 115)
        Me.tgOpcoesEnergia.Name = "tgOpcoesEnergia"
        Me.tgOpcoesEnergia.Size = New System.Drawing.Size(50, 17)
        Me.tgOpcoesEnergia.Style = MetroFramework.MetroColorStyle.Green
        Me.tgOpcoesEnergia.TabIndex = 10
        Me.tgOpcoesEnergia.Text = "Off"
        Me.tgOpcoesEnergia.UseSelectable = True
        '
        'lblFirewall
        '
        Me.lblFirewall.Location = New System.Drawing.Point(70, 83)
        Me.lblFirewall.Name = "lblFirewall"
        Me.lblFirewall.Size = New System.Drawing.Size(254, 19)
        Me.lblFirewall.TabIndex = 9
        Me.lblFirewall.Text = "Firewall do Windows"
        Me.lblFirewall.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFirewall.UseCustomForeColor = True
        '
        'tgFirewall
        '
        Me.tgFirewall.AutoSize = True
        Me.tgFirewall.DisplayStatus = False
        Me.tgFirewall.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgFirewall.Location = New System.Drawing.Point(14, 85)
        Me.tgFirewall.Name = "tgFirewall"
        Me.tgFirewall.Size = New System.Drawing.Size(50, 17)
        Me.tgFirewall.Style = MetroFramework.MetroColorStyle.Green
        Me.tgFirewall.TabIndex = 8
        Me.tgFirewall.Text = "Off"
        Me.tgFirewall.UseSelectable = True
        '
        'lblCompartilhamento
        '
        Me.lblCompartilhamento.Location = New System.Drawing.Point(414, 23)
        Me.lblCompartilhamento.Name = "lblCompartilhamento"
        Me.lblCompartilhamento.Size = New System.Drawing.Size(254, 19)
        Me.lblCompartilhamento.TabIndex = 7
        Me.lblCompartilhamento.Text = "Compartilhamento de diretórios"
        Me.lblCompartilhamento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCompartilhamento.UseCustomForeColor = True
        '
        'tgCompartilhamento
        '
        Me.tgCompartilhamento.AutoSize = True
        Me.tgCompartilhamento.DisplayStatus = False
        Me.tgCompartilhamento.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgCompartilhamento.Location = New System.Drawing.Point(358, 25)
        Me.tgCompartilhamento.Name = "tgCompartilhamento"
        Me.tgCompartilhamento.Size = New System.Drawing.Size(50, 17)
        Me.tgCompartilhamento.Style = MetroFramework.MetroColorStyle.Green
        Me.tgCompartilhamento.TabIndex = 6
        Me.tgCompartilhamento.Text = "Off"
        Me.tgCompartilhamento.UseSelectable = True
        '
        'lblSegurancaDisco
        '
        Me.lblSegurancaDisco.Location = New System.Drawing.Point(70, 53)
        Me.lblSegurancaDisco.Name = "lblSegurancaDisco"
        Me.lblSegurancaDisco.Size = New System.Drawing.Size(254, 19)
        Me.lblSegurancaDisco.TabIndex = 5
        Me.lblSegurancaDisco.Text = "Segurança disco local C:\"
        Me.lblSegurancaDisco.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSegurancaDisco.UseCustomForeColor = True
        '
        'tgSegurancaDisco
        '
        Me.tgSegurancaDisco.AutoSize = True
        Me.tgSegurancaDisco.DisplayStatus = False
        Me.tgSegurancaDisco.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgSegurancaDisco.Location = New System.Drawing.Point(14, 55)
        Me.tgSegurancaDisco.Name = "tgSegurancaDisco"
        Me.tgSegurancaDisco.Size = New System.Drawing.Size(50, 17)
        Me.tgSegurancaDisco.Style = MetroFramework.MetroColorStyle.Green
        Me.tgSegurancaDisco.TabIndex = 4
        Me.tgSegurancaDisco.Text = "Off"
        Me.tgSegurancaDisco.UseSelectable = True
        '
        'lblCentralAcoes
        '
        Me.lblCentralAcoes.Location = New System.Drawing.Point(70, 23)
        Me.lblCentralAcoes.Name = "lblCentralAcoes"
        Me.lblCentralAcoes.Size = New System.Drawing.Size(254, 19)
        Me.lblCentralAcoes.TabIndex = 3
        Me.lblCentralAcoes.Text = "Central de ações do Windows"
        Me.lblCentralAcoes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCentralAcoes.UseCustomForeColor = True
        '
        'tgCentralAcoes
        '
        Me.tgCentralAcoes.AutoSize = True
        Me.tgCentralAcoes.DisplayStatus = False
        Me.tgCentralAcoes.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgCentralAcoes.Location = New System.Drawing.Point(14, 25)
        Me.tgCentralAcoes.Name = "tgCentralAcoes"
        Me.tgCentralAcoes.Size = New System.Drawing.Size(50, 17)
        Me.tgCentralAcoes.Style = MetroFramework.MetroColorStyle.Green
        Me.tgCentralAcoes.TabIndex = 2
        Me.tgCentralAcoes.Text = "Off"
        Me.tgCentralAcoes.UseSelectable = True
        '
        'tbTerminal
        '
        Me.tbTerminal.Controls.Add(Me.pnTerminal)
        Me.tbTerminal.HorizontalScrollbarBarColor = True
        Me.tbTerminal.HorizontalScrollbarHighlightOnWheel = False
        Me.tbTerminal.HorizontalScrollbarSize = 10
        Me.tbTerminal.Location = New System.Drawing.Point(4, 38)
        Me.tbTerminal.Name = "tbTerminal"
        Me.tbTerminal.Size = New System.Drawing.Size(703, 350)
        Me.tbTerminal.TabIndex = 1
        Me.tbTerminal.Text = "                                    Terminal                                    "
        Me.tbTerminal.VerticalScrollbarBarColor = True
        Me.tbTerminal.VerticalScrollbarHighlightOnWheel = False
        Me.tbTerminal.VerticalScrollbarSize = 10
        '
        'pnTerminal
        '
        Me.pnTerminal.Controls.Add(Me.lblfontesT)
        Me.pnTerminal.Controls.Add(Me.tgfontesT)
        Me.pnTerminal.Controls.Add(Me.lbldllimpT)
        Me.pnTerminal.Controls.Add(Me.tgdllimpT)
        Me.pnTerminal.Controls.Add(Me.lbldllT)
        Me.pnTerminal.Controls.Add(Me.tgdllT)
        Me.pnTerminal.Controls.Add(Me.lblFormatoDataT)
        Me.pnTerminal.Controls.Add(Me.tgFormatoDataT)
        Me.pnTerminal.Controls.Add(Me.lblBackupT)
        Me.pnTerminal.Controls.Add(Me.tgBackupT)
        Me.pnTerminal.Controls.Add(Me.lblAtalhoT)
        Me.pnTerminal.Controls.Add(Me.tgAtalhoT)
        Me.pnTerminal.Controls.Add(Me.lblNativeClient)
        Me.pnTerminal.Controls.Add(Me.tgNativeClient)
        Me.pnTerminal.Controls.Add(Me.lblOpcoesEnergiaT)
        Me.pnTerminal.Controls.Add(Me.tgOpcoesEnergiaT)
        Me.pnTerminal.Controls.Add(Me.lblFirewallT)
        Me.pnTerminal.Controls.Add(Me.tgFirewallT)
        Me.pnTerminal.Controls.Add(Me.lblSegurancaDiscoT)
        Me.pnTerminal.Controls.Add(Me.tgSegurancaDiscoT)
        Me.pnTerminal.Controls.Add(Me.lblCentralAcoesT)
        Me.pnTerminal.Controls.Add(Me.tgCentralAcoesT)
        Me.pnTerminal.Enabled = False
        Me.pnTerminal.HorizontalScrollbarBarColor = True
        Me.pnTerminal.HorizontalScrollbarHighlightOnWheel = False
        Me.pnTerminal.HorizontalScrollbarSize = 10
        Me.pnTerminal.Location = New System.Drawing.Point(3, 3)
        Me.pnTerminal.Name = "pnTerminal"
        Me.pnTerminal.Size = New System.Drawing.Size(690, 345)
        Me.pnTerminal.TabIndex = 3
        Me.pnTerminal.VerticalScrollbarBarColor = True
        Me.pnTerminal.VerticalScrollbarHighlightOnWheel = False
        Me.pnTerminal.VerticalScrollbarSize = 10
        '
        'lblfontesT
        '
        Me.lblfontesT.Location = New System.Drawing.Point(414, 263)
        Me.lblfontesT.Name = "lblfontesT"
        Me.lblfontesT.Size = New System.Drawing.Size(254, 19)
        Me.lblfontesT.TabIndex = 55
        Me.lblfontesT.Text = "Instalar fontes"
        Me.lblfontesT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblfontesT.UseCustomForeColor = True
        '
        'tgfontesT
        '
        Me.tgfontesT.AutoSize = True
        Me.tgfontesT.DisplayStatus = False
        Me.tgfontesT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgfontesT.Location = New System.Drawing.Point(358, 265)
        Me.tgfontesT.Name = "tgfontesT"
        Me.tgfontesT.Size = New System.Drawing.Size(50, 17)
        Me.tgfontesT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgfontesT.TabIndex = 54
        Me.tgfontesT.Text = "Off"
        Me.tgfontesT.UseSelectable = True
        '
        'lbldllimpT
        '
        Me.lbldllimpT.Location = New System.Drawing.Point(414, 233)
        Me.lbldllimpT.Name = "lbldllimpT"
        Me.lbldllimpT.Size = New System.Drawing.Size(254, 19)
        Me.lbldllimpT.TabIndex = 53
        Me.lbldllimpT.Text = "DLL's Impressoras fiscais"
        Me.lbldllimpT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbldllimpT.UseCustomForeColor = True
        '
        'tgdllimpT
        '
        Me.tgdllimpT.AutoSize = True
        Me.tgdllimpT.DisplayStatus = False
        Me.tgdllimpT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgdllimpT.Location = New System.Drawing.Point(358, 235)
        Me.tgdllimpT.Name = "tgdllimpT"
        Me.tgdllimpT.Size = New System.Drawing.Size(50, 17)
        Me.tgdllimpT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgdllimpT.TabIndex = 52
        Me.tgdllimpT.Text = "Off"
        Me.tgdllimpT.UseSelectable = True
        '
        'lbldllT
        '
        Me.lbldllT.Location = New System.Drawing.Point(414, 203)
        Me.lbldllT.Name = "lbldllT"
        Me.lbldllT.Size = New System.Drawing.Size(254, 19)
        Me.lbldllT.TabIndex = 51
        Me.lbldllT.Text = "Registrar DLL VB6"
        Me.lbldllT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbldllT.UseCustomForeColor = True
        '
        'tgdllT
        '
        Me.tgdllT.AutoSize = True
        Me.tgdllT.DisplayStatus = False
        Me.tgdllT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgdllT.Location = New System.Drawing.Point(358, 205)
        Me.tgdllT.Name = "tgdllT"
        Me.tgdllT.Size = New System.Drawing.Size(50, 17)
        Me.tgdllT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgdllT.TabIndex = 50
        Me.tgdllT.Text = "Off"
        Me.tgdllT.UseSelectable = True
        '
        'lblFormatoDataT
        '
        Me.lblFormatoDataT.Location = New System.Drawing.Point(70, 143)
        Me.lblFormatoDataT.Name = "lblFormatoDataT"
        Me.lblFormatoDataT.Size = New System.Drawing.Size(254, 19)
        Me.lblFormatoDataT.TabIndex = 49
        Me.lblFormatoDataT.Text = "Formato de data e hora"
        Me.lblFormatoDataT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFormatoDataT.UseCustomForeColor = True
        '
        'tgFormatoDataT
        '
        Me.tgFormatoDataT.AutoSize = True
        Me.tgFormatoDataT.DisplayStatus = False
        Me.tgFormatoDataT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgFormatoDataT.Location = New System.Drawing.Point(14, 145)
        Me.tgFormatoDataT.Name = "tgFormatoDataT"
        Me.tgFormatoDataT.Size = New System.Drawing.Size(50, 17)
        Me.tgFormatoDataT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgFormatoDataT.TabIndex = 48
        Me.tgFormatoDataT.Text = "Off"
        Me.tgFormatoDataT.UseSelectable = True
        '
        'lblBackupT
        '
        Me.lblBackupT.Location = New System.Drawing.Point(414, 53)
        Me.lblBackupT.Name = "lblBackupT"
        Me.lblBackupT.Size = New System.Drawing.Size(245, 19)
        Me.lblBackupT.TabIndex = 43
        Me.lblBackupT.Text = "Terminal de Backup"
        Me.lblBackupT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblBackupT.UseCustomForeColor = True
        '
        'tgBackupT
        '
        Me.tgBackupT.AutoSize = True
        Me.tgBackupT.DisplayStatus = False
        Me.tgBackupT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgBackupT.Location = New System.Drawing.Point(358, 55)
        Me.tgBackupT.Name = "tgBackupT"
        Me.tgBackupT.Size = New System.Drawing.Size(50, 17)
        Me.tgBackupT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgBackupT.TabIndex = 42
        Me.tgBackupT.Text = "Off"
        Me.tgBackupT.UseSelectable = True
        '
        'lblAtalhoT
        '
        Me.lblAtalhoT.Location = New System.Drawing.Point(414, 23)
        Me.lblAtalhoT.Name = "lblAtalhoT"
        Me.lblAtalhoT.Size = New System.Drawing.Size(245, 19)
        Me.lblAtalhoT.TabIndex = 39
        Me.lblAtalhoT.Text = "Atalhos do Sistema no desktop"
        Me.lblAtalhoT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAtalhoT.UseCustomForeColor = True
        '
        'tgAtalhoT
        '
        Me.tgAtalhoT.AutoSize = True
        Me.tgAtalhoT.DisplayStatus = False
        Me.tgAtalhoT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgAtalhoT.Location = New System.Drawing.Point(358, 25)
        Me.tgAtalhoT.Name = "tgAtalhoT"
        Me.tgAtalhoT.Size = New System.Drawing.Size(50, 17)
        Me.tgAtalhoT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgAtalhoT.TabIndex = 38
        Me.tgAtalhoT.Text = "Off"
        Me.tgAtalhoT.UseSelectable = True
        '
        'lblNativeClient
        '
        Me.lblNativeClient.Location = New System.Drawing.Point(74, 203)
        Me.lblNativeClient.Name = "lblNativeClient"
        Me.lblNativeClient.Size = New System.Drawing.Size(245, 19)
        Me.lblNativeClient.TabIndex = 37
        Me.lblNativeClient.Text = "SQL Native Client 10"
        Me.lblNativeClient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNativeClient.UseCustomForeColor = True
        '
        'tgNativeClient
        '
        Me.tgNativeClient.AutoSize = True
        Me.tgNativeClient.DisplayStatus = False
        Me.tgNativeClient.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgNativeClient.Location = New System.Drawing.Point(14, 205)
        Me.tgNativeClient.Name = "tgNativeClient"
        Me.tgNativeClient.Size = New System.Drawing.Size(50, 17)
        Me.tgNativeClient.Style = MetroFramework.MetroColorStyle.Green
        Me.tgNativeClient.TabIndex = 36
        Me.tgNativeClient.Text = "Off"
        Me.tgNativeClient.UseSelectable = True
        '
        'lblOpcoesEnergiaT
        '
        Me.lblOpcoesEnergiaT.Location = New System.Drawing.Point(70, 113)
        Me.lblOpcoesEnergiaT.Name = "lblOpcoesEnergiaT"
        Me.lblOpcoesEnergiaT.Size = New System.Drawing.Size(254, 19)
        Me.lblOpcoesEnergiaT.TabIndex = 35
        Me.lblOpcoesEnergiaT.Text = "Opções de energia do Windows"
        Me.lblOpcoesEnergiaT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOpcoesEnergiaT.UseCustomForeColor = True
        '
        'tgOpcoesEnergiaT
        '
        Me.tgOpcoesEnergiaT.AutoSize = True
        Me.tgOpcoesEnergiaT.DisplayStatus = False
        Me.tgOpcoesEnergiaT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgOpcoesEnergiaT.Location = New System.Drawing.Point(14, 115)
        Me.tgOpcoesEnergiaT.Name = "tgOpcoesEnergiaT"
        Me.tgOpcoesEnergiaT.Size = New System.Drawing.Size(50, 17)
        Me.tgOpcoesEnergiaT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgOpcoesEnergiaT.TabIndex = 34
        Me.tgOpcoesEnergiaT.Text = "Off"
        Me.tgOpcoesEnergiaT.UseSelectable = True
        '
        'lblFirewallT
        '
        Me.lblFirewallT.Location = New System.Drawing.Point(70, 83)
        Me.lblFirewallT.Name = "lblFirewallT"
        Me.lblFirewallT.Size = New System.Drawing.Size(254, 19)
        Me.lblFirewallT.TabIndex = 33
        Me.lblFirewallT.Text = "Firewall do Windows"
        Me.lblFirewallT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFirewallT.UseCustomForeColor = True
        '
        'tgFirewallT
        '
        Me.tgFirewallT.AutoSize = True
        Me.tgFirewallT.DisplayStatus = False
        Me.tgFirewallT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgFirewallT.Location = New System.Drawing.Point(14, 85)
        Me.tgFirewallT.Name = "tgFirewallT"
        Me.tgFirewallT.Size = New System.Drawing.Size(50, 17)
        Me.tgFirewallT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgFirewallT.TabIndex = 32
        Me.tgFirewallT.Text = "Off"
        Me.tgFirewallT.UseSelectable = True
        '
        'lblSegurancaDiscoT
        '
        Me.lblSegurancaDiscoT.Location = New System.Drawing.Point(70, 53)
        Me.lblSegurancaDiscoT.Name = "lblSegurancaDiscoT"
        Me.lblSegurancaDiscoT.Size = New System.Drawing.Size(254, 19)
        Me.lblSegurancaDiscoT.TabIndex = 29
        Me.lblSegurancaDiscoT.Text = "Segurança disco local C:\"
        Me.lblSegurancaDiscoT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSegurancaDiscoT.UseCustomForeColor = True
        '
        'tgSegurancaDiscoT
        '
        Me.tgSegurancaDiscoT.AutoSize = True
        Me.tgSegurancaDiscoT.DisplayStatus = False
        Me.tgSegurancaDiscoT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgSegurancaDiscoT.Location = New System.Drawing.Point(14, 55)
        Me.tgSegurancaDiscoT.Name = "tgSegurancaDiscoT"
        Me.tgSegurancaDiscoT.Size = New System.Drawing.Size(50, 17)
        Me.tgSegurancaDiscoT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgSegurancaDiscoT.TabIndex = 28
        Me.tgSegurancaDiscoT.Text = "Off"
        Me.tgSegurancaDiscoT.UseSelectable = True
        '
        'lblCentralAcoesT
        '
        Me.lblCentralAcoesT.Location = New System.Drawing.Point(70, 23)
        Me.lblCentralAcoesT.Name = "lblCentralAcoesT"
        Me.lblCentralAcoesT.Size = New System.Drawing.Size(254, 19)
        Me.lblCentralAcoesT.TabIndex = 27
        Me.lblCentralAcoesT.Text = "Central de ações do Windows"
        Me.lblCentralAcoesT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCentralAcoesT.UseCustomForeColor = True
        '
        'tgCentralAcoesT
        '
        Me.tgCentralAcoesT.AutoSize = True
        Me.tgCentralAcoesT.DisplayStatus = False
        Me.tgCentralAcoesT.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgCentralAcoesT.Location = New System.Drawing.Point(14, 25)
        Me.tgCentralAcoesT.Name = "tgCentralAcoesT"
        Me.tgCentralAcoesT.Size = New System.Drawing.Size(50, 17)
        Me.tgCentralAcoesT.Style = MetroFramework.MetroColorStyle.Green
        Me.tgCentralAcoesT.TabIndex = 26
        Me.tgCentralAcoesT.Text = "Off"
        Me.tgCentralAcoesT.UseSelectable = True
        '
        'btAlterar
        '
        Me.btAlterar.ActiveControl = Nothing
        Me.btAlterar.BackColor = System.Drawing.Color.White
        Me.btAlterar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btAlterar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btAlterar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btAlterar.Location = New System.Drawing.Point(270, 498)
        Me.btAlterar.Name = "btAlterar"
        Me.btAlterar.Size = New System.Drawing.Size(98, 42)
        Me.btAlterar.Style = MetroFramework.MetroColorStyle.White
        Me.btAlterar.TabIndex = 0
        Me.btAlterar.Text = "Alterar"
        Me.btAlterar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btAlterar.TileImage = My.Resources.Resources._1462228239_editor_pencil_pen_edit_write_glyph
        Me.btAlterar.TileImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btAlterar.UseCustomForeColor = True
        Me.btAlterar.UseSelectable = True
        Me.btAlterar.UseTileImage = True
        '
        'btExecutar
        '
        Me.btExecutar.ActiveControl = Nothing
        Me.btExecutar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btExecutar.Location = New System.Drawing.Point(380, 498)
        Me.btExecutar.Name = "btExecutar"
        Me.btExecutar.Size = New System.Drawing.Size(98, 42)
        Me.btExecutar.Style = MetroFramework.MetroColorStyle.White
        Me.btExecutar.TabIndex = 1
        Me.btExecutar.Text = "Executar"
        Me.btExecutar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btExecutar.Theme = MetroFramework.MetroThemeStyle.Light
        Me.btExecutar.TileImage = My.Resources.Resources._1462227326_Play01
        Me.btExecutar.TileImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btExecutar.UseCustomForeColor = True
        Me.btExecutar.UseSelectable = True
        Me.btExecutar.UseTileImage = True
        '
        'btAdvertencia
        '
        Me.btAdvertencia.ActiveControl = Nothing
        Me.btAdvertencia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btAdvertencia.Location = New System.Drawing.Point(684, 455)
        Me.btAdvertencia.Name = "btAdvertencia"
        Me.btAdvertencia.Size = New System.Drawing.Size(32, 33)
        Me.btAdvertencia.Style = MetroFramework.MetroColorStyle.White
        Me.btAdvertencia.TabIndex = 2
        Me.btAdvertencia.TileImage = My.Resources.Resources._1462227338_caution
        Me.btAdvertencia.UseSelectable = True
        Me.btAdvertencia.UseTileImage = True
        Me.btAdvertencia.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.FontSize = MetroFramework.MetroLabelSize.Tall
        Me.lblStatus.Location = New System.Drawing.Point(110, 460)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(529, 30)
        Me.lblStatus.TabIndex = 30
        Me.lblStatus.Text = "Inicie o processo de Instalação"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatus.UseCustomForeColor = True
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 552)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btAlterar)
        Me.Controls.Add(Me.btExecutar)
        Me.Controls.Add(Me.tcPrincipal)
        Me.Controls.Add(Me.btAdvertencia)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrincipal"
        Me.Resizable = False
        Me.Style = MetroFramework.MetroColorStyle.Green
        Me.Text = "Instalador JALVELIO"
        Me.tcPrincipal.ResumeLayout(False)
        Me.tbServidor.ResumeLayout(False)
        Me.pnServidor.ResumeLayout(False)
        Me.pnServidor.PerformLayout()
        Me.tbTerminal.ResumeLayout(False)
        Me.pnTerminal.ResumeLayout(False)
        Me.pnTerminal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcPrincipal As MetroFramework.Controls.MetroTabControl
    Friend WithEvents tbServidor As MetroFramework.Controls.MetroTabPage
    Friend WithEvents tbTerminal As MetroFramework.Controls.MetroTabPage
    Friend WithEvents pnTerminal As MetroFramework.Controls.MetroPanel
    Friend WithEvents pnServidor As MetroFramework.Controls.MetroPanel
    Friend WithEvents lblBackup As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgBackup As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblInicializar As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgInicializar As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblAtalho As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgAtalho As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblSQL As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgSQL As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblOpcoesEnergia As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgOpcoesEnergia As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblFirewall As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgFirewall As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblCompartilhamento As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgCompartilhamento As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblSegurancaDisco As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgSegurancaDisco As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblCentralAcoes As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgCentralAcoes As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblUsuarioSQL As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgUsuarioSQL As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblFormatoData As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgFormatoData As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblFormatoDataT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgFormatoDataT As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblBackupT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgBackupT As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblAtalhoT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgAtalhoT As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblNativeClient As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgNativeClient As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblOpcoesEnergiaT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgOpcoesEnergiaT As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblFirewallT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgFirewallT As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblSegurancaDiscoT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgSegurancaDiscoT As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblCentralAcoesT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgCentralAcoesT As MetroFramework.Controls.MetroToggle
    Friend WithEvents btExecutar As MetroFramework.Controls.MetroTile
    Friend WithEvents btAdvertencia As MetroFramework.Controls.MetroTile
    Friend WithEvents btAlterar As MetroFramework.Controls.MetroTile
    Friend WithEvents lblfontes As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgFontes As MetroFramework.Controls.MetroToggle
    Friend WithEvents lbldllimp As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgdllimp As MetroFramework.Controls.MetroToggle
    Friend WithEvents lbldll As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgdll As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblfontesT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgfontesT As MetroFramework.Controls.MetroToggle
    Friend WithEvents lbldllimpT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgdllimpT As MetroFramework.Controls.MetroToggle
    Friend WithEvents lbldllT As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgdllT As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblRestaurar As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgRestaurar As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblAnexar As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgAnexar As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblStatus As MetroFramework.Controls.MetroLabel
End Class
