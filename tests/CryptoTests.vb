Imports InstaladorJalveLio

Public Class CryptoTests

    <Fact>
    Public Sub Encrypt_DecryptDevolveTextoComAcentos()
        ' The round trip uses accented characters to check that non-ASCII text survives Encrypt
        ' and Decrypt unchanged.
        Assert.Equal("Usuários autenticados: João", Crypto.Decrypt(Crypto.Encrypt("Usuários autenticados: João")))
    End Sub

End Class
