' Keeps track of the organisation's progress through vehicle files. GetLastFileId reads the last
' Id value of DTFILE. UpdateLastFileProcessed and GetLastFileProcessed write and read the
' LastVehicleFile column of the DTORG row whose Id is the current user's IdOrg.
Imports DigitalData.Dictionary
Imports Ixtavex.Common

Namespace Repository
  Public Class FicheroRepository : Inherits BaseRepository


    Sub New(ByVal user As UserInfo)
      MyBase.New(user)
    End Sub

    Function GetLastFileId() As Integer
      Return GetLastValue("DTFILE", "Id")
    End Function

    Public Sub UpdateLastFileProcessed(ByVal idLastFile As Integer)
      Dim updateQuery As New QryUpdate(User, QryBaseEdit.TableName.DTORG)

      updateQuery.Where = "Id = @pId"
      updateQuery.AddParam("pId", User.IdOrg)
      updateQuery.UpdateField("LastVehicleFile", idLastFile)
      updateQuery.ExecuteUpdate()
    End Sub

    Public Function GetLastFileProcessed() As Integer
      Dim query As New QrySelect(User, QryBaseEdit.TableName.DTORG)

      query.Select = "LastVehicleFile"
      query.Where = "Id = @pId"
      query.AddParam("pId", User.IdOrg)
      Try
        query.Execute()
        ' Any failure running the query or reading the first row is rethrown as an
        ' ApplicationException, with the original message appended.
        Return GetInt32(query.DataRows(0), "LastVehicleFile")
      Catch ex As Exception
        Throw New ApplicationException("Error getting LastVehicleFile number from ORG. " & ex.Message)
      End Try
    End Function

  End Class
End Namespace
