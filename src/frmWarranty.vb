Imports System.Data.OleDb

Public Class frmWarranty
    ' We have to carry these values for the followup register
    Public serviceID As UInteger
    ''' <summary>
    ''' The caller sets these fields before showing the form. Load copies them into the boxes and
    ''' then may replace them with the last stored warranty.
    ''' </summary>
    Public phoneMobile, product As String

    Private Sub frmWarranty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'MDI Parent of Main page
        Me.MdiParent = frmMain

        'Call Service register with serviceid of Followup page
        txtSerID.Text = serviceID
        ' Trim turns a phoneMobile or product that was never set into an empty string.
        txtPhone.Text = Trim(phoneMobile)
        txtProduct.Text = Trim(product)

        'this sub will load last record of this service
        lastWarrantyRecord(serviceID)

        ' Tool tips
        ToolTip1.SetToolTip(txtWarID, "It will be inserted automatically")
        ToolTip1.SetToolTip(btnCustomer, "Open Customer Register")
    End Sub

    Private Sub btnCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomer.Click
        ' The number is passed before Show so the Customer form opens with it.
        frmCustomer.phoneNum = txtPhone.Text
        frmCustomer.Show()
    End Sub

    ' This function will add new record to database
    Private Function AddRecord() As UInteger
        Dim warrantyID As UInteger

        ' OleDb connection variables
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand

        ' this insert string will add new Warranty record in database
        Dim strInsertData As String
        strInsertData = "INSERT INTO Warranty " & _
                        "(ServiceID, Receive_Date, Phone, Product, Problem, Technician, Delivery_Date, Deleted) " & _
                        "VALUES (@serid, @rdate, @phone, @product, @problem, @technician, @ddate, @deleted);"

        ' SQL Injection prevention code. Easy to understand ;)
        With cmd.Parameters
            ' OleDb binds parameters by position, not by name, so these AddWithValue calls must
            ' stay in the same order as the placeholders in the INSERT text.
            .AddWithValue("@serid", txtSerID.Text)
            ' Dates are sent as MM-dd-yyyy text rather than as Date values. Both the insert and
            ' the update must keep this same format.
            .AddWithValue("@rdate", dtpReceive.Value.ToString("MM-dd-yyyy"))
            .AddWithValue("@phone", Trim(txtPhone.Text))
            .AddWithValue("@product", Trim(txtProduct.Text))
            .AddWithValue("@problem", Trim(txtProblem.Text))
            .AddWithValue("@technician", Trim(txtTechnician.Text))
            .AddWithValue("@ddate", dtpDelivery.Value.ToString("MM-dd-yyyy"))
            .AddWithValue("@deleted", cbDelete.Checked)
        End With

        ' This function will return value from database
        conn.ConnectionString = ConnectionString()

        Try
            ' Opening database connection
            conn.Open()
            cmd.Connection = conn
            ' Sending SQL command to data server
            cmd.CommandText = strInsertData
            ' Executing command to insert new record
            cmd.ExecuteNonQuery()

            ' we have to retrieve the last inserted record ID from Database's Warranty table
            ' This Sql syntax will definitely return the last inserted record ID
            cmd.CommandText = "SELECT @@IDENTITY FROM Warranty;"
            ' Must run on the same connection that did the insert and before it is closed, because
            ' @@IDENTITY is kept per connection. If anything fails first, warrantyID stays 0.
            warrantyID = cmd.ExecuteScalar()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            conn.Close()
        End Try

        ' 0 means nothing was inserted. btnAdd_Click relies on this and shows success only when
        ' the ID is above 0.
        Return warrantyID

    End Function

    ' This function will check all required fields and it will return boolean value. 
    ' True for all required field are filled and False for any required field missed.
    Private Function CheckRequiredFields() As Boolean
        Dim phone, product, problem As String

        ' Trim function will trim all possible whitespace both in the end and in the beginning
        phone = Trim(txtPhone.Text)
        product = Trim(txtProduct.Text)
        problem = Trim(txtProblem.Text)

        ' Here, we will check all required fields
        If txtSerID.TextLength < 1 Then
            ' The checks run in this order, so only the first empty field gets focus and a
            ' message.
            txtSerID.Focus()
            MessageBox.Show("You must have to select a Service ID.", "Required Data", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf phone.Length < 1 Then
            txtPhone.Focus()
            MessageBox.Show("You must have to insert a Phone or Mobile number.", "Required Data", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf product.Length < 1 Then
            txtProduct.Focus()
            MessageBox.Show("You must have to insert a Product.", "Required Data", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        ElseIf problem.Length < 1 Then
            txtProblem.Focus()
            MessageBox.Show("You must have to insert a Problem.", "Required Data", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            Return True
        End If
    End Function

    ' This sub procedure will call while user click Add button.
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim warID As UInteger

        ' Add does not look at txtWarID. Pressing Add while a record is loaded inserts a new row
        ' and replaces the shown Warranty ID.
        If CheckRequiredFields() = False Then
            Exit Sub
        End If

        ' The insert and the identity read happen inside AddRecord, and any error is already
        ' reported there.
        warID = AddRecord()
        If warID > 0 Then
            txtWarID.Text = warID
            MessageBox.Show("Data has added successfully.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ' This sub procedure will return last record of the service ID
    Private Sub lastWarrantyRecord(ByVal ServiceID As UInteger)
        ' We may not found any record of this service
        If ServiceID < 1 Then
            ' Do nothing
        Else


            ' OleDb connection variables
            Dim conn As New OleDbConnection
            Dim cmd As New OleDbCommand

            ' SQL command
            Dim cmdSQL As String

            ' Loads the newest (highest ID) warranty of this service that is not marked Deleted.
            ' Deleted rows are never picked here, though FindRecord can still load them.
            cmdSQL = "SELECT * FROM Warranty WHERE ID = " & _
                    "(SELECT MAX(ID) FROM Warranty WHERE ServiceID = @serid AND Deleted = False);"

            ' Trim converts the numeric ID to text for the parameter.
            cmd.Parameters.AddWithValue("@serid", Trim(ServiceID))

            conn.ConnectionString = ConnectionString()
            Try
                ' Connection open
                conn.Open()
                ' OleDbCommand connection
                cmd.Connection = conn
                ' Passing actual command to data server
                cmd.CommandText = cmdSQL
                ' Executing command get repeated records using this ID
                Dim read As OleDbDataReader
                read = cmd.ExecuteReader()
                ' Reading records
                read.Read()
                ' Finding record
                If read.HasRows Then
                    ' Putting data from database to textbox
                    txtSerID.Text = read("ServiceID")
                    txtWarID.Text = read("ID")
                    ' The pickers only accept dates from 2013-01-01 to 2099-12-31. A stored date
                    ' outside that range throws, and the catch reports it after the fields above
                    ' are already filled.
                    dtpReceive.Value = read("Receive_Date")
                    txtPhone.Text = read("Phone")
                    txtProduct.Text = read("Product")
                    txtProblem.Text = read("Problem")
                    txtTechnician.Text = read("Technician")
                    dtpDelivery.Value = read("Delivery_Date")
                    cbDelete.Checked = read("Deleted")
                Else
                    ' If database has no record of this service
                    MessageBox.Show("No Warranty record has found of this Service ID.", "Not Found", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                read.Close()

            Catch ex As Exception
                ' Error message
                MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Closing database connection
                conn.Close()
            End Try

        End If


    End Sub

    ' This sub procedure will find record using Warranty ID
    Private Sub FindRecord(ByVal WarrantyID As UInteger)
        ' OleDbConnection connection variables
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand

        ' SQL command
        Dim cmdSQL As String

        cmdSQL = "SELECT * FROM Warranty WHERE ID = @id;"
        cmd.Parameters.AddWithValue("@id", Trim(WarrantyID))

        conn.ConnectionString = ConnectionString()
        Try
            ' Connection open
            conn.Open()
            ' OleDbCommand connection
            cmd.Connection = conn
            ' Passing actual command to data server
            cmd.CommandText = cmdSQL
            ' Executing command get records using this ID
            Dim read As OleDbDataReader
            read = cmd.ExecuteReader()
            ' Reading records
            read.Read()
            ' Finding record
            If read.HasRows Then
                ' Putting data from database to textbox
                txtSerID.Text = read("ServiceID")
                txtWarID.Text = read("ID")
                dtpReceive.Value = read("Receive_Date")
                txtPhone.Text = read("Phone")
                txtProduct.Text = read("Product")
                txtProblem.Text = read("Problem")
                txtTechnician.Text = read("Technician")
                dtpDelivery.Value = read("Delivery_Date")
                cbDelete.Checked = read("Deleted")
            Else
                ' If database has no record with this ID
                MessageBox.Show("Sorry, no Warranty record has found in database.", "No record found", _
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            read.Close()

        Catch ex As Exception
            ' Error message
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closing database connection
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes no arguments so the Enter key handler below can call it directly.
    ''' </summary>
    Private Sub btnFind_Click() Handles btnFind.Click
        Dim FindID As String

        FindID = Trim(txtFindID.Text)

        If FindID.Length < 1 OrElse Not UInteger.TryParse(FindID, Nothing) Then
            MessageBox.Show("Please enter a Warranty ID to find any record.", "Required value", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFindID.Focus()
        Else
            ' FindID is text and is converted to UInteger when passed; the check above lets only a
            ' whole non-negative number through.
            FindRecord(FindID)
        End If
    End Sub

    Private Sub txtSerID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerID.TextChanged
        ' serviceID is 0 when no service was passed in. That shows as "0", and clearing it here
        ' makes the length check in CheckRequiredFields block saving without a service ID.
        If txtSerID.Text = "0" Then
            txtSerID.Clear()
        End If
    End Sub

    ' This function will update record
    Private Function UpdateRecord() As Boolean
        Dim isDone As Boolean

        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand

        Dim sql As String

        sql = "UPDATE Warranty SET " & _
                "ServiceID = @serid, " & _
                "Receive_Date = @rdate, " & _
                "Phone = @phone, " & _
                "Product = @product, " & _
                "Problem = @problem, " & _
                "Technician = @technician, " & _
                "Delivery_Date = @ddate, " & _
                "Deleted = @deleted " & _
                "WHERE ID = @id;"
        ' SQL Injection prevention code. Easy to understand ;)
        With cmd.Parameters
            .AddWithValue("@serid", txtSerID.Text)
            .AddWithValue("@rdate", dtpReceive.Value.ToString("MM-dd-yyyy"))
            .AddWithValue("@phone", Trim(txtPhone.Text))
            .AddWithValue("@product", Trim(txtProduct.Text))
            .AddWithValue("@problem", Trim(txtProblem.Text))
            .AddWithValue("@technician", Trim(txtTechnician.Text))
            .AddWithValue("@ddate", dtpDelivery.Value.ToString("MM-dd-yyyy"))
            .AddWithValue("@deleted", cbDelete.Checked)
            ' @id is added last because it is the last placeholder in the UPDATE text, where WHERE
            ' comes after the SET list, and OleDb binds by position.
            .AddWithValue("@id", txtWarID.Text)
        End With

        ' This function will return value from database
        conn.ConnectionString = ConnectionString()

        Try
            ' Opening database connection
            conn.Open()
            cmd.Connection = conn
            ' Sending SQL command to data server
            cmd.CommandText = sql
            ' Executing command to update the record
            cmd.ExecuteNonQuery()

            ' True means the statement ran without an exception. It is also True when no row has
            ' the given ID and nothing changed.
            isDone = True

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            isDone = False
        Finally
            conn.Close()
        End Try

        Return isDone
    End Function

    ' This sub procedure will call while user click Update button
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' First we will find is there Warranty ID or not

        If txtWarID.TextLength < 1 Then
            MessageBox.Show("You must have to select a record to update.", "Required Data", _
                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If CheckRequiredFields() = False Then
            ' If fail then exit
            Exit Sub
        End If

        If UpdateRecord() = True Then
            MessageBox.Show("Data has updated successfully.", "Successful", _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtSerID.Clear()
        txtWarID.Clear()
        ' Today lies inside the pickers' 2013 to 2099 range, so resetting to it cannot throw.
        dtpReceive.Value = Today
        txtPhone.Clear()
        txtProduct.Clear()
        txtProblem.Clear()
        txtTechnician.Clear()
        dtpDelivery.Value = Today
        cbDelete.Checked = False
        txtFindID.Clear()
    End Sub

    Private Sub btnDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelivery.Click
        If txtWarID.TextLength < 1 Then
            MessageBox.Show("You must have to select a Warranty ID to open Delivery Register.", "Required Data", _
                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Delivery page will found record using this ID
        frmDelivery.deliveryType = "Warranty"
        ' recordID and deliveryType must be set before Show so the Delivery form finds this
        ' record.
        frmDelivery.recordID = txtWarID.Text

        frmDelivery.Show()
    End Sub

    Private Sub btnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmail.Click
        ' Please make sure that Warranty ID is selected
        If txtWarID.TextLength < 1 Then
            MessageBox.Show("You must have to select a Warranty ID.", "Required Data", _
                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Find User information using Customer phone number
        Dim user As String
        ' The lookup uses the phone text as typed, without Trim, and an empty result stops the
        ' email.
        user = frmCustomer.CustomerEmail(txtPhone.Text)
        If user.Length < 1 Then
            MessageBox.Show("Sorry, there is no Email found of this user.", "Not Found", _
                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Here we call the email page
        frmMail.emailTo = user
        frmMail.emailSub = "[Warranty Receipt] Warranty ID: " & txtWarID.Text
        frmMail.emailMsg = "Description of Particular for Warranty:" & vbNewLine & "-" & vbNewLine & _
                            "Service ID: " & txtSerID.Text & vbNewLine & "Warranty ID: " & txtWarID.Text & vbNewLine & _
                            "Receive Date: " & dtpReceive.Value.ToString("dd-MM-yyyy") & vbNewLine & _
                            "Contact Number: " & Trim(txtPhone.Text) & vbNewLine & _
                            "Particular: " & Trim(txtProduct.Text) & vbNewLine & _
                            "Problem: " & Trim(txtProblem.Text) & vbNewLine & "-" & vbNewLine & _
                            "Technician: " & Trim(txtTechnician.Text) & vbNewLine & _
                            "Delivery Date: " & dtpDelivery.Value.ToString("dd-MM-yyyy") & vbNewLine & _
                            "Solution: " & frmDelivery.productSolution(txtWarID.Text, "Warranty") & vbNewLine & _
                            "="

        frmMail.Show()
    End Sub

    ' This procedure will create an XML file to generate report. It takes ID as parameter to identify current data
    Private Function CreateXMLData(ByVal ID As UInteger) As Boolean
        Dim isDone As Boolean

        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet

        Dim sql As String

        sql = "SELECT * FROM Warranty WHERE ID = @warid;"
        cmd.Parameters.AddWithValue("@warid", ID)

        conn.ConnectionString = ConnectionString()
        Try
            conn.Open()
            cmd.Connection = conn
            cmd.CommandText = sql
            da.SelectCommand = cmd
            da.Fill(ds)

            ' Fixed file name in the temp folder, overwritten on every print. WriteSchema stores
            ' the column types along with the row.
            ds.WriteXml(System.IO.Path.GetTempPath() & "csfl_WarRec.xml", XmlWriteMode.WriteSchema)
            isDone = True
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
            isDone = False
        Finally
            conn.Close()
            da.Dispose()
            ' The adapter and DataSet are disposed even when the query or the file write fails.
            ds.Dispose()
        End Try
        Return isDone
    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Please make sure that Warranty ID is selected
        If txtWarID.TextLength < 1 Then
            MessageBox.Show("You must have to select a Warranty ID.", "Required Data", _
                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' We need an XML file to read data from report for currect ID
        Dim xmlCreated As Boolean
        ' CreateXMLData returns True when the XML file was written, and the receipt opens only then.
        xmlCreated = CreateXMLData(txtWarID.Text)

        If xmlCreated = True Then
            ' reportType is set before Show so the receipt form knows which report to build.
            frmReceipt.reportType = "Warranty"
            frmReceipt.Show()
        End If
    End Sub

    Private Sub txtFindID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFindID.KeyPress
        ' Pressing Enter in the Find box runs the same search as the Find button.
        If Asc(e.KeyChar) = Keys.Enter Then
            btnFind_Click()
        End If
    End Sub
End Class
