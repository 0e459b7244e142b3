''' <summary>
''' A driver's record for the tests: activities by start time and one disc (one subdisc in
''' Spain) per working day, handed to GestorInfracciones the way Obrator's Infracciones does.
''' </summary>
Friend Class Conductor
    Friend Shared ReadOnly Espana As Country = Country.GetCountry("ES")

    Friend ReadOnly Actividades As New TimeActivityCollection(1)
    Friend ReadOnly Discos As New DiscCollection
    Friend ReadOnly Condiciones As New List(Of SpecificConditionPeriod)
    Friend ReadOnly Lugares As New PlaceCollection

    Friend Sub Actividad(inicio As Date, actividad As eActivitatInfo)
        Actividades.Add(inicio, actividad, eCardSlotNumber.Driver, 1, eDrivingMode.Solitario, False)
    End Sub

    ''' <summary>
    ''' A working day from inicio: driving and breaks of the given minutes, alternating
    ''' (drive, break, drive, ...), then rest; one subdisc covers the day.
    ''' </summary>
    Friend Function Jornada(inicio As Date, ParamArray tramos() As Integer) As Date
        Dim t As Date = inicio
        For i As Integer = 0 To tramos.Length - 1
            Actividad(t, If(i Mod 2 = 0, eActivitatInfo.Conduccio, eActivitatInfo.Pausa_Descans))
            t = t.AddMinutes(tramos(i))
        Next
        Actividad(t, eActivitatInfo.Pausa_Descans)
        Dim disco As New Disc
        disco.AddSubdisc(New Subdisc(inicio, Espana, Nothing, t, Espana, Nothing, 100, False))
        Discos.Add(disco)
        Return t
    End Function

    Friend Function Gestor(baremo As eBaremoSancionador, fechaFinal As Date) As GestorInfracciones
        Return New GestorInfracciones(Actividades, Discos, True, False, Espana, Condiciones, Lugares, baremo, fechaFinal)
    End Function
End Class
