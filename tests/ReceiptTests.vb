Imports Service_Follow_Up_Lite

Public Class ReceiptTests
    <Fact>
    Public Sub PrintShowsTheReceiptOfTheFoundServiceAndWarranty()
        Run(Sub(main)
                Dim service = AddService(main, "01711000041")
                ' With the new service on screen, Print opens the receipt without showing any box;
                ' the first row of the grid must be that same service.
                Assert.Empty(Click(service.btnPrint))
                Dim receipt = Forms.frmReceipt
                Assert.Contains(receipt, main.MdiChildren)
                Assert.Equal("Service Receipt", receipt.Text)
                Dim row = receipt.dgvReceipt.Rows(0)
                ' The ID cell holds the column's typed value read from the file's schema, so it is
                ' turned into a string before it is compared with the text box.
                Assert.Equal(service.txtSerID.Text, row.Cells("ID").Value.ToString())
                Assert.Equal("01711000041", row.Cells("Phone").Value)
                Assert.Equal("No power", row.Cells("Problem").Value)
                Assert.True(receipt.dgvReceipt.ReadOnly)
                receipt.Close()

                ' The warranty is added for this same service, so its receipt can be checked
                ' against the service's ID.
                Click(service.btnWarranty)
                Dim warranty = Forms.frmWarranty
                warranty.txtProblem.Text = "Hinge broken"
                Click(warranty.btnAdd)
                Assert.Empty(Click(warranty.btnPrint))
                receipt = Forms.frmReceipt
                Assert.Equal("Warranty Receipt", receipt.Text)
                row = receipt.dgvReceipt.Rows(0)
                Assert.Equal(warranty.txtWarID.Text, row.Cells("ID").Value.ToString())
                ' The warranty row carries the ID of the service it belongs to, as well as its own
                ' ID.
                Assert.Equal(service.txtSerID.Text, row.Cells("ServiceID").Value.ToString())
                Assert.Equal("Hinge broken", row.Cells("Problem").Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintWithNoRecordSaysSoAndOpensNothing()
        Run(Sub(main)
                Click(main.mnuService)
                ' With no record loaded, each register refuses Print with its own message, so the
                ' check below confirms that no receipt window was left open.
                Assert.Equal({"Required Data: You must have to select a record to update."}, Click(Forms.frmService.btnPrint))
                Click(main.mnuWarranty)
                Assert.Equal({"Required Data: You must have to select a Warranty ID."}, Click(Forms.frmWarranty.btnPrint))
                Assert.DoesNotContain(main.MdiChildren, Function(f) TypeOf f Is frmReceipt)
            End Sub)
    End Sub
End Class
