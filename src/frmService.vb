' Maintains repair service records in the Service table from a single form, where the input
' controls also hold the current record. Find and Add fill the controls, and Update, Print,
' Delivery, Warranty and Email read from them. Each database method opens its own OleDb connection
' from mdlDB.ConnectionString, runs parameterised SQL and closes the connection in a Finally
' block, showing any exception in a message box instead of rethrowing it. Add and Update first
' pass CheckRequiredFields and then require the phone number to exist in frmCustomer. A non-empty
' txtSerID is the gate for every action that works on an existing record.
Imports System.Data.OleDb

Public Class frmService

    Private Sub btnCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomer.Click
        ' The typed number is handed to frmCustomer through its field before the form is shown.
        frmCustomer.phoneNum = txtPhone.Text
        frmCustomer.Show()
    End Sub

    Private Sub frmService_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Making frmMain the MDI parent keeps this form inside the main window.
        Me.MdiParent = frmMain

        ToolTip1.SetToolTip(btnCustomer, "Open Customer Register")
    End Sub

#Region "Clear"

    ''' <summary>
    ''' Clear all text, set date and checkbox
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Clearing txtSerID also blocks Update, Print, Delivery, Warranty and Email, because each
        ' of those handlers refuses to run while its length is zero.
        txtSerID.Clear()
        dtpReceive.Value = Today()
        txtPhone.Clear()
        txtProduct.Clear()
        txtProblem.Clear()
        txtTechnician.Clear()
        dtpDelivery.Value = Today()
        cbDelete.Checked = False

        txtFindID.Clear()
    End Sub
#End Region

#Region "Add"

    ''' <summary>
    ''' Insert a service record
    ''' </summary>
    ''' <returns>A service ID number if successfully added otherwise return 0</returns>
    Private Function AddRecord() As UInteger
        ' If anything throws, the Catch shows the error and the function ends without a Return, so
        ' the caller gets the UInteger default of 0.
        Dim connection As New OleDbConnection
        Dim command As New OleDbCommand
        Dim queryString As String

        queryString = "INSERT INTO Service " & _
                      "(Receive_Date, Phone, Product, Problem, Technician, Delivery_Date, Deleted) " & _
                      "VALUES (@rdate, @phone, @product, @problem, @technician, @ddate, @deleted);"

        ' OleDb binds parameters by position, not by name, so these AddWithValue calls must stay
        ' in the same order as the placeholders in the VALUES list.
        With command.Parameters
            ' Dates are sent as month-day-year text, not as DateTime values, so day 5 of month 3
            ' is sent as "03-05-" followed by the four-digit year.
            .AddWithValue("@rdate", dtpReceive.Value.ToString("MM-dd-yyyy"))
            .AddWithValue("@phone", Trim(txtPhone.Text))
            .AddWithValue("@product", Trim(txtProduct.Text))
            .AddWithValue("@problem", Trim(txtProblem.Text))
            .AddWithValue("@technician", Trim(txtTechnician.Text))
            .AddWithValue("@ddate", dtpDelivery.Value.ToString("MM-dd-yyyy"))
            .AddWithValue("@deleted", cbDelete.Checked)
        End With

        connection.ConnectionString = mdlDB.ConnectionString

        Try
            connection.Open()
            command.Connection = connection
            command.CommandText = queryString
            command.ExecuteNonQuery()

            ' The identity query runs on the same still-open connection, so it reports the ID
            ' created by the INSERT above. It must run before Finally closes the connection.
            command.CommandText = "SELECT @@IDENTITY FROM Service;"

            ' ExecuteScalar returns an Object, which is converted implicitly to UInteger on
            ' return.
            Return command.ExecuteScalar
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Check required field(s)
    ''' </summary>
    ''' <returns>Return false if validations send the error(s)</returns>
    Private Function CheckRequiredFields() As Boolean
        ' Fields are checked in screen order, and only the first empty one is focused and
        ' reported. Values are trimmed first, so input made only of spaces counts as empty, while
        ' Technician may be left blank.
        Dim phone, product, problem As String

        phone = Trim(txtPhone.Text)
        product = Trim(txtProduct.Text)
        problem = Trim(txtProblem.Text)

        If phone.Length < 1 Then
            txtPhone.Focus()
            MessageBox.Show("You must have to insert a Phone or Mobile number.", "Required Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf product.Length < 1 Then
            txtProduct.Focus()
            MessageBox.Show("You must have to insert a Product.", "Required Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf problem.Length < 1 Then
            txtProblem.Focus()
            MessageBox.Show("You must have to insert a Problem.", "Required Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim serviceID As UInteger

        If Not CheckRequiredFields() Then
            Exit Sub
        End If

        ' The phone number must already be in the customer register. Both answers end the handler
        ' without writing anything, so after registering the customer the user must press Add
        ' again. No is the default button.
        If Not frmCustomer.IsNumberExisted(txtPhone.Text) Then
            If MessageBox.Show("Phone or Mobile number you entered is not found in Customer Register. Do you want to add it in Customer Register? " _
            & "You must have to use an existed number to add any record in the Service Register.", _
            "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) _
             = Windows.Forms.DialogResult.Yes Then
                frmCustomer.phoneNum = txtPhone.Text
                frmCustomer.Show()
            Else
                MessageBox.Show("Record adding has canceled", "Canceled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Exit Sub
        End If

        serviceID = AddRecord()

        ' A zero ID means AddRecord failed and has already shown its own error, so no success
        ' message is given.
        If serviceID > 0 Then
            ' Showing the new ID in txtSerID makes the form hold the saved record, so Update,
            ' Print and the other record actions can work on it straight away.
            txtSerID.Text = serviceID
            MessageBox.Show("Data has added successfully.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

#Region "Edit"

    ''' <summary>
    ''' Update a service record
    ''' </summary>
    ''' <returns>Return true if successfully updated otherwise return false</returns>
    Private Function UpdateRecord() As Boolean
        Dim connection As New OleDbConnection
        Dim command As New OleDbCommand
        Dim queryString As String

        queryString = "UPDATE Service " & _
                      "SET Receive_Date = @rdate, Phone = @phone, Product = @product, Problem = @problem, " & _
                      "Technician = @technician, Delivery_Date = @ddate, Deleted = @deleted " & _
                      "WHERE ID = @id;"

        ' @id is added last so that its position matches the WHERE clause, which follows the SET
        ' list in the statement.
        With command.Parameters
            .AddWithValue("@rdate", dtpReceive.Value.ToString("MM-dd-yyyy"))
            .AddWithValue("@phone", Trim(txtPhone.Text))
            .AddWithValue("@product", Trim(txtProduct.Text))
            .AddWithValue("@problem", Trim(txtProblem.Text))
            .AddWithValue("@technician", Trim(txtTechnician.Text))
            .AddWithValue("@ddate", dtpDelivery.Value.ToString("MM-dd-yyyy"))
            .AddWithValue("@deleted", cbDelete.Checked)
            .AddWithValue("@id", txtSerID.Text)
        End With

        connection.ConnectionString = mdlDB.ConnectionString

        Try
            connection.Open()
            command.Connection = connection
            command.CommandText = queryString
            command.ExecuteNonQuery()

            ' True only means the statement ran without an exception; the number of affected rows
            ' is not checked.
            Return True
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            connection.Close()
        End Try
    End Function

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' The checks run in this order: a selected ID, then the required fields, then the customer
        ' lookup. Only a record loaded by Find or created by Add gets past the first check.
        If txtSerID.TextLength < 1 Then
            MessageBox.Show("You must have to select a record to update.", "Required Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not CheckRequiredFields() Then
            Exit Sub
        End If

        If Not frmCustomer.IsNumberExisted(txtPhone.Text) Then
            If MessageBox.Show("Phone or Mobile number you entered is not found in Customer Register. Do you want to add it in Customer Register? " _
            & "You must have to use an existed number to update any record in the Service Register.", _
            "Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) _
             = Windows.Forms.DialogResult.Yes Then
                frmCustomer.phoneNum = txtPhone.Text
                frmCustomer.Show()
            Else
                MessageBox.Show("Record updating has canceled", "Canceled", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Exit Sub
        End If

        If UpdateRecord() Then
            MessageBox.Show("Data has updated successfully.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

#Region "Find"

    ''' <summary>
    ''' Find a record of list which owns same ID
    ''' </summary>
    Private Sub FindRecord(ByVal ServiceID As UInteger)
        Dim connection As New OleDbConnection
        Dim command As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim queryString As String

        queryString = "SELECT * FROM Service WHERE ID = @id;"

        ' Trim turns the UInteger into its decimal text, so the ID is passed as a string
        ' parameter.
        command.Parameters.AddWithValue("@id", Trim(ServiceID))

        connection.ConnectionString = mdlDB.ConnectionString

        Try
            connection.Open()
            command.Connection = connection
            command.CommandText = queryString

            reader = command.ExecuteReader
            ' Only the first matching row is read, and HasRows decides between filling the form
            ' and showing the not-found message.
            reader.Read()

            If reader.HasRows Then
                ' Columns are converted directly with CStr, CDate and CBool. A database Null in
                ' any of them throws, and the Catch reports it after the controls set so far have
                ' already changed.
                txtSerID.Text = CStr(reader.Item("ID"))
                dtpReceive.Value = CDate(reader.Item("Receive_Date"))
                txtPhone.Text = CStr(reader.Item("Phone"))
                txtProduct.Text = CStr(reader.Item("Product"))
                txtProblem.Text = CStr(reader.Item("Problem"))
                txtTechnician.Text = CStr(reader.Item("Technician"))
                dtpDelivery.Value = CDate(reader.Item("Delivery_Date"))
                cbDelete.Checked = CBool(reader.Item("Deleted"))
            Else
                MessageBox.Show("Sorry, no Service record has found in database.", "Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            reader.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The handler takes no parameters, which VB allows for a Handles clause. That also lets the
    ''' KeyPress handler below call it directly.
    ''' </summary>
    Private Sub btnFind_Click() Handles btnFind.Click
        Dim serID As String

        serID = Trim(txtFindID.Text)

        ' The text must be a whole number within the UInteger range: "42" passes, while "-5",
        ' "4.2" or "abc" bring up the prompt.
        If serID.Length < 1 OrElse Not UInteger.TryParse(serID, Nothing) Then
            MessageBox.Show("Please enter a Service ID to find any record.", "Required value", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFindID.Focus()
        Else
            ' The string is converted implicitly to UInteger, and the TryParse check above ensures
            ' this conversion succeeds.
            FindRecord(serID)
        End If
    End Sub
#End Region

#Region "Print"

    ''' <summary>
    ''' Creates XML data which will be viewed by frmReceipt
    ''' using Crystal Report
    ''' </summary>
    ''' <returns>true if created otherwise returns false</returns>
    Private Function CreateXMLData(ByVal ID As UInteger) As Boolean
        Dim connection As New OleDbConnection
        Dim command As New OleDbCommand
        Dim adapter As New OleDbDataAdapter
        Dim table As New DataSet
        Dim queryString As String

        queryString = "SELECT * FROM Service WHERE ID = @serid;"

        ' The single parameter is bound by position, so its name does not have to match anything
        ' but the placeholder's place in the query.
        command.Parameters.AddWithValue("@serid", ID)

        connection.ConnectionString = mdlDB.ConnectionString()

        Try
            connection.Open()
            command.Connection = connection
            command.CommandText = queryString
            adapter.SelectCommand = command
            ' Fill loads the result into a table of the DataSet. WriteXml then saves the data with
            ' its schema to a fixed file name in the user's temp folder, so each print overwrites
            ' the previous file.
            adapter.Fill(table)

            table.WriteXml(System.IO.Path.GetTempPath & "csfl_SerRec.xml", XmlWriteMode.WriteSchema)

            Return True
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
            Return False
        Finally
            connection.Close()
            adapter.Dispose()
            table.Dispose()
        End Try
    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If txtSerID.TextLength < 1 Then
            MessageBox.Show("You must have to select a record to update.", "Required Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The text ID is converted implicitly to UInteger. The receipt form is shown only after
        ' the XML file has been written, and reportType is set before Show.
        If CreateXMLData(txtSerID.Text) Then
            frmReceipt.reportType = "Service"
            frmReceipt.Show()
        End If
    End Sub
#End Region

#Region "Open Delivery"

    ''' <summary>
    ''' Check a Service ID number if it is selected or not
    ''' and open Delivery Register 
    ''' </summary>
    Private Sub btnDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelivery.Click
        If txtSerID.TextLength < 1 Then
            MessageBox.Show("You must have to select a Service ID to open Delivery Register.", "Required Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Both fields are set before Show so the delivery form knows which kind of record and
        ' which ID it is working with.
        frmDelivery.deliveryType = "Service"
        frmDelivery.recordID = CType(txtSerID.Text, UInteger)
        frmDelivery.Show()
    End Sub
#End Region

#Region "Open Warranty"

    ''' <summary>
    ''' Check if warranty is expired
    ''' if expired then prompt user for open Warranty Register
    ''' </summary>
    Private Sub btnWarranty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarranty.Click
        If txtSerID.TextLength < 1 Then
            MessageBox.Show("You must have to select a Service ID to open Warranty Register.", "Required Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Warranty is measured in months from the receive date. With a setting of 6, a product
        ' received on the 10th stays in warranty through the 10th six months later and counts as
        ' expired from the next day.
        If Today > dtpReceive.Value.AddMonths(My.Settings.Warranty) Then
            ' OK ends the handler without opening the Warranty Register, while Cancel ignores the
            ' warning and continues. Cancel is the default button.
            If MessageBox.Show( _
    "ATTENTION: Warranty has already expired of this product." & ControlChars.NewLine & _
    ControlChars.NewLine & _
    "If you do not want to give the Warranty then click OK. To ignore this message click Cancel." _
    , "Warranty Expired", MessageBoxButtons.OKCancel, _
    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
        End If

        ' The warranty form gets the service ID, phone and product through its fields before it is
        ' shown.
        frmWarranty.serviceID = CType(txtSerID.Text, UInteger)
        frmWarranty.phoneMobile = txtPhone.Text
        frmWarranty.product = txtProduct.Text
        frmWarranty.Show()
    End Sub
#End Region

    ''' <summary>
    ''' Check a Service ID number if it is selected or not
    ''' </summary>
    ''' <remarks>
    ''' If ID is selected then find email address of the user
    ''' using frmCustomer.CustomerEmail on frmCustomer
    ''' Check if email is valid or not.
    ''' If email is valid then open frmMail
    ''' </remarks>
    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        If txtSerID.TextLength < 1 Then
            MessageBox.Show("You must have to select a Service ID.", "Required Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim cusmail As String

        ' The customer's email is looked up by the phone number of the service record, not by the
        ' service ID.
        cusmail = frmCustomer.CustomerEmail(txtPhone.Text)

        If cusmail.Length < 1 Then
            MessageBox.Show("Sorry, there is no Email found of this user.", "Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        frmMail.emailTo = cusmail
        frmMail.emailSub = "[Service Receipt] Service ID: " & txtSerID.Text
        ' The body shows dates in day-month-year order, unlike the month-day-year text sent to the
        ' database. The Solution line comes from frmDelivery.productSolution for this ID and the
        ' "Service" type.
        frmMail.emailMsg = "Description of Particular for Service:" & _
            ControlChars.NewLine & "-" & ControlChars.NewLine & _
            "Service ID: " & txtSerID.Text & ControlChars.NewLine & _
            "Receive Date: " & dtpReceive.Value.ToString("dd-MM-yyyy") & _
            ControlChars.NewLine & "Contact Number: " & Trim(txtPhone.Text) & _
            ControlChars.NewLine & "Particular: " & Trim(txtProduct.Text) & _
            ControlChars.NewLine & "Problem: " & Trim(txtProblem.Text) & _
            ControlChars.NewLine & "-" & ControlChars.NewLine & "Technician: " & Trim(txtTechnician.Text) & _
            ControlChars.NewLine & "Delivery Date: " & dtpDelivery.Value.ToString("dd-MM-yyyy") & _
            ControlChars.NewLine & "Solution: " & _
            frmDelivery.productSolution(CType(txtSerID.Text, UInteger), "Service") & ControlChars.NewLine & "="
        frmMail.Show()
    End Sub
#Region "Find by ID"

    Private Sub txtFindID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFindID.KeyPress
        ' Pressing Enter produces character code 13, the same as the value of Keys.Enter, so
        ' pressing Enter in the find box runs the same search as the Find button.
        If Asc(e.KeyChar) = Keys.Enter Then
            btnFind_Click()
        End If
    End Sub
#End Region
End Class
