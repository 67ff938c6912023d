Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Runs the SQL of the BLL classes on the PostgreSQL database of the "MRD" connection string in web.config.
    ''' The values are passed in order as the parameters @p0, @p1, ...; Nothing is sent as NULL.
    ''' </summary>
    Friend Module DataAccess
        Private Function CreateCommand(ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim command As New NpgsqlCommand(sql, New NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("MRD").ConnectionString))
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return command
        End Function

        Public Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            Using adapter As New NpgsqlDataAdapter(CreateCommand(sql, values))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>
        ''' The first column of the first row as text, "" when there is no row.
        ''' </summary>
        Public Function GetText(ByVal sql As String, ByVal ParamArray values() As Object) As String
            Dim table As DataTable = GetTable(sql, values)
            Return If(table.Rows.Count = 0, "", Convert.ToString(table.Rows(0).Item(0)))
        End Function

        ''' <summary>
        ''' Runs an update and returns the number of rows it changed.
        ''' </summary>
        Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using command As NpgsqlCommand = CreateCommand(sql, values), connection As NpgsqlConnection = command.Connection
                connection.Open()
                Return command.ExecuteNonQuery()
            End Using
        End Function
    End Module
End Namespace
