''' <summary>
''' Compares the version of the connected database with the one the program needs
''' (App.DatabaseVersionRequired) and, when it is older, upgrades it through frmDatabaseUpdate,
''' which runs DigitalData.Migration. A failed upgrade throws, so the callers stop.
''' </summary>
Public Class DatabaseMigration

    Public Shared Sub ComprobarVersion(ByVal hardwareId As String)
        If Not App.GetInstance.IsDBConnected Then Return

        Dim user As DigitalData.UserInfo = App.GetInstance.User
        Dim current As Integer = New DigitalData.Migration(user).CurrentDatabaseVersion()
        Dim required As Integer = App.GetInstance.DatabaseVersionRequired
        If current >= required Then Return

        MsgBox(My.Resources.ObratorLocal.DatabaseMigrationInformation, MsgBoxStyle.Information, My.Resources.ObratorLocal.DatabaseMigrationCaption)
        Using frm As New frmDatabaseUpdate(user, current, required)
            frm.ShowDialog()
            If Not frm.UpdateSuccessful Then
                Throw New ApplicationException(My.Resources.ObratorLocal.UpdateDatabaseFailed)
            End If
        End Using
    End Sub

End Class
