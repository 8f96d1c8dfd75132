Namespace ASP

    ''' <summary>
    ''' Application class for the site; declares no members beyond HttpApplication's own.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()>
    Public Class global_asax
        Inherits Global.System.Web.HttpApplication

    End Class
End Namespace
