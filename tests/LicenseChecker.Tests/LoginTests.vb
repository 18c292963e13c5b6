Imports LicenseChecker
Imports LicenseChecker.My

Public Class LoginTests
    Inherits FormsTest

    Private Function GatedEnabled() As Boolean
        Dim f = MyProject.Forms.Form1
        Return {f.rbn_en, f.rbn_es, f.rbn_dbdoc, f.rbn_dbco60, f.btn_usrpath, f.btn_rstdb}.Any(Function(c) c.Enabled)
    End Function

    <Fact>
    Public Sub RefusedLoginsEnableNothing()
        ' The fourth argument is 0 here and 1 in the expired-membership test; with 0 and an expiry
        ' of yesterday, every attempt below is refused.
        AddLicense("t_refused", "Right1", "KEY-1", 0, Today.AddDays(-1))
        ' An empty password gets its own message, while a wrong password and an unknown user both
        ' get the same invalid-credentials message.
        Assert.Equal({"ERROR: USER OR PASSWORD NOT SET"}, LogIn("t_refused", ""))
        Assert.Equal({"ERROR: INVALID USER OR PASSWORD"}, LogIn("t_refused", "Wrong1"))
        Assert.Equal({"ERROR: INVALID USER OR PASSWORD"}, LogIn("t_nobody", "Right1"))
        ' Pointing connstring at port 1 on the loopback address makes the connection fail, so even
        ' the correct password comes back as a connection error.
        connstring = "server=127.0.0.1;port=1;database=secure_launcher;user id=launcher;password=launcher"
        Assert.Equal({"ERROR: CONNECTION NOT ESTABLISHED"}, LogIn("t_refused", "Right1"))
        ' None of the four refusals may touch the shared login state: loggedin stays 0, DBuser
        ' stays Nothing, and no gated control is enabled.
        Assert.Equal(0, loggedin)
        Assert.Null(DBuser)
        Assert.False(MyProject.Forms.Form1.btn_changepwd.Enabled)
        Assert.False(GatedEnabled())
    End Sub

    <Fact>
    Public Sub ExpiredMembershipLogsInButKeepsTheDatabasesClosed()
        ' Flag 1 with an expiry of yesterday logs the user in and loads the profile, yet the reply
        ' still reports the license as not in force.
        AddLicense("t_expired", "Right1", "KEY-1", 1, Today.AddDays(-1))
        Assert.Equal({"ERROR: LICENSE NOT IN FORCE"}, LogIn("t_expired", "Right1"))
        Assert.Equal(1, loggedin)
        Assert.Equal({"t_expired", "t_expired@mail.example", "Ana", "Lopez", "Hospital"}, {DBuser, DBemal, DBname, DBapat, DBuorg})
        ' DBpass holds the MD5 of the typed password, not the plain text.
        Assert.Equal(MD5EncryptString("Right1"), DBpass)
        Assert.Equal("t_expired", MyProject.Forms.Form1.lbl_user.Text)
        Assert.True(MyProject.Forms.Form1.btn_changepwd.Enabled)
        ' Being logged in enables the change-password button but not the six gated controls.
        Assert.False(GatedEnabled())
    End Sub

    <Fact>
    Public Sub ChangePasswordStoresTheNewMD5OnlyWhenOldAndConfirmationHold()
        AddLicense("t_change", "Old1", "", 0, Today.AddDays(-1))
        LogIn("t_change", "Old1")
        Dim f1 = MyProject.Forms.Form1
        Dim f3 = MyProject.Forms.Form3
        ' Each call reopens Form3 through Form1 and then re-reads the default instance, because a
        ' closed form's default instance is replaced by a new one; Dialogs.Answer returns the
        ' single message the update click shows.
        Dim change = Function(old As String, nw As String, confirm As String)
                         f1.btn_changepwd.PerformClick()
                         f3 = MyProject.Forms.Form3
                         f3.tbox_oldpwd.Text = old : f3.tbox_newpwd.Text = nw : f3.tbox_nwcpwd.Text = confirm
                         Return Dialogs.Answer(Sub() f3.btn_updpwd.PerformClick()).Single()
                     End Function
        Assert.Equal("ERROR: INVALID PASSWORD", change("Bad1", "New1", "New1"))
        Assert.Equal("ERROR: PASSWORDS ARE DIFFERENT", change("Old1", "New1", "New2"))
        ' The two rejected attempts must leave the stored hash unchanged, so the check reads the
        ' licenses table directly.
        Assert.Equal(MD5EncryptString("Old1"), Sql("SELECT password FROM licenses WHERE user = @p0", "t_change"))
        Assert.Equal("USER PASSWORD UPDATED", change("Old1", "New1", "New1"))
        Assert.Equal(MD5EncryptString("New1"), Sql("SELECT password FROM licenses WHERE user = @p0", "t_change"))
        ' A successful update also disposes Form1.
        Assert.True(f1.IsDisposed)
    End Sub

    <Fact>
    Public Sub EyeTogglesThePasswordAndKeyPressDropsCharactersOutsideTheSet()
        Dim f2 = MyProject.Forms.Form2
        f2.Show()
        ' Each click on the picture box flips password masking, so two clicks restore it.
        Raise(f2.pbox_password, "OnClick", EventArgs.Empty)
        Assert.False(f2.txt_logpass.UseSystemPasswordChar)
        Raise(f2.pbox_password, "OnClick", EventArgs.Empty)
        Assert.True(f2.txt_logpass.UseSystemPasswordChar)
        Dim space As New KeyPressEventArgs(" "c)
        Dim letter As New KeyPressEventArgs("ñ"c)
        ' A space is marked Handled and so dropped, while "ñ" is let through.
        Raise(f2.txt_logpass, "OnKeyPress", space)
        Raise(f2.txt_logpass, "OnKeyPress", letter)
        Assert.True(space.Handled)
        Assert.False(letter.Handled)
    End Sub

End Class
