Imports System.Collections.Generic
Imports Npgsql
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    Public Class HospitalBLL

        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim cmd As New NpgsqlCommand()
            ' The column map is empty, so only a Criteria with no terms gets through ToWhere, and
            ' then every hospital is returned by ho_code; any term throws KeyNotFoundException.
            cmd.CommandText = "SELECT * FROM hospital" & criteria.ToWhere(cmd, New Dictionary(Of String, String)) & " ORDER BY ho_code"
            Dim list As New List(Of HospitalDto)
            For Each row As DataRow In Fill(cmd).Rows
                ' Each column is read by name and converted implicitly to the property's type.
                list.Add(New HospitalDto With {.HospitalName = row("hospital_name"), .HospitalAddress1 = row("address1"),
                    .HospitalAddress2 = row("address2"), .HospitalAddress3 = row("address3"), .HospitalAddress4 = row("address4"),
                    .CentralHospital = row("central_hospital"), .UserLoginValidityIntervel = row("login_validity_interval")})
            Next
            Return list
        End Function

    End Class

    Public Class MultiHospitalBLL

        ' The group hospital's rows: MultiHospitalName, MultiAddress1..4 (an address line may be NULL).
        Public Function RetrieveAsDt(ByVal criteria As Criteria) As DataTable
            Dim cmd As New NpgsqlCommand()
            ' MH_Code is the only mappable field, so the term MH_Code = H01 becomes WHERE mh_code
            ' = @c0.
            Dim columns As New Dictionary(Of String, String) From {{"MH_Code", "mh_code"}}
            cmd.CommandText = "SELECT * FROM multi_hospital" & criteria.ToWhere(cmd, columns)
            ' The table is returned as read, so a NULL address line stays DBNull.Value.
            Return Fill(cmd)
        End Function

    End Class

End Namespace
