Imports System.IO

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Runs the whole launch once the language and practice are chosen. It locks the form, builds a
    ''' randomly named work folder under the user's temp directory, writes the assessment executable
    ''' there from an embedded resource, copies the chosen practice's database files in and decrypts
    ''' them, writes SPATH.TXT with the paths, calls Activacion(), and finally starts the
    ''' executable. Each step relies on the files written by the steps before it, so the order of
    ''' the blocks below must be kept.
    ''' </summary>
    Private Sub btn_gothere_Click(sender As Object, e As EventArgs) Handles btn_gothere.Click
        ' With no language checked there is no program to write and start, so, as with Restore DB,
        ' nothing is done and the form stays as it is.
        If rbn_en.Checked = False And rbn_es.Checked = False Then Exit Sub

        ' Every language and practice selector, plus the sign-in, password, reset and path
        ' buttons, is disabled so the selection cannot change while files are being written. Only
        ' btn_salir stays enabled.
        rbn_en.Enabled = False
        ' Setting Enabled to False does not change Checked, so the language and practice tests
        ' further down still read the choice the user made before clicking.
        rbn_es.Enabled = False
        ' Each of the ten practice selectors from rbn_dbdoc to rbn_dbco60 is matched by one
        ' practice block in the English branch and one in the Spanish branch. A new practice needs
        ' its selector disabled here, as well as a block in each branch.
        rbn_dbdoc.Enabled = False
        rbn_dblin.Enabled = False
        rbn_dbfor.Enabled = False
        rbn_dbitg.Enabled = False
        rbn_dbgmm.Enabled = False
        rbn_dbtrs.Enabled = False
        rbn_dbmtg.Enabled = False
        rbn_dbmnuc.Enabled = False
        rbn_dbbhdr.Enabled = False
        rbn_dbco60.Enabled = False
        btn_usrpath.Enabled = False
        ' The launch button disables itself, and nothing in this method turns it back on, so a
        ' second click cannot begin another launch into a second work folder.
        btn_gothere.Enabled = False
        btn_login.Enabled = False
        btn_changepwd.Enabled = False
        btn_rstdb.Enabled = False
        ' btn_salir is set to True explicitly rather than left untouched, so the exit button is
        ' usable whatever state it had before the click.
        btn_salir.Enabled = True

        ' The activity label is made visible before the long copy and decryption sequence starts.
        lbl_actividad.Visible = True
        ' The timer is switched on before any file work starts, so it is already running while the
        ' work folder is being prepared.
        Timer_check.Enabled = True
        ' high and low are both inclusive bounds: the formula below can return exactly 9999 or
        ' exactly 1000, but nothing outside them.
        Dim high As Integer = 9999
        ' The fixed segment width depends on low and high having the same number of digits. With
        ' low = 100, for instance, a segment could be 100, and the folder name would shrink to
        ' fewer than 16 digits.
        Dim low As Integer = 1000
        ' Randomize() with no argument seeds Rnd from the system timer, so each launch gets a
        ' different folder name.
        Randomize()
        ' Rnd() returns a value in [0, 1), so Int((9999 - 1000 + 1) * Rnd()) gives 0 to 8999, and
        ' adding 1000 gives 1000 to 9999. Every segment therefore has exactly four digits. For
        ' example, Rnd() = 0.5 gives Int(9000 * 0.5) + 1000 = 5500.
        Dim random1 As Integer = Int((high - low + 1) * Rnd()) + low
        ' Each Rnd() call takes the next value from the sequence that Randomize() seeded once
        ' above, so the four segments vary without reseeding. Int returns a Double here, and
        ' values up to 9999 fit in the Integer without loss.
        Dim random2 As Integer = Int((high - low + 1) * Rnd()) + low
        Dim random3 As Integer = Int((high - low + 1) * Rnd()) + low
        ' Four segments of 9000 possible values give 9000 to the fourth power, about 6.6 × 10^15
        ' folder names. If two launches ever landed on the same name, CreateDirectory would not
        ' fail and the overwrite flags below would replace the older files.
        Dim random4 As Integer = Int((high - low + 1) * Rnd()) + low

        ' The temp path is kept in temppath as well as being used to build folderpath.
        temppath = Path.GetTempPath()

        ' Path.GetTempPath() returns a path that already ends in a directory separator, so the
        ' four segments can be appended without one. The result is a folder of 16 digits directly
        ' under the temp directory.
        folderpath = temppath & random1 & random2 & random3 & random4
        ' The executable name here must match the name written by File.WriteAllBytes in each
        ' language branch, because this path is later passed to Activacion() through miarchivo and
        ' to Shell.
        exepath = folderpath & "\SEGURIMETRO.EXE"

        'CREATING PROGRAM DIRECTORY IN TEMP
        Try
            ' My.Computer.FileSystem.CreateDirectory also creates any missing parent folders, and
            ' it does not fail if the folder already exists.
            My.Computer.FileSystem.CreateDirectory(folderpath)
        Catch
            ' Like the user-path message near the end of the method, this text is in English
            ' whichever language is checked.
            MsgBox("ERROR: Unable to create SECURE work folder." & vbCrLf & "This software will close automatically.", vbCritical, "SECURE: Work folder was not created.")
            ' Clearing folderpath means any code that later reads it gets an empty string rather
            ' than the path of a folder that was never created.
            folderpath = ""
            ' Me.Close() does not end this method, so the Exit Sub that follows is what stops the
            ' remaining steps. Every failure path below keeps the same Close-then-Exit Sub pair
            ' for that reason.
            Me.Close()
            Exit Sub
        End Try
        'COPY PICTURE
        Try
            ' The logo is optional. If the copy fails, the error is ignored and the launch
            ' continues without it.
            File.Copy(currentdirectory & "\RES\logo-GALMENEX.BMP", folderpath & "\logo-GALMENEX.BMP", True)
        Catch
        End Try

        ' These three locals serve only the SPATH.TXT step after both language branches; neither
        ' branch touches them.
        Dim spathfile As String
        Dim spathtext As String
        ' The writer is not opened until both branches have finished, so a failure inside a branch
        ' exits before SPATH.TXT is ever created.
        Dim objWriter As System.IO.StreamWriter

        ' The English branch takes the executable from the DirectX_EN10 resource and reads all
        ' database files from the EN folder under currentdirectory.
        If rbn_en.Checked = True Then
            ' binaryData is declared inside this If, so its scope ends with the English branch and
            ' the Spanish branch can declare its own binaryData without a clash.
            Dim binaryData() As Byte
            ' The resource is taken as a whole Byte array, so the full executable is held in
            ' memory before File.WriteAllBytes writes it out.
            binaryData = My.Resources.resexe.DirectX_EN10

            ' File.WriteAllBytes creates the file or overwrites an existing one with the full
            ' resource contents.
            File.WriteAllBytes(System.IO.Path.Combine(folderpath, "SEGURIMETRO.EXE"), binaryData)


            ' The practice tests are separate If statements rather than ElseIf, so each one is
            ' evaluated in turn. All blocks write the same EFILE and FILE names and PracticaMod,
            ' so if more than one practice were checked, the block that runs last would decide
            ' both the folder contents and the practice named in SPATH.TXT. When no practice is
            ' checked, no database file is copied and PracticaMod keeps whatever value it already
            ' held.
            If rbn_dbdoc.Checked = True Then
                ' PracticaMod becomes the fourth line of SPATH.TXT, so this English text is what
                ' that file names for the educational practice.
                PracticaMod = "EDUCATIONAL"

                ' Every practice block follows the same pattern. Required files are copied into
                ' the work folder under an EFILE name; any failure among them goes to the Catch,
                ' which shows the message, closes the form and ends the launch. The .RES, -REF and -ACT files sit
                ' in their own empty Try blocks, so a missing one is skipped and the launch goes
                ' on without it. Those files keep the FILE name directly and are never passed to
                ' DecryptFile.
                Try
                    ' The overwrite flag is True on every copy, so files already present in the
                    ' work folder are replaced instead of causing an exception.
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE.SIS", folderpath & "\EFILE.SIS", True)
                    ' Renaming DOCENTE to EFILE on the way in lets every block pass the same
                    ' arguments to DecryptFile. DOCENTE.MAZ, for example, arrives as EFILE.MAZ and
                    ' is later decrypted to FILE.MAZ.
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE.MCH", folderpath & "\EFILE.MCH", True)
                    ' The suffix after the base name is kept, so DOCENTE-MR.COR becomes
                    ' EFILE-MR.COR and then FILE-MR.COR. The same holds for -FME.COR, -FMEA.COR
                    ' and -DEXP.TXT.
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE.BDI", folderpath & "\EFILE.BDI", True)
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE-FME.COR", folderpath & "\EFILE-FME.COR", True)
                    ' -FMEA.COR appears only in the English educational block. The Spanish
                    ' educational block and both TG100 blocks copy and decrypt -FME.COR but not
                    ' -FMEA.COR.
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE-FMEA.COR", folderpath & "\EFILE-FMEA.COR", True)
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE.FME", folderpath & "\EFILE.FME", True)
                    ' DEXP is copied after the FME files here, but right after TXT in the Spanish
                    ' educational block. Each copy writes a different target, so the order only
                    ' decides which files already exist if a later copy throws.
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE-DEXP.TXT", folderpath & "\EFILE-DEXP.TXT", True)
                    ' The bitmaps keep their source names and are not decrypted. They still sit in
                    ' the outer Try, so a missing bitmap aborts the launch just as a missing
                    ' database file does.
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\IMRT-MR.BMP", folderpath & "\IMRT-MR.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\Proceso-IMRT.BMP", folderpath & "\Proceso-IMRT.BMP", True)

                    ' ULTIMA-CONFIG keeps its own name and is never decrypted. It is copied as it
                    ' is, like the bitmaps.
                    File.Copy(currentdirectory & "\EN\DBU\IDOC\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)

                    ' Each optional copy has its own Try, so a missing DOCENTE.RES does not
                    ' prevent the -MR.RES, -REF and -ACT copies that come after it.
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    ' The -MR-ACT and -MR-REF files have no extension in either the source or the
                    ' target name; File.Copy takes both names exactly as written.
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    ' All five optional copies run before the first DecryptFile call, so a
                    ' decryption failure cannot skip them; they are already in the folder when the
                    ' Catch runs.
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IDOC\DOCENTE-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    ' Every decryption uses the same strLogMD5 value as its key, for every
                    ' practice and both languages. Each call reads an EFILE.* copy and writes the
                    ' FILE.* name beside it, so the copy above must come first. Any exception from
                    ' a decryption jumps to this block's Catch, and the Loaden* flag below is then
                    ' left unset.
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    ' Each call writes a new file beside its source. Once this block finishes, the
                    ' folder therefore holds both the EFILE.* and the FILE.* version of each
                    ' decrypted file, and this method deletes neither.
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    ' DEXP is decrypted right after TXT even though it was copied later. All
                    ' required copies finish before the first call, so only their presence
                    ' matters, not their order.
                    DecryptFile(strLogMD5, folderpath & "\EFILE-DEXP.TXT", folderpath & "\FILE-DEXP.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MCH", folderpath & "\FILE.MCH")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.BDI", folderpath & "\FILE.BDI")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-FME.COR", folderpath & "\FILE-FME.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-FMEA.COR", folderpath & "\FILE-FMEA.COR")
                    ' If this last call throws, the FILE.* outputs of the calls before it remain
                    ' in the folder, but LoadenIDOC stays unset and the launch ends in the Catch.
                    DecryptFile(strLogMD5, folderpath & "\EFILE.FME", folderpath & "\FILE.FME")
                    ' This flag is set only when every required copy and every decryption in this
                    ' block has completed without an exception.
                    LoadenIDOC = 1

                Catch
                    ' The message does not name the file that failed. Because the method then
                    ' closes the form and exits, SPATH.TXT is never created and the executable
                    ' already written into the folder is never started.
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If


            ' The LINAC practice copies and decrypts SIS, MAZ, TXT, MCH, BDI and MR.COR. It adds
            ' LINAC.BMP and has no FME files.
            If rbn_dblin.Checked = True Then
                ' LINAC is the same word in both languages, so SPATH.TXT carries identical
                ' practice text for this practice whichever language is checked.
                PracticaMod = "LINAC"

                Try
                    ' The six EFILE copies here match the six DecryptFile calls below one for one.
                    ' Adding a file to one list without the other would make DecryptFile read an
                    ' EFILE copy that was never made.
                    File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC.MCH", folderpath & "\EFILE.MCH", True)
                    File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC.BDI", folderpath & "\EFILE.BDI", True)
                    File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC.BMP", folderpath & "\LINAC.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\LINA\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    ' The LINAC set has no FME files, yet the optional FILE-FME-REF copy is still
                    ' attempted; when LINAC-FME-REF is absent, the empty Catch skips it.
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\LINA\LINAC-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    ' This block decrypts MCH and BDI before MR.COR, while the educational block
                    ' decrypts MR.COR before BDI. The order has no effect, because each call reads
                    ' and writes its own pair of files.
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MCH", folderpath & "\FILE.MCH")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.BDI", folderpath & "\FILE.BDI")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    ' The English LINAC path sets LoadenLINA and the Spanish path sets LoadesLINA,
                    ' so the flags record which language's copy of the practice was loaded.
                    LoadenLINA = 1

                Catch
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If


            ' The IMRT-FORO practice decrypts only SIS, MAZ, TXT and MR.COR. Its bitmap is copied
            ' as it is.
            If rbn_dbfor.Checked = True Then
                ' IMRT-FORO is used unchanged in both languages, as are LINAC, IMRT-TG100,
                ' EBRT-TG275 and CO-60.
                PracticaMod = "IMRT-FORO"

                Try
                    ' The hyphen in the source base name does not carry over: IMRT-FORO.SIS
                    ' becomes EFILE.SIS, while IMRT-FORO-MR.COR keeps its -MR suffix as
                    ' EFILE-MR.COR.
                    File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    ' IMRT-FORO.BMP keeps its own name, so each practice leaves a bitmap with a
                    ' distinct name in the work folder rather than a shared one.
                    File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO.BMP", folderpath & "\IMRT-FORO.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\IFOR\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\IFOR\IMRT-FORO-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    ' LoadenIFOR is set after four decryptions. Only SIS, MAZ, TXT and MR.COR were
                    ' copied as EFILE files, so no FILE.MCH, FILE.BDI or FME output exists for
                    ' this practice.
                    LoadenIFOR = 1
                Catch
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' The IMRT-TG100 practice uses the same set of encrypted files as the educational
            ' practice, read from the ITGO folder, plus its own FME bitmap.
            If rbn_dbitg.Checked = True Then
                PracticaMod = "IMRT-TG100"

                Try
                    ' The source files here use the base name IMRT100, while the second bitmap is
                    ' named IMRTG100-FME.BMP; both names must exist in the ITGO folder as written.
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100-DEXP.TXT", folderpath & "\EFILE-DEXP.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100.MCH", folderpath & "\EFILE.MCH", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100.BDI", folderpath & "\EFILE.BDI", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100-FME.COR", folderpath & "\EFILE-FME.COR", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100.FME", folderpath & "\EFILE.FME", True)
                    ' The educational block copies IMRT-MR.BMP under this same name, so the file
                    ' name in the work folder does not show which of the two practices supplied
                    ' it.
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT-MR.BMP", folderpath & "\IMRT-MR.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRTG100-FME.BMP", folderpath & "\IMRTG100-FME.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\ITGO\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\ITGO\IMRT100-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-DEXP.TXT", folderpath & "\FILE-DEXP.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MCH", folderpath & "\FILE.MCH")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.BDI", folderpath & "\FILE.BDI")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-FME.COR", folderpath & "\FILE-FME.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.FME", folderpath & "\FILE.FME")
                    ' LoadenITGO is set after nine decryptions, one fewer than the English
                    ' educational block, which also decrypts -FMEA.COR.
                    LoadenITGO = 1
                Catch
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' The gammagraphy practice in English decrypts SIS, MAZ, TXT and MR.COR only.
            If rbn_dbgmm.Checked = True Then
                ' The English text GAMMAGRAPHY differs from the Spanish GAMMAGRAFIA, so for this
                ' practice the practice line of SPATH.TXT depends on the language.
                PracticaMod = "GAMMAGRAPHY"

                Try
                    File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    ' The bitmap name GAMMA.BMP does not share the GAMMAGRAF base of the data
                    ' files. It is still a required copy, so its absence aborts the launch.
                    File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMA.BMP", folderpath & "\GAMMA.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\GAMA\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    ' LoadenGAMA is set after four decryptions. The English gammagraphy set has no
                    ' .COR file, so no FILE.COR is produced here.
                    LoadenGAMA = 1
                Catch
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If


            ' This radioisotope transport block follows the four-file pattern: SIS, MAZ, TXT and
            ' MR.COR are decrypted, and TRANSP-RAD.BMP and ULTIMA-CONFIG are copied as they are.
            If rbn_dbtrs.Checked = True Then
                PracticaMod = "RADIOISOTOPES TRANSPORT"

                Try
                    File.Copy(currentdirectory & "\EN\DBU\RADT\TRANS-RAD.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\EN\DBU\RADT\TRANS-RAD.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\EN\DBU\RADT\TRANS-RAD.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\RADT\TRANS-RAD-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    ' The bitmap is named TRANSP-RAD while the data files use TRANS-RAD; both
                    ' spellings must exist in the RADT folder as written.
                    File.Copy(currentdirectory & "\EN\DBU\RADT\TRANSP-RAD.BMP", folderpath & "\TRANSP-RAD.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\RADT\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\RADT\TRANS-RAD.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\RADT\TRANS-RAD-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\RADT\TRANS-RAD-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\RADT\TRANS-RAD-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\RADT\TRANS-RAD-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    ' The flag name ends in TRST although the source folder is RADT; the Spanish
                    ' branch uses LoadesTRST for the same practice.
                    LoadenTRST = 1
                Catch
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' The EBRT-TG275 practice supplies only the FME, DEXP and FME.COR files. No SIS, MAZ
            ' or TXT files are copied or decrypted for it.
            If rbn_dbmtg.Checked = True Then
                ' EBRT-TG275 is the practice text in both languages.
                PracticaMod = "EBRT-TG275"

                Try

                    ' This block makes no EFILE.SIS, EFILE.MAZ or EFILE.TXT, so the work folder
                    ' for this practice ends up without FILE.SIS, FILE.MAZ or FILE.TXT.
                    File.Copy(currentdirectory & "\EN\DBU\T275\EBRT.FME", folderpath & "\EFILE.FME", True)
                    File.Copy(currentdirectory & "\EN\DBU\T275\EBRT-DEXP.TXT", folderpath & "\EFILE-DEXP.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\T275\EBRT-FME.COR", folderpath & "\EFILE-FME.COR", True)
                    File.Copy(currentdirectory & "\EN\DBU\T275\EBRT-IP.BMP", folderpath & "\EBRT-IP.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\T275\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)

                    ' All five optional copies are still attempted, including FILE-MR.RES and the
                    ' -MR-REF and -MR-ACT files, even though this practice copies no MR.COR file.
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\T275\EBRT.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\T275\EBRT-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\T275\EBRT-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\T275\EBRT-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\T275\EBRT-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    ' Three decryptions cover every encrypted file this practice copies, and FME
                    ' is decrypted first, matching the copy order above.
                    DecryptFile(strLogMD5, folderpath & "\EFILE.FME", folderpath & "\FILE.FME")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-DEXP.TXT", folderpath & "\FILE-DEXP.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-FME.COR", folderpath & "\FILE-FME.COR")

                    LoadenT275 = 1

                Catch
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' The nuclear medicine block copies and decrypts MAZ before SIS. Apart from that
            ' order, it matches the four-file pattern of the gammagraphy block.
            If rbn_dbmnuc.Checked = True Then
                PracticaMod = "NUCLEAR MEDICINE"

                Try
                    ' Copies run in statement order, so if MNUC.SIS were missing, EFILE.MAZ would
                    ' already be in the folder when the Catch runs.
                    File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC.BMP", folderpath & "\MNUC.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\MNUC\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\MNUC\MNUC-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")

                    ' LoadenMNUC marks the English nuclear medicine load. The Spanish branch's
                    ' LoadesMNUC is set after five decryptions, because that branch adds MNUC.COR.
                    LoadenMNUC = 1

                Catch
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' HIGH DOSE BT is much shorter than the Spanish BRAQUITERAPIA DE ALTA TASA DE DOSIS;
            ' each is written into SPATH.TXT unchanged as one line.
            If rbn_dbbhdr.Checked = True Then
                PracticaMod = "HIGH DOSE BT"

                Try
                    File.Copy(currentdirectory & "\EN\DBU\BHDR\BHDR.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\EN\DBU\BHDR\BHDR.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\EN\DBU\BHDR\BHDR.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\BHDR\BHDR-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    ' FLUJO-BHDR.BMP is this practice's bitmap. Like the others it is a required
                    ' copy, so a missing bitmap ends the launch.
                    File.Copy(currentdirectory & "\EN\DBU\BHDR\FLUJO-BHDR.BMP", folderpath & "\FLUJO-BHDR.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\BHDR\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\BHDR\BHDR.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\BHDR\BHDR-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\BHDR\BHDR-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\BHDR\BHDR-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\BHDR\BHDR-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")

                    ' LoadenBHDR is set after four decryptions in MAZ, SIS, TXT, MR.COR order, the
                    ' same order the copies use.
                    LoadenBHDR = 1

                Catch
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' The CO-60 practice decrypts MAZ, SIS, TXT and MR.COR. Its bitmap and ULTIMA-CONFIG
            ' are copied as they are.
            If rbn_dbco60.Checked = True Then
                PracticaMod = "CO-60"

                Try
                    ' The CO-60 files use the base name CO60, without the hyphen that PracticaMod
                    ' carries.
                    File.Copy(currentdirectory & "\EN\DBU\CO60\CO60.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\EN\DBU\CO60\CO60.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\EN\DBU\CO60\CO60.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\EN\DBU\CO60\CO60-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\EN\DBU\CO60\CO60.BMP", folderpath & "\CO60.BMP", True)
                    File.Copy(currentdirectory & "\EN\DBU\CO60\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\CO60\CO60.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\CO60\CO60-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\CO60\CO60-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\CO60\CO60-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\EN\DBU\CO60\CO60-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")

                    ' LoadenCO60 belongs to the last English practice. When only English was
                    ' chosen, the Spanish If below is skipped and control goes on to the SPATH.TXT
                    ' step.
                    LoadenCO60 = 1
                Catch
                    MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    Me.Close()
                    Exit Sub
                End Try
            End If
        End If


        ' The Spanish branch mirrors the English one. It uses the DirectX_ES10 resource, reads
        ' from the ES folder, gives PracticaMod Spanish text and shows Spanish error messages. The
        ' PracticaMod text is written into SPATH.TXT, so the same practice produces different text
        ' in each language; for example, DOCENTE here against EDUCATIONAL in English.
        If rbn_es.Checked = True Then
            ' This is a separate If, not an Else of the English test. If both language buttons
            ' were checked, this branch would run after the English one and overwrite the
            ' executable and the EFILE and FILE names.
            Dim binaryData() As Byte
            ' DirectX_ES10 supplies the Spanish executable as a Byte array, in the same way
            ' DirectX_EN10 does for English.
            binaryData = My.Resources.resexe.DirectX_ES10

            ' The Spanish executable is written under the same SEGURIMETRO.EXE name, so exepath,
            ' built before either branch, still points at it.
            File.WriteAllBytes(System.IO.Path.Combine(folderpath, "SEGURIMETRO.EXE"), binaryData)


            ' The copies below read from the ES\DBU\IDOC folder. Apart from the source folder, the
            ' steps are the same as in the English block.
            If rbn_dbdoc.Checked = True Then
                ' DOCENTE is the Spanish counterpart of EDUCATIONAL, so this text, not the English
                ' one, goes into SPATH.TXT.
                PracticaMod = "DOCENTE"

                Try
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE.TXT", folderpath & "\EFILE.TXT", True)
                    ' Here DEXP follows TXT directly and no -FMEA.COR is copied, so the Spanish
                    ' educational set has nine encrypted files against ten in English.
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE-DEXP.TXT", folderpath & "\EFILE-DEXP.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE.MCH", folderpath & "\EFILE.MCH", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE.BDI", folderpath & "\EFILE.BDI", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE-FME.COR", folderpath & "\EFILE-FME.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE.FME", folderpath & "\EFILE.FME", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\IMRT-MR.BMP", folderpath & "\IMRT-MR.BMP", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\Proceso-IMRT.BMP", folderpath & "\Proceso-IMRT.BMP", True)
                    File.Copy(currentdirectory & "\ES\DBU\IDOC\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IDOC\DOCENTE-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    ' Nine decryptions follow, one for each EFILE copy made above.
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-DEXP.TXT", folderpath & "\FILE-DEXP.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MCH", folderpath & "\FILE.MCH")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.BDI", folderpath & "\FILE.BDI")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-FME.COR", folderpath & "\FILE-FME.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.FME", folderpath & "\FILE.FME")
                    ' LoadesIDOC, with the es prefix, marks the Spanish load and leaves LoadenIDOC
                    ' untouched.
                    LoadesIDOC = 1
                Catch
                    ' The Spanish Catch blocks show their own message and title, but they end the
                    ' launch the same way as the English ones.
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' The Spanish LINAC block uses the same six encrypted files as the English one, read
            ' from ES\DBU\LINA.
            If rbn_dblin.Checked = True Then
                PracticaMod = "LINAC"

                Try
                    File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC.MCH", folderpath & "\EFILE.MCH", True)
                    File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC.BDI", folderpath & "\EFILE.BDI", True)
                    File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC.BMP", folderpath & "\LINAC.BMP", True)

                    ' ULTIMA-CONFIG is copied from the practice's own folder, so each practice and
                    ' language supplies its own copy under one shared target name.
                    File.Copy(currentdirectory & "\ES\DBU\LINA\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\LINA\LINAC-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try
                    ' The decryptions begin straight after the last optional copy, in the same
                    ' order as in the English LINAC block.
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MCH", folderpath & "\FILE.MCH")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.BDI", folderpath & "\FILE.BDI")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")

                    LoadesLINA = 1
                Catch
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If


            ' The Spanish IMRT-FORO block reads the same file names from ES\DBU\IFOR that the
            ' English block reads from EN\DBU\IFOR.
            If rbn_dbfor.Checked = True Then
                PracticaMod = "IMRT-FORO"

                Try
                    File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO.BMP", folderpath & "\IMRT-FORO.BMP", True)

                    File.Copy(currentdirectory & "\ES\DBU\IFOR\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\IFOR\IMRT-FORO-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")

                    LoadesIFOR = 1
                Catch
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' The Spanish IMRT-TG100 block copies the same nine encrypted files as its English
            ' counterpart, with the IMRT100 base name.
            If rbn_dbitg.Checked = True Then
                PracticaMod = "IMRT-TG100"

                Try
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100-DEXP.TXT", folderpath & "\EFILE-DEXP.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100.MCH", folderpath & "\EFILE.MCH", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100.BDI", folderpath & "\EFILE.BDI", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100-FME.COR", folderpath & "\EFILE-FME.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100.FME", folderpath & "\EFILE.FME", True)
                    ' Both IMRT-MR.BMP and IMRTG100-FME.BMP are required copies in the Spanish
                    ' ITGO folder as well.
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT-MR.BMP", folderpath & "\IMRT-MR.BMP", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRTG100-FME.BMP", folderpath & "\IMRTG100-FME.BMP", True)
                    File.Copy(currentdirectory & "\ES\DBU\ITGO\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\ITGO\IMRT100-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-DEXP.TXT", folderpath & "\FILE-DEXP.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MCH", folderpath & "\FILE.MCH")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.BDI", folderpath & "\FILE.BDI")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-FME.COR", folderpath & "\FILE-FME.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.FME", folderpath & "\FILE.FME")
                    ' LoadesITGO is set after nine decryptions, the same count as in the English
                    ' TG100 block.
                    LoadesITGO = 1
                Catch
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' GAMMAGRAFIA is written without an accent, so the practice line for this practice
            ' holds plain ASCII characters.
            If rbn_dbgmm.Checked = True Then
                PracticaMod = "GAMMAGRAFIA"

                Try
                    File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    ' In Spanish, the GAMA, RADT, MNUC and BHDR practices also supply a .COR file,
                    ' which is decrypted to FILE.COR. Their English blocks do not copy this file.
                    File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF.COR", folderpath & "\EFILE.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMA.BMP", folderpath & "\GAMMA.BMP", True)
                    File.Copy(currentdirectory & "\ES\DBU\GAMA\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    ' FILE.COR is decrypted last, after the four files the English gammagraphy
                    ' block also decrypts. If only this call fails, the other four FILE outputs
                    ' remain but LoadesGAMA stays unset.
                    DecryptFile(strLogMD5, folderpath & "\EFILE.COR", folderpath & "\FILE.COR")
                    LoadesGAMA = 1
                Catch
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' TRANSPORTE DE RADIOISOTOPOS, like the other Spanish practice texts, has no accents.
            If rbn_dbtrs.Checked = True Then
                PracticaMod = "TRANSPORTE DE RADIOISOTOPOS"

                Try
                    File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    ' TRANS-RAD.COR is copied as EFILE.COR, the same target name used by the
                    ' Spanish gammagraphy, nuclear medicine and high-dose blocks.
                    File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD.COR", folderpath & "\EFILE.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\RADT\TRANSP-RAD.BMP", folderpath & "\TRANSP-RAD.BMP", True)
                    File.Copy(currentdirectory & "\ES\DBU\RADT\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\RADT\TRANS-RAD-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")
                    ' With the .COR file added, the Spanish transport block makes five decryptions
                    ' where the English one makes four.
                    DecryptFile(strLogMD5, folderpath & "\EFILE.COR", folderpath & "\FILE.COR")

                    LoadesTRST = 1
                Catch
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' The Spanish EBRT-TG275 block mirrors the English one and likewise creates no
            ' FILE.SIS, FILE.MAZ or FILE.TXT.
            If rbn_dbmtg.Checked = True Then
                PracticaMod = "EBRT-TG275"

                Try

                    File.Copy(currentdirectory & "\ES\DBU\T275\EBRT.FME", folderpath & "\EFILE.FME", True)
                    File.Copy(currentdirectory & "\ES\DBU\T275\EBRT-DEXP.TXT", folderpath & "\EFILE-DEXP.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\T275\EBRT-FME.COR", folderpath & "\EFILE-FME.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\T275\EBRT-IP.BMP", folderpath & "\EBRT-IP.BMP", True)
                    File.Copy(currentdirectory & "\ES\DBU\T275\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)

                    Try
                        File.Copy(currentdirectory & "\ES\DBU\T275\EBRT.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\T275\EBRT-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\T275\EBRT-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\T275\EBRT-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\T275\EBRT-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.FME", folderpath & "\FILE.FME")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-DEXP.TXT", folderpath & "\FILE-DEXP.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-FME.COR", folderpath & "\FILE-FME.COR")

                    LoadesT275 = 1

                Catch
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' MEDICINA NUCLEAR is the Spanish practice text for the MNUC files.
            If rbn_dbmnuc.Checked = True Then
                PracticaMod = "MEDICINA NUCLEAR"

                Try
                    ' Here the .COR file is copied first and, below, decrypted first, whereas the
                    ' Spanish gammagraphy and transport blocks handle it last.
                    File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC.COR", folderpath & "\EFILE.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC.BMP", folderpath & "\MNUC.BMP", True)
                    File.Copy(currentdirectory & "\ES\DBU\MNUC\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\MNUC\MNUC-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.COR", folderpath & "\FILE.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")

                    LoadesMNUC = 1

                Catch
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' BRAQUITERAPIA DE ALTA TASA DE DOSIS contains spaces but no line break, so it still
            ' fills exactly one line of SPATH.TXT.
            If rbn_dbbhdr.Checked = True Then
                PracticaMod = "BRAQUITERAPIA DE ALTA TASA DE DOSIS"

                Try
                    ' Like the nuclear medicine block, this block starts with the .COR copy and
                    ' decrypts it first.
                    File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR.COR", folderpath & "\EFILE.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\BHDR\FLUJO-BHDR.BMP", folderpath & "\FLUJO-BHDR.BMP", True)
                    File.Copy(currentdirectory & "\ES\DBU\BHDR\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\BHDR\BHDR-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.COR", folderpath & "\FILE.COR")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")

                    LoadesBHDR = 1

                Catch
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If

            ' Unlike the Spanish gammagraphy, transport, nuclear medicine and high-dose blocks,
            ' the Spanish CO-60 block has no .COR file, so it decrypts the same four files as its
            ' English counterpart.
            If rbn_dbco60.Checked = True Then
                PracticaMod = "CO-60"

                Try
                    File.Copy(currentdirectory & "\ES\DBU\CO60\CO60.MAZ", folderpath & "\EFILE.MAZ", True)
                    File.Copy(currentdirectory & "\ES\DBU\CO60\CO60.SIS", folderpath & "\EFILE.SIS", True)
                    File.Copy(currentdirectory & "\ES\DBU\CO60\CO60.TXT", folderpath & "\EFILE.TXT", True)
                    File.Copy(currentdirectory & "\ES\DBU\CO60\CO60-MR.COR", folderpath & "\EFILE-MR.COR", True)
                    File.Copy(currentdirectory & "\ES\DBU\CO60\CO60.BMP", folderpath & "\CO60.BMP", True)

                    File.Copy(currentdirectory & "\ES\DBU\CO60\ULTIMA-CONFIG", folderpath & "\ULTIMA-CONFIG", True)
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\CO60\CO60.RES", folderpath & "\FILE.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\CO60\CO60-MR.RES", folderpath & "\FILE-MR.RES", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\CO60\CO60-MR-REF", folderpath & "\FILE-MR-REF", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\CO60\CO60-MR-ACT", folderpath & "\FILE-MR-ACT", True)
                    Catch
                    End Try
                    Try
                        File.Copy(currentdirectory & "\ES\DBU\CO60\CO60-FME-REF", folderpath & "\FILE-FME-REF", True)
                    Catch
                    End Try

                    DecryptFile(strLogMD5, folderpath & "\EFILE.MAZ", folderpath & "\FILE.MAZ")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.SIS", folderpath & "\FILE.SIS")
                    DecryptFile(strLogMD5, folderpath & "\EFILE.TXT", folderpath & "\FILE.TXT")
                    DecryptFile(strLogMD5, folderpath & "\EFILE-MR.COR", folderpath & "\FILE-MR.COR")

                    ' LoadesCO60 is the last flag set before control reaches the SPATH.TXT step.
                    LoadesCO60 = 1
                Catch
                    MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    Me.Close()
                    Exit Sub
                End Try
            End If
        End If

        'WHERE DO WE STORE THE MANUAL FILES FOR SELECTION?
        Dim userman As String = currentdirectory & "\UserManual"
        'CREATION OF SPATH
        spathfile = (folderpath & "\SPATH.TXT")

        ' This StreamWriter constructor creates SPATH.TXT, or overwrites it if it already exists,
        ' using UTF-8 without a byte order mark.
        objWriter = New System.IO.StreamWriter(spathfile)

        ' The settings text is built only on this branch. The other branch shows a message, closes
        ' the form and ends the launch.
        If userpath <> "" Or userpath = " " Then
            ' SPATH.TXT holds five CRLF-separated lines in this order: the work folder, userpath,
            ' the UserManual folder under currentdirectory, PracticaMod, and DBuser.
            spathtext = (folderpath & vbCrLf & userpath & vbCrLf & userman & vbCrLf & PracticaMod & vbCrLf & DBuser)
        Else
            ' This message is in English whichever language is checked. It can appear only after
            ' all copying and decryption have finished.
            MsgBox("No USER PATH defined", vbCritical, "USER PATH INFORMATION")
            ' The writer has already created SPATH.TXT, so closing it here releases the handle and
            ' leaves an empty SPATH.TXT in the work folder.
            objWriter.Close()
            ' After this close, the executable and the decrypted files stay in the work folder
            ' without being started; this method removes none of them.
            Me.Close()
            Exit Sub

        End If

        ' Write is used instead of WriteLine, so the last line, DBuser, has no trailing newline.
        objWriter.Write(spathtext)
        ' Close flushes the buffered text to disk and releases the file, so SPATH.TXT is complete
        ' before Activacion() runs and the executable starts.
        objWriter.Close()

        ' miarchivo is set to the executable path before Activacion() runs.
        miarchivo = exepath
        ' Activacion() is called after SPATH.TXT is closed and miarchivo is set, and before Shell
        ' starts the executable, so it runs with every file of the work folder already in place.
        Activacion()
        ' With Wait set to False, Shell returns as soon as the process starts; the timeout of -1
        ' has no effect in that case. The return value is the new process ID, which is kept in
        ' pid.
        pid = Shell(exepath, AppWinStyle.NormalFocus, False, -1)

    End Sub

End Class
