Public Module AuthConfig

    Public Sub RegisterOpenAuth()
        ' O Google é o único cliente externo que não pede chave.
        OpenAuth.AuthenticationClients.AddGoogle()
    End Sub
End Module
