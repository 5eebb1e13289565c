Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts the TINs stored in the database (AES, key kept in the program) and checks the MD5 of
''' downloaded update files. The same text always gives the same cipher text, because recipients
''' are looked up by their encrypted TIN.
''' </summary>
Public Module DataEncryption

    Private ReadOnly Key As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes("LanraNix.TaxSoftware.TaxId"))
    Private ReadOnly IV As Byte() = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes("LanraNix.TaxSoftware.IV"))

    Public Function Encrypt(plainText As String) As String
        If String.IsNullOrEmpty(plainText) Then Return plainText
        Using aes As Aes = CreateAes(), enc As ICryptoTransform = aes.CreateEncryptor()
            Dim data As Byte() = Encoding.UTF8.GetBytes(plainText)
            Return Convert.ToBase64String(enc.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    Public Function Decrypt(cipherText As String) As String
        If String.IsNullOrEmpty(cipherText) Then Return cipherText
        Using aes As Aes = CreateAes(), dec As ICryptoTransform = aes.CreateDecryptor()
            Dim data As Byte() = Convert.FromBase64String(cipherText)
            Return Encoding.UTF8.GetString(dec.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Function

    ''' <summary>True when the file's MD5, as hex, equals md5 (case ignored).</summary>
    Public Function CheckMd5(filePath As String, md5Hash As String) As Boolean
        Using hasher As MD5 = MD5.Create(), stream As FileStream = File.OpenRead(filePath)
            Dim hex As String = BitConverter.ToString(hasher.ComputeHash(stream)).Replace("-", "")
            Return String.Equals(hex, md5Hash, StringComparison.OrdinalIgnoreCase)
        End Using
    End Function

    Private Function CreateAes() As Aes
        Dim aes As Aes = Aes.Create()
        aes.Key = Key
        aes.IV = IV
        Return aes
    End Function

End Module
