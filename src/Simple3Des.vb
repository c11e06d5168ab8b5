Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Triple DES over UTF-16 text, keyed by a hash of a passphrase; the cipher text is Base64.
''' </summary>
Public NotInheritable Class Simple3Des
    Private ReadOnly TripleDes As New TripleDESCryptoServiceProvider

    Public Sub New(ByVal Key As String)
        ' KeySize is in bits, so \ 8 gives bytes; at TripleDES's default of 192 bits the key is 24
        ' bytes.
        TripleDes.Key = TruncateHash(Key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    Private Function TruncateHash(ByVal Key As String, ByVal Length As Integer) As Byte()
        Dim Hash() As Byte = New SHA1CryptoServiceProvider().ComputeHash(Encoding.Unicode.GetBytes(Key))
        ' ReDim Preserve keeps the first Length bytes and zero-fills past the 20-byte SHA-1
        ' digest, so a 24-byte key ends in four zero bytes.
        ReDim Preserve Hash(Length - 1)
        Return Hash
    End Function

    Public Function EncryptData(ByVal PlainText As String) As String
        Dim Data() As Byte = Encoding.Unicode.GetBytes(PlainText)
        ' The input is UTF-16 at two bytes per character and is padded to 8-byte blocks, so "abc"
        ' gives 6 bytes, one block and 12 Base64 characters.
        Return Convert.ToBase64String(TripleDes.CreateEncryptor().TransformFinalBlock(Data, 0, Data.Length))
    End Function

    Public Function DecryptData(ByVal EncryptedText As String) As String
        Dim Data() As Byte = Convert.FromBase64String(EncryptedText)
        Return Encoding.Unicode.GetString(TripleDes.CreateDecryptor().TransformFinalBlock(Data, 0, Data.Length))
    End Function
End Class
