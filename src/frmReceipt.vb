''' <summary>
''' Shows the receipt of the record that Print wrote to the temp folder. It stands in for the Crystal
''' Reports viewer, which can't be had here. The caller sets reportType before showing the form.
''' </summary>
Public Class frmReceipt

    ''' <summary>
    ''' "Service" or "Warranty": which of the two receipt files is shown.
    ''' </summary>
    Public reportType As String

    Private Sub frmReceipt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim receipt As New DataSet

        Me.MdiParent = frmMain
        Me.Text = reportType & " Receipt"

        ' The files carry their schema, so the columns keep their types.
        If reportType = "Service" Then
            receipt.ReadXml(System.IO.Path.GetTempPath & "csfl_SerRec.xml")
        Else
            receipt.ReadXml(System.IO.Path.GetTempPath & "csfl_WarRec.xml")
        End If

        dgvReceipt.DataSource = receipt.Tables(0)
    End Sub

End Class
