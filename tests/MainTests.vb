Imports Service_Follow_Up_Lite

Public Class MainTests
    <Fact>
    Public Sub MenuOpensBothRegistersInsideTheMainWindow()
        Run(Sub(main)
                ' Every register sets frmMain as its MdiParent, so the main window must be an MDI
                ' container for the registers to show up among its MdiChildren.
                Assert.True(main.IsMdiContainer)
                Assert.Empty(Click(main.mnuService))
                Assert.Contains(Forms.frmService, main.MdiChildren)
                Assert.Empty(Click(main.mnuWarranty))
                Assert.Contains(Forms.frmWarranty, main.MdiChildren)
                Assert.Equal("", Forms.frmWarranty.txtSerID.Text)
            End Sub)
    End Sub
End Class
