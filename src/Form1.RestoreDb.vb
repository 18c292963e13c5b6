' Copies a fixed list of files for one selected database from a DBO subfolder over the same-named
' files in the matching DBU subfolder, once the user confirms a warning. A single click handler
' does all of it. It reads the rbn_en/rbn_es buttons to pick the EN or ES tree and one rbn_db*
' button to pick the subfolder, then runs that subfolder's File.Copy sequence. Each sequence ends
' by showing a result message and closing the form, whether every copy succeeded or one failed.
' The only other state it reads is the currentdirectory field, which is the root of every source
' and destination path.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles btn_rstdb.Click. Nothing on disk changes until the user answers OK. After that, the
    ''' files overwritten depend only on currentdirectory and on which language and rbn_db* buttons
    ''' are checked at the moment of the click; no other input is read.
    ''' </summary>
    Private Sub btn_rstdb_Click(sender As Object, e As EventArgs) Handles btn_rstdb.Click

        ' The warning text is fixed English even when rbn_es is checked; only the later result and
        ' cancel messages follow the language buttons. Adding MsgBoxStyle.Exclamation and
        ' MsgBoxStyle.OkCancel combines the icon and the button set into one style value, and
        ' _answer is inferred as MsgBoxResult.
        Dim _answer = MsgBox("This action will restore to ORIGINALS files for DB selected, all user's stored analysis for selected DB will be erased. Are you sure to proceed?", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "SECURE DB WARNING!!!")
        ' Cancel, including pressing Esc, goes to the Else branch.
        If _answer = MsgBoxResult.Ok Then
            ' The EN and ES blocks are two separate If statements, not If/ElseIf. If both buttons
            ' were checked, both trees would be processed in turn. If neither is checked, an OK
            ' answer copies nothing and shows no message at all.
            If rbn_en.Checked = True Then
                ' Each of the ten database choices under EN has its own independent If, and all
                ' ten tests run on every OK click. The code relies on exactly one rbn_db* button
                ' being checked. Me.Close() inside a block does not return from this handler, so
                ' the later tests still execute after a restore.
                If rbn_dbdoc.Checked = True Then
                    ' One Try wraps the whole copy list, so the first File.Copy that throws skips
                    ' every copy after it and jumps to Catch. Files copied before that point stay
                    ' overwritten. Example: if the sixth copy, DOCENTE-MR.COR, throws, the first
                    ' five DBU files already hold the DBO content and the seven copies after it
                    ' are never attempted.
                    Try
                        ' Each path is built by plain concatenation: currentdirectory, then a
                        ' literal starting with a backslash that names the language folder, DBO or
                        ' DBU, the subfolder and the file. With overwrite True, an existing DBU
                        ' file is replaced. A missing DBO file, a missing DBU subfolder or a
                        ' read-only or locked destination makes File.Copy throw, which lands in
                        ' the Catch below.
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE.SIS", currentdirectory & "\EN\DBU\IDOC\DOCENTE.SIS", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE.MAZ", currentdirectory & "\EN\DBU\IDOC\DOCENTE.MAZ", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE.TXT", currentdirectory & "\EN\DBU\IDOC\DOCENTE.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE-DEXP.TXT", currentdirectory & "\EN\DBU\IDOC\DOCENTE-DEXP.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE.MCH", currentdirectory & "\EN\DBU\IDOC\DOCENTE.MCH", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE-MR.COR", currentdirectory & "\EN\DBU\IDOC\DOCENTE-MR.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE.BDI", currentdirectory & "\EN\DBU\IDOC\DOCENTE.BDI", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE-FME.COR", currentdirectory & "\EN\DBU\IDOC\DOCENTE-FME.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE-FMEA.COR", currentdirectory & "\EN\DBU\IDOC\DOCENTE-FMEA.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\DOCENTE.FME", currentdirectory & "\EN\DBU\IDOC\DOCENTE.FME", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\IMRT-MR.BMP", currentdirectory & "\EN\DBU\IDOC\IMRT-MR.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\Proceso-IMRT.BMP", currentdirectory & "\EN\DBU\IDOC\Proceso-IMRT.BMP", True)
                        ' Every copy sequence in this handler ends with the subfolder's
                        ' ULTIMA-CONFIG file. That file is therefore replaced only after every
                        ' other file of its set has been copied without an exception.
                        File.Copy(currentdirectory & "\EN\DBO\IDOC\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\IDOC\ULTIMA-CONFIG", True)
                        ' Reached only when all thirteen copies of the IDOC set returned normally.
                        ' The text tells the user the program will close, and the next line closes
                        ' this form.
                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        ' Closing the form does not stop this method. Control leaves the Try,
                        ' skips the Catch and continues to the rbn_dblin test and every test after
                        ' it, which are expected to be False.
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        ' The failure path also closes the form, so both outcomes of a confirmed
                        ' restore end the same way. The form is not left open to try again.
                        Me.Close()
                    End Try
                End If

                ' LINA has eight files, including LINAC.MCH and LINAC.BDI, and no DEXP or FME
                ' files. The same eight names appear in the ES branch.
                If rbn_dblin.Checked = True Then
                    Try
                        ' Worked case with rbn_en and rbn_dblin checked: this call reads
                        ' currentdirectory followed by \EN\DBO\LINA\LINAC.SIS and replaces
                        ' currentdirectory followed by \EN\DBU\LINA\LINAC.SIS.
                        File.Copy(currentdirectory & "\EN\DBO\LINA\LINAC.SIS", currentdirectory & "\EN\DBU\LINA\LINAC.SIS", True)
                        File.Copy(currentdirectory & "\EN\DBO\LINA\LINAC.MAZ", currentdirectory & "\EN\DBU\LINA\LINAC.MAZ", True)
                        File.Copy(currentdirectory & "\EN\DBO\LINA\LINAC.TXT", currentdirectory & "\EN\DBU\LINA\LINAC.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\LINA\LINAC.MCH", currentdirectory & "\EN\DBU\LINA\LINAC.MCH", True)
                        File.Copy(currentdirectory & "\EN\DBO\LINA\LINAC.BDI", currentdirectory & "\EN\DBU\LINA\LINAC.BDI", True)
                        File.Copy(currentdirectory & "\EN\DBO\LINA\LINAC-MR.COR", currentdirectory & "\EN\DBU\LINA\LINAC-MR.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\LINA\LINAC.BMP", currentdirectory & "\EN\DBU\LINA\LINAC.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\LINA\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\LINA\ULTIMA-CONFIG", True)
                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        ' Same close-and-continue behaviour as the IDOC block: the remaining
                        ' rbn_db* tests are still evaluated after this call.
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        Me.Close()
                    End Try
                End If

                ' In the English tree this is the only set whose source names differ from its
                ' destination names.
                If rbn_dbfor.Checked = True Then
                    Try
                        ' The .SIS, .MAZ and .TXT files are read as IMRT-FORO-english.* from DBO
                        ' but written as IMRT-FORO.* in DBU, so the DBU file names are the same as
                        ' in the ES tree. The .COR, .BMP and ULTIMA-CONFIG files keep their names.
                        File.Copy(currentdirectory & "\EN\DBO\IFOR\IMRT-FORO-english.SIS", currentdirectory & "\EN\DBU\IFOR\IMRT-FORO.SIS", True)
                        File.Copy(currentdirectory & "\EN\DBO\IFOR\IMRT-FORO-english.MAZ", currentdirectory & "\EN\DBU\IFOR\IMRT-FORO.MAZ", True)
                        File.Copy(currentdirectory & "\EN\DBO\IFOR\IMRT-FORO-english.TXT", currentdirectory & "\EN\DBU\IFOR\IMRT-FORO.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\IFOR\IMRT-FORO-MR.COR", currentdirectory & "\EN\DBU\IFOR\IMRT-FORO-MR.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\IFOR\IMRT-FORO.BMP", currentdirectory & "\EN\DBU\IFOR\IMRT-FORO.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\IFOR\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\IFOR\ULTIMA-CONFIG", True)
                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        Me.Close()
                    End Try
                End If

                ' ITGO restores twelve files, the same list as in the ES branch. The list includes
                ' IMRT100-DEXP.TXT, the .FME file with its .COR, and two .BMP images.
                If rbn_dbitg.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT100.SIS", currentdirectory & "\EN\DBU\ITGO\IMRT100.SIS", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT100.MAZ", currentdirectory & "\EN\DBU\ITGO\IMRT100.MAZ", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT100.TXT", currentdirectory & "\EN\DBU\ITGO\IMRT100.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT100-DEXP.TXT", currentdirectory & "\EN\DBU\ITGO\IMRT100-DEXP.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT100.MCH", currentdirectory & "\EN\DBU\ITGO\IMRT100.MCH", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT100-MR.COR", currentdirectory & "\EN\DBU\ITGO\IMRT100-MR.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT100.BDI", currentdirectory & "\EN\DBU\ITGO\IMRT100.BDI", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT100-FME.COR", currentdirectory & "\EN\DBU\ITGO\IMRT100-FME.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT100.FME", currentdirectory & "\EN\DBU\ITGO\IMRT100.FME", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRT-MR.BMP", currentdirectory & "\EN\DBU\ITGO\IMRT-MR.BMP", True)
                        ' The DBO and DBU names match here too; only IMRT-FORO under EN renames
                        ' files during the copy.
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\IMRTG100-FME.BMP", currentdirectory & "\EN\DBU\ITGO\IMRTG100-FME.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\ITGO\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\ITGO\ULTIMA-CONFIG", True)
                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        Me.Close()
                    End Try
                End If

                ' The GAMA set under EN has six files. The ES branch copies GAMMAGRAF.COR as well,
                ' so the two language trees are not restored with identical lists.
                If rbn_dbgmm.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\EN\DBO\GAMA\GAMMAGRAF.SIS", currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF.SIS", True)
                        File.Copy(currentdirectory & "\EN\DBO\GAMA\GAMMAGRAF.MAZ", currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF.MAZ", True)
                        File.Copy(currentdirectory & "\EN\DBO\GAMA\GAMMAGRAF.TXT", currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\GAMA\GAMMAGRAF-MR.COR", currentdirectory & "\EN\DBU\GAMA\GAMMAGRAF-MR.COR", True)
                        ' The image keeps the shorter name GAMMA.BMP while the data files use the
                        ' GAMMAGRAF prefix. The copy uses the same name on both sides.
                        File.Copy(currentdirectory & "\EN\DBO\GAMA\GAMMA.BMP", currentdirectory & "\EN\DBU\GAMA\GAMMA.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\GAMA\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\GAMA\ULTIMA-CONFIG", True)
                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        Me.Close()
                    End Try
                End If

                ' RADT copies six files under EN. The ES list adds TRANS-RAD.COR.
                If rbn_dbtrs.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\EN\DBO\RADT\TRANS-RAD.SIS", currentdirectory & "\EN\DBU\RADT\TRANS-RAD.SIS", True)
                        File.Copy(currentdirectory & "\EN\DBO\RADT\TRANS-RAD.MAZ", currentdirectory & "\EN\DBU\RADT\TRANS-RAD.MAZ", True)
                        File.Copy(currentdirectory & "\EN\DBO\RADT\TRANS-RAD.TXT", currentdirectory & "\EN\DBU\RADT\TRANS-RAD.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\RADT\TRANS-RAD-MR.COR", currentdirectory & "\EN\DBU\RADT\TRANS-RAD-MR.COR", True)
                        ' The image is named TRANSP-RAD.BMP while the data files use the TRANS-RAD
                        ' prefix. Any rename on either side has to be matched in both File.Copy
                        ' arguments.
                        File.Copy(currentdirectory & "\EN\DBO\RADT\TRANSP-RAD.BMP", currentdirectory & "\EN\DBU\RADT\TRANSP-RAD.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\RADT\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\RADT\ULTIMA-CONFIG", True)
                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        Me.Close()
                    End Try
                End If

                ' rbn_dbmtg selects the T275 subfolder. Its five-file set starts with EBRT.FME and
                ' has no .SIS, .MAZ or main .TXT file.
                If rbn_dbmtg.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\EN\DBO\T275\EBRT.FME", currentdirectory & "\EN\DBU\T275\EBRT.FME", True)
                        File.Copy(currentdirectory & "\EN\DBO\T275\EBRT-DEXP.TXT", currentdirectory & "\EN\DBU\T275\EBRT-DEXP.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\T275\EBRT-FME.COR", currentdirectory & "\EN\DBU\T275\EBRT-FME.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\T275\EBRT-IP.BMP", currentdirectory & "\EN\DBU\T275\EBRT-IP.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\T275\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\T275\ULTIMA-CONFIG", True)
                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        Me.Close()
                    End Try
                End If

                ' In this block and the two after it, the EN branch copies the .MAZ file before
                ' the .SIS file, while the ES branch copies .SIS first. The order only matters
                ' when a copy fails, because it decides which files were already replaced.
                If rbn_dbmnuc.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\EN\DBO\MNUC\MNUC.MAZ", currentdirectory & "\EN\DBU\MNUC\MNUC.MAZ", True)
                        File.Copy(currentdirectory & "\EN\DBO\MNUC\MNUC.SIS", currentdirectory & "\EN\DBU\MNUC\MNUC.SIS", True)
                        File.Copy(currentdirectory & "\EN\DBO\MNUC\MNUC.TXT", currentdirectory & "\EN\DBU\MNUC\MNUC.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\MNUC\MNUC-MR.COR", currentdirectory & "\EN\DBU\MNUC\MNUC-MR.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\MNUC\MNUC.BMP", currentdirectory & "\EN\DBU\MNUC\MNUC.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\MNUC\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\MNUC\ULTIMA-CONFIG", True)

                        ' A success message here means all six MNUC copies finished, including
                        ' ULTIMA-CONFIG.
                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        Me.Close()
                    End Try
                End If

                ' BHDR under EN has six files, and its image is FLUJO-BHDR.BMP. The ES list adds
                ' BHDR.COR.
                If rbn_dbbhdr.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\EN\DBO\BHDR\BHDR.MAZ", currentdirectory & "\EN\DBU\BHDR\BHDR.MAZ", True)
                        File.Copy(currentdirectory & "\EN\DBO\BHDR\BHDR.SIS", currentdirectory & "\EN\DBU\BHDR\BHDR.SIS", True)
                        File.Copy(currentdirectory & "\EN\DBO\BHDR\BHDR.TXT", currentdirectory & "\EN\DBU\BHDR\BHDR.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\BHDR\BHDR-MR.COR", currentdirectory & "\EN\DBU\BHDR\BHDR-MR.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\BHDR\FLUJO-BHDR.BMP", currentdirectory & "\EN\DBU\BHDR\FLUJO-BHDR.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\BHDR\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\BHDR\ULTIMA-CONFIG", True)

                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        Me.Close()
                    End Try
                End If

                ' CO60 is the last EN test, and its six-file list matches the ES one. After it,
                ' control still reaches the rbn_es test below, even if Me.Close() already ran.
                If rbn_dbco60.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\EN\DBO\CO60\CO60.MAZ", currentdirectory & "\EN\DBU\CO60\CO60.MAZ", True)
                        File.Copy(currentdirectory & "\EN\DBO\CO60\CO60.SIS", currentdirectory & "\EN\DBU\CO60\CO60.SIS", True)
                        File.Copy(currentdirectory & "\EN\DBO\CO60\CO60.TXT", currentdirectory & "\EN\DBU\CO60\CO60.TXT", True)
                        File.Copy(currentdirectory & "\EN\DBO\CO60\CO60-MR.COR", currentdirectory & "\EN\DBU\CO60\CO60-MR.COR", True)
                        File.Copy(currentdirectory & "\EN\DBO\CO60\CO60.BMP", currentdirectory & "\EN\DBU\CO60\CO60.BMP", True)
                        File.Copy(currentdirectory & "\EN\DBO\CO60\ULTIMA-CONFIG", currentdirectory & "\EN\DBU\CO60\ULTIMA-CONFIG", True)

                        MsgBox("DB was Successfully Restored, This Software Will be Closed.", MsgBoxStyle.Information, "DB SUCCESSFULLY RESTORED")
                        ' After this close, the ES block is still tested. The EN and ES choices
                        ' are expected to exclude each other.
                        Me.Close()
                    Catch
                        MsgBox("Unable to Proceed with DB Restoration", MsgBoxStyle.Critical, "ERROR IN DB RESTORATION")
                        Me.Close()
                    End Try
                End If

            End If

            ' The ES block mirrors the EN block over the ES tree, with Spanish result messages.
            ' Several file lists differ from their EN counterparts, so each list has to be edited
            ' on its own rather than copied across.
            If rbn_es.Checked = True Then
                ' IDOC under ES restores twelve files. That is the EN list without
                ' DOCENTE-FMEA.COR.
                If rbn_dbdoc.Checked = True Then
                    Try
                        ' Worked case with rbn_es and rbn_dbdoc checked: the source is
                        ' currentdirectory followed by \ES\DBO\IDOC\DOCENTE.SIS and the
                        ' destination is currentdirectory followed by \ES\DBU\IDOC\DOCENTE.SIS.
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\DOCENTE.SIS", currentdirectory & "\ES\DBU\IDOC\DOCENTE.SIS", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\DOCENTE.MAZ", currentdirectory & "\ES\DBU\IDOC\DOCENTE.MAZ", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\DOCENTE.TXT", currentdirectory & "\ES\DBU\IDOC\DOCENTE.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\DOCENTE-DEXP.TXT", currentdirectory & "\ES\DBU\IDOC\DOCENTE-DEXP.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\DOCENTE.MCH", currentdirectory & "\ES\DBU\IDOC\DOCENTE.MCH", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\DOCENTE-MR.COR", currentdirectory & "\ES\DBU\IDOC\DOCENTE-MR.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\DOCENTE.BDI", currentdirectory & "\ES\DBU\IDOC\DOCENTE.BDI", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\DOCENTE-FME.COR", currentdirectory & "\ES\DBU\IDOC\DOCENTE-FME.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\DOCENTE.FME", currentdirectory & "\ES\DBU\IDOC\DOCENTE.FME", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\IMRT-MR.BMP", currentdirectory & "\ES\DBU\IDOC\IMRT-MR.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\Proceso-IMRT.BMP", currentdirectory & "\ES\DBU\IDOC\Proceso-IMRT.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\IDOC\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\IDOC\ULTIMA-CONFIG", True)
                        ' The Spanish success text is shown only after all twelve copies returned,
                        ' and then the form closes.
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If

                ' LINA under ES uses the same eight file names as under EN.
                If rbn_dblin.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\ES\DBO\LINA\LINAC.SIS", currentdirectory & "\ES\DBU\LINA\LINAC.SIS", True)
                        File.Copy(currentdirectory & "\ES\DBO\LINA\LINAC.MAZ", currentdirectory & "\ES\DBU\LINA\LINAC.MAZ", True)
                        File.Copy(currentdirectory & "\ES\DBO\LINA\LINAC.TXT", currentdirectory & "\ES\DBU\LINA\LINAC.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\LINA\LINAC.MCH", currentdirectory & "\ES\DBU\LINA\LINAC.MCH", True)
                        File.Copy(currentdirectory & "\ES\DBO\LINA\LINAC.BDI", currentdirectory & "\ES\DBU\LINA\LINAC.BDI", True)
                        File.Copy(currentdirectory & "\ES\DBO\LINA\LINAC-MR.COR", currentdirectory & "\ES\DBU\LINA\LINAC-MR.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\LINA\LINAC.BMP", currentdirectory & "\ES\DBU\LINA\LINAC.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\LINA\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\LINA\ULTIMA-CONFIG", True)
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If

                ' IMRT-FORO under ES has six files.
                If rbn_dbfor.Checked = True Then
                    Try
                        ' Here source and destination share the IMRT-FORO name. The EN branch
                        ' instead reads the IMRT-FORO-english files for .SIS, .MAZ and .TXT.
                        File.Copy(currentdirectory & "\ES\DBO\IFOR\IMRT-FORO.SIS", currentdirectory & "\ES\DBU\IFOR\IMRT-FORO.SIS", True)
                        File.Copy(currentdirectory & "\ES\DBO\IFOR\IMRT-FORO.MAZ", currentdirectory & "\ES\DBU\IFOR\IMRT-FORO.MAZ", True)
                        File.Copy(currentdirectory & "\ES\DBO\IFOR\IMRT-FORO.TXT", currentdirectory & "\ES\DBU\IFOR\IMRT-FORO.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\IFOR\IMRT-FORO-MR.COR", currentdirectory & "\ES\DBU\IFOR\IMRT-FORO-MR.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\IFOR\IMRT-FORO.BMP", currentdirectory & "\ES\DBU\IFOR\IMRT-FORO.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\IFOR\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\IFOR\ULTIMA-CONFIG", True)
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If

                ' ITGO under ES matches the EN list of twelve files in the same order.
                If rbn_dbitg.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT100.SIS", currentdirectory & "\ES\DBU\ITGO\IMRT100.SIS", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT100.MAZ", currentdirectory & "\ES\DBU\ITGO\IMRT100.MAZ", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT100.TXT", currentdirectory & "\ES\DBU\ITGO\IMRT100.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT100-DEXP.TXT", currentdirectory & "\ES\DBU\ITGO\IMRT100-DEXP.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT100.MCH", currentdirectory & "\ES\DBU\ITGO\IMRT100.MCH", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT100-MR.COR", currentdirectory & "\ES\DBU\ITGO\IMRT100-MR.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT100.BDI", currentdirectory & "\ES\DBU\ITGO\IMRT100.BDI", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT100-FME.COR", currentdirectory & "\ES\DBU\ITGO\IMRT100-FME.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT100.FME", currentdirectory & "\ES\DBU\ITGO\IMRT100.FME", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRT-MR.BMP", currentdirectory & "\ES\DBU\ITGO\IMRT-MR.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\IMRTG100-FME.BMP", currentdirectory & "\ES\DBU\ITGO\IMRTG100-FME.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\ITGO\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\ITGO\ULTIMA-CONFIG", True)
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If


                ' GAMA under ES copies seven files.
                If rbn_dbgmm.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\ES\DBO\GAMA\GAMMAGRAF.SIS", currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF.SIS", True)
                        File.Copy(currentdirectory & "\ES\DBO\GAMA\GAMMAGRAF.MAZ", currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF.MAZ", True)
                        File.Copy(currentdirectory & "\ES\DBO\GAMA\GAMMAGRAF.TXT", currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\GAMA\GAMMAGRAF-MR.COR", currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF-MR.COR", True)
                        ' GAMMAGRAF.COR is copied only in this ES list, in addition to
                        ' GAMMAGRAF-MR.COR.
                        File.Copy(currentdirectory & "\ES\DBO\GAMA\GAMMAGRAF.COR", currentdirectory & "\ES\DBU\GAMA\GAMMAGRAF.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\GAMA\GAMMA.BMP", currentdirectory & "\ES\DBU\GAMA\GAMMA.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\GAMA\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\GAMA\ULTIMA-CONFIG", True)
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If

                ' RADT under ES copies seven files.
                If rbn_dbtrs.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\ES\DBO\RADT\TRANS-RAD.SIS", currentdirectory & "\ES\DBU\RADT\TRANS-RAD.SIS", True)
                        File.Copy(currentdirectory & "\ES\DBO\RADT\TRANS-RAD.MAZ", currentdirectory & "\ES\DBU\RADT\TRANS-RAD.MAZ", True)
                        File.Copy(currentdirectory & "\ES\DBO\RADT\TRANS-RAD.TXT", currentdirectory & "\ES\DBU\RADT\TRANS-RAD.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\RADT\TRANS-RAD-MR.COR", currentdirectory & "\ES\DBU\RADT\TRANS-RAD-MR.COR", True)
                        ' TRANS-RAD.COR is copied only in the ES list, alongside TRANS-RAD-MR.COR.
                        File.Copy(currentdirectory & "\ES\DBO\RADT\TRANS-RAD.COR", currentdirectory & "\ES\DBU\RADT\TRANS-RAD.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\RADT\TRANSP-RAD.BMP", currentdirectory & "\ES\DBU\RADT\TRANSP-RAD.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\RADT\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\RADT\ULTIMA-CONFIG", True)
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If

                ' T275 under ES copies the same five EBRT files as under EN.
                If rbn_dbmtg.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\ES\DBO\T275\EBRT.FME", currentdirectory & "\ES\DBU\T275\EBRT.FME", True)
                        File.Copy(currentdirectory & "\ES\DBO\T275\EBRT-DEXP.TXT", currentdirectory & "\ES\DBU\T275\EBRT-DEXP.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\T275\EBRT-FME.COR", currentdirectory & "\ES\DBU\T275\EBRT-FME.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\T275\EBRT-IP.BMP", currentdirectory & "\ES\DBU\T275\EBRT-IP.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\T275\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\T275\ULTIMA-CONFIG", True)
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If

                ' MNUC under ES copies seven files, with .SIS before .MAZ.
                If rbn_dbmnuc.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\ES\DBO\MNUC\MNUC.SIS", currentdirectory & "\ES\DBU\MNUC\MNUC.SIS", True)
                        File.Copy(currentdirectory & "\ES\DBO\MNUC\MNUC.MAZ", currentdirectory & "\ES\DBU\MNUC\MNUC.MAZ", True)
                        File.Copy(currentdirectory & "\ES\DBO\MNUC\MNUC.TXT", currentdirectory & "\ES\DBU\MNUC\MNUC.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\MNUC\MNUC-MR.COR", currentdirectory & "\ES\DBU\MNUC\MNUC-MR.COR", True)
                        ' MNUC.COR is copied only in this ES list.
                        File.Copy(currentdirectory & "\ES\DBO\MNUC\MNUC.COR", currentdirectory & "\ES\DBU\MNUC\MNUC.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\MNUC\MNUC.BMP", currentdirectory & "\ES\DBU\MNUC\MNUC.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\MNUC\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\MNUC\ULTIMA-CONFIG", True)
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If

                ' BHDR under ES copies seven files, with .SIS before .MAZ.
                If rbn_dbbhdr.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\ES\DBO\BHDR\BHDR.SIS", currentdirectory & "\ES\DBU\BHDR\BHDR.SIS", True)
                        File.Copy(currentdirectory & "\ES\DBO\BHDR\BHDR.MAZ", currentdirectory & "\ES\DBU\BHDR\BHDR.MAZ", True)
                        File.Copy(currentdirectory & "\ES\DBO\BHDR\BHDR.TXT", currentdirectory & "\ES\DBU\BHDR\BHDR.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\BHDR\BHDR-MR.COR", currentdirectory & "\ES\DBU\BHDR\BHDR-MR.COR", True)
                        ' BHDR.COR is copied only in this ES list.
                        File.Copy(currentdirectory & "\ES\DBO\BHDR\BHDR.COR", currentdirectory & "\ES\DBU\BHDR\BHDR.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\BHDR\FLUJO-BHDR.BMP", currentdirectory & "\ES\DBU\BHDR\FLUJO-BHDR.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\BHDR\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\BHDR\ULTIMA-CONFIG", True)
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If

                ' CO60 under ES copies six files, the same names as under EN but with .SIS first.
                ' This is the last test in the handler.
                If rbn_dbco60.Checked = True Then
                    Try
                        File.Copy(currentdirectory & "\ES\DBO\CO60\CO60.SIS", currentdirectory & "\ES\DBU\CO60\CO60.SIS", True)
                        File.Copy(currentdirectory & "\ES\DBO\CO60\CO60.MAZ", currentdirectory & "\ES\DBU\CO60\CO60.MAZ", True)
                        File.Copy(currentdirectory & "\ES\DBO\CO60\CO60.TXT", currentdirectory & "\ES\DBU\CO60\CO60.TXT", True)
                        File.Copy(currentdirectory & "\ES\DBO\CO60\CO60-MR.COR", currentdirectory & "\ES\DBU\CO60\CO60-MR.COR", True)
                        File.Copy(currentdirectory & "\ES\DBO\CO60\CO60.BMP", currentdirectory & "\ES\DBU\CO60\CO60.BMP", True)
                        File.Copy(currentdirectory & "\ES\DBO\CO60\ULTIMA-CONFIG", currentdirectory & "\ES\DBU\CO60\ULTIMA-CONFIG", True)
                        MsgBox("DB se Restauró Exitosamente, Este Software se Cerrará.", MsgBoxStyle.Information, "DB RESTAURADA EXITOSAMENTE")
                        ' After this close, the handler reaches End Sub, because the Else below
                        ' belongs to the confirmation check.
                        Me.Close()
                    Catch
                        MsgBox("Imposible Proceder con la Restauración de la DB", MsgBoxStyle.Critical, "ERROR EN RESTAURACIÓN DE DB")
                        Me.Close()
                    End Try
                End If


            End If
        Else
            ' This is the cancel path. Nothing has been copied, and this handler does not close
            ' the form. The message language follows the language buttons; with neither checked,
            ' cancelling shows nothing.
            If rbn_en.Checked = True Then
                MsgBox("Action Has Been Cancelled by User", MsgBoxStyle.Information, "DB RESTORATION CANCELLED")
            End If
            ' This is a separate If, like the OK path, so if both language buttons were checked
            ' both cancel messages would appear one after the other.
            If rbn_es.Checked = True Then
                MsgBox("El Proceso ha Sido Cancelado por el Usuario", MsgBoxStyle.Information, "RESTAURACIÓN DE DB CANCELADO")
            End If
        End If

    End Sub


End Class
