Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Declares no members of its own.
    ''' </summary>
    Public Class PharmacyBLL
    End Class
End Namespace
