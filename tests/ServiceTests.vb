Imports Service_Follow_Up_Lite

''' <summary>
''' The service and warranty registers are driven through their buttons as a user would drive them;
''' each test registers its own phone because the database is shared by all of them.
''' </summary>
Public Class ServiceTests
    <Fact>
    Public Sub ServiceIsAddedFoundUpdatedAndCleared()
        Run(Sub(main)
                ' The phone must be registered first, or Add would stop to ask about an unknown
                ' number.
                AddCustomer("01711000001", "")
                Click(main.mnuService)
                Dim service = Forms.frmService
                service.txtPhone.Text = "01711000001"
                service.dtpReceive.Value = New Date(2014, 3, 5)
                service.txtProduct.Text = "Laptop"
                service.txtProblem.Text = "No power"
                service.txtTechnician.Text = "Rahim"
                service.dtpDelivery.Value = New Date(2014, 3, 20)
                Assert.Equal({Added}, Click(service.btnAdd))
                Dim id = service.txtSerID.Text
                ' Add writes the new row's ID into txtSerID; a positive number shows that the ID
                ' the database gave the row came back to the form.
                Assert.True(CInt(id) > 0)

                ' Clear must empty every text box and set the receive date back to today, so the
                ' Find below proves that the data comes from the database and not from what was
                ' left in the boxes.
                Click(service.btnClear)
                For Each box In {service.txtSerID, service.txtPhone, service.txtProduct, service.txtProblem, service.txtTechnician}
                    Assert.Equal("", box.Text)
                Next
                Assert.Equal(Today, service.dtpReceive.Value)

                ' Find by ID must restore every field, both dates included, and a new record must
                ' not be marked Deleted.
                service.txtFindID.Text = id
                Assert.Empty(Click(service.btnFind))
                Assert.Equal(id, service.txtSerID.Text)
                Assert.Equal("01711000001", service.txtPhone.Text)
                Assert.Equal("Laptop", service.txtProduct.Text)
                Assert.Equal("No power", service.txtProblem.Text)
                Assert.Equal("Rahim", service.txtTechnician.Text)
                Assert.Equal(New Date(2014, 3, 5), service.dtpReceive.Value)
                Assert.Equal(New Date(2014, 3, 20), service.dtpDelivery.Value)
                Assert.False(service.cbDelete.Checked)

                service.txtProblem.Text = "Broken screen"
                service.dtpDelivery.Value = New Date(2015, 1, 2)
                ' Problem, delivery date and the Deleted flag are changed together, so a single
                ' Update shows that all three are stored.
                service.cbDelete.Checked = True
                Assert.Equal({Updated}, Click(service.btnUpdate))
                Click(service.btnClear)
                service.txtFindID.Text = id
                ' PressEnter raises KeyPress with Enter on the Find box, which must load the
                ' record just as the Find button does, with no box shown.
                Assert.Empty(PressEnter(service.txtFindID))
                Assert.Equal("Broken screen", service.txtProblem.Text)
                Assert.Equal(New Date(2015, 1, 2), service.dtpDelivery.Value)
                Assert.True(service.cbDelete.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub ServiceRefusesMissingFieldsUnknownPhonesAndUnknownRecords()
        Run(Sub(main)
                Click(main.mnuService)
                Dim service = Forms.frmService
                ' The required fields are checked in order, phone, product, problem; a value of
                ' spaces only counts as empty, and each failing click shows only the first missing
                ' field.
                service.txtPhone.Text = "  "
                Assert.Equal({"Required Data: You must have to insert a Phone or Mobile number."}, Click(service.btnAdd))
                service.txtPhone.Text = "01711000002"
                Assert.Equal({"Required Data: You must have to insert a Product."}, Click(service.btnAdd))
                service.txtProduct.Text = "Phone"
                Assert.Equal({"Required Data: You must have to insert a Problem."}, Click(service.btnAdd))
                service.txtProblem.Text = "Cracked"
                ' The phone was never registered, so Add asks first; answering No cancels with a
                ' second box, and no Service ID is given.
                Dim refused = Click(service.btnAdd, "No", "OK")
                Assert.StartsWith("Confirmation: Phone or Mobile number you entered is not found", refused(0))
                Assert.Equal("Canceled: Record adding has canceled", refused(1))
                Assert.Equal("", service.txtSerID.Text)

                ' Update with no record loaded is refused instead of running.
                Assert.Equal({"Required Data: You must have to select a record to update."}, Click(service.btnUpdate))
                service.txtFindID.Text = "999999"
                ' An ID that matches no row and an ID that is not a number get different messages:
                ' the second is refused before any search.
                Assert.Equal({"Not Found: Sorry, no Service record has found in database."}, Click(service.btnFind))
                service.txtFindID.Text = "12a"
                Assert.Equal({"Required value: Please enter a Service ID to find any record."}, Click(service.btnFind))
            End Sub)
    End Sub

    <Fact>
    Public Sub WarrantyOfAServiceIsAddedFoundUpdatedAndCleared()
        Run(Sub(main)
                ' AddService uses today as the receive date, so the warranty has not expired and
                ' no expiry box is expected.
                Dim service = AddService(main, "01711000003")
                ' The service has no warranty yet: the button says so, then still opens the
                ' Warranty register filled from the service.
                Assert.Equal({"Not Found: No Warranty record has found of this Service ID."}, Click(service.btnWarranty))
                Dim warranty = Forms.frmWarranty
                Assert.Contains(warranty, main.MdiChildren)
                Assert.Equal(service.txtSerID.Text, warranty.txtSerID.Text)
                Assert.Equal("01711000003", warranty.txtPhone.Text)
                Assert.Equal("Laptop", warranty.txtProduct.Text)

                warranty.txtProblem.Text = "Fan noise"
                warranty.dtpDelivery.Value = New Date(2016, 7, 8)
                Assert.Equal({Added}, Click(warranty.btnAdd))
                Dim first = warranty.txtWarID.Text
                warranty.txtProblem.Text = "Fan noise again"
                ' A second warranty can be added for the same service, and each Add gives a new,
                ' larger Warranty ID.
                Assert.Equal({Added}, Click(warranty.btnAdd))
                Dim second = warranty.txtWarID.Text
                Assert.True(CInt(second) > CInt(first))
                ' The second warranty is now on screen, so Update marks that one as Deleted.
                warranty.cbDelete.Checked = True
                Assert.Equal({Updated}, Click(warranty.btnUpdate))

                ' Opened again, it loads the newest warranty of the service that is not Deleted.
                warranty.Close()
                Assert.Empty(Click(service.btnWarranty))
                warranty = Forms.frmWarranty
                ' The first warranty comes back with its own problem and delivery date, and this
                ' time no box is shown because a warranty was found.
                Assert.Equal(first, warranty.txtWarID.Text)
                Assert.Equal("Fan noise", warranty.txtProblem.Text)
                Assert.Equal(New Date(2016, 7, 8), warranty.dtpDelivery.Value)

                ' Clear empties the service fields as well as the warranty fields.
                Click(warranty.btnClear)
                For Each box In {warranty.txtSerID, warranty.txtWarID, warranty.txtPhone, warranty.txtProduct, warranty.txtProblem}
                    Assert.Equal("", box.Text)
                Next
                warranty.txtFindID.Text = second
                ' Find by Warranty ID still loads a warranty that is marked Deleted, together with
                ' the ID of its service.
                Assert.Empty(PressEnter(warranty.txtFindID))
                Assert.Equal("Fan noise again", warranty.txtProblem.Text)
                Assert.Equal(service.txtSerID.Text, warranty.txtSerID.Text)
                Assert.True(warranty.cbDelete.Checked)
                warranty.txtFindID.Text = first
                Assert.Empty(Click(warranty.btnFind))
                Assert.Equal("Fan noise", warranty.txtProblem.Text)

                warranty.txtFindID.Text = "999999"
                Assert.Equal({"No record found: Sorry, no Warranty record has found in database."}, Click(warranty.btnFind))
                warranty.txtFindID.Text = "-1"
                ' A negative ID is refused in the same way as one that is not a number, here
                ' through Enter rather than the button.
                Assert.Equal({"Required value: Please enter a Warranty ID to find any record."}, PressEnter(warranty.txtFindID))
            End Sub)
    End Sub

    <Fact>
    Public Sub ExpiredWarrantyAsksFirstAndOkOpensNothing()
        Run(Sub(main)
                ' A receive date years in the past puts the service beyond its warranty, so the
                ' button warns first; answering OK opens nothing.
                Dim service = AddService(main, "01711000004", received:=New Date(2014, 3, 5))
                Dim asked = Click(service.btnWarranty, "OK")
                Assert.StartsWith("Warranty Expired: ATTENTION: Warranty has already expired", Assert.Single(asked))
                Assert.DoesNotContain(main.MdiChildren, Function(f) TypeOf f Is frmWarranty)

                ' Cancel on the same warning goes on anyway: the no-warranty box follows and the
                ' register opens.
                asked = Click(service.btnWarranty, "Cancel", "OK")
                Assert.Equal("Not Found: No Warranty record has found of this Service ID.", asked(1))
                Assert.Contains(Forms.frmWarranty, main.MdiChildren)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeliveryOfAServiceAndOfAWarrantyIsSaved()
        Run(Sub(main)
                Dim service = AddService(main, "01711000005")
                ' The Delivery form opens for the service with its ID filled in, an empty solution
                ' and Delivered cleared.
                Assert.Empty(Click(service.btnDelivery))
                Dim delivery = Forms.frmDelivery
                Assert.Equal(service.txtSerID.Text, delivery.txtID.Text)
                Assert.Equal("", delivery.txtSolution.Text)
                Assert.False(delivery.cbDeliver.Checked)
                delivery.txtSolution.Text = "Replaced adapter"
                delivery.cbDeliver.Checked = True
                Assert.Equal({Updated}, Click(delivery.btnUpdate))
                delivery.Close()

                Click(service.btnWarranty)
                Dim warranty = Forms.frmWarranty
                warranty.txtProblem.Text = "No power again"
                Click(warranty.btnAdd)
                Assert.Empty(Click(warranty.btnDelivery))
                delivery = Forms.frmDelivery
                ' Opened from a warranty, the Delivery form labels its ID as a Warranty ID and
                ' starts with an empty solution, even though the service already has one.
                Assert.Equal("Warranty ID", delivery.lblIdType.Text)
                Assert.Equal(warranty.txtWarID.Text, delivery.txtID.Text)
                Assert.Equal("", delivery.txtSolution.Text)
                delivery.txtSolution.Text = "Replaced board"
                Assert.Equal({Updated}, Click(delivery.btnUpdate))
                delivery.Close()

                ' When each Delivery form is opened again it must show what was saved for its own
                ' record: the warranty's solution with Delivered cleared, and the service's
                ' solution with Delivered checked. This proves the two records are kept apart.
                Click(warranty.btnDelivery)
                Assert.Equal("Replaced board", Forms.frmDelivery.txtSolution.Text)
                Assert.False(Forms.frmDelivery.cbDeliver.Checked)
                Forms.frmDelivery.Close()
                Click(service.btnDelivery)
                Assert.Equal("Replaced adapter", Forms.frmDelivery.txtSolution.Text)
                Assert.True(Forms.frmDelivery.cbDeliver.Checked)
            End Sub)
    End Sub
End Class
