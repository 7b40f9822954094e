Namespace Cylaza.Mediware.CAS.Domain
    Public Class PatientBLL
        ' What the user typed -> the stored 10-character patient number: the digits after any
        ' letter prefix are zero-padded ("op101" -> "OP00000101", "101" -> "0000000101").
        Public Function PatientNumberConvert(ByVal ptno As String) As String
            ptno = ptno.Trim().ToUpperInvariant()
            If ptno.Length >= 10 Then Return ptno
            Dim prefixLength As Integer = ptno.Length
            While prefixLength > 0 AndAlso Char.IsDigit(ptno(prefixLength - 1))
                prefixLength -= 1
            End While
            Return ptno.Substring(0, prefixLength) & ptno.Substring(prefixLength).PadLeft(10 - prefixLength, "0"c)
        End Function
    End Class
End Namespace
