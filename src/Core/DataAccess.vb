Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Runs the business classes' SQL on the database of the "Hospital" connection string, with
    ''' the values bound in order to the parameters @p0, @p1, ...
    ''' </summary>
    Friend Class DataAccess
        Friend Shared Function Open() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Hospital").ConnectionString)
            con.Open()
            Return con
        End Function

        Friend Shared Function Command(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal ParamArray values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Shared Function Fill(ByVal cmd As NpgsqlCommand) As DataTable
            ' A named table, so that it can be kept in view state.
            Dim dt As New DataTable("Table")
            Using da As New NpgsqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return dt
        End Function

        Friend Shared Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Using con As NpgsqlConnection = Open()
                Return Fill(Command(con, sql, values))
            End Using
        End Function
    End Class
End Namespace
