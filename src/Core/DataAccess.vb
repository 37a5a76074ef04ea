Namespace Cylaza.Sysatro.CAS.Core
    ' The data layer's connection (connection string "EMR" of web.config) and parameterised commands.
    Friend Module DataAccess
        ''' <summary>
        ''' Each call opens a new connection from the "EMR" connection string, and the caller owns
        ''' it, so the caller must dispose it, as Query and SaveLaserHairRemoval do with Using.
        ''' </summary>
        Function Connect() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ' A command whose values stand in the SQL as @p0, @p1, ...
        Function NewCommand(ByVal connection As NpgsqlConnection, ByVal transaction As NpgsqlTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As NpgsqlCommand
            Dim command As New NpgsqlCommand(sql, connection, transaction)
            For i As Integer = 0 To values.Length - 1
                ' Names carry no @ and match @p0, @p1 by position, so values must come in the
                ' SQL's order; Nothing is sent as DBNull.Value and binds as SQL NULL.
                command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return command
        End Function

        Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            ' The connection and command are disposed when the block ends, after Fill has read
            ' every row, so the returned table needs no open connection.
            Using connection As NpgsqlConnection = Connect(), command As NpgsqlCommand = NewCommand(connection, Nothing, sql, values)
                Using adapter As New NpgsqlDataAdapter(command)
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function
    End Module
End Namespace
