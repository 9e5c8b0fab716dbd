<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSenha
    Inherits MetroFramework.Forms.MetroForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtSenha = New MetroFramework.Controls.MetroTextBox()
        Me.SuspendLayout()
        '
        'txtSenha
        '
        Me.txtSenha.FontSize = MetroFramework.MetroTextBoxSize.Medium
        Me.txtSenha.Lines = New String(-1) {}
        Me.txtSenha.Location = New System.Drawing.Point(63, 105)
        Me.txtSenha.MaxLength = 32767
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtSenha.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtSenha.SelectedText = ""
        Me.txtSenha.Size = New System.Drawing.Size(262, 23)
        Me.txtSenha.Style = MetroFramework.MetroColorStyle.Green
        Me.txtSenha.TabIndex = 0
        Me.txtSenha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSenha.UseSelectable = True
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'frmSenha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 187)
        Me.Controls.Add(Me.txtSenha)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSenha"
        Me.Resizable = False
        Me.Style = MetroFramework.MetroColorStyle.Green
        Me.Text = "Informe a senha"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtSenha As MetroFramework.Controls.MetroTextBox
End Class
