' Checks two-week driving limits using 14-day windows that start on a Monday, with a new window
' every 7 days, so each week belongs to two overlapping windows. add creates the windows an
' activity reaches and stores in each one a copy of the activity clipped to its bounds.
' getInfracciones then flags every window whose total driving exceeds the configured maximum and
' links the infraction to that window. Because add scans windows backwards and stops at the first
' one that does not overlap, activities must be added in chronological order.
Imports DigitalTacho
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.Dictionary

Public Class ConduccionBisemanalCollection

    Private m_periodos As List(Of Periodo)
    Public ReadOnly Property Periodos() As List(Of Periodo)
        Get
            Return GestorInfracciones.GetPeriodosFechaMaxima(m_periodos, m_gestor.FechaMaxima)
        End Get
    End Property

    Private m_gestor As GestorInfraccionesBase

    Public Sub New(ByVal gestorInf As GestorInfraccionesBase)
        m_gestor = gestorInf
        m_periodos = New List(Of Periodo)
    End Sub

    Private Function ActividadRepartidaEnDosSemanas(ByVal act As TimeActivity) As Boolean

        If m_periodos.Count = 0 Then Return False

        If (act.DateStart <= m_periodos(m_periodos.Count - 2).Fin AndAlso act.DateFinish >= m_periodos(m_periodos.Count - 2).Fin) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function ActividadCorrespondeBisemanaActual(ByVal act As TimeActivity) As Boolean

        If m_periodos.Count = 0 Then Return False

        If (act.DateStart < m_periodos(m_periodos.Count - 2).Inicio OrElse act.DateFinish > m_periodos(m_periodos.Count - 2).Fin) Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Function pMin(ByVal d1 As Date, ByVal d2 As Date) As Date
        If d1 < d2 Then
            Return d1
        End If

        Return d2
    End Function

    Private Function pMax(ByVal d1 As Date, ByVal d2 As Date) As Date
        If d1 > d2 Then
            Return d1
        End If

        Return d2
    End Function

    Sub add(ByVal _act As TimeActivity)
        'se supone que el limite a la conduccion semanal significa entre lunes y domingo
        'necesito ver si la actividad cambia la semana (lunes a domingo)

        Dim DiaSemanaActividad As Integer = _act.DateStart.DayOfWeek - 1
        ' DayOfWeek gives Sunday as 0, so subtracting 1 and mapping -1 to 6 makes Monday 0; a
        ' Wednesday start therefore moves back 2 days to Monday.
        If DiaSemanaActividad < 0 Then
            DiaSemanaActividad = 6
        End If
        Dim InicioSemana As DateTime = _act.DateStart.Date.AddDays(-DiaSemanaActividad)
        ' A window runs from Monday 00:00 to 23:59:59 on the Sunday thirteen days later.
        Dim FinalSemana As DateTime = InicioSemana.AddDays(14).AddSeconds(-1)
        Dim Trobat As Boolean

        ' Creates a window for each Monday from the activity's week up to its finish, unless one
        ' with that exact start already exists. An activity from Sunday 22:00 to Monday 02:00
        ' reaches two windows.
        While InicioSemana < _act.DateFinish
            'Vemos si algun periodo ya inicia en la semana.
            Trobat = False
            For i As Integer = m_periodos.Count - 1 To 0 Step -1
                If m_periodos(i).Inicio = InicioSemana Then
                    Trobat = True
                    Exit For
                End If
            Next

            'Si no hay ninguno creamos un periodo para la actividad
            If Trobat = False Then
                ' Window ids here start at 0.
                m_periodos.Add(New Periodo(m_periodos.Count, InicioSemana, FinalSemana, TimeSpan.FromMinutes(Rules.getInstancia().ConduccionTiempoBisemanalMaximo), TimeSpan.Zero, Util.TipoActividad.ConduccionBisemanal, False)) 'semanas
            End If

            InicioSemana = InicioSemana.AddDays(7)
            FinalSemana = InicioSemana.AddDays(14).AddSeconds(-1)
        End While

        'comprobamos las fechas para ver a que periodo pertenece.
        'actualizamos la actividad del periodo/s al que pertenezca.
        For i As Integer = m_periodos.Count - 1 To 0 Step -1
            ' Windows are kept in order of start, so the backward scan stops at the first window
            ' the activity does not touch.
            If _act.DateFinish <= m_periodos(i).Inicio.Date OrElse _act.DateStart > m_periodos(i).Fin Then
                Exit For
            End If

            ' Stores the part of the activity that lies inside the window; an activity from 23:00
            ' to 01:00 crossing a window's end is stored as 23:00-23:59:59.
            m_periodos(i).Actividades.Add(New TimeActivity(pMax(m_periodos(i).Inicio.Date, _act.DateStart), pMin(m_periodos(i).Fin, _act.DateFinish), _act.Activity, _act.CardSlotNumber, _act.IdVEH, _act.DrivingMode, _act.IsManual))
        Next
    End Sub


    Public Function getInfracciones(ByVal fechaMaxima As Date) As List(Of Infraccion)
        Dim Infraccions As New List(Of Infraccion)

        'comprobamos que el tiempo de conduccion es el correcto
        Try
            For i As Integer = 0 To m_periodos.Count - 1
                Dim tiempo As TimeSpan = m_periodos(i).TotalConduccion
                If tiempo > TimeSpan.FromMinutes(Rules.getInstancia().ConduccionTiempoBisemanalMaximo) Then
                    Dim InfAct As New Infraccion(Infraccion.CategoriaInfraccion.Conduccion, Infraccion.TipoInfraccion.ExcesoDeConduccionBisemanal, My.Resources.DigitalRules.ExcesoDeConduccionBisemanal, _
                        Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.ExcesoDeConduccionBisemanalDetalle, Util.HHmm(tiempo.TotalMinutes), Util.HHmm(Rules.getInstancia().ConduccionTiempoBisemanalMaximo)), _
                         tiempo.TotalMinutes, Rules.getInstancia().ConduccionTiempoBisemanalMaximo, m_periodos(i).Inicio, m_periodos(i).Fin, String.Empty, m_gestor.FechaInicialBaremo, m_periodos(i).TipoActividad)

                    ' Windows starting after fechaMaxima are not reported.
                    If InfAct.FechaInicio <= fechaMaxima Then
                        Infraccions.Add(InfAct)
                        m_periodos(i).InfraccionDetalle = InfAct
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

        Return Infraccions
    End Function

End Class
