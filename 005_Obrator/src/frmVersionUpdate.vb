' Offers an update for a ClickOnce network-deployed application. existenActualizaciones checks the
' current deployment for an available update and stores it in ad. The OK button starts an
' asynchronous download, and progress events move the bar. When the download finishes, the
' application either restarts or re-enables the buttons and shows an error.
Imports System.Deployment.Application

Public Class frmVersionUpdate
    Private WithEvents ad As ApplicationDeployment


    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Checking again here also sets ad, which UpdateAsync needs.
        If Me.existenActualizaciones Then
            Me.ProgressBarControl1.Focus()
            Me.btnOk.Enabled = False
            ' Both buttons stay disabled until the restart or a failed update, so the update cannot start twice.
            Me.btnCancel.Enabled = False
            ad.UpdateAsync()
        End If
    End Sub

    Public Function existenActualizaciones() As Boolean
        ' When the application is not network deployed, there is no CurrentDeployment to ask, so
        ' the answer is False.
        If (ApplicationDeployment.IsNetworkDeployed) Then
            Try
                ad = ApplicationDeployment.CurrentDeployment
                Dim info As UpdateCheckInfo = ad.CheckForDetailedUpdate
                Return info.UpdateAvailable
            Catch uaEx As Exception
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    Private Sub ad_UpdateCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles ad.UpdateCompleted
        ' Restarts into the installed version only when the update finished without error or
        ' cancellation.
        If e.Error IsNot Nothing OrElse e.Cancelled Then
            Me.btnOk.Enabled = True
            Me.btnCancel.Enabled = True
            MessageBox.Show(My.Resources.ObratorLocal.UpdateProgramFailed, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Application.Restart()
    End Sub

    Private Sub ad_UpdateProgressChanged(ByVal sender As Object, ByVal e As System.Deployment.Application.DeploymentProgressChangedEventArgs) Handles ad.UpdateProgressChanged
        ' The percentage is written straight into the bar's position.
        Me.ProgressBarControl1.Position = e.ProgressPercentage
    End Sub

End Class
