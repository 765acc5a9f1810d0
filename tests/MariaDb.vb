Imports MySqlConnector

''' <summary>
''' Arranges and reads the rows the jobs read but cannot create, in the MariaDB the gateway uses;
''' values are passed as @p0, @p1, ... Linked into the VB test projects that need it.
''' </summary>
Public NotInheritable Class MariaDb

    Public Shared Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Using connection As New MySqlConnection(Gateway.Db), command As New MySqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function
End Class
