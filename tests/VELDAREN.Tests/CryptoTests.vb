Imports System.Security.Cryptography
Imports Xunit

Public Class CryptoTests

    <Fact>
    Public Sub EncryptDecrypt_DefaultPassphrase_RoundTrips()
        ' The accented text checks that non-ASCII characters survive a round trip through
        ' encryption and decryption.
        Dim cifrado As String = Crypto.Encrypt("senha secreta ção")
        Assert.NotEqual("senha secreta ção", cifrado)
        Assert.Equal("senha secreta ção", Crypto.Decrypt(cifrado))
    End Sub

    <Fact>
    Public Sub EncryptDecrypt_GivenPassphrase_RoundTripsAndDiffersFromDefault()
        Dim cifrado As String = Crypto.Encrypt("12345", "outra frase")
        ' Equal plaintexts give different cipher texts, so the passphrase decides the result.
        Assert.NotEqual(Crypto.Encrypt("12345"), cifrado)
        Assert.Equal("12345", Crypto.Decrypt(cifrado, "outra frase"))
    End Sub

    <Fact>
    Public Sub Decrypt_WrongPassphrase_Fails()
        Dim cifrado As String = Crypto.Encrypt("12345", "frase certa")
        ' A wrong passphrase must throw CryptographicException rather than return altered text.
        Assert.Throws(Of CryptographicException)(Function() Crypto.Decrypt(cifrado, "frase errada"))
    End Sub

End Class
