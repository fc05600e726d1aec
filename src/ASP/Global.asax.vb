Namespace ASP
    ''' <summary>The application class of the site, as the page's ApplicationInstance property types it.</summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
