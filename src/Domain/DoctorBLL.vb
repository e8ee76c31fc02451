Imports System.Collections.Generic
Imports Npgsql
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    Public Class DoctorBLL

        Public Function RetrieveDoctor(ByVal criteria As Criteria) As List(Of DoctorDto)
            Dim cmd As New NpgsqlCommand()
            ' Only the field key DoCode is mapped, and ToWhere looks each term's field up here, so
            ' a term on any other key throws KeyNotFoundException.
            Dim columns As New Dictionary(Of String, String) From {{"DoCode", "do_code"}}
            ' ToWhere adds its @c parameters to this same cmd; a Criteria with no terms adds no
            ' WHERE, so every doctor comes back, ordered by name.
            cmd.CommandText = "SELECT doc_name FROM doctor" & criteria.ToWhere(cmd, columns) & " ORDER BY doc_name"
            Dim list As New List(Of DoctorDto)
            For Each row As DataRow In Fill(cmd).Rows
                list.Add(New DoctorDto With {.DocName = row("doc_name")})
            Next
            Return list
        End Function

    End Class

    Public Class SettingsBLL

        Public Function GetHospitalSettings() As HospitalSettingsDto
            Dim dt As DataTable = GetTable("SELECT central_hospital FROM hospital ORDER BY ho_code LIMIT 1")
            ' Takes the first hospital by ho_code; with no hospital row, Rows(0) throws.
            Return New HospitalSettingsDto With {.CentralHospital = dt.Rows(0)("central_hospital")}
        End Function

        ' The doctors of hospital hoCode: DO_CODE, DOC_NAME.
        Public Function GetAllDoctors(ByVal doCode As String, ByVal hoCode As String, ByVal speciality As String, ByVal status As String) As DataTable
            ' Only hoCode filters the rows, passed as @p0.
            Return GetTable("SELECT do_code, doc_name FROM doctor WHERE ho_code = @p0 ORDER BY doc_name", hoCode)
        End Function

    End Class

End Namespace
