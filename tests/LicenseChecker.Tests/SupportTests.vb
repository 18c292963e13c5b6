Imports System.IO
Imports LicenseChecker
Imports LicenseChecker.My

''' <summary>Support Request: Form4 sends the mail to the SendGrid stand-in, which stores it.</summary>
Public Class SupportTests
    Inherits FormsTest

    ''' <summary>
    ''' A fresh temp file receives the stored mails and is deleted in Finish.
    ''' </summary>
    Private ReadOnly outbox As String = Path.GetTempFileName()

    Protected Overrides Sub Finish()
        File.Delete(outbox)
    End Sub

    ''' <summary>
    ''' Opens Form1, uses the support button to reach Form4, chooses the error-report option, and
    ''' returns every message shown by the send click.
    ''' </summary>
    Private Function SendErrorReport() As List(Of String)
        Dim f1 = MyProject.Forms.Form1
        f1.Show()
        f1.btn_support.PerformClick()
        Dim f4 = MyProject.Forms.Form4
        f4.rbn_errorreport.Checked = True
        Return Dialogs.Answer(Sub() f4.btn_sendrequest.PerformClick())
    End Function

    <Fact>
    Public Sub RequestsReachTheOutboxWithTheTopicAndTheUserLines()
        ' The receiver listens on the configured host with a trailing slash and appends each mail
        ' to outbox; closing it in Finally keeps a failed assertion from leaving it running.
        Dim standIn = SendGridStandIn.Start(MySettings.Default.SendGridHost & "/", outbox)
        Try
            MyProject.Forms.Form1.Show()
            MyProject.Forms.Form1.btn_support.PerformClick()
            ' This first send does not set the error-report option and gets the host-service
            ' error; the mail count of two below shows it stored nothing.
            Assert.Equal({"Error in HOST SERVICE for message processing"}, Dialogs.Answer(Sub() MyProject.Forms.Form4.btn_sendrequest.PerformClick()))
            Assert.Equal({"MESSAGE SUCCESSFULLY SENT"}, SendErrorReport())
            ' Filling the logged-in fields makes the second report carry the user lines instead of
            ' the placeholder.
            loggedin = 1 : DBuser = "t_user" : DBemal = "t@mail.example" : DBname = "Ana" : DBapat = "Lopez" : DBuorg = "Hospital" : DBidus = "42"
            Assert.Equal({"MESSAGE SUCCESSFULLY SENT"}, SendErrorReport())
        Finally
            standIn.Close()
        End Try
        ' Stored mails are separated by a line holding a single dot; the first is the not-logged
        ' report and the second carries the profile joined with CRLF.
        Dim mails As String() = File.ReadAllText(outbox).Split({vbLf & "." & vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, mails.Length)
        Assert.StartsWith("From: noreply@support.example" & vbLf & "To: support@support.example" & vbLf & "Subject: User Notification and Error Report (Not Logged)" & vbLf, mails(0))
        Assert.Contains("USER: WriteHereYourUser", mails(0))
        Assert.Contains("Subject: User Notification and Error Report" & vbLf, mails(1))
        Assert.Contains("USER: t_user" & vbCrLf & "EMAIL: t@mail.example" & vbCrLf & vbCrLf & "NAME: Ana" & vbCrLf & "LAST NAME: Lopez" & vbCrLf & "INSTITUTION: Hospital" & vbCrLf & vbCrLf & "USER ID: 42", mails(1))
    End Sub

    <Fact>
    Public Sub StandInDownGivesTheHostServiceError()
        ' With no receiver started, sending fails and the temp file stays as empty as
        ' GetTempFileName created it.
        Assert.Equal({"Error in HOST SERVICE for message processing"}, SendErrorReport())
        Assert.Equal("", File.ReadAllText(outbox))
    End Sub

End Class
