Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ' Runs the BLLs' SQL on the "MRD" connection string of Web.config.
    Friend Module Database

        Private ReadOnly ConnectionString As String = ConfigurationManager.ConnectionStrings("MRD").ConnectionString

        ' sql names its values @p0, @p1, ... in the order given.
        Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim cmd As New NpgsqlCommand(sql)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), ""))
            Next
            Return Fill(cmd)
        End Function

        Function Fill(ByVal cmd As NpgsqlCommand) As DataTable
            Using con As New NpgsqlConnection(ConnectionString)
                cmd.Connection = con
                Dim dt As New DataTable
                Using da As New NpgsqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        End Function

    End Module

End Namespace
