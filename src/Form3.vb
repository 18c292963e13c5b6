Imports MySql.Data.MySqlClient
Imports SendGrid
Imports SendGrid.Helpers.Mail

Partial Public Class Form3
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbox_oldpwd.Text = ""
        tbox_newpwd.Text = ""
        tbox_nwcpwd.Text = ""
        ' Resetting the three toggle counters to zero means the first click on each eye icon
        ' reveals its password box, whatever state was left from an earlier opening of this form.
        optpwd1 = 0
        optpwd2 = 0
        optpwd3 = 0
    End Sub

    Private Sub pbox_oldpwd_Click(sender As Object, e As EventArgs) Handles pbox_oldpwd.Click
        ' Visibility follows the counter's parity: odd shows plain text and even masks with
        ' asterisks. For example, the first click makes it 1 and reveals; the second makes it 2
        ' and hides again.
        optpwd1 = optpwd1 + 1
        If optpwd1 Mod 2 <> 0 Then
            tbox_oldpwd.UseSystemPasswordChar = False
            tbox_oldpwd.PasswordChar = ""
        End If
        If optpwd1 Mod 2 = 0 Then
            tbox_oldpwd.UseSystemPasswordChar = True
            tbox_oldpwd.PasswordChar = "*"
        End If
    End Sub

    Private Sub pbox_newpwd_Click(sender As Object, e As EventArgs) Handles pbox_newpwd.Click
        ' Same parity toggle as the old-password icon, driven by its own counter so each box is
        ' toggled on its own.
        optpwd2 = optpwd2 + 1
        If optpwd2 Mod 2 <> 0 Then
            tbox_newpwd.UseSystemPasswordChar = False
            tbox_newpwd.PasswordChar = ""
        End If
        If optpwd2 Mod 2 = 0 Then
            tbox_newpwd.UseSystemPasswordChar = True
            tbox_newpwd.PasswordChar = "*"
        End If
    End Sub

    Private Sub pbox_nwcpwd_Click(sender As Object, e As EventArgs) Handles pbox_nwcpwd.Click
        ' Same parity toggle again, for the confirmation box.
        optpwd3 = optpwd3 + 1
        If optpwd3 Mod 2 <> 0 Then
            tbox_nwcpwd.UseSystemPasswordChar = False
            tbox_nwcpwd.PasswordChar = ""
        End If
        If optpwd3 Mod 2 = 0 Then
            tbox_nwcpwd.UseSystemPasswordChar = True
            tbox_nwcpwd.PasswordChar = "*"
        End If
    End Sub

    Private Sub btn_updpwd_Click(sender As Object, e As EventArgs) Handles btn_updpwd.Click
        Dim user_oldpassword, user_newpassword, user_confirmpassword As String
        user_oldpassword = tbox_oldpwd.Text
        user_newpassword = tbox_newpwd.Text
        user_confirmpassword = tbox_nwcpwd.Text
        ' All three boxes must be non-empty before anything is hashed or sent to the database;
        ' otherwise only the error at the end of this method is shown.
        If user_oldpassword <> "" And user_newpassword <> "" And user_confirmpassword <> "" Then
            Dim pwd_chk As String = MD5EncryptString(user_oldpassword)
            Dim pwd_new As String = MD5EncryptString(user_newpassword)
            Dim pwd_confirm As String = MD5EncryptString(user_confirmpassword)
            ' The old password is checked first by comparing its MD5EncryptString result with
            ' DBpass, so a wrong old password stops here before the new pair is even compared.
            If pwd_chk = DBpass Then
                ' New and confirmation are compared as hashes; equal input text gives equal
                ' hashes, so this matches comparing the raw strings.
                If pwd_new = pwd_confirm Then
                    Using con As New MySqlConnection(connstring)
                        Try
                            con.Open()

                            ' Only the row whose user column equals DBuser is changed, and it
                            ' stores the hash rather than the typed text.
                            Dim sql As String = "UPDATE licenses SET password=@password WHERE user= @user"
                            Dim cmd As New MySqlCommand(sql, con)
                            cmd.Parameters.AddWithValue("@password", pwd_new)
                            cmd.Parameters.AddWithValue("@user", DBuser)
                            cmd.ExecuteReader()
                            MsgBox("Password has been successfully updated, please login again", MsgBoxStyle.Information, "USER PASSWORD UPDATED")
                            ' Closing both this form and Form1 after success forces the user
                            ' through login again with the new password.
                            Me.Close()
                            Form1.Close()
                        Catch ex As MySqlException
                            ' Only MySqlException is caught here, so the message covers failures
                            ' to connect or to run the update.
                            MsgBox("Unable to update password, please try again in a while", MsgBoxStyle.Critical, "ERROR: CONNECTION NOT ESTABLISHED")
                        End Try
                    End Using
                Else
                    MsgBox("Passwords must match, please check new password", MsgBoxStyle.Critical, "ERROR: PASSWORDS ARE DIFFERENT")
                End If
            Else
                MsgBox("Invalid Password for Registered User", MsgBoxStyle.Critical, "ERROR: INVALID PASSWORD")
            End If
        Else
            MsgBox("Password can not be NULL", MsgBoxStyle.Critical, "ERROR: INVALID OR PASSWORD NOT SET")
        End If
    End Sub

    Private Sub btn_uppwno_Click(sender As Object, e As EventArgs) Handles btn_uppwno.Click
        ' Cancelling just closes the form and leaves the stored password untouched.
        Me.Close()
    End Sub

    Private Sub tbox_oldpwd_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tbox_oldpwd.KeyPress
        ' Backspace always passes so the user can still delete characters.
        If e.KeyChar <> ControlChars.Back Then
            Dim letrasvalidas As String = "#$&=+-!¡¿?%()_<>@0123456789áéíóúÁÉÍÓÚabcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZ"
            ' The pressed key is lowered before the lookup, so an uppercase letter such as "Q" is
            ' checked as "q". Any character not found in the allowed set is rejected.
            If letrasvalidas.Contains(e.KeyChar.ToString.ToLower) = False Then
                ' Setting Handled stops the rejected key from reaching the text box.
                e.KeyChar = ""
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbox_newpwd_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tbox_newpwd.KeyPress
        ' Same filter as the old-password box, so the new password can only contain characters the
        ' old-password box will also accept later.
        If e.KeyChar <> ControlChars.Back Then
            Dim letrasvalidas As String = "#$&=+-!¡¿?%()_<>@0123456789áéíóúÁÉÍÓÚabcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZ"
            If letrasvalidas.Contains(e.KeyChar.ToString.ToLower) = False Then
                e.KeyChar = ""
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub tbox_nwcpwd_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles tbox_nwcpwd.KeyPress
        ' Same filter again, keeping the confirmation box consistent with the new-password box.
        If e.KeyChar <> ControlChars.Back Then
            Dim letrasvalidas As String = "#$&=+-!¡¿?%()_<>@0123456789áéíóúÁÉÍÓÚabcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZ"
            If letrasvalidas.Contains(e.KeyChar.ToString.ToLower) = False Then
                e.KeyChar = ""
                e.Handled = True
            End If
        End If
    End Sub
End Class
