Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Encrypts the licence details that My.Settings keeps, and gives them back.
''' </summary>
Public Class Cypher
    Private Const PassPhrase As String = "BELRITEC AntiGen 18873-11"
    Private Const SaltValue As String = "BELRITEC.AntiGen.Cypher"

    Public Function Encrypt(ByVal plainText As String) As String
        Dim encoding As New UTF8Encoding()

        ' Encrypt the text and return it as a base64 string.
        Dim cipherBytes As Byte() = Transform(CreateCipher().CreateEncryptor(), encoding.GetBytes(plainText))
        Return System.Convert.ToBase64String(cipherBytes)
    End Function

    Public Function Decrypt(ByVal inputString As String) As String
        Dim encoding As New UTF8Encoding()

        ' Decrypt the base64 string and return the text.
        Dim plainBytes As Byte() = Transform(CreateCipher().CreateDecryptor(), System.Convert.FromBase64String(inputString))
        Return encoding.GetString(plainBytes)
    End Function

    ' Create the cipher, its key and IV derived from the pass phrase.
    Private Function CreateCipher() As SymmetricAlgorithm
        Dim encoding As New UTF8Encoding()
        Dim keyBytes As New Rfc2898DeriveBytes(PassPhrase, encoding.GetBytes(SaltValue))

        Dim cipher As New RijndaelManaged()
        cipher.Key = keyBytes.GetBytes(32)
        cipher.IV = keyBytes.GetBytes(16)
        Return cipher
    End Function

    Private Function Transform(ByVal transformer As ICryptoTransform, ByVal data As Byte()) As Byte()
        Return transformer.TransformFinalBlock(data, 0, data.Length)
    End Function
End Class
