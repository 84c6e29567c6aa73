' Stand-in for the package Microsoft.AspNet.Membership.OpenAuth, which no registry here serves: a sign-in
' service is not rebuilt. It keeps the names of the registered clients and signs nobody in.
Namespace Global.Microsoft.AspNet.Membership.OpenAuth

    Public Class AuthenticationClientCollection
        Inherits List(Of String)

        Public Sub AddGoogle()
            Add("Google")
        End Sub
    End Class

    Public NotInheritable Class OpenAuth
        Public Shared ReadOnly Property AuthenticationClients As New AuthenticationClientCollection
    End Class
End Namespace
