' Writes a new Comments value to the DTXOF row with the given Id; Xofer reads that column only
' when details are requested.
Namespace Repository
Public Class ConductorRepository
    Inherits BaseRepository

#Region " Constructor "

    Public Sub New(ByVal user As UserInfo)
        MyBase.New(user)
    End Sub

#End Region

#Region " Methods "

    Public Sub UpdateXoferComment(ByVal idXofer As Integer, ByVal comments As String)
        Dim qryUpdate As QryUpdate
        qryUpdate = New QryUpdate(User, QryBaseEdit.TableName.DTXOF)
        qryUpdate.Clear()
        qryUpdate.Where = "Id = @pId"
        qryUpdate.AddParam("pId", idXofer)
        qryUpdate.UpdateField("Comments", comments)

        qryUpdate.ExecuteUpdate()
    End Sub

#End Region

End Class
End Namespace
