Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>Runs the data classes' queries against the PostgreSQL database named by the "Database" connection string.</summary>
    Friend Module Database

        ''' <summary>Runs a query and returns its rows; the values are passed as the parameters @p0, @p1, ...</summary>
        Friend Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using conn As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Database").ConnectionString)
                Using cmd As New NpgsqlCommand(sql, conn)
                    For i As Integer = 0 To values.Length - 1
                        cmd.Parameters.AddWithValue("p" & i, If(values(i), CObj(DBNull.Value)))
                    Next
                    Using adapter As New NpgsqlDataAdapter(cmd)
                        adapter.Fill(dt)
                    End Using
                End Using
            End Using
            Return dt
        End Function

    End Module

End Namespace
