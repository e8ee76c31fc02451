Imports System.Collections.Generic
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ' Conditions of a Retrieve call: each Add is one "field operator value" term, joined by AND.
    Public Class Criteria
        Private ReadOnly _items As New List(Of String())

        Public Sub Clear()
            _items.Clear()
        End Sub

        Public Sub Add(ByVal field As String, ByVal [operator] As String, ByVal value As String, ByVal fourth As String)
            _items.Add(New String() {field, [operator], value})
        End Sub

        ' The WHERE clause for these terms, with each field mapped to its column and each value a parameter of cmd.
        Friend Function ToWhere(ByVal cmd As NpgsqlCommand, ByVal columns As Dictionary(Of String, String)) As String
            Dim terms As New List(Of String)
            For Each item As String() In _items
                Dim name As String = "@c" & terms.Count
                terms.Add(columns(item(0)) & IIf(item(1).ToLower = "like", " LIKE ", " = ") & name)
                cmd.Parameters.AddWithValue(name, item(2))
            Next
            If terms.Count = 0 Then Return ""
            Return " WHERE " & String.Join(" AND ", terms)
        End Function
    End Class

End Namespace
