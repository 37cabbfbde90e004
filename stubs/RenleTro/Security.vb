' Stand-in for the maker's security helpers (RenleTro.Security), written for this project from its callers.
Imports System.Security.Cryptography
Imports System.Text

Namespace RenleTro.Security

    Public NotInheritable Class Aes256
        ''' <summary>AES-256 (CBC, PKCS7) with this library's fixed key and IV, so equal text gives equal output; Base64 out.</summary>
        Public Shared Function Encrypt(Text As String) As String
            Using Sha As SHA256 = SHA256.Create(), Engine As Aes = Aes.Create()
                Engine.KeySize = 256
                Engine.Key = Sha.ComputeHash(Encoding.UTF8.GetBytes("RenleTro.Security.Aes256.Key"))
                Engine.IV = Sha.ComputeHash(Encoding.UTF8.GetBytes("RenleTro.Security.Aes256.IV")).Take(16).ToArray()
                Dim Plain As Byte() = Encoding.UTF8.GetBytes(If(Text, ""))
                Using Encryptor = Engine.CreateEncryptor()
                    Return Convert.ToBase64String(Encryptor.TransformFinalBlock(Plain, 0, Plain.Length))
                End Using
            End Using
        End Function
    End Class

End Namespace
