''' <summary>
''' State shared by every form of the launcher, and the functions that the forms call on it.
''' </summary>
Public Module Globals

    ' Install folder that holds EN\ and ES\, and the work folder of the running SECURE program.
    Public currentdirectory As String = Application.StartupPath
    Public folderpath As String
    Public temppath As String
    Public exepath As String
    Public miarchivo As String
    Public pid As Integer
    Public userpath As String = ""
    Public PracticaMod As String = "N/A"

    ' Key of the database files, the same for every language and module of this install.
    Public strLogMD5 As String = MD5EncryptString("SECURE Launcher")

    Public tchora, tcminuto, tcsegundo, tcmilisegundo As Integer

    Public LoadenIDOC, LoadenLINA, LoadenIFOR, LoadenITGO, LoadenGAMA, LoadenTRST, LoadenT275, LoadenMNUC, LoadenBHDR, LoadenCO60 As Integer
    Public LoadesIDOC, LoadesLINA, LoadesIFOR, LoadesITGO, LoadesGAMA, LoadesTRST, LoadesT275, LoadesMNUC, LoadesBHDR, LoadesCO60 As Integer

    ' Counters of the eye pictures of Form2 (optpwd0) and Form3 (optpwd1-3).
    Public optpwd0, optpwd1, optpwd2, optpwd3 As Integer

    ' 1 once a user has logged in.
    Public loggedin As Integer

    Public eMailSubject, eMailContent, eMailTextHTM As String

    ' The licences row of the logged user.
    Public DBuser, DBpass, DBemal, DBname, DBapat, DBuorg, DBidus As String

    Public connstring As String = My.Settings.connstring

    ''' <summary>Lower-case hex MD5 of the text, as MySQL's MD5() gives it.</summary>
    Public Function MD5EncryptString(ByVal text As String) As String
        Using md5 As MD5 = MD5.Create()
            Dim hash As Byte() = md5.ComputeHash(Encoding.UTF8.GetBytes(text))
            Return BitConverter.ToString(hash).Replace("-", "").ToLower()
        End Using
    End Function

    Public Sub EncryptFile(ByVal key As String, ByVal inFile As String, ByVal outFile As String)
        Transformar(key, True, inFile, outFile)
    End Sub

    ''' <summary>Throws CryptographicException on a wrong key or a damaged file.</summary>
    Public Sub DecryptFile(ByVal key As String, ByVal inFile As String, ByVal outFile As String)
        Transformar(key, False, inFile, outFile)
    End Sub

    ' AES, with its key and IV taken from the SHA-256 and MD5 hashes of the key string.
    Private Sub Transformar(ByVal key As String, ByVal encrypt As Boolean, ByVal inFile As String, ByVal outFile As String)
        Using aesAlg As Aes = Aes.Create()
            aesAlg.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(key))
            aesAlg.IV = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(key))
            Dim transform As ICryptoTransform = If(encrypt, aesAlg.CreateEncryptor(), aesAlg.CreateDecryptor())
            Dim data As Byte() = File.ReadAllBytes(inFile)
            File.WriteAllBytes(outFile, transform.TransformFinalBlock(data, 0, data.Length))
        End Using
    End Sub

    ''' <summary>Readies the program file just written (miarchivo) for its start.</summary>
    Public Sub Activacion()
        File.SetAttributes(miarchivo, FileAttributes.Normal)
    End Sub

End Module
