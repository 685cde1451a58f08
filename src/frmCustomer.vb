Imports System.Data.OleDb

''' <summary>
''' Keeps each customer's Phone, Name and Email. The Service Register adds and updates records only
''' for a phone that is registered here. The caller sets phoneNum before showing the form.
''' </summary>
Public Class frmCustomer

    Public phoneNum As String

    Private Sub frmCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim customer As String()

        Me.MdiParent = frmMain

        txtPhone.Text = Trim(phoneNum)

        ' A registered number shows its name and email, ready for Update.
        customer = FindRecord(txtPhone.Text)
        If customer IsNot Nothing Then
            txtName.Text = customer(0)
            txtEmail.Text = customer(1)
        End If
    End Sub

    ''' <summary>
    ''' Find the customer who owns this phone
    ''' </summary>
    ''' <returns>Name and Email of the customer, or Nothing if the number is not registered</returns>
    Private Function FindRecord(ByVal phone As String) As String()
        Dim connection As New OleDbConnection
        Dim command As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim customer As String() = Nothing

        command.Parameters.AddWithValue("@phone", Trim(phone))

        connection.ConnectionString = mdlDB.ConnectionString

        Try
            connection.Open()
            command.Connection = connection
            command.CommandText = "SELECT Name, Email FROM Customer WHERE Phone = @phone;"

            reader = command.ExecuteReader
            reader.Read()

            If reader.HasRows Then
                customer = New String() {CStr(reader.Item("Name")), CStr(reader.Item("Email"))}
            End If

            reader.Close()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            connection.Close()
        End Try

        Return customer
    End Function

    Public Function IsNumberExisted(ByVal phone As String) As Boolean
        Return FindRecord(phone) IsNot Nothing
    End Function

    ''' <returns>The customer's email, or an empty string if none is stored for this phone</returns>
    Public Function CustomerEmail(ByVal phone As String) As String
        Dim customer As String() = FindRecord(phone)

        If customer Is Nothing Then
            Return ""
        End If

        Return customer(1)
    End Function

    ''' <summary>
    ''' Run an INSERT or UPDATE whose placeholders stand in the order name, email, phone
    ''' </summary>
    ''' <returns>Return true if the statement ran otherwise return false</returns>
    Private Function SaveRecord(ByVal queryString As String) As Boolean
        Dim connection As New OleDbConnection
        Dim command As New OleDbCommand

        With command.Parameters
            .AddWithValue("@name", Trim(txtName.Text))
            .AddWithValue("@email", Trim(txtEmail.Text))
            .AddWithValue("@phone", Trim(txtPhone.Text))
        End With

        connection.ConnectionString = mdlDB.ConnectionString

        Try
            connection.Open()
            command.Connection = connection
            command.CommandText = queryString
            command.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            connection.Close()
        End Try
    End Function

    Private Function CheckRequiredFields() As Boolean
        If Trim(txtPhone.Text).Length < 1 Then
            txtPhone.Focus()
            MessageBox.Show("You must have to insert a Phone or Mobile number.", "Required Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not CheckRequiredFields() Then
            Exit Sub
        End If

        ' The phone is the key, so a number that is already registered is refused with an error.
        If SaveRecord("INSERT INTO Customer (Name, Email, Phone) VALUES (@name, @email, @phone);") Then
            MessageBox.Show("Data has added successfully.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If Not CheckRequiredFields() Then
            Exit Sub
        End If

        If SaveRecord("UPDATE Customer SET Name = @name, Email = @email WHERE Phone = @phone;") Then
            MessageBox.Show("Data has updated successfully.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
