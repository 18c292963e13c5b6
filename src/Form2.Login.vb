Imports MySql.Data.MySqlClient


Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the licences row by user name through a bound parameter, so the typed name never
    ''' becomes part of the SQL text. If the password matches, the row is copied into the DB*
    ''' globals and Form1's login indicators are updated; only then are the licence columns checked.
    ''' </summary>
    Private Sub btn_logon_Click(sender As Object, e As EventArgs) Handles btn_logon.Click
        Dim user_login, user_password As String
        user_login = txt_loguser.Text
        user_password = txt_logpass.Text
        ' Both fields must be non-empty; otherwise no connection is opened at all.
        If user_login <> "" And user_password <> "" Then
            ' Disposing the connection at the end of the Using block also ends the reader that was
            ' opened on it.
            Using con As New MySqlConnection(connstring)
                Try
                    con.Open()

                    Dim sql As String = "SELECT * FROM licenses WHERE user= @user"
                    Dim cmd As New MySqlCommand(sql, con)
                    cmd.Parameters.AddWithValue("@user", user_login)
                    Dim data As MySqlDataReader = cmd.ExecuteReader
                    ' The stored password is compared with MD5EncryptString's lower-case hex, the
                    ' same form MySQL's MD5() writes. An unknown user returns no row, so Read() is
                    ' False and AndAlso skips the comparison; an unknown user and a wrong password
                    ' therefore get the same message.
                    If data.Read() AndAlso MD5EncryptString(user_password) = data("password").ToString() Then
                        DBidus = data("id").ToString()
                        DBuser = data("user").ToString()
                        DBpass = data("password").ToString()
                        DBemal = data("email").ToString()
                        DBname = data("name").ToString()
                        DBapat = data("lastname").ToString()
                        DBuorg = data("institution").ToString()
                        ' Login is recorded before the licence check, so a user whose licence
                        ' fails is still logged in and can change the password, while the database
                        ' buttons stay disabled.
                        loggedin = 1

                        Form1.pib_login.Image = My.Resources.ok
                        Form1.lbl_indlogin.Text = "Logged in"
                        Form1.lbl_user.Text = DBuser
                        Form1.btn_changepwd.Enabled = True

                        'Serial Key, Active, Membership (holds through its date)
                        Dim chk_key As Boolean = data("serialkey").ToString() <> ""
                        ' Active must be exactly 1. Membership is compared with today's date, so a
                        ' membership dated today still passes and one dated yesterday fails.
                        Dim chk_act As Boolean = CInt(data("active")) = 1
                        Dim chk_sub As Boolean = CDate(data("membership")) >= Today
                        ' Each of the three checks gets its own picture, so the user can see which
                        ' condition failed.
                        Form1.pib_chost.Image = If(chk_key, My.Resources.ok, My.Resources.cancel)
                        Form1.pib_activ.Image = If(chk_act, My.Resources.ok, My.Resources.cancel)
                        Form1.pib_subcr.Image = If(chk_sub, My.Resources.ok, My.Resources.cancel)
                        ' This enables the two language buttons, ten database buttons, SET USER
                        ' PATH and Restore DB; RUN SECURE stays disabled until btn_usrpath_Click
                        ' accepts a path.
                        If chk_key And chk_act And chk_sub Then
                            For Each rbn As RadioButton In {Form1.rbn_en, Form1.rbn_es, Form1.rbn_dbdoc, Form1.rbn_dblin, Form1.rbn_dbfor, Form1.rbn_dbitg, Form1.rbn_dbgmm, Form1.rbn_dbtrs, Form1.rbn_dbmtg, Form1.rbn_dbmnuc, Form1.rbn_dbbhdr, Form1.rbn_dbco60}
                                rbn.Enabled = True
                            Next
                            Form1.btn_usrpath.Enabled = True
                            Form1.btn_rstdb.Enabled = True
                        Else
                            MsgBox("License is not in force, please check Serial Key, Active and Membership", MsgBoxStyle.Critical, "ERROR: LICENSE NOT IN FORCE")
                        End If
                        ' Form2 closes after any correct password, whether or not the licence
                        ' passed; after a wrong password it stays open for another try.
                        Me.Close()
                    Else
                        MsgBox("Invalid User or Password", MsgBoxStyle.Critical, "ERROR: INVALID USER OR PASSWORD")
                    End If
                Catch ex As MySqlException
                    ' Only MySqlException is caught here.
                    MsgBox("Unable to login, please try again in a while", MsgBoxStyle.Critical, "ERROR: CONNECTION NOT ESTABLISHED")
                End Try
            End Using
        Else
            MsgBox("User and Password can not be NULL", MsgBoxStyle.Critical, "ERROR: USER OR PASSWORD NOT SET")
        End If
    End Sub

    ''' <summary>
    ''' The parity of the global counter sets the mode: odd clicks show the text, even clicks mask
    ''' it. The first click gives 1 (visible) and the second gives 2 (masked '*'). The counter
    ''' survives reopening Form2.
    ''' </summary>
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
        ' Backspace always passes the filter.
        If e.KeyChar <> ControlChars.Back Then
            Dim letrasvalidas As String = "#$&=+-!¡¿?%()_<>@0123456789áéíóúÁÉÍÓÚabcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZ"
            ' The character is lower-cased before the lookup, so an upper-case letter passes
            ' whenever its lower-case form is in the list. Space and any character not in the list
            ' are suppressed by setting Handled.
            If letrasvalidas.Contains(e.KeyChar.ToString.ToLower) = False Then
                e.KeyChar = ""
                e.Handled = True
            End If
        End If
    End Sub
End Class
