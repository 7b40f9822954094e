Imports System.Data
Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Lists all pharmacies by name, with columns renamed PHC_NAME and PH_CODE.
    ''' </summary>
    Public Class InPatientBLL
        Public Function GetAllPharmacies() As DataTable
            Return DataAccess.GetDataTable("SELECT phc_name AS PHC_NAME, ph_code AS PH_CODE FROM pharmacy ORDER BY phc_name")
        End Function
    End Class
End Namespace
