Imports System.Data
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    Public Class DoctorBLL
        ' Doctors (aliased A) WHERE the given condition, with optional ORDER BY, GROUP BY and HAVING text.
        Public Function GetDatatable(ByVal condition As String, ByVal orderBy As String, ByVal groupBy As String, ByVal having As String) As DataTable
            Dim sql As String = "SELECT A.doc_name AS DocName, A.do_code AS DoCode FROM doctor A WHERE " & condition
            If groupBy <> "" Then sql &= " GROUP BY " & groupBy
            If having <> "" Then sql &= " HAVING " & having
            Return DataAccess.GetDataTable(sql & " ORDER BY " & If(orderBy <> "", orderBy, "A.doc_name"))
        End Function
    End Class
End Namespace
