''' <summary>
''' The main window: every register opens inside it.
''' </summary>
Public Class frmMain

    Private Sub mnuService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuService.Click
        frmService.Show()
    End Sub

    Private Sub mnuWarranty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWarranty.Click
        ' Opened from here it carries no service: serviceID stays 0.
        frmWarranty.Show()
    End Sub

End Class
