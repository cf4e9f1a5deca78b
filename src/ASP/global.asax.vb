Imports System.Configuration

Namespace ASP
    ''' <summary>
    ''' The site's application class, registered with the host by bin/App_global.asax.compiled.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class global_asax
        Inherits Global.System.Web.HttpApplication

        ''' <summary>
        ''' Stands in for the full application's sign-in, which sets the user's hospital code:
        ''' each new session takes the web.config appSetting HoCode.
        ''' </summary>
        Protected Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
            Session("HoCode") = ConfigurationManager.AppSettings("HoCode")
        End Sub
    End Class
End Namespace
