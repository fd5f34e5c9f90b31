' Stand-in for ClickOnce (System.Deployment.Application), which Mono ships empty: the add-in here
' is never network-deployed.
Namespace System.Deployment.Application
    Public NotInheritable Class ApplicationDeployment
        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                ' Always False here; in .NET, True for ClickOnce-deployed applications.
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("Application identity is not set.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version
            Get
                Throw New InvalidOperationException("Application identity is not set.")
            End Get
        End Property
    End Class
End Namespace
