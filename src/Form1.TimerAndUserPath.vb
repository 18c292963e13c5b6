' Counts elapsed activity time from timer ticks and shows it as hh:mm:ss, stores a user-chosen
' folder in the shared userpath field, and opens the password form.
Imports MySql.Data.MySqlClient
Imports SendGrid
Imports SendGrid.Helpers.Mail
Imports System.Net.Mail
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Timer_check_Tick(sender As Object, e As EventArgs) Handles Timer_check.Tick
        tcmilisegundo = tcmilisegundo + 1
        ' Ten ticks make one second and overflow cascades upward, e.g. 0:59:59 plus ten ticks
        ' becomes 1:00:00; hours are never wrapped.
        If tcmilisegundo > 9 Then
            tcmilisegundo = 0
            tcsegundo = tcsegundo + 1
            If tcsegundo > 59 Then
                tcsegundo = 0
                tcminuto = tcminuto + 1
                If tcminuto > 59 Then
                    tcminuto = 0
                    tchora = tchora + 1
                End If
            End If
        End If

        ActualizarTiempo()
    End Sub

    Private Sub ActualizarTiempo()
        ' "00" pads each part to two digits, though hours past 99 show more.
        lbl_actividad.Text = Format(tchora, "00") & ":" & Format(tcminuto, "00") & ":" & Format(tcsegundo, "00")
    End Sub

    Private Sub btn_usrpath_Click(sender As Object, e As EventArgs) Handles btn_usrpath.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        ' Show the FolderBrowserDialog.
        Dim result As DialogResult = FolderBrowserDialog1.ShowDialog()
        ' On cancel, userpath keeps its earlier value, which the message below then shows.
        If result = DialogResult.OK Then
            userpath = FolderBrowserDialog1.SelectedPath
        End If
        MsgBox("User Path: " & userpath, MsgBoxStyle.Information, "USER PATH INFORMATION")
        ' This only enables the button; nothing here disables it.
        If userpath <> "" Then btn_gothere.Enabled = True

    End Sub

    Private Sub btn_changepwd_Click(sender As Object, e As EventArgs) Handles btn_changepwd.Click
        My.Forms.Form3.Show()
    End Sub


End Class
