' STAND-IN for the hospital system's sign-in service, which is not part of this code.
' GET shows a plain form; POST puts the user code, and the Web.config settings Hocode,
' MRDOutletCode and oucode, in the session, then returns to ReturnUrl. No password is checked.
Imports System.Configuration
Imports System.Web.SessionState

Public Class Login
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = If(context.Request("ReturnUrl"), "/MRD/CheckInOutList.aspx")
        Dim userCode As String = If(context.Request.Form("UserCode"), "").Trim()
        If context.Request.HttpMethod = "POST" AndAlso userCode <> "" Then
            context.Session("UserCode") = userCode
            For Each key As String In New String() {"Hocode", "MRDOutletCode", "oucode"}
                context.Session(key) = ConfigurationManager.AppSettings(key)
            Next
            context.Response.Redirect(returnUrl, False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<html><head><title>Sign in (stand-in)</title></head><body><form method=""post"">" &
            "<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """ />" &
            "User code <input name=""UserCode"" /> <input type=""submit"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
