Imports System.IO
Imports LicenseChecker
Imports LicenseChecker.My

''' <summary>
''' RUN SECURE, close and save, Restore DB and SET USER PATH, each from the state after a passing
''' licence check that the test sets itself, on a copy of the database files in a temp folder.
''' </summary>
Public Class LaunchTests
    Inherits FormsTest

    ''' <summary>
    ''' Each test instance gets its own randomly named install folder, so tests never share database
    ''' files.
    ''' </summary>
    Private ReadOnly install As String = Path.Combine(Path.GetTempPath(), "install-" & Path.GetRandomFileName())

    ''' <summary>
    ''' EN and ES are copied from the test output folder, and currentdirectory is pointed at the
    ''' copy, so the launcher reads and writes only the copy.
    ''' </summary>
    Public Sub New()
        For Each language As String In {"EN", "ES"}
            FileIO.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, language), Path.Combine(install, language))
        Next
        currentdirectory = install
    End Sub

    Protected Overrides Sub Finish()
        Directory.Delete(install, True)
        ' A failed test may leave the work folder, and the stand-in runs until it is gone.
        If folderpath <> "" AndAlso Directory.Exists(folderpath) Then Directory.Delete(folderpath, True)
    End Sub

    ''' <summary>
    ''' Sets the globals and button states directly instead of logging in. Exactly the language and
    ''' database buttons whose names match are checked; an empty name matches none, which leaves no
    ''' language checked.
    ''' </summary>
    Private Function Licensed(ByVal language As String, ByVal database As String) As Form1
        Dim f = MyProject.Forms.Form1
        f.Show()
        loggedin = 1 : DBuser = "t_user" : userpath = install
        For Each rbn As RadioButton In f.gbox_lang.Controls.OfType(Of RadioButton).Concat(f.gbox_dbu.Controls.OfType(Of RadioButton))
            rbn.Enabled = True
            rbn.Checked = rbn.Name = language Or rbn.Name = database
        Next
        f.btn_usrpath.Enabled = True : f.btn_rstdb.Enabled = True
        Return f
    End Function

    Private Function Run(ByVal language As String, ByVal database As String) As Form1
        Dim f = Licensed(language, database)
        ' A real session enables RUN SECURE only after a user path is chosen. Passing 0 boxes
        ' makes Answer return as soon as the click returns, and Assert.Empty shows that no dialog
        ' appeared.
        f.btn_gothere.Enabled = True
        Assert.Empty(Dialogs.Answer(Sub() f.btn_gothere.PerformClick(), 0))
        Return f
    End Function

    Private Function Decrypted(ByVal file As String) As String
        DecryptFile(strLogMD5, file, file & ".plain")
        Return IO.File.ReadAllText(file & ".plain")
    End Function

    <Fact>
    Public Sub RunSecureDecryptsTheDatabaseWritesSpathAndStartsTheProgram()
        ' Each case gives a language button, a database button, the text the fixture files carry
        ' (language, module and name), the module title, and the load counter that should become
        ' 1.
        Dim cases = {("rbn_en", "rbn_dbmnuc", "EN MNUC MNUC", "NUCLEAR MEDICINE", New Func(Of Integer)(Function() LoadenMNUC)),
                     ("rbn_es", "rbn_dbtrs", "ES RADT TRANS-RAD", "TRANSPORTE DE RADIOISOTOPOS", New Func(Of Integer)(Function() LoadesTRST))}
        For Each c In cases
            Dim f = Run(c.Item1, c.Item2)
            Assert.True(IO.File.Exists(folderpath & "/SEGURIMETRO.EXE"))
            ' Each work file must hold the content of the chosen module's file, so it shows which
            ' source file was decrypted.
            Assert.Equal(c.Item3 & ".SIS" & vbLf, IO.File.ReadAllText(folderpath & "/FILE.SIS"))
            Assert.Equal(c.Item3 & "-MR.COR" & vbLf, IO.File.ReadAllText(folderpath & "/FILE-MR.COR"))
            ' SPATH.TXT holds five CRLF-separated lines: the work folder, the install folder, the
            ' manual folder, the module title and the user.
            Assert.Equal({folderpath, install, install & "\UserManual", c.Item4, "t_user"}, IO.File.ReadAllText(folderpath & "/SPATH.TXT").Split({vbCrLf}, StringSplitOptions.None))
            Assert.Equal(1, c.Item5())
            ' These counters stay 0 in both cases, so choosing one module does not mark others as
            ' loaded.
            Assert.Equal(0, LoadenT275 + LoadenTRST)
            Assert.False(Process.GetProcessById(pid).WaitForExit(1500))
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub RunSecureStopsWithoutStartingTheProgramWhenAFileTheUserPathOrTheLanguageIsMissing()
        ' Removing one English IDOC file makes the first case fail during file processing.
        IO.File.Delete(install & "/EN/DBU/IDOC/DOCENTE.MAZ")
        ' The cases are a missing file (one error box), an empty user path (the user path box) and
        ' no language checked (no box). None of them may start the program or leave a work folder.
        For Each c In {("rbn_en", "rbn_dbdoc", install, {"ERROR IN FILE PROCESSING"}), ("rbn_es", "rbn_dbtrs", "", {"USER PATH INFORMATION"}), ("", "rbn_dbdoc", install, New String() {})}
            Dim f = Licensed(c.Item1, c.Item2)
            userpath = c.Item3 : f.btn_gothere.Enabled = True
            Assert.Equal(c.Item4, Dialogs.Answer(Sub() f.btn_gothere.PerformClick(), c.Item4.Length))
            Assert.Equal(0, pid)
            Assert.False(Directory.Exists(folderpath))
        Next
    End Sub

    <Fact>
    Public Sub CloseSavesTheWorkFilesEncryptedAndRemovesTheWorkFolder()
        Dim f = Run("rbn_en", "rbn_dbdoc")
        Dim program As Process = Process.GetProcessById(pid)
        Assert.False(program.WaitForExit(1500))
        ' This stands for the user's work, which closing must save back into the install.
        IO.File.WriteAllText(folderpath & "/FILE.SIS", "changed by the user")
        f.btn_salir.PerformClick()
        ' The edited FILE.SIS returns encrypted as DOCENTE.SIS; an unedited work file returns with
        ' its original content.
        Assert.Equal("changed by the user", Decrypted(install & "/EN/DBU/IDOC/DOCENTE.SIS"))
        Assert.Equal("EN IDOC DOCENTE-FMEA.COR" & vbLf, Decrypted(install & "/EN/DBU/IDOC/DOCENTE-FMEA.COR"))
        Assert.False(Directory.Exists(folderpath))
        Assert.True(program.WaitForExit(5000))
    End Sub

    <Fact>
    Public Sub RestoreDbCopiesTheOriginalsOverTheWorkingFiles()
        ' The working copy lives under DBU; its original is the -english file under DBO.
        Dim working As String = install & "/EN/DBU/IFOR/IMRT-FORO.SIS"
        IO.File.WriteAllText(working, "user analysis")
        Dim f = Licensed("rbn_en", "rbn_dbfor")
        Assert.Equal({"SECURE DB WARNING!!!", "DB SUCCESSFULLY RESTORED"}, Dialogs.Answer(Sub() f.btn_rstdb.PerformClick(), 2))
        Assert.Equal(IO.File.ReadAllBytes(install & "/EN/DBO/IFOR/IMRT-FORO-english.SIS"), IO.File.ReadAllBytes(working))

        ' With one Spanish original missing, the warning box still comes first, followed by the
        ' Spanish error caption instead of the success box.
        IO.File.Delete(install & "/ES/DBO/GAMA/GAMMA.BMP")
        f = Licensed("rbn_es", "rbn_dbgmm")
        Assert.Equal({"SECURE DB WARNING!!!", "ERROR EN RESTAURACIÓN DE DB"}, Dialogs.Answer(Sub() f.btn_rstdb.PerformClick(), 2))
    End Sub

    <Fact>
    Public Sub SetUserPathTakesTheChosenFolderAndEnablesRunSecure()
        Dim f = Licensed("rbn_en", "rbn_dbdoc")
        userpath = ""
        ' Two dialogs are answered: the folder browser, whose first node is selected before OK,
        ' and the User Path message box.
        Assert.Equal(2, Dialogs.Answer(Sub() f.btn_usrpath.PerformClick(), 2).Count)
        Assert.NotEqual("", userpath)
        Assert.True(f.btn_gothere.Enabled)
    End Sub

End Class
