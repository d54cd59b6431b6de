Namespace ASP
    ' The application class of the site (what global.asax compiles to).
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
