Imports Service_Follow_Up_Lite

''' <summary>
''' Every test shares one running program and one database, which Harness deletes only on the first
''' start, so each test uses a phone number that no other test uses.
''' </summary>
Public Class CustomerTests
    <Fact>
    Public Sub CustomerRegisteredFromThePromptLetsTheServiceBeAdded()
        Run(Sub(main)
                Click(main.mnuService)
                Dim service = Forms.frmService
                service.txtPhone.Text = "01711000031"
                service.txtProduct.Text = "Phone"
                service.txtProblem.Text = "Cracked"
                ' The phone is not registered yet, so Add should show exactly one confirmation
                ' box; answering Yes is expected to open the Customer Register as a child of the
                ' main window, with the phone already filled in.
                Dim asked = Click(service.btnAdd, "Yes")
                Assert.StartsWith("Confirmation: ", Assert.Single(asked))
                Dim customer = Forms.frmCustomer
                Assert.Contains(customer, main.MdiChildren)
                Assert.Equal("01711000031", customer.txtPhone.Text)
                customer.txtName.Text = "Karim"
                customer.txtEmail.Text = "karim@localhost"
                Assert.Equal({Added}, Click(customer.btnAdd))
                customer.Close()

                ' Now that the phone is in the Customer table, the same Add goes through without
                ' asking and fills in a Service ID.
                Assert.Equal({Added}, Click(service.btnAdd))
                Assert.NotEqual("", service.txtSerID.Text)

                ' The Customer button opens the register with the number, its name and its email.
                Assert.Empty(Click(service.btnCustomer))
                ' This is a new instance, and its Load fills name and email through FindRecord, so
                ' the name typed earlier must come back.
                customer = Forms.frmCustomer
                Assert.Equal("Karim", customer.txtName.Text)
                customer.txtEmail.Text = "karim.new@localhost"
                Assert.Equal({Updated}, Click(customer.btnUpdate))
                ' CustomerEmail reads the row again, which proves the UPDATE matched the row by
                ' its phone.
                Assert.Equal("karim.new@localhost", customer.CustomerEmail("01711000031"))
            End Sub)
    End Sub

    <Fact>
    Public Sub WarrantyCustomerButtonOpensTheRegisterWhichRefusesAnEmptyOrTakenPhone()
        Run(Sub(main)
                ' AddCustomer stores an empty email, so CustomerEmail must return "" for this
                ' registered phone and also for the unregistered one; only IsNumberExisted tells
                ' them apart.
                AddCustomer("01711000032", "")
                Click(main.mnuWarranty)
                Forms.frmWarranty.txtPhone.Text = "01711000032"
                Assert.Empty(Click(Forms.frmWarranty.btnCustomer))
                Dim customer = Forms.frmCustomer
                Assert.Contains(customer, main.MdiChildren)
                Assert.Equal("01711000032", customer.txtPhone.Text)
                Assert.Equal("Customer 01711000032", customer.txtName.Text)

                Assert.Equal("", customer.CustomerEmail("01711000032"))
                Assert.Equal("", customer.CustomerEmail("01711000039"))
                Assert.False(customer.IsNumberExisted("01711000039"))
                ' The phone is already registered, so the INSERT in SaveRecord fails: one "Error:
                ' " box appears and the success box never does.
                Assert.StartsWith("Error: ", Assert.Single(Click(customer.btnAdd)))

                ' A single space trims to nothing, so CheckRequiredFields stops the Add before any
                ' SQL runs.
                customer.txtPhone.Text = " "
                Assert.Equal({"Required Data: You must have to insert a Phone or Mobile number."}, Click(customer.btnAdd))
            End Sub)
    End Sub
End Class
