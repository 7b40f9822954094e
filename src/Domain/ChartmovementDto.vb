Namespace Cylaza.Mediware.CAS.Domain
    ' One chart movement, as the page hands it to ChartmovementBLL.SaveCheckIn / SaveCheckOut.
    Public Class ChartmovementDto
        ''' <summary>
        ''' SaveMovements reads docode, Movetooucode (stored as ou_code), Ptno, vscslno,
        ''' checkinslno, reqoucode, cmctype, inorout, cmcremark and currentoucode; ChartmovementBLL
        ''' does not read the other properties.
        ''' </summary>
        Public Property docode As String
        Public Property Movetooucode As String
        Public Property Ptno As String
        Public Property chartouttype As String
        Public Property vscslno As String
        ''' <summary>
        ''' The trail number; SaveCheckOut uses it and SaveCheckIn ignores it.
        ''' </summary>
        Public Property checkinslno As String
        Public Property chartoutdoc As String
        Public Property chdoutdate As Date
        Public Property uscode As String
        Public Property mhcode As String
        Public Property reqoucode As String
        Public Property ipno As String
        ''' <summary>
        ''' When empty, the save uses the type of the reqoucode outlet.
        ''' </summary>
        Public Property cmctype As String
        Public Property inorout As String
        Public Property cmcremark As String
        Public Property currentoucode As String
    End Class
End Namespace
