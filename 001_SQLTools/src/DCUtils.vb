Imports System.Security.Cryptography
Imports System.Text

' Encrypts and decrypts the licence data with TripleDES. The key is the MD5 hash of the key string
' and ECB mode needs no IV, so the same text and key always give the same bytes.
Public Class DCUtils
    Private Shared fileEncoding As Encoding = Encoding.GetEncoding("ISO-8859-1")

    Private Shared Function CreateTripleDES(ByVal key As String) As TripleDES
        Dim des As TripleDES = TripleDES.Create()
        des.Key = MD5.Create().ComputeHash(fileEncoding.GetBytes(key))
        des.Mode = CipherMode.ECB
        Return des
    End Function

    Public Shared Function EncryptTripleDES(ByVal text As String, ByVal key As String) As Byte()
        Dim data() As Byte = fileEncoding.GetBytes(text)
        Return CreateTripleDES(key).CreateEncryptor().TransformFinalBlock(data, 0, data.Length)
    End Function

    Public Shared Function DecryptTripleDES(ByVal data() As Byte, ByVal key As String) As String
        Return fileEncoding.GetString(CreateTripleDES(key).CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
    End Function
End Class
