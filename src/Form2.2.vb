Imports MySql.Data.MySqlClient


Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub pbox_password_Click(sender As Object, e As EventArgs) Handles pbox_password.Click
        optpwd0 = optpwd0 + 1
        If optpwd0 Mod 2 <> 0 Then
            txt_logpass.UseSystemPasswordChar = False
            txt_logpass.PasswordChar = ""
        End If
        If optpwd0 Mod 2 = 0 Then
            txt_logpass.UseSystemPasswordChar = True
            txt_logpass.PasswordChar = "*"
        End If
    End Sub

    Private Sub txt_logpass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_logpass.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            Dim letrasvalidas As String = "#$&=+-!¡¿?%()_<>@0123456789áéíóúÁÉÍÓÚabcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZ"
            If letrasvalidas.Contains(e.KeyChar.ToString.ToLower) = False Then
                e.KeyChar = ""
                e.Handled = True
            End If
        End If
    End Sub
End Class
