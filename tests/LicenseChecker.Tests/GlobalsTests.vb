Imports System.IO
Imports System.Security.Cryptography
Imports LicenseChecker

''' <summary>
''' Checks the file encryption round trip and the hash format that the login relies on.
''' </summary>
Public Class GlobalsTests

    <Fact>
    Public Sub EncryptedFileDecryptsToItsBytesOnlyWithItsKey()
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim plain As String = Path.Combine(dir, "FILE.SIS")
        File.WriteAllText(plain, "module data")
        ' strLogMD5 is the key the launcher uses for its database files. The output goes to a new
        ' file, so the plain file stays unchanged for comparison.
        EncryptFile(strLogMD5, plain, plain & ".enc")
        Assert.NotEqual(File.ReadAllBytes(plain), File.ReadAllBytes(plain & ".enc"))
        DecryptFile(strLogMD5, plain & ".enc", plain & ".dec")
        Assert.Equal(File.ReadAllBytes(plain), File.ReadAllBytes(plain & ".dec"))
        ' A different key string gives a different AES key and IV, and decryption is expected to
        ' throw.
        Assert.ThrowsAny(Of CryptographicException)(Sub() DecryptFile("another key", plain & ".enc", plain & ".bad"))
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub MD5EncryptStringGivesLowerCaseHex()
        ' The expected hash is lower-case hex with no dashes.
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", MD5EncryptString("abc"))
    End Sub

End Class
