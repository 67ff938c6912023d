Namespace ASP
    ''' <summary>
    ''' The application class of the site (~/global.asax), which bin/global.asax.compiled maps for the host.
    ''' </summary>
    Public Class global_asax
        Inherits System.Web.HttpApplication
    End Class
End Namespace
