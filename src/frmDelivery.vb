' Shows and edits the solution text and delivered flag of one row in the Service or Warranty
' table, picked by deliveryType and recordID. The caller sets both public fields before the form
' loads. Load labels the form from deliveryType and fills the controls through FindRecord. The
' update button writes the controls back through UpdateRecord, which shows its own errors and
' returns a success flag. productSolution runs the same lookup for the solution alone and returns
' it to callers without touching the controls. Each query opens and closes its own connection from
' mdlDB.ConnectionString.
Imports System.Data.OleDb

Public Class frmDelivery

    ''' <summary>
    ''' Expected to be "Service" or "Warranty". FindRecord and UpdateRecord do nothing for any
    ''' other value.
    ''' </summary>
    Public deliveryType As String
    ''' <summary>
    ''' Key of the row to show. It is read in Load and by the update button, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Public recordID As UInt32

    Private Sub frmDelivery_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmMain
        Me.Text = deliveryType & " Delivery Register"
        lblTitle.Text = deliveryType & " Delivery Register"
        lblIdType.Text = deliveryType & " ID"

        ' The unsigned ID is converted to its decimal text for display. The box is never read
        ' back, so the update uses recordID, not this text.
        txtID.Text = recordID
        FindRecord(recordID, deliveryType)
    End Sub

    Private Sub FindRecord(ByVal ID As UInt32, ByVal Type As String)
        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand
        Dim DR As OleDbDataReader
        Dim SQL As String

        If Type = "Service" Then
            SQL = "SELECT Solution, Delivered FROM Service WHERE ID = @id;"
        ElseIf Type = "Warranty" Then
            SQL = "SELECT Solution, Delivered FROM Warranty WHERE ID = @id;"
        Else
            SQL = ""
            ' Leaving here keeps the data controls empty and shows no message for an unknown type,
            ' though Load has already set the labels.
            Exit Sub
        End If

        ' OleDb binds parameters by position, so this single value fills the one placeholder in
        ' either query.
        CMD.Parameters.AddWithValue("@id", ID)


        ' Get the database connection string
        CN.ConnectionString = mdlDB.ConnectionString


        Try

            CN.Open()
            CMD.Connection = CN
            CMD.CommandText = SQL

            DR = CMD.ExecuteReader()
            ' Only the first matching row is read. HasRows then separates an empty result from a
            ' found row.
            DR.Read()


            If DR.HasRows Then
                ' Get data from Database
                If Not DR("Solution") Is DBNull.Value Then
                    txtSolution.Text = DR("Solution")
                End If
                cbDeliver.Checked = DR("Delivered")

            Else

                MessageBox.Show("Sorry, no Delivery record has found in database.", "No record found", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            DR.Close()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on success and failure alike, so the connection is released even when the
            ' reader throws.
            CN.Close()
        End Try
    End Sub

    Private Function UpdateRecord(ByVal ID As UInt32, ByVal Type As String) As Boolean
        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand
        Dim SQL As String


        If Type = "Service" Then
            SQL = "UPDATE Service SET Solution = @solution, Delivered = @delivered WHERE ID = @id;"
        ElseIf Type = "Warranty" Then
            SQL = "UPDATE Warranty SET Solution = @solution, Delivered = @delivered WHERE ID = @id;"
        Else
            SQL = ""
            ' Exit Function returns the Boolean default False, so the button shows no success
            ' message for an unknown type.
            Exit Function
        End If

        ' Save input from the text boxes into the database
        With CMD.Parameters
            ' OleDb matches these by position, so this order must follow solution, delivered, id
            ' as they appear in both UPDATE statements.
            .AddWithValue("@solution", Trim(txtSolution.Text))
            .AddWithValue("@delivered", cbDeliver.Checked)
            .AddWithValue("@id", ID)
        End With

        ' Get the database connection string
        CN.ConnectionString = mdlDB.ConnectionString

        Try

            CN.Open()
            CMD.Connection = CN
            CMD.CommandText = SQL

            CMD.ExecuteNonQuery()

            ' True means the statement ran. The affected-row count is not checked, so an ID with
            ' no matching row also returns True.
            Return True

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            CN.Close()
        End Try
    End Function


    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Errors are shown inside UpdateRecord, so only success is reported here.
        If UpdateRecord(recordID, deliveryType) Then
            MessageBox.Show("Data has updated successfully.", "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Public Function productSolution(ByVal ID As UInt32, ByVal Type As String) As String
        Dim CN As OleDbConnection = New OleDbConnection
        Dim CMD As OleDbCommand = New OleDbCommand
        Dim SQL As String

        If Type = "Service" Then
            SQL = "SELECT Solution FROM Service WHERE ID = @id;"
        ElseIf Type = "Warranty" Then
            SQL = "SELECT Solution FROM Warranty WHERE ID = @id;"
        Else
            SQL = ""
        End If

        CMD.Parameters.AddWithValue("@id", ID)

        CN.ConnectionString = mdlDB.ConnectionString
        Try
            CN.Open()
            CMD.Connection = CN
            CMD.CommandText = SQL

            ' When no row matches, ExecuteScalar gives Nothing, which passes this test and is
            ' returned as Nothing. A null column gives Nothing through the other branch. The value
            ' is fetched a second time for the return.
            If CMD.ExecuteScalar() IsNot DBNull.Value Then
                Return CMD.ExecuteScalar()
            Else
                Return Nothing
            End If

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            CN.Close()
        End Try
    End Function

End Class
