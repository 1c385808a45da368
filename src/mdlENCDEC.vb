Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Public Class mdlENCDEC
    Dim TripleDes As TripleDESCryptoServiceProvider
    Public Sub New(ByVal key As String)
        TripleDes = New TripleDESCryptoServiceProvider

        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    Private Function TruncateHash(
    ByVal key As String,
    ByVal length As Integer) As Byte()

        Dim sha1 As New SHA1CryptoServiceProvider

        ' Hash the key and convert to byte array
        Dim byteData() As Byte = System.Text.Encoding.Unicode.GetBytes(key)

        ' Get full 20 bytes of hash data 
        Dim hash() As Byte = sha1.ComputeHash(byteData)

        ' Resize to match TripleDES key length
        ' (use length of 24 to support 3 key TripleDES)
        ReDim Preserve hash(length - 1)

        Return hash

    End Function

    Public Function EncryptData(
    ByVal plaintext As String) As String

        ' Convert string to byte array
        Dim plaintextBytes As Byte() =
            System.Text.Encoding.Unicode.GetBytes(plaintext)

        ' Create uninitialized mem stream
        Dim ms As New System.IO.MemoryStream

        ' Create Crypto Stream that transforms a stream using 
        ' the TripleDES transform 
        Dim encStream As New CryptoStream(ms,
            TripleDes.CreateEncryptor(),
            System.Security.Cryptography.CryptoStreamMode.Write)

        ' Write transformed bytes to the the MemoryStream 
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)

        ' Finish writing 
        encStream.FlushFinalBlock()

        ' Convert transformed stream to string
        Return Convert.ToBase64String(ms.ToArray)

    End Function

    Public Function DecryptData(
    ByVal encryptedtext As String) As String

        ' Convert base64-encoded string to 
        ' a byte array
        Dim encryptedBytes() As Byte =
            Convert.FromBase64String(encryptedtext)

        ' Create uninitialized mem stream
        Dim ms As New System.IO.MemoryStream

        ' Create Crypto Stream that transforms a stream using 
        ' the TripleDES transform
        Dim decStream As New CryptoStream(ms,
            TripleDes.CreateDecryptor(),
            System.Security.Cryptography.CryptoStreamMode.Write)

        ' Write transformed bytes to the the MemoryStream 
        decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
        decStream.FlushFinalBlock()

        ' Convert transformed stream to string
        Return System.Text.Encoding.Unicode.GetString(ms.ToArray)

    End Function

End Class
