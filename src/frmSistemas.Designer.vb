<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSistemas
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
        Me.lblSngpc = New MetroFramework.Controls.MetroLabel()
        Me.tgSngpc = New MetroFramework.Controls.MetroToggle()
        Me.lblEcf = New MetroFramework.Controls.MetroLabel()
        Me.tgEcf = New MetroFramework.Controls.MetroToggle()
        Me.lblBackup = New MetroFramework.Controls.MetroLabel()
        Me.tgBackup = New MetroFramework.Controls.MetroToggle()
        Me.lblViaShopper = New MetroFramework.Controls.MetroLabel()
        Me.tgViaShopper = New MetroFramework.Controls.MetroToggle()
        Me.lblViaFarma = New MetroFramework.Controls.MetroLabel()
        Me.tgViaFarma = New MetroFramework.Controls.MetroToggle()
        Me.lblNFe = New MetroFramework.Controls.MetroLabel()
        Me.tgNFe = New MetroFramework.Controls.MetroToggle()
        Me.btGravar = New MetroFramework.Controls.MetroTile()
        Me.SuspendLayout()
        '
        'lblSngpc
        '
        Me.lblSngpc.Location = New System.Drawing.Point(136, 196)
        Me.lblSngpc.Name = "lblSngpc"
        Me.lblSngpc.Size = New System.Drawing.Size(157, 19)
        Me.lblSngpc.TabIndex = 35
        Me.lblSngpc.Text = "JALVELIO - SNGPC"
        Me.lblSngpc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tgSngpc
        '
        Me.tgSngpc.AutoSize = True
        Me.tgSngpc.DisplayStatus = False
        Me.tgSngpc.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgSngpc.Location = New System.Drawing.Point(80, 198)
        Me.tgSngpc.Name = "tgSngpc"
        Me.tgSngpc.Size = New System.Drawing.Size(50, 17)
        Me.tgSngpc.Style = MetroFramework.MetroColorStyle.Green
        Me.tgSngpc.TabIndex = 34
        Me.tgSngpc.Text = "Off"
        Me.tgSngpc.UseSelectable = True
        '
        'lblEcf
        '
        Me.lblEcf.Location = New System.Drawing.Point(136, 167)
        Me.lblEcf.Name = "lblEcf"
        Me.lblEcf.Size = New System.Drawing.Size(157, 19)
        Me.lblEcf.TabIndex = 33
        Me.lblEcf.Text = "JALVELIO - ECF"
        Me.lblEcf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tgEcf
        '
        Me.tgEcf.AutoSize = True
        Me.tgEcf.DisplayStatus = False
        Me.tgEcf.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgEcf.Location = New System.Drawing.Point(80, 169)
        Me.tgEcf.Name = "tgEcf"
        Me.tgEcf.Size = New System.Drawing.Size(50, 17)
        Me.tgEcf.Style = MetroFramework.MetroColorStyle.Green
        Me.tgEcf.TabIndex = 32
        Me.tgEcf.Text = "Off"
        Me.tgEcf.UseSelectable = True
        '
        'lblBackup
        '
        Me.lblBackup.Location = New System.Drawing.Point(136, 257)
        Me.lblBackup.Name = "lblBackup"
        Me.lblBackup.Size = New System.Drawing.Size(157, 19)
        Me.lblBackup.TabIndex = 31
        Me.lblBackup.Text = "JALVELIO - Backup"
        Me.lblBackup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tgBackup
        '
        Me.tgBackup.AutoSize = True
        Me.tgBackup.DisplayStatus = False
        Me.tgBackup.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgBackup.Location = New System.Drawing.Point(80, 259)
        Me.tgBackup.Name = "tgBackup"
        Me.tgBackup.Size = New System.Drawing.Size(50, 17)
        Me.tgBackup.Style = MetroFramework.MetroColorStyle.Green
        Me.tgBackup.TabIndex = 30
        Me.tgBackup.Text = "Off"
        Me.tgBackup.UseSelectable = True
        '
        'lblViaShopper
        '
        Me.lblViaShopper.Location = New System.Drawing.Point(136, 137)
        Me.lblViaShopper.Name = "lblViaShopper"
        Me.lblViaShopper.Size = New System.Drawing.Size(157, 19)
        Me.lblViaShopper.TabIndex = 29
        Me.lblViaShopper.Text = "JALVELIO - SHOP"
        Me.lblViaShopper.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tgViaShopper
        '
        Me.tgViaShopper.AutoSize = True
        Me.tgViaShopper.DisplayStatus = False
        Me.tgViaShopper.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgViaShopper.Location = New System.Drawing.Point(80, 139)
        Me.tgViaShopper.Name = "tgViaShopper"
        Me.tgViaShopper.Size = New System.Drawing.Size(50, 17)
        Me.tgViaShopper.Style = MetroFramework.MetroColorStyle.Green
        Me.tgViaShopper.TabIndex = 28
        Me.tgViaShopper.Text = "Off"
        Me.tgViaShopper.UseSelectable = True
        '
        'lblViaFarma
        '
        Me.lblViaFarma.Location = New System.Drawing.Point(136, 107)
        Me.lblViaFarma.Name = "lblViaFarma"
        Me.lblViaFarma.Size = New System.Drawing.Size(157, 19)
        Me.lblViaFarma.TabIndex = 27
        Me.lblViaFarma.Text = "JALVELIO - FARMA"
        Me.lblViaFarma.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tgViaFarma
        '
        Me.tgViaFarma.AutoSize = True
        Me.tgViaFarma.DisplayStatus = False
        Me.tgViaFarma.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgViaFarma.Location = New System.Drawing.Point(80, 109)
        Me.tgViaFarma.Name = "tgViaFarma"
        Me.tgViaFarma.Size = New System.Drawing.Size(50, 17)
        Me.tgViaFarma.Style = MetroFramework.MetroColorStyle.Green
        Me.tgViaFarma.TabIndex = 26
        Me.tgViaFarma.Text = "Off"
        Me.tgViaFarma.UseSelectable = True
        '
        'lblNFe
        '
        Me.lblNFe.Location = New System.Drawing.Point(136, 227)
        Me.lblNFe.Name = "lblNFe"
        Me.lblNFe.Size = New System.Drawing.Size(157, 19)
        Me.lblNFe.TabIndex = 37
        Me.lblNFe.Text = "JALVELIO - NFe"
        Me.lblNFe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tgNFe
        '
        Me.tgNFe.AutoSize = True
        Me.tgNFe.DisplayStatus = False
        Me.tgNFe.FontWeight = MetroFramework.MetroLinkWeight.Light
        Me.tgNFe.Location = New System.Drawing.Point(80, 229)
        Me.tgNFe.Name = "tgNFe"
        Me.tgNFe.Size = New System.Drawing.Size(50, 17)
        Me.tgNFe.Style = MetroFramework.MetroColorStyle.Green
        Me.tgNFe.TabIndex = 36
        Me.tgNFe.Text = "Off"
        Me.tgNFe.UseSelectable = True
        '
        'btGravar
        '
        Me.btGravar.ActiveControl = Nothing
        Me.btGravar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btGravar.Location = New System.Drawing.Point(113, 320)
        Me.btGravar.Name = "btGravar"
        Me.btGravar.Size = New System.Drawing.Size(146, 45)
        Me.btGravar.Style = MetroFramework.MetroColorStyle.Green
        Me.btGravar.TabIndex = 38
        Me.btGravar.Text = "Gravar"
        Me.btGravar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btGravar.UseSelectable = True
        '
        'frmSistemas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 409)
        Me.Controls.Add(Me.btGravar)
        Me.Controls.Add(Me.lblNFe)
        Me.Controls.Add(Me.tgNFe)
        Me.Controls.Add(Me.lblSngpc)
        Me.Controls.Add(Me.tgSngpc)
        Me.Controls.Add(Me.lblEcf)
        Me.Controls.Add(Me.tgEcf)
        Me.Controls.Add(Me.lblBackup)
        Me.Controls.Add(Me.tgBackup)
        Me.Controls.Add(Me.lblViaShopper)
        Me.Controls.Add(Me.tgViaShopper)
        Me.Controls.Add(Me.lblViaFarma)
        Me.Controls.Add(Me.tgViaFarma)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSistemas"
        Me.Resizable = False
        Me.Style = MetroFramework.MetroColorStyle.Green
        Me.Text = "Sistemas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblSngpc As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgSngpc As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblEcf As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgEcf As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblBackup As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgBackup As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblViaShopper As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgViaShopper As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblViaFarma As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgViaFarma As MetroFramework.Controls.MetroToggle
    Friend WithEvents lblNFe As MetroFramework.Controls.MetroLabel
    Friend WithEvents tgNFe As MetroFramework.Controls.MetroToggle
    Friend WithEvents btGravar As MetroFramework.Controls.MetroTile
End Class
