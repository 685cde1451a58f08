Imports Service_Follow_Up_Lite

''' <summary>
''' Mail goes to a real SMTP server, and Messages reads the message files that the server writes
''' into the maildir named by SMTP_MAILDIR.
''' </summary>
Public Class MailTests
    <Fact>
    Public Sub EmailOfAServiceCarriesItsSolutionToTheServer()
        Run(Sub(main)
                Dim service = AddService(main, "01711000051", "owner51@localhost")
                Dim id = service.txtSerID.Text
                ' The solution is saved through the Delivery form before the Email button is
                ' pressed, so the body written from the stored service can be expected to contain
                ' it.
                Click(service.btnDelivery)
                Forms.frmDelivery.txtSolution.Text = "Replaced fan"
                Click(Forms.frmDelivery.btnUpdate)
                Forms.frmDelivery.Close()

                ' The owner has a stored email, so the Mail form opens with no box, already filled
                ' with the address, a subject made from the Service ID, and a body listing the
                ' service's fields.
                Assert.Empty(Click(service.btnEmail))
                Dim mail = Forms.frmMail
                Assert.Contains(mail, main.MdiChildren)
                Assert.Equal("owner51@localhost", mail.txtTo.Text)
                Assert.Equal("[Service Receipt] Service ID: " & id, mail.txtSubject.Text)
                Assert.Contains("Service ID: " & id, mail.txtMessage.Text)
                Assert.Contains("Problem: No power", mail.txtMessage.Text)
                Assert.Contains("Solution: Replaced fan", mail.txtMessage.Text)

                Assert.Equal({"Successful: Email has sent successfully."}, Click(mail.btnSend))
                ' Received waits for the file with this subject to appear; the X-RcptTo line in
                ' that file shows which recipient the server was given.
                Dim message = Received("[Service Receipt] Service ID: " & id)
                Assert.Contains("X-RcptTo: owner51@localhost", message)
                Assert.Contains("Replaced fan", message)
            End Sub)
    End Sub

    <Fact>
    Public Sub EmailOfAWarrantyIsSent()
        Run(Sub(main)
                Dim service = AddService(main, "01711000052", "owner52@localhost")
                Click(service.btnWarranty)
                Dim warranty = Forms.frmWarranty
                warranty.txtProblem.Text = "Battery"
                ' The warranty is added first so that it has a Warranty ID, which the expected
                ' subject is built from.
                Click(warranty.btnAdd)
                Assert.Empty(Click(warranty.btnEmail))
                Dim subject = "[Warranty Receipt] Warranty ID: " & warranty.txtWarID.Text
                Assert.Equal(subject, Forms.frmMail.txtSubject.Text)
                Assert.Contains("Problem: Battery", Forms.frmMail.txtMessage.Text)
                Assert.Equal({"Successful: Email has sent successfully."}, Click(Forms.frmMail.btnSend))
                Assert.Contains("X-RcptTo: owner52@localhost", Received(subject))
            End Sub)
    End Sub

    <Fact>
    Public Sub EmailAndSendRefuseWhatIsMissingAndSendNothing()
        ' The count of messages before the test is taken; after every refused send below it must
        ' be unchanged, so none of those sends reached the server.
        Dim sent = Messages().Count()
        Run(Sub(main)
                Dim service = AddService(main, "01711000053")
                ' AddService stores an empty email here, so Email is refused with one box and no
                ' Mail form opens.
                Assert.Equal({"Not Found: Sorry, there is no Email found of this user."}, Click(service.btnEmail))
                Assert.DoesNotContain(main.MdiChildren, Function(f) TypeOf f Is frmMail)

                ' The Mail form is set up through its public fields and then shown, so sending can
                ' be tried without going through a register.
                Dim mail = Forms.frmMail
                mail.emailTo = "owner53@localhost"
                mail.emailSub = "Receipt"
                mail.emailMsg = "Text"
                mail.Show()
                ' Each field is blanked on its own, in the order address, subject, message, and
                ' filled again before the next one is blanked, so that each click fails only one
                ' check.
                mail.txtTo.Text = " "
                Assert.Equal({"Required Value: Please enter an Email address."}, Click(mail.btnSend))
                mail.txtTo.Text = "owner53@localhost"
                mail.txtSubject.Text = ""
                Assert.Equal({"Required Value: Please enter a Subject."}, Click(mail.btnSend))
                mail.txtSubject.Text = "Receipt"
                mail.txtMessage.Text = ""
                Assert.Equal({"Required Value: Sorry, Message cannot be blank."}, Click(mail.btnSend))
                mail.txtMessage.Text = "Text"
                mail.txtTo.Text = "owner53"
                ' An address with no domain is expected to fail while sending: the box's caption
                ' is Error and its text also starts with "Error: ", which gives the doubled
                ' prefix.
                Assert.StartsWith("Error: Error: ", Assert.Single(Click(mail.btnSend)))
                mail.txtTo.Text = "owner53@localhost"
                Dim settings = Global.Service_Follow_Up_Lite.My.MySettings.Default
                Try
                    ' With an empty SMTP setting the send must be refused before any connection is
                    ' made; Reload in Finally restores the saved settings so that later tests can
                    ' still send.
                    settings.SMTP = ""
                    Assert.Equal({"SMTP Setting Error: You must have to be SMTP setup"}, Click(mail.btnSend))
                Finally
                    settings.Reload()
                End Try
            End Sub)
        ' A message could still arrive late, so the test waits a second before the final count.
        Threading.Thread.Sleep(1000)
        Assert.Equal(sent, Messages().Count())
    End Sub

    Private Function Messages() As IEnumerable(Of String)
        Dim folder = Environment.GetEnvironmentVariable("SMTP_MAILDIR")
        ' Without the variable the test fails at this point, with a message that tells how to
        ' start the tests.
        Assert.False(String.IsNullOrEmpty(folder), "SMTP_MAILDIR names the SMTP server's maildir: run the tests with bash run.sh test")
        Return IO.Directory.GetFiles(IO.Path.Combine(folder, "new")).Select(Function(file) IO.File.ReadAllText(file))
    End Function

    ''' <summary>
    ''' The message that the SMTP server received with this subject.
    ''' </summary>
    Private Function Received(ByVal subject As String) As String
        ' The test makes up to 50 tries, 200 ms apart, which gives the server about ten seconds to
        ' write the file.
        For wait = 1 To 50
            Dim message = Messages().FirstOrDefault(Function(text) text.Contains("Subject: " & subject))
            If message IsNot Nothing Then
                Return message
            End If
            Threading.Thread.Sleep(200)
        Next
        Throw New Xunit.Sdk.XunitException("the SMTP server received no message with the subject " & subject)
    End Function
End Class
