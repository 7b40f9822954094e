Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Helpers shared by the pages: a session check, exact date parsing and an append-only log
    ''' file.
    ''' </summary>
    Public Class GenFunction
        ' Sends a user who is not signed in to the sign-in page, which brings them back here.
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            ' A missing UserCode and an empty one both count as signed out. The encoded raw URL
            ' lets sign-in return to this exact page and query, and passing True ends the request.
            If context.Session("UserCode") Is Nothing OrElse CStr(context.Session("UserCode")) = "" Then
                context.Response.Redirect("/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>
        ''' Accepts only text in exactly this format, using the invariant culture. On failure it
        ''' returns False and value becomes Date.MinValue, which ChartmovementBLL treats as no date
        ''' filter.
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal value1 As String, ByVal value2 As String)
            Dim path As String = DataAccess.ExpandDataDirectory(ConfigurationManager.AppSettings("LogFile"))
            ' Locking on the type keeps concurrent calls in this process from interleaving lines.
            ' Each line reads time, message, exception, value1 and value2, separated by ' | '; a
            ' Nothing exception leaves its field empty.
            SyncLock GetType(GenFunction)
                File.AppendAllText(path, Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " | " & Convert.ToString(ex) & " | " & value1 & " | " & value2 & Environment.NewLine)
            End SyncLock
        End Sub
    End Class
End Namespace
