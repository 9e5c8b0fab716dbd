Imports MetroFramework

Public Class frmSenha
    ''' <summary>
    ''' Read by the caller after the form closes. It is True only after Enter with a password that
    ''' passes both checks; Escape or a failed check leaves it False.
    ''' </summary>
    Public Retorno As Boolean = False

    Private Sub txtSenha_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSenha.KeyPress
        ' Enter (13) validates the password and Escape (27) cancels.
        If e.KeyChar = Chr(13) Then
            Dim Senha As String = txtSenha.Text
            If Len(Senha) < 6 Then
                Retorno = False
                MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "A senha informada não é válida", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSenha.Text = ""
                txtSenha.Focus()
                Exit Sub
            End If
            ' Only the last three characters count. They are compared numerically with the daily
            ' code, so any leading characters are accepted.
            If SenhaDia() <> Val(Microsoft.VisualBasic.Right(Senha, 3)) Then
                Retorno = False
                MetroFramework.MetroMessageBox.Show(frmPrincipal, vbCrLf & "A senha informada não é válida", "JALVELIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSenha.Text = ""
                txtSenha.Focus()
                Exit Sub
            End If
            Retorno = True
            Me.Close()
        ElseIf e.KeyChar = Chr(27) Then
            Retorno = False
            Me.Close()
        End If
    End Sub

    Public Function SenhaDia() As String
        ' For 15/03/2024 the digit sum is 17, plus day 15 gives 32, times month 3 gives 96.
        Dim Dia As String = Format(Today, "ddMMyyyy")
        Dim Senha As String

        Dim i As Integer
        For i = 1 To 8
            ' Val returns a number, so the string accumulator is summed numerically.
            Senha = Senha + Val(Mid(Dia, i, 1))
        Next
        Senha = Senha + Val(Date.Today.Day)
        Senha = Senha * Val(Month(Today))
        Return (Senha)
    End Function

End Class
