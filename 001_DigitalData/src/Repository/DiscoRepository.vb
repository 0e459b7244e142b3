' Builds, from DTDSK rows whose IdFileC or IdFileV is greater than the given file id, a Hashtable
' mapping each vehicle id to its highest plausible EndKms reading. Query errors are rethrown
' unchanged.
Imports DigitalData.Repository.BaseRepository
Imports DigitalData.Dictionary

Namespace Repository
Public Class DiscoRepository
    Inherits BaseRepository

#Region " Constructor "

    Public Sub New(ByVal user As UserInfo)
        MyBase.New(user)
    End Sub

#End Region

#Region " Methods "

    Public Function RetrieveIdVehiculosAndKms(ByVal fileId As Integer) As Hashtable
        Dim qrySelect As QrySelect
        Dim idVehiculos As New HashTable

        qrySelect = New QrySelect(User, QryBaseEdit.TableName.DTDSK)
        qrySelect.Select = "IdVeh, EndKms"
        qrySelect.RecTop = 0
        qrySelect.Where = "IdFileC > @pFileId OR IdFileV > @pFileId"
        qrySelect.AddParam("pFileId", fileId)

        Dim i As Integer
        Dim idVehiculo As Integer
        Dim kms As Integer
        Try
            qrySelect.Execute()

            For i = 0 To qrySelect.DataRows.Count - 1
                idVehiculo = fd.GetInt32(qrySelect.DataRows(i), "IdVeh")
                kms = fd.GetInt32(qrySelect.DataRows(i), "EndKms")
                ' Readings of 0 or less, or above 16000000, are ignored. For a repeated vehicle
                ' the larger value wins, e.g. rows (7, 1200) then (7, 900) leave vehicle 7 mapped
                ' to 1200.
                If (kms > 0 AndAlso kms <= 16000000) Then
                    If idVehiculos.Contains(idVehiculo) Then
                        If CInt(idVehiculos(idVehiculo)) < kms Then idVehiculos(idVehiculo) = kms
                    Else
                        idVehiculos.Add(idVehiculo, kms)
                    End If
                End If
            Next i
        Catch ex As Exception
            Throw
        End Try

        Return idVehiculos
    End Function

#End Region

End Class
End Namespace
