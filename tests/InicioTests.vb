Public Class InicioTests

    <Fact>
    Public Sub ApplicationStartRegistraOPacoteDeEstilosEOGoogle()
        Dim aplicacao As New Escola_Lanvevio.Global_asax()
        aplicacao.Application_Start(aplicacao, EventArgs.Empty)
        Assert.NotNull(BundleTable.Bundles.GetBundleFor("~/Content/css"))
        Assert.Contains("Google", OpenAuth.AuthenticationClients)
    End Sub
End Class
