Namespace Analisis

    ''' <summary>
    ''' The rest of PeriodoJornada: the activity times of the working day.
    ''' </summary>
    Partial Public Class PeriodoJornada

        ''' <summary>
        ''' Adds up, by kind, the part of each activity of the rest period that lies between
        ''' m_Inicio and m_Fin: driving, availability, work and pauses (rest). Unknown activity
        ''' counts in none of them.
        ''' </summary>
        Private Sub pCalcularTempsActivitats()
            m_TiempoConduccion = New TimeSpan(0)
            m_TiempoDescanso = New TimeSpan(0)
            m_TiempoDisponibilidad = New TimeSpan(0)
            m_TiempoTrabajo = New TimeSpan(0)
            If m_Periodo Is Nothing OrElse m_Periodo.Actividades Is Nothing Then Exit Sub

            For Each mActividad As DigitalTacho.Dictionary.TimeActivity In m_Periodo.Actividades
                Dim mDesde As DateTime = mActividad.DateStart
                Dim mHasta As DateTime = mActividad.DateFinish
                If mDesde < m_Inicio Then mDesde = m_Inicio
                If mHasta > m_Fin Then mHasta = m_Fin
                If mHasta <= mDesde Then Continue For

                Dim mTiempo As TimeSpan = mHasta - mDesde
                If mActividad.IsActivityDrive Then
                    m_TiempoConduccion += mTiempo
                ElseIf mActividad.IsActivityPause Then
                    m_TiempoDescanso += mTiempo
                ElseIf mActividad.Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponibilitat Then
                    m_TiempoDisponibilidad += mTiempo
                ElseIf mActividad.Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Treball Then
                    m_TiempoTrabajo += mTiempo
                End If
            Next
        End Sub

    End Class

    ''' <summary>
    ''' The rest of PeriodoJornadaConduccion: a working day with its daily driving period.
    ''' </summary>
    Partial Public Class PeriodoJornadaConduccion

        ''' <summary>
        ''' Copies the working day and takes the first daily driving period of the gestor that
        ''' starts inside it.
        ''' </summary>
        Friend Sub New(_PeriodoJornada As PeriodoJornada, _GestorInfracciones As GestorInfracciones)
            MyBase.New(_PeriodoJornada)
            pAsignarPeriodoConduccion(_GestorInfracciones)
        End Sub

    End Class

End Namespace
