Imports System.Data
Imports System.Globalization
Imports Cylaza.Mediware.CAS.Domain

' The page the track image opens in the overlay: the movements of one chart's trail (refno) for one patient (ptno).
Public Class MRD_TrackChart
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds the whole response as a single literal: either a table of the trail's movements or a
    ''' message when there are none. A missing refno or ptno is null in the query and matches no
    ''' row.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ChartmovementBLL As New ChartmovementBLL()
        Dim dttrack As DataTable = ChartmovementBLL.GetChartTrack(Request("refno"), Request("ptno"))
        Dim html As New System.Text.StringBuilder("<html><head><title>Chart Movement</title><link href=""../css/EMRStyle.css"" rel=""stylesheet"" type=""text/css"" /></head><body>")
        If dttrack.Rows.Count = 0 Then
            html.Append("<p>No movement found for this chart.</p>")
        Else
            html.Append("<table class=""LGBorder"" style=""width: 100%;""><tr><th>Date</th><th>Moved To</th><th>IN/OUT</th><th>Remarks</th><th>User</th></tr>")
            For Each row As DataRow In dttrack.Rows
                ' Times use an invariant day/month/year format with a 12-hour clock, for example
                ' '02:05 PM'. The type and destination are joined with ' - ' only when a
                ' destination exists, giving 'Billing - OP Billing' but a plain 'Casualty'. Text
                ' fields are HTML-encoded.
                html.Append("<tr class=""RwData""><td>" & CDate(row("MOVEDATE")).ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture) & "</td><td>" &
                    Server.HtmlEncode(row("MOVETYPE") & CStr(IIf(row("MOVEDTO") <> "", " - " & row("MOVEDTO"), ""))) & "</td><td>" & row("INOROUT") & "</td><td>" &
                    Server.HtmlEncode(row("REMARK")) & "</td><td>" & Server.HtmlEncode(row("USERCODE")) & "</td></tr>")
            Next
            html.Append("</table>")
        End If
        ' This markup is added to the page's controls, so it is what the page renders.
        Controls.Add(New System.Web.UI.LiteralControl(html.Append("</body></html>").ToString()))
    End Sub
End Class
