Imports System.Globalization
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Functions that the pages share: the sign-in check, date parsing and client scripts.</summary>
    Public Class GenFunction

        ''' <summary>Sends a request whose session has no signed-in user to the sign-in page, which returns to this one.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("UserCode") Is Nothing Then
                context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ''' <summary>Parses text written in exactly the given format (invariant culture); False when it is not such a date.</summary>
        Public Function ConvertToDate(text As String, ByRef value As Date, format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        ''' <summary>Registers a script that the page runs when it arrives, full or partial postback alike.</summary>
        Public Sub RunScript(page As Page, script As String, addScriptTag As Boolean)
            If addScriptTag Then script = "$(document).ready(function() {   " & script & "});"
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), script, True)
        End Sub

    End Class
End Namespace
