' Stand-in for ClickOnce's System.Deployment.Application.ApplicationDeployment, which Mono lacks.
' Only the members the About screen calls. This program is never network-deployed here, so
' IsNetworkDeployed is False and CurrentDeployment throws, as the framework's does in that case.
Namespace Global.System.Deployment.Application

    Public Class ApplicationDeployment

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("Application identity is not set.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version

    End Class

End Namespace
