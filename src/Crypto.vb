#Region "Imports"

Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

#End Region

''' <summary>
''' Classe para criptografar e descriptografar strings
''' </summary>
Public Class Crypto

#Region "Membros privados"

    ''' <summary>
    ''' These defaults feed the public overloads, and Encrypt and Decrypt must see identical values,
    ''' or text encrypted with one set cannot be decrypted with another.
    ''' </summary>
    Private Shared passPhrase As String = "PLACEHOLDER_PASSPHRASE"
    Private Shared saltValue As String = "s@1tValue"
    Private Shared hashAlgorithm As String = "SHA1"
    Private Shared passwordIterations As Integer = 2
    ''' <summary>
    ''' Sixteen ASCII characters give a 16-byte IV, equal to Rijndael's default 128-bit block; an IV
    ''' of any other length makes CreateEncryptor/CreateDecryptor throw.
    ''' </summary>
    Private Shared initVector As String = "@1B2c3D4e5F6g7H8"
    ''' <summary>
    ''' Size in bits; the key derivation asks for keySize / 8 = 32 bytes.
    ''' </summary>
    Private Shared keySize As Integer = 256

#End Region

#Region "Métodos públicos"

    ''' <summary>
    ''' Criptografa uma string
    ''' </summary>
    Public Shared Function Encrypt(ByVal plainText As String) As String

        Return Encrypt(plainText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)

    End Function

    ''' <summary>
    ''' Criptografa uma string
    ''' </summary>
    Public Shared Function Encrypt(ByVal plainText As String, ByVal passPhrase As String) As String

        ' The caller's passphrase replaces only the default one, and the same passphrase must
        ' later be given to Decrypt.
        Return Encrypt(plainText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)

    End Function

    ''' <summary>
    ''' Descriptografa uma string
    ''' </summary>
    Public Shared Function Decrypt(ByVal cipherText As String) As String

        Return Decrypt(cipherText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)

    End Function

    ''' <summary>
    ''' Descriptografa uma string
    ''' </summary>
    Public Shared Function Decrypt(ByVal cipherText As String, ByVal passPhrase As String) As String

        Return Decrypt(cipherText, passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize)

    End Function

#End Region

#Region "Métodos privados"

    ''' <summary>
    ''' Criptografa uma string
    ''' </summary>
    Private Shared Function Encrypt(ByVal plainText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String

        Dim initVectorBytes As Byte() : initVectorBytes = Encoding.ASCII.GetBytes(initVector)
        Dim saltValueBytes As Byte() : saltValueBytes = Encoding.ASCII.GetBytes(saltValue)
        Dim plainTextBytes As Byte() : plainTextBytes = Encoding.UTF8.GetBytes(plainText)

        ' PBKDF2 is deterministic, so the same passphrase, salt and iteration count always
        ' reproduce the same key bytes; that is what lets Decrypt rebuild the key.
        Dim password As Rfc2898DeriveBytes : password = New Rfc2898DeriveBytes(passPhrase, saltValueBytes, passwordIterations)
        ' VB's "/" is floating division, so CInt converts 256 / 8 = 32.0 back to 32 bytes.
        Dim keyBytes As Byte() : keyBytes = password.GetBytes(CInt(keySize / 8))
        Dim symmetricKey As RijndaelManaged : symmetricKey = New RijndaelManaged()
        ' With the default PKCS7 padding, output grows to the next multiple of 16 bytes. For
        ' example, a 5-byte UTF-8 input becomes 16 cipher bytes, which is 24 Base64 characters,
        ' and a 16-byte input becomes 32.
        symmetricKey.Mode = CipherMode.CBC

        Dim encryptor As ICryptoTransform : encryptor = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)

        Dim memoryStream As MemoryStream : memoryStream = New MemoryStream()
        Dim cryptoStream As CryptoStream : cryptoStream = New CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write)

        cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
        ' Writes the padded last block; without this call the memory stream would lack the final
        ' block and Decrypt would fail.
        cryptoStream.FlushFinalBlock()

        Dim cipherTextBytes As Byte() : cipherTextBytes = memoryStream.ToArray()
        memoryStream.Close()
        cryptoStream.Close()

        ' Base64 lets the binary ciphertext be stored or passed as ordinary text.
        Dim cipherText As String : cipherText = Convert.ToBase64String(cipherTextBytes)

        Return cipherText

    End Function

    ''' <summary>
    ''' Descriptografa uma string
    ''' </summary>
    Private Shared Function Decrypt(ByVal cipherText As String, ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String, ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As String

        Dim initVectorBytes As Byte() : initVectorBytes = Encoding.ASCII.GetBytes(initVector)
        Dim saltValueBytes As Byte() : saltValueBytes = Encoding.ASCII.GetBytes(saltValue)
        ' Input that is not valid Base64 throws FormatException here, before any decryption
        ' starts.
        Dim cipherTextBytes As Byte() : cipherTextBytes = Convert.FromBase64String(cipherText)

        Dim password As Rfc2898DeriveBytes : password = New Rfc2898DeriveBytes(passPhrase, saltValueBytes, passwordIterations)
        Dim keyBytes As Byte() : keyBytes = password.GetBytes(CInt(keySize / 8))

        Dim symmetricKey As RijndaelManaged : symmetricKey = New RijndaelManaged()
        symmetricKey.Mode = CipherMode.CBC

        Dim decryptor As ICryptoTransform : decryptor = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)

        Dim memoryStream As MemoryStream : memoryStream = New MemoryStream(cipherTextBytes)
        Dim cryptoStream As CryptoStream : cryptoStream = New CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read)

        ' Padding makes the ciphertext at least as long as the plaintext, so a buffer of the
        ' ciphertext's length is always large enough.
        Dim plainTextBytes As Byte() : ReDim plainTextBytes(cipherTextBytes.Length - 1)
        ' The count excludes padding: the 16 cipher bytes from a 5-byte plaintext give 5. A wrong
        ' passphrase usually shows up here as a CryptographicException over invalid padding.
        Dim decryptedByteCount As Integer : decryptedByteCount = cryptoStream.Read(plainTextBytes, 0, plainTextBytes.Length)

        memoryStream.Close()
        cryptoStream.Close()

        ' Only the first decryptedByteCount bytes are decoded, so the unused zero bytes at the end
        ' of the buffer do not reach the result.
        Dim plainText As String : plainText = Encoding.UTF8.GetString(plainTextBytes, 0, decryptedByteCount)

        Return plainText

    End Function

#End Region

End Class
