Imports System.Configuration
Imports System.IO
Imports System.Web.Hosting

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>Functions that the pages share: scripts, the log file and the signed-in session.</summary>
    Public Class GenFunction

        ''' <summary>Registers a script with the page's ScriptManager; addScriptTag runs it once the document is ready.</summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTag As Boolean)
            If addScriptTag Then
                script = "$(document).ready(function() {   " & script & "});"
            End If
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), script, True)
        End Sub

        ''' <summary>Appends a line to the log file that the "LogFile" setting names. The end of a response
        ''' (Response.Redirect, Response.End) is no error and is not logged. Mono now and then loses that end
        ''' once the page's Catch has caught it, so the page ends the response again before it renders.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal extra1 As String, ByVal extra2 As String)
            If TypeOf ex Is Threading.ThreadAbortException Then
                Dim context As HttpContext = HttpContext.Current
                Dim page As Page = TryCast(context.Handler, Page)
                If page IsNot Nothing Then AddHandler page.PreRenderComplete, Sub(sender, e) context.Response.End()
                Return
            End If
            Dim logPath As String = HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile"))
            Directory.CreateDirectory(Path.GetDirectoryName(logPath))
            Dim line As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message
            If ex IsNot Nothing Then line &= " | " & ex.ToString().Replace(Environment.NewLine, " ")
            If extra1 <> "" Then line &= " | " & extra1
            If extra2 <> "" Then line &= " | " & extra2
            File.AppendAllText(logPath, line & Environment.NewLine)
        End Sub

        ''' <summary>Sends a request without a signed-in user to the sign-in page, to come back afterwards, and ends it there.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("HoCode") Is Nothing OrElse context.Session("UserCode") Is Nothing OrElse context.Session("UserName") Is Nothing Then
                ' Mono now and then loses Response.End's ThreadAbortException in the caller's Catch block; the form's Load
                ' comes after the page's and before any postback event, so ending there again keeps the page from going on.
                Dim page As Page = TryCast(context.Handler, Page)
                If page IsNot Nothing AndAlso page.Form IsNot Nothing Then AddHandler page.Form.Load, Sub(sender, e) context.Response.End()
                context.Response.Redirect("~/SignIn.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

    End Class

End Namespace
