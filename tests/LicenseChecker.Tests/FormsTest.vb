Imports System.Reflection
Imports LicenseChecker
Imports LicenseChecker.My
Imports MySql.Data.MySqlClient

''' <summary>
''' Base of the tests that drive the forms: each starts with nobody logged in and no work folder,
''' and ends with the forms it opened disposed and the licences rows it added removed.
''' </summary>
Public MustInherit Class FormsTest
    Implements IDisposable

    Private ReadOnly users As New List(Of String)

    Protected Sub New()
        loggedin = 0 : pid = 0 : folderpath = "" : userpath = ""
        DBuser = Nothing : DBpass = Nothing
        connstring = MySettings.Default.connstring
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        MyProject.Forms.Form4 = Nothing
        MyProject.Forms.Form3 = Nothing
        MyProject.Forms.Form2 = Nothing
        MyProject.Forms.Form1 = Nothing
        For Each user As String In users
            Sql("DELETE FROM licenses WHERE user = @p0", user)
        Next
        Finish()
    End Sub

    ''' <summary>What a test class cleans up beside the forms and rows.</summary>
    Protected Overridable Sub Finish()
    End Sub

    ''' <summary>Adds a licences row for the test; none of them passes the licence check.</summary>
    Protected Sub AddLicense(ByVal user As String, ByVal password As String, ByVal serialkey As String, ByVal active As Integer, ByVal membership As Date)
        users.Add(user)
        Sql("DELETE FROM licenses WHERE user = @p0", user)
        Sql("INSERT INTO licenses (user, password, email, name, lastname, institution, serialkey, active, membership) VALUES (@p0, MD5(@p1), @p2, 'Ana', 'Lopez', 'Hospital', @p3, @p4, @p5)",
            user, password, user & "@mail.example", serialkey, active, membership)
    End Sub

    Protected Shared Function Sql(ByVal text As String, ByVal ParamArray values As Object()) As Object
        Using con As New MySqlConnection(MySettings.Default.connstring)
            con.Open()
            Dim cmd As New MySqlCommand(text, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Raises a control's event the way Windows Forms does, through its On* method.</summary>
    Protected Shared Sub Raise(ByVal control As Control, ByVal onMethod As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {e})
    End Sub

    ''' <summary>Shows Form1 and logs in through Form2 with the given user and password.</summary>
    Protected Function LogIn(ByVal user As String, ByVal password As String) As List(Of String)
        Dim f1 = MyProject.Forms.Form1
        f1.Show()
        f1.btn_login.PerformClick()
        Dim f2 = MyProject.Forms.Form2
        f2.txt_loguser.Text = user
        f2.txt_logpass.Text = password
        Return Dialogs.Answer(Sub() f2.btn_logon.PerformClick())
    End Function

End Class
