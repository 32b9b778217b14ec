' STAND-IN for the larger program's sign-in, which is not part of this project.
' It asks for a user code, user name and hospital code and keeps them in the session, as the real
' sign-in does; there is no password and no user table. Rights still come from the database (MenuBLL).
Imports System.Web.SessionState

Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = context.Request("ReturnUrl")
        If String.IsNullOrEmpty(returnUrl) OrElse Not returnUrl.StartsWith("/") OrElse returnUrl.StartsWith("//") Then
            returnUrl = "/OP/PatientSearch.aspx"
        End If
        If context.Request.HttpMethod = "POST" Then
            context.Session("UserCode") = context.Request.Form("UserCode")
            context.Session("UserName") = context.Request.Form("UserName")
            context.Session("HoCode") = context.Request.Form("HoCode")
            context.Response.Redirect(returnUrl, False)
            Return
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
            "<h1>Sign in</h1><p>Stand-in for the program's sign-in.</p>" &
            "<form method=""post"" action=""/SignIn.aspx?ReturnUrl=" & HttpUtility.HtmlAttributeEncode(HttpUtility.UrlEncode(returnUrl)) & """>" &
            "<p><label>User code <input name=""UserCode"" required></label></p>" &
            "<p><label>User name <input name=""UserName"" required></label></p>" &
            "<p><label>Hospital code <input name=""HoCode"" value=""01"" required></label></p>" &
            "<p><button type=""submit"">Sign in</button></p></form></body></html>")
    End Sub

End Class
