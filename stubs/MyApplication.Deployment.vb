' Stand-in for My.Application.Deployment, which Mono's Visual Basic run-time lacks (there is no
' ClickOnce here). As for a program that is not network-deployed, reading it throws.
Namespace My

    Partial Friend Class MyApplication

        Public Shadows ReadOnly Property Deployment() As ApplicationDeployment
            Get
                Throw New InvalidOperationException("Application identity is not set.")
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The deployment of a network-deployed program; never made here, since this one is not.
    ''' </summary>
    Friend MustInherit Class ApplicationDeployment
        Public MustOverride ReadOnly Property CurrentVersion() As Version
    End Class
End Namespace
