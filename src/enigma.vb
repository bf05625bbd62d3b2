Imports System.Security.Cryptography
Imports System.IO

Public Class enigma
    Private TripleDes As New TripleDESCryptoServiceProvider

    Public Shared defaultPass As String = "velrinix"

    Public Sub New(ByVal key As String)

        ' Initialize the crypto provider.
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    Private Function TruncateHash(ByVal key As String, _
         ByVal length As Integer) As Byte()


        Dim sha1 As New SHA1CryptoServiceProvider

        ' Hash the key.
        Dim keyBytes() As Byte = _
            System.Text.Encoding.Unicode.GetBytes(key)
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)

        ' Truncate or pad the hash.
        ReDim Preserve hash(length - 1)
        Return hash
    End Function

    Public Function EncryptData( _
         ByVal plaintext As String) As String

        ' Convert the plaintext string to a byte array.
        Dim plaintextBytes() As Byte = _
            System.Text.Encoding.Unicode.GetBytes(plaintext)

        ' Create the stream.
        Dim ms As New System.IO.MemoryStream
        ' Create the encoder to write to the stream.
        Dim encStream As New CryptoStream(ms, _
            TripleDes.CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write)

        ' Use the crypto stream to write the byte array to the stream.
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        encStream.FlushFinalBlock()

        ' Convert the encrypted stream to a printable string.
        Return Convert.ToBase64String(ms.ToArray)
    End Function

    ' Decrypt a string.
    Public Function DecryptData( _
         ByVal encryptedtext As String) As String

        Try

            ' Convert the encrypted text string to a byte array.
            Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)

            ' Create the stream.
            Dim ms As New System.IO.MemoryStream
            ' Create the decoder to write to the stream.
            Dim decStream As New CryptoStream(ms, _
                TripleDes.CreateDecryptor(), System.Security.Cryptography.CryptoStreamMode.Write)

            ' Use the crypto stream to write the byte array to the stream.
            decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
            decStream.FlushFinalBlock()

            ' Convert the plaintext stream to a string.
            Return System.Text.Encoding.Unicode.GetString(ms.ToArray)

        Catch ex As Exception

            Return ex.Message

        End Try

    End Function

    Public Shared Function Encoding(strData As String) As String
        Dim key = "YOUR_ENCRYPTION_KEY"
        Dim myEnigma As New enigma(key)
        Dim StrEncrypt As String
        StrEncrypt = myEnigma.EncryptData(strData)
        Encoding = StrEncrypt
    End Function
    Public Shared Function EncodingLicence(strData As String, strKey As String) As String
        Dim key = strKey
        Dim myEnigma As New enigma(key)
        Dim StrEncrypt As String
        StrEncrypt = myEnigma.EncryptData(strData)
        EncodingLicence = StrEncrypt
    End Function

    Public Shared Function Decoding(strData As String) As String
        Dim strDataDecode As String
        strDataDecode = strData
        Dim key = "YOUR_ENCRYPTION_KEY"
        Dim myEnigma As New enigma(key)
        Dim strDecrypt As String
        Try
            strDecrypt = myEnigma.DecryptData(strDataDecode)
            Decoding = strDecrypt
        Catch es As CryptographicException
            ClassVelriNix.log("The data could not be decrypted with the password.")
            Decoding = ""
        End Try
    End Function

End Class
