'Stand-in for ClickOnce: System.Deployment.Application.ApplicationDeployment, which Mono does not hold.
'Only the members the program calls. Nothing here is network-deployed, so IsNetworkDeployed answers False.
Namespace Global.System.Deployment.Application

    Friend NotInheritable Class ApplicationDeployment

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("Application identity is not set: the program is not network deployed.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version
            Get
                Return Reflection.Assembly.GetEntryAssembly.GetName.Version
            End Get
        End Property

    End Class

End Namespace
