Namespace ASP
    ' The application class that the site's Global.asax compiles to.
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
