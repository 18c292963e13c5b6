' On closing, the form pushes the working files of the chosen database back into the program's own
' folders, then stops a running process and deletes the working folder. rbn_en or rbn_es picks the
' language tree (EN or ES, with messages in that language), and one rbn_db* button per target
' picks the folder under DBU. For each match, EncryptFile turns fixed FILE.* inputs in folderpath
' into UFILE.* files using strLogMD5, and those are copied into currentdirectory. Order matters:
' each branch encrypts before it copies, and folderpath is deleted only after all copying and the
' kill attempt.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the form's Closing event. e is never used and Cancel is never set, so the form
    ''' closes whatever happens to the file work. The per-database work sits inside Try blocks, so a
    ''' failed encryption or copy ends only that branch and does not stop the close.
    ''' </summary>
    Private Sub Form1_Close(sender As Object, e As EventArgs) Handles Me.Closing

        ' English tree: every destination below is under currentdirectory\EN\DBU and errors are
        ' reported in English. Each database check is a separate If, not an ElseIf chain, so every
        ' button found checked gets its own pass.
        If rbn_en.Checked = True Then

            'En DOC
            If rbn_dbdoc.Checked = True Then

                ' One Try covers the whole IDOC branch. If any encryption or required copy throws,
                ' control jumps to the Catch and the remaining steps are skipped. Files already
                ' copied stay in place, so the destination can end up holding a mix of new and old
                ' files.
                Try

                    ' Each call passes the key strLogMD5, a source FILE.* path and a UFILE.*
                    ' output path in the same folder. The copies below read the UFILE.* files.
                    ' Because every encryption runs before any copy, a throw in any of these ten
                    ' calls means nothing of this branch reaches IDOC.
                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MCH", folderpath + "\UFILE.MCH")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")
                    EncryptFile(strLogMD5, folderpath + "\FILE.BDI", folderpath + "\UFILE.BDI")
                    EncryptFile(strLogMD5, folderpath + "\FILE-FME.COR", folderpath + "\UFILE-FME.COR")
                    ' FILE-FMEA.COR is encrypted and copied only in this English IDOC branch. The
                    ' Spanish IDOC branch and both ITGO branches leave it out.
                    EncryptFile(strLogMD5, folderpath + "\FILE-FMEA.COR", folderpath + "\UFILE-FMEA.COR")
                    EncryptFile(strLogMD5, folderpath + "\FILE.FME", folderpath + "\UFILE.FME")
                    EncryptFile(strLogMD5, folderpath + "\FILE-DEXP.TXT", folderpath + "\UFILE-DEXP.TXT")

                    ' Each encrypted file goes to a fixed name in which the UFILE stem becomes
                    ' DOCENTE and the suffix and extension stay. For example, UFILE-MR.COR becomes
                    ' DOCENTE-MR.COR. True lets File.Copy overwrite an existing file. A missing
                    ' source, or a missing EN\DBU\IDOC folder, makes it throw and ends the branch.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\EN\DBU\IDOC\DOCENTE.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\EN\DBU\IDOC\DOCENTE.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\EN\DBU\IDOC\DOCENTE.TXT", True)
                    File.Copy(folderpath + "\UFILE.MCH", currentdirectory + "\EN\DBU\IDOC\DOCENTE.MCH", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\EN\DBU\IDOC\DOCENTE-MR.COR", True)
                    File.Copy(folderpath + "\UFILE.BDI", currentdirectory + "\EN\DBU\IDOC\DOCENTE.BDI", True)
                    File.Copy(folderpath + "\UFILE-FME.COR", currentdirectory + "\EN\DBU\IDOC\DOCENTE-FME.COR", True)
                    File.Copy(folderpath + "\UFILE-FMEA.COR", currentdirectory + "\EN\DBU\IDOC\DOCENTE-FMEA.COR", True)
                    File.Copy(folderpath + "\UFILE.FME", currentdirectory + "\EN\DBU\IDOC\DOCENTE.FME", True)
                    File.Copy(folderpath + "\UFILE-DEXP.TXT", currentdirectory + "\EN\DBU\IDOC\DOCENTE-DEXP.TXT", True)
                    ' ULTIMA-CONFIG is copied as it is, never passed through EncryptFile, and
                    ' keeps its name in every destination folder. It is still a required step: if
                    ' it is missing, the branch goes to the Catch even after all the data files
                    ' were copied.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\IDOC\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' From here on, the five files are optional. Each copy has its own Try
                        ' with an empty Catch, so a missing file is skipped silently; the next
                        ' copy still runs and no error message appears. These files are copied
                        ' straight from the FILE.* names, without encryption.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\IDOC\DOCENTE.RES", True)
                    Catch

                    End Try
                    Try
                        ' Same pattern: FILE-MR.RES becomes DOCENTE-MR.RES unencrypted, and any
                        ' failure is discarded here rather than in the branch's Catch.
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\IDOC\DOCENTE-MR.RES", True)
                    Catch

                    End Try
                    Try
                        ' These files have no extension, and the stem swap keeps the rest of the
                        ' name: FILE-MR-REF becomes DOCENTE-MR-REF.
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\IDOC\DOCENTE-MR-REF", True)
                    Catch

                    End Try
                    Try
                        ' Optional as well; a failure here leaves the earlier copies in place and
                        ' goes on to FILE-FME-REF.
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\IDOC\DOCENTE-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        ' This is the last optional copy. Once it is done or skipped, the branch
                        ' has finished without reaching its Catch.
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\IDOC\DOCENTE-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Reached only when an encryption or a required copy failed. The message
                    ' appears only when LoadenIDOC equals 1; for any other value the failure
                    ' passes without notice. Either way, execution goes on to the next database
                    ' check and then to the process and folder cleanup below.
                    If LoadenIDOC = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

            'En LINA
            If rbn_dblin.Checked = True Then

                ' The LINA branch works on six files, using the stem LINAC under EN\DBU\LINA. It
                ' has no FME, DEXP.TXT or FME/FMEA .COR files, but does share MCH and BDI with
                ' IDOC.
                Try

                    ' Here BDI is encrypted before MR.COR, the reverse of IDOC. Since all
                    ' encryptions still come before all copies, the order only decides which
                    ' UFILE.* outputs already exist when a call throws.
                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MCH", folderpath + "\UFILE.MCH")
                    EncryptFile(strLogMD5, folderpath + "\FILE.BDI", folderpath + "\UFILE.BDI")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' Worked name: UFILE.MCH in folderpath becomes
                    ' currentdirectory\EN\DBU\LINA\LINAC.MCH, overwriting any earlier LINAC.MCH.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\EN\DBU\LINA\LINAC.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\EN\DBU\LINA\LINAC.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\EN\DBU\LINA\LINAC.TXT", True)
                    File.Copy(folderpath + "\UFILE.MCH", currentdirectory + "\EN\DBU\LINA\LINAC.MCH", True)
                    File.Copy(folderpath + "\UFILE.BDI", currentdirectory + "\EN\DBU\LINA\LINAC.BDI", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\EN\DBU\LINA\LINAC-MR.COR", True)
                    ' The unencrypted ULTIMA-CONFIG is required here too; if it is missing, the
                    ' optional copies below are skipped along with it.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\LINA\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' These optional unencrypted copies use the LINAC stem; each failure is
                        ' swallowed on its own.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\LINA\LINAC.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\LINA\LINAC-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\LINA\LINAC-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\LINA\LINAC-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\LINA\LINAC-FME-REF", True)
                    Catch

                    End Try
                Catch

                    ' The error box depends on LoadenLINA equalling 1; any other value leaves a
                    ' failed LINA update unreported.
                    If LoadenLINA = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

            'En IFOR
            If rbn_dbfor.Checked = True Then

                ' IFOR uses the four-file set also used by the English GMM, TRST, MNUC, BHDR and
                ' CO60 branches: SIS, MAZ, TXT and MR.COR. The stem becomes IMRT-FORO and the
                ' suffix is kept.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' For example, UFILE-MR.COR becomes IMRT-FORO-MR.COR under EN\DBU\IFOR. The
                    ' copy order has no effect on the result unless one copy throws part way
                    ' through.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\EN\DBU\IFOR\IMRT-FORO.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\EN\DBU\IFOR\IMRT-FORO.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\EN\DBU\IFOR\IMRT-FORO.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\EN\DBU\IFOR\IMRT-FORO-MR.COR", True)
                    ' This required, unencrypted copy comes after the four data files, so it is
                    ' skipped whenever any of them fails.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\IFOR\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' These optional unencrypted copies go to IMRT-FORO names, and each one's
                        ' failure is discarded on its own.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\IFOR\IMRT-FORO.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\IFOR\IMRT-FORO-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\IFOR\IMRT-FORO-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\IFOR\IMRT-FORO-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\IFOR\IMRT-FORO-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' The alert shows only when LoadenIFOR is 1.
                    If LoadenIFOR = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

            'En ITGO
            If rbn_dbitg.Checked = True Then

                ' ITGO takes nine files, the English IDOC set without FILE-FMEA.COR, into
                ' EN\DBU\ITGO under the stem IMRT100.
                Try

                    ' All nine encryptions run first. A throw at, say, FILE.BDI leaves the UFILE.*
                    ' outputs made so far in folderpath, none of them copied, until the folder is
                    ' deleted at the end.
                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MCH", folderpath + "\UFILE.MCH")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")
                    EncryptFile(strLogMD5, folderpath + "\FILE.BDI", folderpath + "\UFILE.BDI")
                    EncryptFile(strLogMD5, folderpath + "\FILE-FME.COR", folderpath + "\UFILE-FME.COR")
                    EncryptFile(strLogMD5, folderpath + "\FILE.FME", folderpath + "\UFILE.FME")
                    EncryptFile(strLogMD5, folderpath + "\FILE-DEXP.TXT", folderpath + "\UFILE-DEXP.TXT")

                    ' Each copy replaces the UFILE stem with IMRT100. For example, UFILE-DEXP.TXT
                    ' becomes IMRT100-DEXP.TXT.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\EN\DBU\ITGO\IMRT100.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\EN\DBU\ITGO\IMRT100.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\EN\DBU\ITGO\IMRT100.TXT", True)
                    File.Copy(folderpath + "\UFILE.MCH", currentdirectory + "\EN\DBU\ITGO\IMRT100.MCH", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\EN\DBU\ITGO\IMRT100-MR.COR", True)
                    File.Copy(folderpath + "\UFILE.BDI", currentdirectory + "\EN\DBU\ITGO\IMRT100.BDI", True)
                    File.Copy(folderpath + "\UFILE-FME.COR", currentdirectory + "\EN\DBU\ITGO\IMRT100-FME.COR", True)
                    File.Copy(folderpath + "\UFILE.FME", currentdirectory + "\EN\DBU\ITGO\IMRT100.FME", True)
                    File.Copy(folderpath + "\UFILE-DEXP.TXT", currentdirectory + "\EN\DBU\ITGO\IMRT100-DEXP.TXT", True)
                    ' ULTIMA-CONFIG goes in unencrypted beside the IMRT100 files and is required
                    ' for the branch to reach its optional copies.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\ITGO\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' These are optional: each of the five copies below ignores its own
                        ' failure and does not abort the branch.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\ITGO\IMRT100.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\ITGO\IMRT100-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\ITGO\IMRT100-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\ITGO\IMRT100-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\ITGO\IMRT100-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' A failed ITGO update is announced only when LoadenITGO equals 1.
                    If LoadenITGO = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

            'En GMM
            If rbn_dbgmm.Checked = True Then

                ' In the English tree, GMM uses just the four common files. The Spanish GMM branch
                ' also encrypts and copies FILE.COR. The target folder is GAMA and the stem is
                ' GAMMAGRAF.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' UFILE.SIS becomes currentdirectory\EN\DBU\GAMA\GAMMAGRAF.SIS, replacing any
                    ' existing file.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\EN\DBU\GAMA\GAMMAGRAF.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\EN\DBU\GAMA\GAMMAGRAF.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\EN\DBU\GAMA\GAMMAGRAF.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\EN\DBU\GAMA\GAMMAGRAF-MR.COR", True)
                    ' Required unencrypted copy; if it fails, the optional GAMMAGRAF copies below
                    ' are never tried.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\GAMA\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional copies follow, each wrapped so that a missing source is
                        ' ignored.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\GAMA\GAMMAGRAF.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\GAMA\GAMMAGRAF-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\GAMA\GAMMAGRAF-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\GAMA\GAMMAGRAF-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\GAMA\GAMMAGRAF-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' The message depends on LoadenGAMA equalling 1.
                    If LoadenGAMA = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

            'En TRST
            If rbn_dbtrs.Checked = True Then

                ' TRST writes to the RADT folder with the stem TRANS-RAD, using the same four
                ' encrypted files as IFOR.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' For example, UFILE.TXT becomes TRANS-RAD.TXT; True overwrites an earlier
                    ' copy.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\EN\DBU\RADT\TRANS-RAD.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\EN\DBU\RADT\TRANS-RAD.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\EN\DBU\RADT\TRANS-RAD.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\EN\DBU\RADT\TRANS-RAD-MR.COR", True)
                    ' Required; a missing ULTIMA-CONFIG ends the RADT branch here.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\RADT\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' These optional copies are unencrypted and individually guarded, so any
                        ' subset of the five may be present afterwards.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\RADT\TRANS-RAD.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\RADT\TRANS-RAD-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\RADT\TRANS-RAD-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\RADT\TRANS-RAD-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\RADT\TRANS-RAD-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Reported only when LoadenTRST is 1.
                    If LoadenTRST = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

            'En T275
            If rbn_dbmtg.Checked = True Then

                ' T275 is the only branch that skips SIS, MAZ and TXT. It encrypts just FME,
                ' DEXP.TXT and FME.COR, into EBRT files under EN\DBU\T275. The five optional
                ' copies still run, so MR-named RES and REF files are copied here too when
                ' present.
                Try

                    ' The encryption order here is FME, DEXP.TXT, FME.COR. It matters only for
                    ' which UFILE.* outputs exist if a call throws.
                    EncryptFile(strLogMD5, folderpath + "\FILE.FME", folderpath + "\UFILE.FME")
                    EncryptFile(strLogMD5, folderpath + "\FILE-DEXP.TXT", folderpath + "\UFILE-DEXP.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-FME.COR", folderpath + "\UFILE-FME.COR")

                    ' For example, UFILE-FME.COR becomes EBRT-FME.COR; the copies run in the same
                    ' order as the encryptions.
                    File.Copy(folderpath + "\UFILE.FME", currentdirectory + "\EN\DBU\T275\EBRT.FME", True)
                    File.Copy(folderpath + "\UFILE-DEXP.TXT", currentdirectory + "\EN\DBU\T275\EBRT-DEXP.TXT", True)
                    File.Copy(folderpath + "\UFILE-FME.COR", currentdirectory + "\EN\DBU\T275\EBRT-FME.COR", True)
                    ' ULTIMA-CONFIG is required here as in every branch, unencrypted and under the
                    ' same name.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\T275\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' The optional copies use the EBRT stem, and each failure is swallowed
                        ' separately.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\T275\EBRT.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\T275\EBRT-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\T275\EBRT-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\T275\EBRT-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\T275\EBRT-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' The error box shows only for LoadenT275 equal to 1.
                    If LoadenT275 = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

            'En MNUC
            If rbn_dbmnuc.Checked = True Then

                ' MNUC encrypts the four common files into EN\DBU\MNUC under the stem MNUC. The
                ' Spanish MNUC branch adds FILE.COR.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' For example, UFILE-MR.COR becomes MNUC-MR.COR. A missing MNUC folder makes
                    ' this first copy throw, so none of the four reaches the destination.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\EN\DBU\MNUC\MNUC.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\EN\DBU\MNUC\MNUC.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\EN\DBU\MNUC\MNUC.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\EN\DBU\MNUC\MNUC-MR.COR", True)
                    ' This required unencrypted copy closes the mandatory part of the MNUC branch.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\MNUC\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' From here, the copies are optional and each has its own empty Catch.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\MNUC\MNUC.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\MNUC\MNUC-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\MNUC\MNUC-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\MNUC\MNUC-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\MNUC\MNUC-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Shown only when LoadenMNUC equals 1; otherwise the failure passes without
                    ' notice.
                    If LoadenMNUC = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

            'En  BHDR
            If rbn_dbbhdr.Checked = True Then

                ' BHDR uses the four common files; folder and stem are both BHDR.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' For example, UFILE.MAZ becomes currentdirectory\EN\DBU\BHDR\BHDR.MAZ.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\EN\DBU\BHDR\BHDR.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\EN\DBU\BHDR\BHDR.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\EN\DBU\BHDR\BHDR.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\EN\DBU\BHDR\BHDR-MR.COR", True)
                    ' ULTIMA-CONFIG is required and is not encrypted.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\BHDR\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' The optional copies are guarded one by one, so a missing FILE.RES does
                        ' not stop FILE-MR.RES.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\BHDR\BHDR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\BHDR\BHDR-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\BHDR\BHDR-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\BHDR\BHDR-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\BHDR\BHDR-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Reported only when LoadenBHDR is 1.
                    If LoadenBHDR = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

            'En CO60
            If rbn_dbco60.Checked = True Then

                ' CO60 uses the four common files; folder and stem are both CO60. In both language
                ' trees this branch never handles FILE.COR.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' For example, UFILE.SIS becomes CO60.SIS; these four copies are all-or-stop,
                    ' since each failure jumps to the Catch.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\EN\DBU\CO60\CO60.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\EN\DBU\CO60\CO60.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\EN\DBU\CO60\CO60.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\EN\DBU\CO60\CO60-MR.COR", True)
                    ' This is the last required step of the English CO60 branch.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\EN\DBU\CO60\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' The optional unencrypted copies use the CO60 stem and are each guarded
                        ' on their own.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\EN\DBU\CO60\CO60.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\EN\DBU\CO60\CO60-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\EN\DBU\CO60\CO60-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\EN\DBU\CO60\CO60-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\EN\DBU\CO60\CO60-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Announced only when LoadenCO60 equals 1. This is the last English branch;
                    ' control then reaches the Spanish check.
                    If LoadenCO60 = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Unable to Proceed with DB Implementation", vbCritical, "ERROR IN FILE PROCESSING")
                    End If

                End Try

            End If

        End If


        ' Spanish tree: the same structure under currentdirectory\ES\DBU, with Spanish messages
        ' and Loades* flags. It is a separate If rather than an Else, so it runs whenever rbn_es
        ' is checked, whatever the English block above did. File sets differ in places: IDOC has
        ' no FMEA, and GMM, TRST, MNUC and BHDR add FILE.COR.
        If rbn_es.Checked = True Then

            'En DOC
            If rbn_dbdoc.Checked = True Then

                ' A single Try covers the Spanish IDOC branch; a failure leaves any copies already
                ' made in ES\DBU\IDOC.
                Try

                    ' Nine files are encrypted, the English IDOC set without FILE-FMEA.COR. As
                    ' everywhere, every encryption runs before any copy.
                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MCH", folderpath + "\UFILE.MCH")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")
                    EncryptFile(strLogMD5, folderpath + "\FILE.BDI", folderpath + "\UFILE.BDI")
                    EncryptFile(strLogMD5, folderpath + "\FILE-FME.COR", folderpath + "\UFILE-FME.COR")
                    EncryptFile(strLogMD5, folderpath + "\FILE.FME", folderpath + "\UFILE.FME")
                    EncryptFile(strLogMD5, folderpath + "\FILE-DEXP.TXT", folderpath + "\UFILE-DEXP.TXT")

                    ' The UFILE stem becomes DOCENTE under ES\DBU\IDOC. For example, UFILE.BDI
                    ' becomes DOCENTE.BDI.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\ES\DBU\IDOC\DOCENTE.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\ES\DBU\IDOC\DOCENTE.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\ES\DBU\IDOC\DOCENTE.TXT", True)
                    File.Copy(folderpath + "\UFILE.MCH", currentdirectory + "\ES\DBU\IDOC\DOCENTE.MCH", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\ES\DBU\IDOC\DOCENTE-MR.COR", True)
                    File.Copy(folderpath + "\UFILE.BDI", currentdirectory + "\ES\DBU\IDOC\DOCENTE.BDI", True)
                    File.Copy(folderpath + "\UFILE-FME.COR", currentdirectory + "\ES\DBU\IDOC\DOCENTE-FME.COR", True)
                    File.Copy(folderpath + "\UFILE.FME", currentdirectory + "\ES\DBU\IDOC\DOCENTE.FME", True)
                    File.Copy(folderpath + "\UFILE-DEXP.TXT", currentdirectory + "\ES\DBU\IDOC\DOCENTE-DEXP.TXT", True)
                    ' ULTIMA-CONFIG is copied unencrypted into the Spanish IDOC folder and is
                    ' required.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\IDOC\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional unencrypted copies with DOCENTE names; each missing one is
                        ' skipped on its own.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\IDOC\DOCENTE.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\IDOC\DOCENTE-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\IDOC\DOCENTE-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\IDOC\DOCENTE-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\IDOC\DOCENTE-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' The Spanish message appears only when LoadesIDOC equals 1.
                    If LoadesIDOC = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

            'En LINA
            If rbn_dblin.Checked = True Then

                ' Spanish LINA matches the English one: six files under ES\DBU\LINA with the stem
                ' LINAC.
                Try

                    ' BDI is encrypted before MR.COR, as in the English LINA branch.
                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MCH", folderpath + "\UFILE.MCH")
                    EncryptFile(strLogMD5, folderpath + "\FILE.BDI", folderpath + "\UFILE.BDI")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' For example, UFILE-MR.COR becomes LINAC-MR.COR in the Spanish tree.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\ES\DBU\LINA\LINAC.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\ES\DBU\LINA\LINAC.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\ES\DBU\LINA\LINAC.TXT", True)
                    File.Copy(folderpath + "\UFILE.MCH", currentdirectory + "\ES\DBU\LINA\LINAC.MCH", True)
                    File.Copy(folderpath + "\UFILE.BDI", currentdirectory + "\ES\DBU\LINA\LINAC.BDI", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\ES\DBU\LINA\LINAC-MR.COR", True)
                    ' Required, unencrypted copy.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\LINA\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional copies; failures are discarded one by one.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\LINA\LINAC.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\LINA\LINAC-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\LINA\LINAC-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\LINA\LINAC-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\LINA\LINAC-FME-REF", True)
                    Catch

                    End Try


                Catch

                    ' Shown only for LoadesLINA equal to 1.
                    If LoadesLINA = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

            'En IFOR
            If rbn_dbfor.Checked = True Then

                ' Spanish IFOR uses the four common files and the IMRT-FORO stem under
                ' ES\DBU\IFOR.
                Try

                    ' Four encryptions, SIS, MAZ, TXT and MR.COR; no FILE.COR here, unlike the
                    ' Spanish GMM branch.
                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' For example, UFILE.TXT becomes IMRT-FORO.TXT.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\ES\DBU\IFOR\IMRT-FORO.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\ES\DBU\IFOR\IMRT-FORO.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\ES\DBU\IFOR\IMRT-FORO.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\ES\DBU\IFOR\IMRT-FORO-MR.COR", True)
                    ' Required, and not encrypted.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\IFOR\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' The five optional copies follow, each in its own Try.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\IFOR\IMRT-FORO.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\IFOR\IMRT-FORO-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\IFOR\IMRT-FORO-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\IFOR\IMRT-FORO-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\IFOR\IMRT-FORO-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Reported only when LoadesIFOR is 1.
                    If LoadesIFOR = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

            'En ITGO
            If rbn_dbitg.Checked = True Then

                ' Spanish ITGO takes the same nine files as English ITGO, using the IMRT100 stem
                ' under ES\DBU\ITGO.
                Try

                    ' Nine encryptions run before any copy; a throw here leaves ES\DBU\ITGO
                    ' untouched.
                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MCH", folderpath + "\UFILE.MCH")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")
                    EncryptFile(strLogMD5, folderpath + "\FILE.BDI", folderpath + "\UFILE.BDI")
                    EncryptFile(strLogMD5, folderpath + "\FILE-FME.COR", folderpath + "\UFILE-FME.COR")
                    EncryptFile(strLogMD5, folderpath + "\FILE.FME", folderpath + "\UFILE.FME")
                    EncryptFile(strLogMD5, folderpath + "\FILE-DEXP.TXT", folderpath + "\UFILE-DEXP.TXT")

                    ' For example, UFILE.FME becomes IMRT100.FME.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\ES\DBU\ITGO\IMRT100.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\ES\DBU\ITGO\IMRT100.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\ES\DBU\ITGO\IMRT100.TXT", True)
                    File.Copy(folderpath + "\UFILE.MCH", currentdirectory + "\ES\DBU\ITGO\IMRT100.MCH", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\ES\DBU\ITGO\IMRT100-MR.COR", True)
                    File.Copy(folderpath + "\UFILE.BDI", currentdirectory + "\ES\DBU\ITGO\IMRT100.BDI", True)
                    File.Copy(folderpath + "\UFILE-FME.COR", currentdirectory + "\ES\DBU\ITGO\IMRT100-FME.COR", True)
                    File.Copy(folderpath + "\UFILE.FME", currentdirectory + "\ES\DBU\ITGO\IMRT100.FME", True)
                    File.Copy(folderpath + "\UFILE-DEXP.TXT", currentdirectory + "\ES\DBU\ITGO\IMRT100-DEXP.TXT", True)
                    ' ULTIMA-CONFIG is required here too.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\ITGO\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional, individually guarded, unencrypted copies.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\ITGO\IMRT100.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\ITGO\IMRT100-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\ITGO\IMRT100-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\ITGO\IMRT100-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\ITGO\IMRT100-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Only LoadesITGO equal to 1 brings up the message.
                    If LoadesITGO = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

            'En GMM
            If rbn_dbgmm.Checked = True Then

                ' Spanish GMM handles five files, the four common ones plus FILE.COR, into
                ' ES\DBU\GAMA under the stem GAMMAGRAF.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")
                    ' FILE.COR is handled only by the Spanish GMM, TRST, MNUC and BHDR branches. A
                    ' missing FILE.COR therefore fails these branches but no English one.
                    EncryptFile(strLogMD5, folderpath + "\FILE.COR", folderpath + "\UFILE.COR")

                    ' For example, UFILE.SIS becomes GAMMAGRAF.SIS in the Spanish tree.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF-MR.COR", True)
                    ' Worked name: FILE.COR is encrypted to UFILE.COR and lands as GAMMAGRAF.COR,
                    ' next to the separate GAMMAGRAF-MR.COR.
                    File.Copy(folderpath + "\UFILE.COR", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF.COR", True)
                    ' Required, unencrypted.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\GAMA\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional copies, each with its own empty Catch.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\GAMA\GAMMAGRAF-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' The message depends on LoadesGAMA equalling 1.
                    If LoadesGAMA = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

            'En TRST
            If rbn_dbtrs.Checked = True Then

                ' Spanish TRST handles five files, including FILE.COR, into ES\DBU\RADT with the
                ' TRANS-RAD stem.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")
                    ' The copies start right after this line; all five encryptions still come
                    ' first.
                    EncryptFile(strLogMD5, folderpath + "\FILE.COR", folderpath + "\UFILE.COR")
                    ' For example, UFILE.SIS becomes TRANS-RAD.SIS.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\ES\DBU\RADT\TRANS-RAD.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\ES\DBU\RADT\TRANS-RAD.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\ES\DBU\RADT\TRANS-RAD.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\ES\DBU\RADT\TRANS-RAD-MR.COR", True)
                    ' UFILE.COR becomes TRANS-RAD.COR, a separate file from TRANS-RAD-MR.COR.
                    File.Copy(folderpath + "\UFILE.COR", currentdirectory + "\ES\DBU\RADT\TRANS-RAD.COR", True)
                    ' Required, unencrypted.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\RADT\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional copies, each failing on its own without ending the branch.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\RADT\TRANS-RAD.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\RADT\TRANS-RAD-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\RADT\TRANS-RAD-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\RADT\TRANS-RAD-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\RADT\TRANS-RAD-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Shown only when LoadesTRST is 1.
                    If LoadesTRST = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

            'En T275
            If rbn_dbmtg.Checked = True Then

                ' Spanish T275 matches the English one: only FME, DEXP.TXT and FME.COR are
                ' encrypted, into EBRT files under ES\DBU\T275.
                Try

                    ' Three encryptions, in the same order as the copies below.
                    EncryptFile(strLogMD5, folderpath + "\FILE.FME", folderpath + "\UFILE.FME")
                    EncryptFile(strLogMD5, folderpath + "\FILE-DEXP.TXT", folderpath + "\UFILE-DEXP.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-FME.COR", folderpath + "\UFILE-FME.COR")

                    ' For example, UFILE-DEXP.TXT becomes EBRT-DEXP.TXT.
                    File.Copy(folderpath + "\UFILE.FME", currentdirectory + "\ES\DBU\T275\EBRT.FME", True)
                    File.Copy(folderpath + "\UFILE-DEXP.TXT", currentdirectory + "\ES\DBU\T275\EBRT-DEXP.TXT", True)
                    File.Copy(folderpath + "\UFILE-FME.COR", currentdirectory + "\ES\DBU\T275\EBRT-FME.COR", True)
                    ' Required, unencrypted.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\T275\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional copies still include the MR-named RES and REF files, even
                        ' though this branch encrypts no MR file.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\T275\EBRT.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\T275\EBRT-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\T275\EBRT-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\T275\EBRT-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\T275\EBRT-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Reported only for LoadesT275 equal to 1.
                    If LoadesT275 = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

            'En MNUC
            If rbn_dbmnuc.Checked = True Then

                ' Spanish MNUC handles five files, the four common ones plus FILE.COR.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")
                    ' Worked case: with rbn_es and rbn_dbmnuc checked, FILE.COR in folderpath is
                    ' encrypted to UFILE.COR, then copied to
                    ' currentdirectory\ES\DBU\MNUC\MNUC.COR.
                    EncryptFile(strLogMD5, folderpath + "\FILE.COR", folderpath + "\UFILE.COR")

                    ' Copies run only after all five encryptions have succeeded.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\ES\DBU\MNUC\MNUC.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\ES\DBU\MNUC\MNUC.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\ES\DBU\MNUC\MNUC.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\ES\DBU\MNUC\MNUC-MR.COR", True)
                    ' This is the copy of the worked case above.
                    File.Copy(folderpath + "\UFILE.COR", currentdirectory + "\ES\DBU\MNUC\MNUC.COR", True)
                    ' Required, unencrypted.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\MNUC\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional copies with MNUC names, each guarded on its own.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\MNUC\MNUC.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\MNUC\MNUC-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\MNUC\MNUC-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\MNUC\MNUC-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\MNUC\MNUC-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Shown only when LoadesMNUC equals 1.
                    If LoadesMNUC = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

            'En BHDR
            If rbn_dbbhdr.Checked = True Then

                ' Spanish BHDR handles five files, including FILE.COR; folder and stem are both
                ' BHDR.
                Try

                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")
                    ' FILE.COR joins the four common files here, unlike English BHDR.
                    EncryptFile(strLogMD5, folderpath + "\FILE.COR", folderpath + "\UFILE.COR")

                    ' For example, UFILE.TXT becomes BHDR.TXT under ES\DBU\BHDR.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\ES\DBU\BHDR\BHDR.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\ES\DBU\BHDR\BHDR.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\ES\DBU\BHDR\BHDR.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\ES\DBU\BHDR\BHDR-MR.COR", True)
                    ' UFILE.COR becomes BHDR.COR.
                    File.Copy(folderpath + "\UFILE.COR", currentdirectory + "\ES\DBU\BHDR\BHDR.COR", True)
                    ' Required, unencrypted.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\BHDR\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional copies; each missing one is skipped silently.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\BHDR\BHDR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\BHDR\BHDR-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\BHDR\BHDR-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\BHDR\BHDR-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\BHDR\BHDR-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' The message depends on LoadesBHDR equalling 1.
                    If LoadesBHDR = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

            'En CO60
            If rbn_dbco60.Checked = True Then

                ' Spanish CO60 stays at the four common files; it is the only Spanish branch
                ' besides IFOR that has them but no FILE.COR.
                Try

                    ' Four encryptions, matching English CO60.
                    EncryptFile(strLogMD5, folderpath + "\FILE.SIS", folderpath + "\UFILE.SIS")
                    EncryptFile(strLogMD5, folderpath + "\FILE.MAZ", folderpath + "\UFILE.MAZ")
                    EncryptFile(strLogMD5, folderpath + "\FILE.TXT", folderpath + "\UFILE.TXT")
                    EncryptFile(strLogMD5, folderpath + "\FILE-MR.COR", folderpath + "\UFILE-MR.COR")

                    ' For example, UFILE-MR.COR becomes CO60-MR.COR.
                    File.Copy(folderpath + "\UFILE.SIS", currentdirectory + "\ES\DBU\CO60\CO60.SIS", True)
                    File.Copy(folderpath + "\UFILE.MAZ", currentdirectory + "\ES\DBU\CO60\CO60.MAZ", True)
                    File.Copy(folderpath + "\UFILE.TXT", currentdirectory + "\ES\DBU\CO60\CO60.TXT", True)
                    File.Copy(folderpath + "\UFILE-MR.COR", currentdirectory + "\ES\DBU\CO60\CO60-MR.COR", True)
                    ' Required, unencrypted.
                    File.Copy(folderpath + "\ULTIMA-CONFIG", currentdirectory + "\ES\DBU\CO60\ULTIMA-CONFIG", True)
                    '30/DIC/22
                    Try
                        ' Optional copies, each guarded separately.
                        File.Copy(folderpath + "\FILE.RES", currentdirectory + "\ES\DBU\CO60\CO60.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR.RES", currentdirectory + "\ES\DBU\CO60\CO60-MR.RES", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-REF", currentdirectory + "\ES\DBU\CO60\CO60-MR-REF", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-MR-ACT", currentdirectory + "\ES\DBU\CO60\CO60-MR-ACT", True)
                    Catch

                    End Try
                    Try
                        File.Copy(folderpath + "\FILE-FME-REF", currentdirectory + "\ES\DBU\CO60\CO60-FME-REF", True)
                    Catch

                    End Try

                Catch

                    ' Reported only when LoadesCO60 is 1. This is the last database branch before
                    ' the cleanup.
                    If LoadesCO60 = 1 Then
                        'Imposible realizar la carga de la DB
                        MsgBox("Imposible realizar la carga de la DB", vbCritical, "ERROR EN EL PROCESAMIENTO DE ARCHIVOS")
                    End If

                End Try

            End If

        End If

        ' Reached after all the file work, whether it succeeded or not. Skipped when pid equals
        ' Nothing, the default value of its type.
        If pid <> Nothing Then

            ' Filled only by the language checks below. Its entries are never killed; the Length
            ' test only decides whether the stored pid is tried.
            Dim runPs As Process()
            If rbn_en.Checked = True Then
                ' Both language options look up the same process name, so the result does not
                ' depend on which language is selected.
                runPs = Process.GetProcessesByName("SEGURIMETRO")
            End If

            If rbn_es.Checked = True Then
                ' Same lookup as the English one; if both buttons were checked, this second call
                ' just replaces the first result.
                runPs = Process.GetProcessesByName("SEGURIMETRO")
            End If


            ' The process stopped is the one with the stored pid, not one taken from the name
            ' lookup. If no process has that id any more, GetProcessById throws and there is
            ' nothing to stop, so the working folder below is still deleted.
            If runPs.Length > 0 Then
                ' Any error from the lookup or from Kill is discarded, so the folder deletion
                ' below still runs.
                Try
                    ' The process looked up is the one with id pid, whichever process now holds
                    ' that id.
                    Dim p As Process = Process.GetProcessById(pid)
                    ' Kill requests termination and returns without waiting for the process to
                    ' exit. An access error or an already exited process throws, and the empty
                    ' Catch discards it.
                    p.Kill()
                Catch
                End Try
            End If

        End If
        ' Runs whether or not a process was found or killed, and also after a failed branch. It
        ' removes both the FILE.* inputs and the UFILE.* encrypted outputs, so any copy into
        ' currentdirectory must already be done. Skipped when folderpath is empty.
        If folderpath <> "" Then
            ' Deletes folderpath and everything in it, permanently rather than to the Recycle Bin.
            ' OnlyErrorDialogs shows only error dialogs. UICancelOption.DoNothing makes a cancel
            ' in such a dialog return quietly instead of raising OperationCanceledException.
            My.Computer.FileSystem.DeleteDirectory(folderpath, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
        End If

    End Sub

End Class
