Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace DradeTor
''' <summary>
''' The program's own data protection: the saved project and status files (EncryptString /
''' DecryptString), the administrator password (DoPasswordHashing with a salt from
''' GenerateRandomString) and the custom-command datagram (Hash / EncryptAes).
''' </summary>
Public NotInheritable Class Encrypt

    Private Const KeyIterations As Integer = 10000
    Private Const PasswordIterations As Integer = 10000

    ' The file key is derived once from a phrase and a salt kept in the code.
    Private Shared ReadOnly FileKey As Byte() = DeriveBytes("saved project and status files", "file-key-salt", KeyIterations, 32)

    Private Shared Function DeriveBytes(phrase As String, salt As String, iterations As Integer, count As Integer) As Byte()
        ' Hashing the salt text gives the 32 bytes Rfc2898DeriveBytes wants even for an empty salt.
        Dim saltBytes As Byte()
        Using sha As SHA256 = SHA256.Create()
            saltBytes = sha.ComputeHash(Encoding.UTF8.GetBytes(salt))
        End Using
        Using kdf As New Rfc2898DeriveBytes(Encoding.UTF8.GetBytes(phrase), saltBytes, iterations)
            Return kdf.GetBytes(count)
        End Using
    End Function

    ''' <summary>
    ''' Base64 of a fresh 16-byte IV followed by the AES-256-CBC ciphertext of the UTF-8 text.
    ''' </summary>
    Public Shared Function EncryptString(plainText As String) As String
        Using aes As Aes = Aes.Create()
            aes.Key = FileKey
            aes.GenerateIV()
            Dim cipher As Byte() = Transform(aes.CreateEncryptor(), Encoding.UTF8.GetBytes(plainText))
            Dim result(aes.IV.Length + cipher.Length - 1) As Byte
            aes.IV.CopyTo(result, 0)
            cipher.CopyTo(result, aes.IV.Length)
            Return Convert.ToBase64String(result)
        End Using
    End Function

    ''' <summary>
    ''' Inverts EncryptString. Text that is not such a ciphertext throws (FormatException or
    ''' CryptographicException); the callers treat that as a damaged file.
    ''' </summary>
    Public Shared Function DecryptString(cipherText As String) As String
        Dim data As Byte() = Convert.FromBase64String(cipherText.Trim())
        Using aes As Aes = Aes.Create()
            Dim ivLength As Integer = aes.BlockSize \ 8
            If data.Length < 2 * ivLength Then Throw New CryptographicException("The text is too short to be encrypted data.")
            Dim iv(ivLength - 1) As Byte
            Array.Copy(data, iv, ivLength)
            Dim cipher(data.Length - ivLength - 1) As Byte
            Array.Copy(data, ivLength, cipher, 0, cipher.Length)
            aes.Key = FileKey
            aes.IV = iv
            Return Encoding.UTF8.GetString(Transform(aes.CreateDecryptor(), cipher))
        End Using
    End Function

    ''' <summary>
    ''' Salted PBKDF2 hash of the password as Base64. The same password and salt always give the
    ''' same text, so the stored hash is compared with this on login and password change.
    ''' </summary>
    Public Shared Function DoPasswordHashing(password As String, salt As String) As String
        Return Convert.ToBase64String(DeriveBytes(If(password, String.Empty), If(salt, String.Empty), PasswordIterations, 32))
    End Function

    ''' <summary>
    ''' A fresh random salt: 16 random bytes as Base64.
    ''' </summary>
    Public Shared Function GenerateRandomString() As String
        Dim bytes(15) As Byte
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(bytes)
        End Using
        Return Convert.ToBase64String(bytes)
    End Function

    ''' <summary>
    ''' 16 bytes of SHA-256 over the two inputs: an AES-128 key or IV for EncryptAes.
    ''' </summary>
    Public Shared Function Hash(first As Byte(), second As Byte()) As Byte()
        Dim input(first.Length + second.Length - 1) As Byte
        first.CopyTo(input, 0)
        second.CopyTo(input, first.Length)
        Dim digest As Byte()
        Using sha As SHA256 = SHA256.Create()
            digest = sha.ComputeHash(input)
        End Using
        Dim result(15) As Byte
        Array.Copy(digest, result, 16)
        Return result
    End Function

    ''' <summary>
    ''' AES-CBC with PKCS7 padding under the given key and IV.
    ''' </summary>
    Public Shared Function EncryptAes(data As Byte(), key As Byte(), iv As Byte()) As Byte()
        Using aes As Aes = Aes.Create()
            aes.Key = key
            aes.IV = iv
            Return Transform(aes.CreateEncryptor(), data)
        End Using
    End Function

    Private Shared Function Transform(transformer As ICryptoTransform, data As Byte()) As Byte()
        Using transformer
            Using ms As New MemoryStream()
                Using cs As New CryptoStream(ms, transformer, CryptoStreamMode.Write)
                    cs.Write(data, 0, data.Length)
                    cs.FlushFinalBlock()
                End Using
                Return ms.ToArray()
            End Using
        End Using
    End Function

End Class
End Namespace
