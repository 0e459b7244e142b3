' Turns a card file's analysed discs into one time-ordered activity collection. The FileCard
' overload runs AnalizeFileDC.DoAnalize and passes the result to the second overload. That
' overload walks every disc, sub-disc and activity and adds each one to the collection, then sorts
' the collection once at the end.
Imports DigitalTacho.Dictionary
Imports DigitalTacho.FileTGD
Imports DigitalTacho.FileTGD.Dictionary


Public Class CreateCommon
    Public Shared Function LoadTimeActivities(ByVal fileCard As FileCard) As TimeActivityCollection
        Return LoadTimeActivities(AnalizeFileDC.DoAnalize(fileCard))
    End Function

    Public Shared Function LoadTimeActivities(ByVal p_analizeDC As AnalizeFileDC) As TimeActivityCollection
        Dim dtoTiemActivities As New TimeActivityCollection(Constants.INVALID_ID)
        Dim iActivicties As Integer = 0
        For iDiscos As Integer = iActivicties To p_analizeDC.Discos.Count - 1
            Dim DiscoAnterior As Analize_DiscoRecord = p_analizeDC.Discos(iDiscos)
            ' Provisional discs contribute no activities.
            If DiscoAnterior.Provisional Then Continue For
            For iSubDiscos As Integer = 0 To DiscoAnterior.Subdiscos.Count - 1
                Dim SubDisco As Analize_SubDiscoRecord = DiscoAnterior.Subdiscos.Item(iSubDiscos)
                Dim lActivity As Analize_ActivityRecord
                For iActivity As Integer = 0 To SubDisco.Activities.Count - 1
                    lActivity = SubDisco.Activities.Item(iActivity)
                    ' Activities are added in file order. The driver id is passed as -1, and the
                    ' sort at the end puts the collection in order.
                    dtoTiemActivities.Add(lActivity.DateHour, lActivity.Activity, SubDisco.CardSlotNumber, -1, lActivity.DrivingMode, lActivity.IsManual)
                Next
                lActivity = SubDisco.Activities.Item(SubDisco.Activities.Count - 1)
                ' When the last activity of a sub-disc is a non-manual card withdrawal, a rest
                ' activity (type 0, solo driving) is added at the sub-disc's EndDate.
                If lActivity.CardState = eCardState.NoInsertada AndAlso Not lActivity.IsManual Then
                    lActivity.DateHour = lActivity.DateHour.AddMinutes(-1)
                    ' Si la última activdad es de extracción genero una actividad de descanso
                    dtoTiemActivities.Add(SubDisco.EndDate, 0, SubDisco.CardSlotNumber, -1, eDrivingMode.Solitario, False)
                End If
            Next
        Next
        dtoTiemActivities.SortingItems()
        Return dtoTiemActivities
    End Function
End Class
