Imports System.Web

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>The filter of a look-up: the signed-in hospital.</summary>
    Public Class Criteria
        Public Property mhcode As String = ""

        ''' <summary>Takes the signed-in hospital's code (session "HoCode") as the filter.</summary>
        Public Sub GetCriteria()
            Dim context As HttpContext = HttpContext.Current
            If context IsNot Nothing AndAlso context.Session IsNot Nothing Then mhcode = If(CStr(context.Session("HoCode")), "")
        End Sub
    End Class
End Namespace
