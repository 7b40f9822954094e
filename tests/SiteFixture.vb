Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Web

' Starts the site with the project's own start command on a free loopback port, over a fresh database, and stops it at the end.
Public Class SiteFixture
    Implements IDisposable
    ''' <summary>
    ''' Set once in the constructor to the loopback address plus the port chosen there, and used by
    ''' every client the tests create.
    ''' </summary>
    Public ReadOnly BaseUrl As String
    Private ReadOnly _site As Process

    ''' <summary>
    ''' Walks up from the test binaries' directory, one parent at a time, until it reaches a
    ''' directory that contains start.sh.
    ''' </summary>
    Public Shared ReadOnly Property RepoRoot As String
        Get
            Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
            While Not File.Exists(Path.Combine(dir, "start.sh"))
                ' Trimming the trailing slash first matters: GetDirectoryName of "a/b/" gives
                ' "a/b", so without it the loop would stay on the same directory.
                dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
            End While
            Return dir
        End Get
    End Property

    Public Sub New()
        File.Delete(Path.Combine(RepoRoot, "src/App_Data/chart.db"))
        ' Port 0 makes the system pick a free port, and the listener is stopped at once so the
        ' site can bind that same port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        BaseUrl = "http://127.0.0.1:" & port
        _site = Process.Start(New ProcessStartInfo("bash", Path.Combine(RepoRoot, "start.sh") & " " & port) With {.UseShellExecute = False})
        ' Polls every 500 ms, 120 times, so about a minute; a WebException means the site is not
        ' answering yet, and any other exception ends the wait.
        For attempt As Integer = 1 To 120
            Try
                ' A new client with an empty cookie container, so this probe leaves no session
                ' behind.
                Call New PageClient(BaseUrl).Send("/Login.aspx", Nothing)
                Return
            Catch ex As WebException
                Threading.Thread.Sleep(500)
            End Try
        Next
        Throw New TimeoutException("The site did not answer at " & BaseUrl)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Sends SIGTERM to the bash process that runs start.sh, then gives it up to 15 seconds to
        ' exit.
        Process.Start("kill", "-TERM " & _site.Id).WaitForExit()
        _site.WaitForExit(15000)
    End Sub
End Class

''' <summary>
''' xUnit builds one SiteFixture for every test class in the "site" collection and disposes it after
''' the last one.
''' </summary>
<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class

' A browser stand-in: keeps the session cookie and posts the page's form back as __doPostBack does.
Public Class PageClient
    ''' <summary>
    ''' Shared by every Send, so a session cookie set by one response goes out with each later
    ''' request.
    ''' </summary>
    Private ReadOnly _cookies As New CookieContainer
    Private ReadOnly _baseUrl As String
    ''' <summary>
    ''' Html and Url hold the last response; FormFields, Value, Options, Patients and PostBack read
    ''' them, so Send must run first.
    ''' </summary>
    Public Html As String
    Public Url As Uri

    Public Sub New(ByVal baseUrl As String)
        _baseUrl = baseUrl
    End Sub

    ''' <summary>
    ''' A body of Nothing makes a GET, anything else a form-encoded POST; Url gets the response URI,
    ''' which follows any redirect.
    ''' </summary>
    Public Function Send(ByVal path As String, ByVal body As String) As String
        Dim request As HttpWebRequest = CType(WebRequest.Create(_baseUrl & path), HttpWebRequest)
        request.CookieContainer = _cookies
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using writer As New StreamWriter(request.GetRequestStream())
                writer.Write(body)
            End Using
        End If
        Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
            Url = response.ResponseUri
            Html = reader.ReadToEnd()
        End Using
        Return Html
    End Function

    Public Function SignIn() As PageClient
        Send("/Login.aspx?ReturnUrl=%2fMRD%2fCheckInOutList.aspx", "UserCode=U1")
        Return Me
    End Function

    ' Posts the form back for eventTarget, with the given name/value pairs changed (a value of Nothing leaves the field out).
    Public Function PostBack(ByVal eventTarget As String, ByVal ParamArray changes() As String) As String
        Dim fields As Dictionary(Of String, String) = FormFields()
        fields("__EVENTTARGET") = eventTarget
        ' Changes come in name/value pairs; for example ("txtA", "5", "chk", Nothing) sets txtA to
        ' 5 and drops chk.
        For i As Integer = 0 To changes.Length - 1 Step 2
            If changes(i + 1) Is Nothing Then fields.Remove(changes(i)) Else fields(changes(i)) = changes(i + 1)
        Next
        ' The form goes back to the current page's path and query, as an ASP.NET postback does.
        Return Send(Url.PathAndQuery, String.Join("&", fields.Select(Function(f) HttpUtility.UrlEncode(f.Key) & "=" & HttpUtility.UrlEncode(f.Value))))
    End Function

    Private Shared Function Attr(ByVal tag As String, ByVal name As String) As String
        ' Only matches a double-quoted attribute that follows whitespace, and the value comes back
        ' HTML-decoded.
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, HttpUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    Public Function FormFields() As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim type As String = Attr(input.Value, "type"), name As String = Attr(input.Value, "name")
            ' Buttons are left out, since a script postback sends none of them.
            If name Is Nothing OrElse type = "button" OrElse type = "submit" Then Continue For
            If (type = "checkbox" OrElse type = "radio") AndAlso Attr(input.Value, "checked") Is Nothing Then Continue For
            ' An unchecked box or radio was skipped above; a checked checkbox with no value sends
            ' "on", and an input with no value sends "".
            fields(name) = If(Attr(input.Value, "value"), If(type = "checkbox", "on", ""))
        Next
        For Each sel As Match In Regex.Matches(Html, "<select\b[^>]*>.*?</select>", RegexOptions.Singleline)
            Dim opts As MatchCollection = Regex.Matches(sel.Value, "<option\b[^>]*>")
            Dim chosen As Match = opts.Cast(Of Match).FirstOrDefault(Function(o) Attr(o.Value, "selected") IsNot Nothing)
            ' With no selected option the first one counts, and an empty select gives "".
            If chosen Is Nothing AndAlso opts.Count > 0 Then chosen = opts(0)
            fields(Attr(sel.Value, "name")) = If(chosen Is Nothing, "", Attr(chosen.Value, "value"))
        Next
        Return fields
    End Function

    Public Function Value(ByVal name As String) As String
        Dim fields As Dictionary(Of String, String) = FormFields()
        ' Nothing when the current page has no such field.
        Return If(fields.ContainsKey(name), fields(name), Nothing)
    End Function

    ' The options of the select with that name, as "value=text,...".
    Public Function Options(ByVal name As String) As String
        Dim sel As Match = Regex.Match(Html, "<select name=""" & Regex.Escape(name) & """.*?</select>", RegexOptions.Singleline)
        ' For example two options give "1=First,2=Second", with each text HTML-decoded.
        Return String.Join(",", Regex.Matches(sel.Value, "<option\b[^>]*>([^<]*)</option>").Cast(Of Match).Select(Function(o) Attr(o.Value, "value") & "=" & HttpUtility.HtmlDecode(o.Groups(1).Value)))
    End Function

    ' The patient numbers of a repeater's rows, in order.
    Public Function Patients(ByVal repeater As String) As String
        ' Matches the repeater's ASP.NET row names, such as rpt$ctl00$hdnptno, and joins their
        ' values, e.g. "P1,P2".
        Return String.Join(",", Regex.Matches(Html, "name=""" & repeater & "\$ctl\d+\$hdnptno""[^>]*value=""([^""]*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value))
    End Function
End Class
