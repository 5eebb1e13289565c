Imports LanraNix.Utilities

''' <summary>
''' Encryption must give the same stored text for the same TIN on each call, so rows can be looked
''' up by encrypted TIN.
''' </summary>
Public Class DataEncryptionTests

    <Fact>
    Public Sub EncryptThenDecrypt_GivesTheTinBack()
        Dim stored = DataEncryption.Encrypt("123-45-6789")
        Assert.NotEqual("123-45-6789", stored)
        Assert.Equal(stored, DataEncryption.Encrypt("123-45-6789"))
        Assert.Equal("123-45-6789", DataEncryption.Decrypt(stored))
    End Sub

End Class
