Imports System.Text
Imports System.Security.Cryptography
Public Class Crypto

    'Declaração das variáveis que conterão o chave do algoritmo hash que será utilizado para a criptografia e um terceiro contendo nosso algoritmo MD5
    Private Const key As String = "CHAVE_DE_CRIPTOGRAFIA"
    Private Shared TripleDES As New TripleDESCryptoServiceProvider
    Private Shared MD5 As New MD5CryptoServiceProvider


    'Método para gerar nosso algoritmo MD5 baseado na chave de criptografia
    Public Shared Function MD5Hash(ByVal value As String) As Byte()
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function


    'Método para criptografar a string recebida por parametro.
    Public Shared Function Encrypt(ByVal stringToEncrypt As String) As String

        'Contém a string a ser criptografada
        Dim Unencrypteddata As Byte()

        'Contém o método para criptografar a string e retorná-la
        Try

            'Definimos a segurança do algoritmo
            TripleDES.Key = MD5Hash(key)

            'Definimos o modo como nossa string será criptografada
            TripleDES.Mode = CipherMode.ECB

            'Convertemos a válor que será codificado em uma array de bytes
            Unencrypteddata = Encoding.UTF8.GetBytes(stringToEncrypt)

            'Realizamos a codificação e retornando o valor criptografado 
            Return Convert.ToBase64String(TripleDES.CreateEncryptor().TransformFinalBlock(Unencrypteddata, 0, Unencrypteddata.Length))

        Catch ex As Exception

            'Caso ocorra algum erro o sistema apresentará uma mensagem de erro
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return String.Empty

        End Try

    End Function

    'Método para descriptografar uma string recebida por parametro
    Public Shared Function Decrypt(ByVal encryptedString As String) As String

        'Contém a string a ser descriptografa
        Dim encrypteddata As Byte()

        'contém o valor descriptografado
        Try

            'Definimos a segurança do algoritmo
            TripleDES.Key = MD5Hash(key)

            'Definimos o modo como nossa string será criptografada
            TripleDES.Mode = CipherMode.ECB

            'Convertemos a válor que será codificado em uma array de bytes
            encrypteddata = Convert.FromBase64String(encryptedString)

            Return Encoding.UTF8.GetString(TripleDES.CreateDecryptor().TransformFinalBlock(encrypteddata, 0, encrypteddata.Length))

        Catch ex As Exception

            'Caso ocorra algum erro o sistema apresentará uma mensagem de erro
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return String.Empty

        End Try

    End Function

End Class
