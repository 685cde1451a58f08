' Composes and sends one plain email through the SMTP server stored in My.Settings. The caller
' fills emailTo, emailSub and emailMsg before showing the form, and Load copies them, trimmed,
' into the text boxes for editing. The send button checks the SMTP setting and each box in turn,
' then hands the address to SendEmail, which builds the client and message from the settings and
' the boxes. SendEmail reports errors itself, so the button reports only success.
Imports System.Net.Mail

Public Class frmMail

    Public emailTo As String
    Public emailSub As String
    Public emailMsg As String

    Private Sub frmMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmMain

        ' Check the SMTP setting is exist or not
        If My.Settings.SMTP = Nothing Then
            MessageBox.Show("Sorry, no SMTP setting fonud. Please setup your SMTP to send an email.", "SMTP Setting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        txtTo.Text = Trim(emailTo)
        txtSubject.Text = Trim(emailSub)
        txtMessage.Text = Trim(emailMsg)
    End Sub

    ''' <summary>
    ''' Returns False on any exception after showing its message. Subject and body are read from the
    ''' text boxes here.
    ''' </summary>
    Private Function SendEmail(ByVal EmailAdd As String) As Boolean
        Dim SmtpMail As SmtpClient = New SmtpClient()
        Dim Mail As MailMessage = New MailMessage()

        Try

            SmtpMail.Credentials = New System.Net.NetworkCredential(My.Settings.Email, My.Settings.Password)
            SmtpMail.Host = My.Settings.SMTP
            ' The port is fixed whatever server is configured. SSL is only ever switched on, so
            ' when the setting is False the client keeps its default.
            SmtpMail.Port = 587
            If My.Settings.SSL Then
                SmtpMail.EnableSsl = True
            End If


            ' MailAddress parses the display name and the bracketed address out of this single
            ' string.
            Mail.From = New MailAddress(My.Settings.SenderName & "<" & My.Settings.Email & ">")
            Mail.To.Add(Trim(EmailAdd))
            Mail.Subject = Trim(txtSubject.Text)
            Mail.Body = Trim(txtMessage.Text)

            SmtpMail.Send(Mail)

            Return True


        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Disposing in Finally releases the message and the client whether or not Send threw.
            Mail.Dispose()
            SmtpMail.Dispose()
        End Try
    End Function

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim EmailAdd, EmailSubject, EmailMsg As String

        ' Every branch below sets the cursor back, because a send can hold the form until the
        ' server answers.
        Me.Cursor = Cursors.WaitCursor

        EmailAdd = Trim(txtTo.Text)
        EmailSubject = Trim(txtSubject.Text)
        EmailMsg = Trim(txtMessage.Text)

        ' The checks run in this order and stop at the first failure, focusing the empty box so
        ' the user can fill it.
        If My.Settings.SMTP = Nothing Then
            MessageBox.Show("You must have to be SMTP setup", "SMTP Setting Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
        ElseIf EmailAdd.Length < 1 Then
            MessageBox.Show("Please enter an Email address.", "Required Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtTo.Focus()
            Me.Cursor = Cursors.Default
        ElseIf EmailSubject.Length < 1 Then
            MessageBox.Show("Please enter a Subject.", "Required Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSubject.Focus()
            Me.Cursor = Cursors.Default
        ElseIf EmailMsg.Length < 1 Then
            MessageBox.Show("Sorry, Message cannot be blank.", "Required Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMessage.Focus()
            Me.Cursor = Cursors.Default
        ElseIf SendEmail(EmailAdd) Then
            MessageBox.Show("Email has sent successfully.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
        Else
            ' SendEmail has shown why the send failed; only the cursor is restored.
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
