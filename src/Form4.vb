Imports SendGrid
Imports SendGrid.Helpers.Mail

''' <summary>
''' Support-request form: a radio button picks the request type, which sets the shared subject and
''' pre-fills the text box, and the send button builds the body from the text box, adding the
''' account fields when logged in, before handing subject and body to SendEmail.
''' </summary>
Public Class Form4
    ''' <summary>
    ''' Clears every choice and the text box on each load, and fills the shared mail variables with
    ''' marker strings so a send without a chosen type still carries a recognisable subject and
    ''' body.
    ''' </summary>
    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rbn_activation.Checked = False
        rbn_resetpwd.Checked = False
        rbn_resetinst.Checked = False
        rbn_correction.Checked = False
        rbn_errorreport.Checked = False
        rbn_specialrequest.Checked = False
        tbox_support.Text = ""

        eMailSubject = "NULL - USER ERROR SUBJECT"
        eMailContent = "NULL - USER ERROR EMAIL CONTENT"
        eMailTextHTM = "NULL - USER ERROR EMAIL HTML BODY"

        ' loggedin is tested only for 1 and 0; any other value leaves the radio buttons in their
        ' designer enabled state.
        If (loggedin = 1) Then
            'User is logged
            rbn_activation.Enabled = True
            rbn_resetpwd.Enabled = True
            rbn_resetinst.Enabled = True
            rbn_correction.Enabled = True
            rbn_errorreport.Enabled = True
            rbn_specialrequest.Enabled = True
        End If
        ' Without a login only password reset and error report stay available, because only those
        ' templates ask the user to type the identity details that otherwise come from the
        ' account.
        If (loggedin = 0) Then
            'User is not logged (Password, Error, Special)
            rbn_activation.Enabled = False
            rbn_resetpwd.Enabled = True
            rbn_resetinst.Enabled = False
            rbn_correction.Enabled = False
            rbn_errorreport.Enabled = True
            rbn_specialrequest.Enabled = False
            tbox_support.Enabled = True
        End If
    End Sub

    Private Sub btn_cancelrequest_Click(sender As Object, e As EventArgs) Handles btn_cancelrequest.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The box is locked because the account details are appended at send time and this request
    ''' needs no free text.
    ''' </summary>
    Private Sub rbn_activation_CheckedChanged(sender As Object, e As EventArgs) Handles rbn_activation.CheckedChanged
        eMailSubject = "Activation Account Request"
        tbox_support.Enabled = False
        tbox_support.Text = ""
        tbox_support.Text = eMailSubject + ": " + vbCrLf + "(ACCOUNT USER INFORMATION WILL BE SENT)"
    End Sub

    ''' <summary>
    ''' Logged out, the user replaces placeholders such as WriteHereYourUser with their own details;
    ''' logged in, the box is locked and identity comes from the account fields added in
    ''' btn_sendrequest_Click.
    ''' </summary>
    Private Sub rbn_resetpwd_CheckedChanged(sender As Object, e As EventArgs) Handles rbn_resetpwd.CheckedChanged
        If (loggedin = 0) Then
            'User is not logged (Password, Error, Special)
            eMailSubject = "Reset Account Password Request (Not Logged)"
            tbox_support.Enabled = True
            tbox_support.Text = ""
            tbox_support.Text = eMailSubject + ": " + vbCrLf + "(INFORMATION WILL BE VERIFIED AND VALIDATED)" + vbCrLf + vbCrLf + "USER: " + "WriteHereYourUser" + vbCrLf + "EMAIL: " + "WriteHereYourEmail" + vbCrLf + vbCrLf + "NAME: " + "WriteHereYourName" + vbCrLf + "LAST NAME: " + "WriteHereYourLastName" + vbCrLf + "INSTITUTION: " + "WriteHereYourOrganization"
        End If
        If (loggedin = 1) Then
            'User is logged
            eMailSubject = "Reset Account Password Request"
            tbox_support.Enabled = False
            tbox_support.Text = ""
            tbox_support.Text = eMailSubject + ": " + vbCrLf + "(ACCOUNT USER INFORMATION WILL BE SENT)"

        End If
    End Sub

    ''' <summary>
    ''' The box stays editable so the user can write after the "REASON: " prompt; the correction and
    ''' special-request handlers follow the same pattern with "REQUEST: ".
    ''' </summary>
    Private Sub rbn_resetinst_CheckedChanged(sender As Object, e As EventArgs) Handles rbn_resetinst.CheckedChanged
        eMailSubject = "Reset Account Installation Request"
        tbox_support.Enabled = True
        tbox_support.Text = ""
        tbox_support.Text = eMailSubject + ": " + vbCrLf + "(ACCOUNT USER INFORMATION WILL BE SENT)" + vbCrLf + vbCrLf + "REASON: "
    End Sub

    Private Sub rbn_correction_CheckedChanged(sender As Object, e As EventArgs) Handles rbn_correction.CheckedChanged
        eMailSubject = "Update User Information Request"
        tbox_support.Enabled = True
        tbox_support.Text = ""
        tbox_support.Text = eMailSubject + ": " + vbCrLf + "(ACCOUNT USER INFORMATION WILL BE SENT)" + vbCrLf + vbCrLf + "REQUEST: "
    End Sub

    ''' <summary>
    ''' As with password reset, the logged-out template carries user and email placeholders, but
    ''' here the box stays editable in both states so the report itself can be written.
    ''' </summary>
    Private Sub rbn_errorreport_CheckedChanged(sender As Object, e As EventArgs) Handles rbn_errorreport.CheckedChanged
        If (loggedin = 0) Then
            'User is not logged (Password, Error, Special)
            eMailSubject = "User Notification and Error Report (Not Logged)"
            tbox_support.Enabled = True
            tbox_support.Text = ""
            tbox_support.Text = eMailSubject + ": " + vbCrLf + "(INFORMATION WILL BE VERIFIED AND VALIDATED)" + vbCrLf + vbCrLf + "USER: " + "WriteHereYourUser" + vbCrLf + "EMAIL: " + "WriteHereYourEmail" + vbCrLf + vbCrLf + "REPORT: "
        End If
        If (loggedin = 1) Then
            'User is logged
            eMailSubject = "User Notification and Error Report"
            tbox_support.Enabled = True
            tbox_support.Text = ""
            tbox_support.Text = eMailSubject + ": " + vbCrLf + "(ACCOUNT USER INFORMATION WILL BE SENT)" + vbCrLf + vbCrLf + "REPORT: "

        End If
    End Sub

    Private Sub rbn_specialrequest_CheckedChanged(sender As Object, e As EventArgs) Handles rbn_specialrequest.CheckedChanged
        eMailSubject = "User Special Request"
        tbox_support.Enabled = True
        tbox_support.Text = ""
        tbox_support.Text = eMailSubject + ": " + vbCrLf + "(ACCOUNT USER INFORMATION WILL BE SENT)" + vbCrLf + vbCrLf + "REQUEST: "
    End Sub
    Private Sub btn_sendrequest_Click(sender As Object, e As EventArgs) Handles btn_sendrequest.Click
        'Send Requesting/Support/Contact
        'Set the Email Content
        If (loggedin = 0) Then
            eMailContent = tbox_support.Text
        End If
        If (loggedin = 1) Then
            ' Logged in, a blank line follows the typed text, then DBuser, DBemal, DBname, DBapat,
            ' DBuorg and DBidus each on its own labelled line.
            eMailContent = tbox_support.Text + vbCrLf + vbCrLf + "USER: " + DBuser + vbCrLf + "EMAIL: " + DBemal + vbCrLf + vbCrLf + "NAME: " + DBname + vbCrLf + "LAST NAME: " + DBapat + vbCrLf + "INSTITUTION: " + DBuorg + vbCrLf + vbCrLf + "USER ID: " + DBidus
        End If

        ' SendEmail shows its own success or error message box.
        Try
            SendEmail()
            'Sending Section Completed
            Me.Close()
        Catch ex As Exception
            MsgBox("Error in Sending Request Message: Please Try Again", MsgBoxStyle.Critical, "ERROR SENDING MESSAGE")
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Sends one message from a fixed sender to a fixed support address, using the shared
    ''' eMailSubject and eMailContent, through the host named in the SendGridHost application
    ''' setting.
    ''' </summary>
    Private Async Sub SendEmail()
        Try
            Dim apiKey = "YOUR_SENDGRID_API_KEY"
            Dim client As New SendGridClient(apiKey, My.Settings.SendGridHost)
            Dim from As New EmailAddress("noreply@support.example", "Mirario HelpDesk USER")
            Dim [to] As New EmailAddress("support@support.example", "Mirario HelpDesk Support")
            ' The HTML part is empty, so the plain-text body carries the whole request;
            ' eMailTextHTM set in Form4_Load is not used here.
            Dim htmlContent As String = ""
            Dim msg = MailHelper.CreateSingleEmail(from, [to], eMailSubject, eMailContent, htmlContent)
            Dim response = Await client.SendEmailAsync(msg)
            ' Any non-success status, for example a 4xx or 5xx reply, becomes an exception whose
            ' message is the status code name, so it reaches the same catch below.
            If Not response.IsSuccessStatusCode Then Throw New Exception(response.StatusCode.ToString())
            MsgBox("Message was sent to MIRARIO SUPPORT TEAM", MsgBoxStyle.Information, "MESSAGE SUCCESSFULLY SENT")
        Catch ex As Exception
            ' Failures from creating the client, sending, or a rejected status all end here,
            ' showing the exception message.
            MessageBox.Show("Error: " & ex.Message, "Error in HOST SERVICE for message processing", MessageBoxButtons.OK)
        End Try
    End Sub

End Class
