Imports System
Imports System.Web
Imports System.Web.Routing
Imports System.Web.Optimization


Public Class Global_asax
    Inherits System.Web.HttpApplication

    ''' <summary>
    ''' Runs once when the application starts, before any request, so bundles and OpenAuth providers
    ''' are ready for the first page.
    ''' </summary>
    Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
        ' Inicializado quando o aplicativo é iniciado
        BundleConfig.RegisterBundles(BundleTable.Bundles)
        AuthConfig.RegisterOpenAuth()
    End Sub

    ''' <summary>
    ''' These handlers are empty and have no effect as they stand.
    ''' </summary>
    Sub Application_BeginRequest(ByVal sender As Object, ByVal e As EventArgs)
        ' Inicializado com os pedidos de 'request' 
    End Sub

    Sub Application_AuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)
        ' Inicializado no caso de tentativas de autenticar o uso
    End Sub

    Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
        ' Inicializado quando um erro ocorre 
    End Sub

    Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
        ' Inicializado quando a aplicação final
    End Sub
End Class
