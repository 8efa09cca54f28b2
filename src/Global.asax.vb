Namespace ASP
    ' The application class of the precompiled site (bin/App_global.asax.compiled).
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
