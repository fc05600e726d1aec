' Stand-in for the hospital's sign-in service, which this project does not rebuild. Served at ~/Login.aspx
' (web.config), where GenFunction.CheckSession sends a visitor without a session: it asks for the user code,
' user name and hospital code, or takes them from the query string, puts them into the session as "UserCode",
' "UserName" and "HoCode", and returns to ReturnUrl. It checks no password.
Imports System.Web
Imports System.Web.SessionState

Public Class Login
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim request As HttpRequest = context.Request
        If request("UserCode") <> "" Then
            context.Session("UserCode") = request("UserCode")
            context.Session("UserName") = request("UserName")
            context.Session("HoCode") = request("HoCode")
            context.Response.Redirect(If(request("ReturnUrl"), "~/"))
        Else
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
                "<h3>Sign in (stand-in)</h3><p>User code <input name=""UserCode"" /></p><p>User name <input name=""UserName"" /></p>" &
                "<p>Hospital code <input name=""HoCode"" value=""H001"" /></p><input type=""submit"" value=""Sign in"" /></form></body></html>")
        End If
    End Sub
End Class
