' Stand-in for System.Deployment (ClickOnce deployment), which Mono does not have: the members
' 005_Obrator calls (ControlActualitzacions, frmVersionUpdate). A program counts as network-deployed
' only when it was activated through an application manifest (an activation context); one started
' from its folder, as it always is here, is not, and then the current deployment cannot be had, as
' with ClickOnce itself.
Imports System.ComponentModel

Namespace System.Deployment.Application

    Public Class InvalidDeploymentException
        Inherits SystemException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class UpdateCheckInfo

        Private ReadOnly m_UpdateAvailable As Boolean

        Public ReadOnly Property UpdateAvailable() As Boolean
            Get
                Return m_UpdateAvailable
            End Get
        End Property
    End Class

    Public Class DeploymentProgressChangedEventArgs
        Inherits ProgressChangedEventArgs

        Public Sub New(ByVal progressPercentage As Integer, ByVal userState As Object)
            MyBase.New(progressPercentage, userState)
        End Sub
    End Class

    Public Delegate Sub DeploymentProgressChangedEventHandler(ByVal sender As Object, ByVal e As DeploymentProgressChangedEventArgs)

    Public NotInheritable Class ApplicationDeployment

        Private ReadOnly m_Context As ActivationContext

        Private Sub New(ByVal context As ActivationContext)
            m_Context = context
        End Sub

        Public Event UpdateCompleted As AsyncCompletedEventHandler
        Public Event UpdateProgressChanged As DeploymentProgressChangedEventHandler

        Public Shared ReadOnly Property IsNetworkDeployed() As Boolean
            Get
                Return AppDomain.CurrentDomain.ActivationContext IsNot Nothing
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment() As ApplicationDeployment
            Get
                If Not IsNetworkDeployed Then Throw New InvalidDeploymentException("Application identity is not set.")
                Return New ApplicationDeployment(AppDomain.CurrentDomain.ActivationContext)
            End Get
        End Property

        ''' <summary>Where the deployment manifest came from: the activation context's manifest.</summary>
        Public ReadOnly Property UpdateLocation() As Uri
            Get
                Return New Uri(m_Context.Identity.FullName, UriKind.RelativeOrAbsolute)
            End Get
        End Property

        ''' <summary>Only a deployment activated from a manifest could be asked: none can be here.</summary>
        Public Function CheckForDetailedUpdate() As UpdateCheckInfo
            Throw New InvalidDeploymentException("The deployment manifest cannot be reached from this activation.")
        End Function

        Public Sub UpdateAsync()
            Throw New InvalidDeploymentException("The deployment manifest cannot be reached from this activation.")
        End Sub

    End Class

End Namespace
