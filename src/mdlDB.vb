''' <summary>
''' Where the program keeps its registers.
''' </summary>
Module mdlDB

    ''' <summary>
    ''' The OleDb connection string of the program's Access database file, beside the .exe: in the
    ''' folder that the program was loaded from, which is Application.StartupPath when it runs alone.
    ''' </summary>
    Public Function ConnectionString() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
               System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Registers.mdb")
    End Function

End Module
