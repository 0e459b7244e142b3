' Shared helpers for the rule checks: an activity-kind enum, hour:minute text for minutes and
' TimeSpans, and a week-number helper. RellenarActividades normalizes an activity collection, then
' gives each infraction the activities falling between its start and end dates.
Imports System.Math
Imports DigitalTacho.Dictionary


Public Class Util
    ''' <summary>
    ''' Members number from 0 in declaration order, so DisponibilidadSinConductor is 13. The aliases
    ''' below reuse those values: inserting a member shifts every later number, and a comparison
    ''' cannot tell an alias from its base member.
    ''' </summary>
    Public Enum TipoActividad
        DescansoDiarioNormal
        DescansoDiarioFraccionado
        DescansoDiarioReducido
        DescansoDiarioEnEquipo
        DescansoSemanalNormal
        DescansoSemanalReducido
        ConduccionDiariaNormal
        ConduccionDiariaExtendida
        ConduccionIninterrumpida
        ConduccionSemanal
        ConduccionBisemanal
        ActividadDesconocida
        UNDEFINED
        ' Zero-length periods that pad a day without driver (detailed infringements view).
        DisponibilidadSinConductor
        ' Names the program uses for the same kinds.
        ConduccionDiurna = ConduccionDiariaNormal
        ConduccionNocturna = ConduccionDiariaExtendida
        DescansoDiarioFractionadoDiurno = DescansoDiarioFraccionado
        DescansoDiarioFractionadoNocturno = DescansoDiarioNormal
        DescansoDiarioReducidoDiurno = DescansoDiarioReducido
        DescansoDiarioReducidoNocturno = DescansoDiarioEnEquipo
        DescansoSemanalCompleto = DescansoSemanalNormal
        InvalidActivity = UNDEFINED
    End Enum
    ''' <summary>
    ''' For example, 125.5 minutes gives 2 whole hours and Minutes 5, so the result is "2:05". Hours
    ''' do not wrap at 24, so 1500 minutes give "25:00".
    ''' </summary>
    Public Shared Function HHmm(minutes As Double) As String
        Dim t As New TimeSpan(minutes * TimeSpan.TicksPerMinute)
        Return Floor(t.TotalHours).ToString("0") & ":" & t.Minutes.ToString("00")
    End Function
    Public Shared Sub RellenarActividades(actividades As TimeActivityCollection, ByRef infracciones As List(Of Infraccion))
        If actividades Is Nothing Then
            Return
        End If

        ' This runs once before the loop so that every range query below reads the collection
        ' after that step.
        actividades.AsignarFechaFinYBorrarDuplicados()

        For Each inf As Infraccion In infracciones
            ' tipo de infracción.
            If inf.Tipo = Infraccion.TipoInfraccion.ActividadDesconocida Then
                inf.ActividadesRelacionadas = actividades.getRangeList(inf.FechaInicio, inf.FechaFin, True)
            Else
                inf.ActividadesRelacionadas = actividades.getRangeList(inf.FechaInicio, inf.FechaFin, False)
            End If

        Next
    End Sub
    Public Shared Function FormatTimeSpan(time As TimeSpan) As String
        Dim f1, f2 As Integer
        ' Floor keeps whole days inside the hour count, so 1 day 2 h 5 min gives "26:05h.".
        f1 = Floor(time.TotalHours)
        f2 = time.Minutes

        Return String.Format("{0:00}", f1) + ":" +
            String.Format("{0:00}", f2) + "h."
    End Function

    Public Shared Function getWeekNumber(fecha As DateTime) As Integer
        Return DatePart("ww", fecha, FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays)
    End Function
End Class
