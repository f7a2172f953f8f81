Imports System.Security.Cryptography
Imports System.Text

' Encrypts the names in users.xml: AES keyed with the SHA-256 hash of the key string, the
' random IV ahead of the cipher text, the whole in Base64 so that an XML file holds it.
Public Module Crypto
    Public Function EncryptText(ByVal text As String, ByVal key As String) As String
        Using objAes As Aes = CreateAes(key)
            Dim data As Byte() = Encoding.UTF8.GetBytes(text)
            Dim cipher As Byte() = objAes.CreateEncryptor().TransformFinalBlock(data, 0, data.Length)
            Return Convert.ToBase64String(objAes.IV.Concat(cipher).ToArray())
        End Using
    End Function

    Public Function DecryptText(ByVal text As String, ByVal key As String) As String
        Dim data As Byte() = Convert.FromBase64String(text)
        Using objAes As Aes = CreateAes(key)
            objAes.IV = data.Take(16).ToArray()
            Return Encoding.UTF8.GetString(objAes.CreateDecryptor().TransformFinalBlock(data, 16, data.Length - 16))
        End Using
    End Function

    Private Function CreateAes(ByVal key As String) As Aes
        Dim objAes As Aes = Aes.Create()
        objAes.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(key))
        Return objAes
    End Function
End Module
