Public Class InicioTests

    ' Como o ASP.NET, num domínio próprio: o System.Web do Mono toma para si a configuração do domínio
    ' em que começa, e as strings de conexão dos outros testes sumiriam.
    <Fact>
    Public Sub ApplicationStartRegistraOPacoteDeEstilosEOGoogle()
        Dim dominio = AppDomain.CreateDomain("Escola", Nothing, AppDomain.CurrentDomain.SetupInformation)
        dominio.DoCallBack(AddressOf IniciarAplicacao)
        Assert.Equal("~/Content/css", dominio.GetData("pacote"))
        Assert.Contains("Google", CType(dominio.GetData("clientes"), String()))
        AppDomain.Unload(dominio)
    End Sub

    Private Shared Sub IniciarAplicacao()
        Dim aplicacao As New Escola_Lanvevio.Global_asax()
        aplicacao.Application_Start(aplicacao, EventArgs.Empty)
        AppDomain.CurrentDomain.SetData("pacote", BundleTable.Bundles.GetBundleFor("~/Content/css")?.Path)
        AppDomain.CurrentDomain.SetData("clientes", OpenAuth.AuthenticationClients.ToArray())
    End Sub
End Class
