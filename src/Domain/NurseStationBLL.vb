Imports System.Data
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class NurseStationBLL
        ' Billing outlets, narrowed by the given condition when there is one.
        Public Function GetBillOutLets(ByVal condition As String) As DataTable
            Return DataAccess.GetDataTable("SELECT ouc_desc, ou_code FROM outlet WHERE ouc_type = 'B'" & If(condition <> "", " AND " & condition, "") & " ORDER BY ouc_desc")
        End Function
    End Class
End Namespace
