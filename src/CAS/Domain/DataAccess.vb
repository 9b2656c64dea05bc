Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>Runs SQL against the connection string "CAS"; the values are the parameters @p0, @p1, ...</summary>
    Friend NotInheritable Class DataAccess

        ''' <summary>
        ''' Loads every row the query returns into the program's own DataTable, so callers can write
        ''' dt(0)("Column"). The Using disposes the command and the connection that OpenCommand
        ''' opened, also when the query throws.
        ''' </summary>
        Public Shared Function GetDataTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Using command As NpgsqlCommand = OpenCommand(sql, values), connection As NpgsqlConnection = command.Connection
                Dim table As New DataTable
                table.Load(command.ExecuteReader())
                Return table
            End Using
        End Function

        ''' <summary>
        ''' Returns how many rows the statement affected; callers compare it with 0 or 1.
        ''' </summary>
        Public Shared Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using command As NpgsqlCommand = OpenCommand(sql, values), connection As NpgsqlConnection = command.Connection
                Return command.ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>
        ''' Builds the command on a new connection from connection string CAS, binds each value in
        ''' order as p0, p1, ... and opens the connection, so the caller must dispose both command
        ''' and connection.
        ''' </summary>
        Private Shared Function OpenCommand(ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim command As New NpgsqlCommand(sql, New NpgsqlConnection(System.Configuration.ConfigurationManager.ConnectionStrings("CAS").ConnectionString))
            For i As Integer = 0 To values.Length - 1
                ' Nothing is bound as DBNull.Value, so a missing value is written or compared as
                ' SQL NULL.
                command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            command.Connection.Open()
            Return command
        End Function

    End Class

End Namespace
