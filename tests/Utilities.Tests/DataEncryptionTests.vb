Imports System.IO
Imports LanraNix.Utilities

Public Class DataEncryptionTests

    <Fact>
    Public Sub EncryptThenDecrypt_GivesTheTinBack()
        Dim stored = DataEncryption.Encrypt("123-45-6789")
        Assert.NotEqual("123-45-6789", stored)
        Assert.Equal(stored, DataEncryption.Encrypt("123-45-6789"))
        Assert.Equal("123-45-6789", DataEncryption.Decrypt(stored))
    End Sub

    <Fact>
    Public Sub CheckMd5_MatchesOnlyTheFilesHash()
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllText(file, "abc")
        Assert.True(DataEncryption.CheckMd5(file, "900150983CD24FB0D6963F7D28E17F72"))
        Assert.False(DataEncryption.CheckMd5(file, "00000000000000000000000000000000"))
    End Sub

End Class
