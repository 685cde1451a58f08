' Stand-in for the Access engine behind System.Data.OleDb, which Mono does not implement and which
' can't be had here. Compiled with the program, these classes take the place of the framework's, with
' only the members that the forms call, and hand the work on to SQLite through Mono.Data.Sqlite.
' For the forms' SQL they do what Access does: parameters bind by position, whatever their names;
' SELECT @@IDENTITY gives the ID that the last INSERT on the connection created; a database file that
' does not exist yet is created from the program's schema, the .sql file of the same name beside it.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public ConnectionString As String
        Friend Engine As SqliteConnection

        Public Sub Open()
            Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim file As String = builder("Data Source")
            Dim schema As String = Nothing

            If Not IO.File.Exists(file) Then
                schema = IO.File.ReadAllText(Path.ChangeExtension(file, ".sql"))
            End If

            Engine = New SqliteConnection("Data Source=" & file)
            Engine.Open()

            If schema IsNot Nothing Then
                Using create As New SqliteCommand(schema, Engine)
                    create.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Engine IsNot Nothing Then
                Engine.Close()
            End If
        End Sub
    End Class

    Public Class OleDbCommand
        Public Connection As OleDbConnection
        Public CommandText As String
        Private ReadOnly Engine As New SqliteCommand

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Engine.Parameters
            End Get
        End Property

        ''' <summary>
        ''' The SQLite command for CommandText: each placeholder, in order, and the parameter at its
        ''' place are named alike, so that they bind by position.
        ''' </summary>
        Friend Function Prepared() As SqliteCommand
            Dim position As Integer = 0

            If Regex.IsMatch(CommandText, "^\s*SELECT\s+@@IDENTITY\b", RegexOptions.IgnoreCase) Then
                Engine.CommandText = "SELECT last_insert_rowid();"
            Else
                Engine.CommandText = Regex.Replace(CommandText, "@\w+", _
                    Function(placeholder As Match)
                        position += 1
                        Return "@p" & position
                    End Function)
            End If

            For index As Integer = 0 To Engine.Parameters.Count - 1
                Engine.Parameters(index).ParameterName = "@p" & (index + 1)
            Next

            Engine.Connection = Connection.Engine
            Return Engine
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Prepared().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Prepared().ExecuteScalar()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Prepared().ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Engine As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Engine = reader
        End Sub

        Public Function Read() As Boolean
            Return Engine.Read()
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Engine.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Engine(name)
            End Get
        End Property

        Public Sub Close()
            Engine.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Using adapter As New SqliteDataAdapter(SelectCommand.Prepared())
                Return adapter.Fill(dataSet)
            End Using
        End Function

        ' Each Fill releases its own SQLite adapter, so nothing is left to release here.
        Public Sub Dispose()
        End Sub
    End Class

End Namespace
