' The tests' own rows and checks in the site's database.
Public Module Db
    Public Const ConnectionString As String = "Host=127.0.0.1;Port=5432;Database=emr;Username=emr;Password=emr"

    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For i = 0 To values.Length - 1
                    command.Parameters.AddWithValue("p" & i, values(i))
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ' A new patient of the given sex; returns the patient number.
    Public Function NewPatient(Optional sex As String = "F") As String
        Dim ptNo = "T" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Scalar("INSERT INTO patient (pt_no, pt_name, ptc_sex) VALUES (@p0, 'Test Patient', @p1)", ptNo, sex)
        Return ptNo
    End Function
End Module
