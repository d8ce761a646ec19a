''' <summary>
''' Encrypts the password kept in settings.xml: AES with a key and IV derived from the key string,
''' the result as Base64 text.
''' </summary>
Public Class DobonCrypt
    ''' <summary>
    ''' The salt is fixed, so one key string derives the same key and IV on every run; that is what
    ''' lets DecryptString undo a value EncryptString stored earlier.
    ''' </summary>
    Private Shared ReadOnly Salt As Byte() = System.Text.Encoding.UTF8.GetBytes("settings.xml")

    Private Shared Function CreateAes(ByVal key As String) As System.Security.Cryptography.Aes
        Dim deriveBytes As New System.Security.Cryptography.Rfc2898DeriveBytes(key, Salt, 1000)
        Dim aes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
        aes.Key = deriveBytes.GetBytes(32)
        ' GetBytes keeps reading one derived stream, so the IV is the 16 bytes that follow the
        ' 32-byte key; reading them in the other order would change both, and text stored before
        ' would no longer decrypt.
        aes.IV = deriveBytes.GetBytes(16)
        Return aes
    End Function

    Public Shared Function EncryptString(ByVal sourceString As String, ByVal key As String) As String
        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(sourceString)
        Using aes = CreateAes(key), encryptor = aes.CreateEncryptor()
            Return Convert.ToBase64String(encryptor.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    Public Shared Function DecryptString(ByVal sourceString As String, ByVal key As String) As String
        Dim data As Byte() = Convert.FromBase64String(sourceString)
        Using aes = CreateAes(key), decryptor = aes.CreateDecryptor()
            Return System.Text.Encoding.UTF8.GetString(decryptor.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function
End Class
