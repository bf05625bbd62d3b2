''' <summary>
''' RC4 stream cipher over a whole file (the .vcb format): fichier.CryptFile turns x.mdb into
''' x.vcb and fichier.DecryptFile runs the same call back. The key is the UTF-8 bytes of Key.
''' </summary>
Public Class RC4

    Public Key As String

    Public Sub CryptFile(ByVal src As String, ByVal dst As String)
        Dim k As Byte() = System.Text.Encoding.UTF8.GetBytes(Key & "")
        If k.Length = 0 Then Throw New ArgumentException("La clé de cryptage est vide.")

        ' Key scheduling
        Dim s(255) As Integer
        Dim i As Integer, j As Integer, t As Integer
        For i = 0 To 255
            s(i) = i
        Next
        j = 0
        For i = 0 To 255
            j = (j + s(i) + k(i Mod k.Length)) And 255
            t = s(i) : s(i) = s(j) : s(j) = t
        Next

        ' Keystream XOR the file bytes
        Dim data As Byte() = System.IO.File.ReadAllBytes(src)
        i = 0 : j = 0
        For n As Integer = 0 To data.Length - 1
            i = (i + 1) And 255
            j = (j + s(i)) And 255
            t = s(i) : s(i) = s(j) : s(j) = t
            data(n) = data(n) Xor CByte(s((s(i) + s(j)) And 255))
        Next
        System.IO.File.WriteAllBytes(dst, data)
    End Sub

End Class
