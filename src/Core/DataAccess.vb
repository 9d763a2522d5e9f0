Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Runs a parameterised query on the laboratory database (connection string LabResult).
    ''' </summary>
    Public Class DataAccess

        Public Shared Function GetDataTable(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim table As New DataTable
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("LabResult").ConnectionString)
                Using command As New NpgsqlCommand(sql, connection)
                    For Each parameter As NpgsqlParameter In parameters
                        ' A value that is not there, such as a missing query string entry, matches nothing.
                        If parameter.Value Is Nothing Then parameter.Value = DBNull.Value
                        command.Parameters.Add(parameter)
                    Next
                    Using adapter As New NpgsqlDataAdapter(command)
                        adapter.Fill(table)
                    End Using
                End Using
            End Using
            Return table
        End Function

    End Class

End Namespace
