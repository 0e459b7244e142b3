' Models one period of tachograph activity, bounded by Inicio and Fin, and computes driving, work,
' availability, pause and daily-rest totals from its activity list plus a team-or-individual
' driving mode. Inicio and Fin share their values with the nested ActividadesInnerClass list,
' whose Add and addFirst keep only activities starting inside those bounds. TotalDescanso collects
' the pause and unknown durations, clipped by DuracionActividad, and passes them through the
' pDuracion* strategies in a fixed order; the first non-zero result wins. Thresholds come from the
' shared Rules.getInstancia object, while day and month totals, limits and infraction details are
' stored values set by callers.
Imports System.DateTime
Imports DigitalTacho

Partial Public Class Periodo
    ''' <summary>
    ''' Switches on the two island-only split-rest strategies inside TotalDescanso; callers can read
    ''' it but there is no setter.
    ''' </summary>
    Private m_IslaInferior2300M2 As Boolean
    ''' <summary>
    ''' Start and end of the period; the Inicio and Fin setters copy them into m_actividades so the
    ''' list's range filter matches the period.
    ''' </summary>
    Private m_inicio As DateTime
    Private m_fin As DateTime
    Private m_minutosFerry As TimeSpan
    Private m_interrupcionesFerry As Integer
    ''' <summary>
    ''' Day and month totals are stored as given by callers; nothing here derives them from the
    ''' activities.
    ''' </summary>
    Private m_TotalTempsDia As TimeSpan
    Private m_TotalTempsMes As TimeSpan
    Private m_maximoConduccion As TimeSpan
    Private m_minimoDescanso As TimeSpan
    Private m_NumeroExcepcionesConduccionTiempoDiario As Integer
    Private m_ConduccionTiempoDiarioMaximo As Integer
    Private m_ExcepcionConduccionTiempoDiarioMaximo As Integer
    Private m_MinutoDescansoSegundaParte As TimeSpan
    Private m_descansoDiarioTiempoMaximoFinalizacionConduccion As TimeSpan
    Private m_tipoActividad As Util.TipoActividad
    Private _detalleInfraccion As Infraccion
    ''' <summary>
    ''' Activities of the period; every total, rest and driving-mode calculation iterates this list,
    ''' so it must be assigned before those members or the Inicio and Fin setters are used.
    ''' </summary>
    Private m_actividades As ActividadesInnerClass
    Private m_id As Integer
    Private m_semanaDescanso As String

    ''' <summary>
    ''' Forwards to the eight-argument constructor, supplying an empty string in the slot before the
    ''' island flag.
    ''' </summary>
    Sub New(ByVal id As Integer _
            , ByVal inicio As DateTime _
            , ByVal fin As DateTime _
            , ByVal maximoConduccion As TimeSpan _
            , ByVal minimoDescanso As TimeSpan _
            , ByVal tipoActividad As Util.TipoActividad _
            , ByVal _IslaInferior2300M2 As Boolean)
        Me.New(id _
              , inicio _
              , fin _
              , maximoConduccion _
              , minimoDescanso _
              , tipoActividad _
              , "" _
              , _IslaInferior2300M2)

    End Sub


    Public ReadOnly Property IslaInferior2300M2 As Boolean
        Get
            Return m_IslaInferior2300M2
        End Get
    End Property


    ''' <summary>
    ''' The setter also writes m_actividades.InicioPeriodo, so m_actividades must already exist when
    ''' Inicio is assigned.
    ''' </summary>
    Public Property Inicio() As DateTime
        Get
            Return m_inicio
        End Get
        Set(ByVal value As DateTime)
            m_inicio = value
            m_actividades.InicioPeriodo = m_inicio
        End Set
    End Property
    ''' <summary>
    ''' ToLocalTime treats an Unspecified DateTime as UTC and leaves one that is already Local
    ''' unchanged.
    ''' </summary>
    Public ReadOnly Property InicioLocal() As DateTime
        Get
            Return Inicio.ToLocalTime
        End Get
    End Property
    ''' <summary>
    ''' Like Inicio, the setter pushes the new end into m_actividades.FinPeriodo, which bounds later
    ''' Add and addFirst calls.
    ''' </summary>
    Public Property Fin() As DateTime
        Get
            Return m_fin
        End Get
        Set(ByVal value As DateTime)
            m_fin = value
            m_actividades.FinPeriodo = m_fin
        End Set
    End Property
    Public ReadOnly Property FinLocal() As DateTime
        Get
            Return Fin.ToLocalTime
        End Get
    End Property

    Public Property MinutosFerry() As TimeSpan
        Get
            Return m_minutosFerry
        End Get
        Set(ByVal value As TimeSpan)
            If m_minutosFerry = value Then Return
            m_minutosFerry = value
        End Set
    End Property

    Public Property InterrupcionesFerry() As Integer
        Get
            Return m_interrupcionesFerry
        End Get
        Set(ByVal value As Integer)
            m_interrupcionesFerry = value
        End Set
    End Property

    ''' <summary>
    ''' Wraps the period length in a DateTime and formats only its hours and minutes, so whole days
    ''' are dropped: 25h30 prints as "01:30".
    ''' </summary>
    Public ReadOnly Property Total() As String
        Get
            Dim s_format As String = "{0:HH:mm}"
            ' A negative span, with Fin before Inicio, makes the DateTime constructor throw
            ' ArgumentOutOfRangeException.
            Dim dt_total As New DateTime((Fin - Me.Inicio).Ticks)

            Return String.Format(s_format, dt_total)
        End Get
    End Property

    Public ReadOnly Property TotalTemps() As TimeSpan
        Get
            Return (Fin - Me.Inicio)
        End Get
    End Property

    ''' <summary>
    ''' Uses only the Hours and Minutes parts, so days are discarded: a 25-hour total shows as
    ''' "01:00".
    ''' </summary>
    Public ReadOnly Property TotalTempsDiaStr() As String
        Get
            Return String.Format("{0:00}:{1:00}", Me.TotalTempsDia.Hours, Me.TotalTempsDia.Minutes)
        End Get
    End Property


    Public Property TotalTempsMes() As TimeSpan
        Get
            Return m_TotalTempsMes
        End Get
        Set(ByVal value As TimeSpan)
            m_TotalTempsMes = value
        End Set
    End Property
    Public ReadOnly Property TotalTempsMesStr() As String
        Get

            ' A zero month total shows as an empty string rather than "0.00:00".
            If m_TotalTempsMes = New TimeSpan Then Return String.Empty
            ' Days, then zero-padded hours and minutes: 1 day 2 h 5 min gives "1.02:05".
            Return String.Format("{0}.{1:00}:{2:00}", m_TotalTempsMes.Days, m_TotalTempsMes.Hours, m_TotalTempsMes.Minutes)

        End Get
    End Property

    Public Property TotalTempsDia() As TimeSpan
        Get
            Return m_TotalTempsDia
        End Get
        Set(ByVal value As TimeSpan)
            m_TotalTempsDia = value
        End Set
    End Property

    ''' <summary>
    ''' Sums activities for which IsActivityDrive is true, while TiempoConduccion tests Activity =
    ''' DRIVE instead; esPrimeradeConduccion is never read.
    ''' </summary>
    Public ReadOnly Property TotalConduccion() As TimeSpan
        Get
            Dim tsTotalConduccion As TimeSpan = TimeSpan.Zero
            Dim esPrimeradeConduccion As Boolean = False
            For Each act As Dictionary.TimeActivity In m_actividades
                If (act.IsActivityDrive) Then tsTotalConduccion = tsTotalConduccion.Add(act.Duracion)
            Next

            Return tsTotalConduccion
        End Get
    End Property

    ''' <summary>
    ''' Adds up the durations of WORK activities; TiempoTrabajo does the same sum.
    ''' </summary>
    Public ReadOnly Property TotalTrabajo() As TimeSpan
        Get
            Dim tsTotalTrabajo As TimeSpan = TimeSpan.Zero
            For Each act As Dictionary.TimeActivity In m_actividades
                If (act.Activity = FileTGD.Dictionary.eActivitatInfo.WORK) Then tsTotalTrabajo = tsTotalTrabajo.Add(act.Duracion)
            Next

            Return tsTotalTrabajo
        End Get
    End Property
    ''' <summary>
    ''' Adds up the durations of AVAILABLE activities; TiempoDisponibilidad does the same sum.
    ''' </summary>
    Public ReadOnly Property TotalDisponibilidad() As TimeSpan
        Get
            Dim tsTotalTrabajo As TimeSpan = TimeSpan.Zero
            For Each act As Dictionary.TimeActivity In m_actividades
                If (act.Activity = FileTGD.Dictionary.eActivitatInfo.AVAILABLE) Then tsTotalTrabajo = tsTotalTrabajo.Add(act.Duracion)
            Next

            Return tsTotalTrabajo
        End Get
    End Property

    ''' <summary>
    ''' Sums BREAK_REST durations, taking the absolute value, and treats any break of a day or more
    ''' specially so one long rest cannot dominate the total.
    ''' </summary>
    Public ReadOnly Property TotalPausa() As TimeSpan
        Get
            Dim tsTotalPausa As TimeSpan = TimeSpan.Zero
            For i As Integer = 0 To m_actividades.Count - 1
                If m_actividades.Item(i).Activity = FileTGD.Dictionary.eActivitatInfo.BREAK_REST Then
                    Dim t2 As TimeSpan = m_actividades.Item(i).Duracion
                    ' A negative duration is flipped to positive before it is summed.
                    If t2.Ticks < 0 Then t2 = New TimeSpan(-t2.Ticks)
                    ' Breaks shorter than one day are added as they are; longer ones are replaced
                    ' or skipped by the branches below.
                    If t2.TotalDays >= 1 Then
                        If m_actividades.Count = 1 Then
                            ' With a single activity, the long break counts only as the period
                            ' length: a 26-hour rest in a 00:00 to 24:00 period adds 24 h.
                            t2 = Fin - Inicio
                        ElseIf i = 0 AndAlso m_actividades.Count > 1 Then
                            ' A long first break counts only up to the start of the next activity:
                            ' starting 22:00 with the next activity at 08:00 it adds 10 h.
                            t2 = m_actividades.Item(1).DateStart - m_actividades.Item(0).DateStart
                        Else
                            ' A break of a day or more that is neither the only activity nor the
                            ' first is left out of the total.
                            Continue For
                        End If
                    End If
                    tsTotalPausa = tsTotalPausa.Add(t2)
                End If
            Next

            Return tsTotalPausa
        End Get
    End Property
    Public Property MaximoConduccion() As TimeSpan
        Get
            Return m_maximoConduccion
        End Get
        Set(ByVal value As TimeSpan)
            m_maximoConduccion = value
        End Set
    End Property


    ''' <summary>
    ''' Gives an activity's duration as seen by the daily-rest rules: for daily-rest period types
    ''' the end is capped at Inicio plus 1 day, for team rest at Inicio plus 30 hours, otherwise
    ''' Duracion is returned unchanged.
    ''' </summary>
    Private Function DuracionActividad(ByVal act As Dictionary.TimeActivity) As TimeSpan
        If (Me.TipoActividad = Util.TipoActividad.DescansoDiarioFraccionado _
            OrElse Me.TipoActividad = Util.TipoActividad.DescansoDiarioNormal _
            OrElse Me.TipoActividad = Util.TipoActividad.DescansoDiarioReducido) Then

            Dim DateStart As DateTime = act.DateStart
            Dim dateEnd As DateTime = act.DateFinish

            ' Example: Inicio 08:00 and a rest from 20:00 to 12:00 the next day; the end is capped
            ' to 08:00, so the rest counts 12 h instead of 16 h.
            If (DateTime.Compare(Me.Inicio.AddDays(1), dateEnd) < 0) Then
                dateEnd = Me.Inicio.AddDays(1)
            End If
            Return dateEnd - DateStart
        ElseIf (Me.TipoActividad = Util.TipoActividad.DescansoDiarioEnEquipo) Then
            Dim DateStart As DateTime = act.DateStart
            Dim dateEnd As DateTime = act.DateFinish

            ' Same clipping with a 30-hour window: with Inicio 06:00 an end after 12:00 the next
            ' day is cut back to 12:00.
            If (DateTime.Compare(Me.Inicio.AddHours(30), dateEnd) < 0) Then
                dateEnd = Me.Inicio.AddHours(30)
            End If
            Return dateEnd - DateStart
        Else
            Return act.Duracion
        End If

    End Function
    ''' <summary>
    ''' Picks the daily rest that qualifies under the first rule to match, in this order: normal,
    ''' split, island three-part split, reduced, island reduced split, then plainly the longest
    ''' break; changing the order changes which rule a period is judged by.
    ''' </summary>
    Public ReadOnly Property TotalDescanso() As TimeSpan
        Get

            Dim listDurationBreaks As New List(Of TimeSpan)

            For i As Integer = 0 To m_actividades.Count - 1
                ' Unknown activities are counted as rest candidates alongside pauses; list order
                ' follows m_actividades, which the first-match strategies depend on.
                If (m_actividades.Item(i).IsActivityPause _
                    OrElse m_actividades.Item(i).IsActivityUnknown _
                    ) Then
                    Dim nuevaDuracion As TimeSpan = DuracionActividad(m_actividades.Item(i))
                    listDurationBreaks.Add(nuevaDuracion)
                End If
            Next
            Dim durationBreak As TimeSpan = TimeSpan.Zero
            ' The strategies return TimeSpan.Zero for no match, so zero is the signal to try the
            ' next rule.
            durationBreak = pDuracionDescansoDiario(listDurationBreaks)
            If (durationBreak > TimeSpan.Zero) Then
                Return durationBreak
            End If
            durationBreak = pDuracionDescansoDiarioFraccionado(listDurationBreaks)
            If (durationBreak > TimeSpan.Zero) Then
                Return durationBreak
            End If

            ' The two island strategies run only when IslaInferior2300M2 is set; otherwise the
            ' chain goes straight from split to reduced.
            If Me.IslaInferior2300M2 Then
                durationBreak = pDuracionDescansoDiarioNormalFraccionado_IslaInferior2300M2(listDurationBreaks)
                If (durationBreak > TimeSpan.Zero) Then
                    Return durationBreak
                End If
            End If

            durationBreak = pDuracionDescansoDiarioReducido(listDurationBreaks)
            If (durationBreak > TimeSpan.Zero) Then
                Return durationBreak
            End If

            If Me.IslaInferior2300M2 Then
                durationBreak = pDuracionDescansoDiarioReducidoFraccionado_IslaInferior2300M2(listDurationBreaks)
                If (durationBreak > TimeSpan.Zero) Then
                    Return durationBreak
                End If
            End If

            ' Fallback when no rule matches: the longest candidate, or zero when there are no
            ' pause or unknown activities.
            durationBreak = pDuracionDescansoDiarioMasGrande(listDurationBreaks)
            Return durationBreak
        End Get


    End Property
    ''' <summary>
    ''' Returns the largest absolute duration in the list, or zero for an empty list.
    ''' </summary>
    Private Function pDuracionDescansoDiarioMasGrande(ByVal duracionDescansos As List(Of TimeSpan)) As TimeSpan
        Dim tsDurationBreakMasDuration As TimeSpan = TimeSpan.Zero

        For Each duration As TimeSpan In duracionDescansos
            If duration.Duration > tsDurationBreakMasDuration Then tsDurationBreakMasDuration = duration.Duration

        Next
        Return tsDurationBreakMasDuration

    End Function
    ''' <summary>
    ''' Returns the first duration in list order that reaches the reduced minimum, not the largest
    ''' one, or zero if none does.
    ''' </summary>
    Private Function pDuracionDescansoDiarioReducido(ByVal duracionDescansos As List(Of TimeSpan)) As TimeSpan
        Dim diarioreducidominimo As Integer = Rules.getInstancia.DescansoDiarioReducidoMinimo
        For Each duration As TimeSpan In duracionDescansos
            If duration.Duration.TotalMinutes >= diarioreducidominimo Then Return duration.Duration

        Next
        Return TimeSpan.Zero
    End Function
    ''' <summary>
    ''' Returns the longest duration that reaches the normal daily minimum, or zero if none
    ''' qualifies.
    ''' </summary>
    Private Function pDuracionDescansoDiario(ByVal duracionDescansos As List(Of TimeSpan)) As TimeSpan
        Dim tsDurationBreakMasDuration As TimeSpan = TimeSpan.Zero
        Dim DescansoDiarioMinimoCorregido As Integer = Rules.getInstancia.DescansoDiarioMinimo

        For Each duration As TimeSpan In duracionDescansos
            If duration.Duration.TotalMinutes >= DescansoDiarioMinimoCorregido AndAlso duration.Duration > tsDurationBreakMasDuration Then tsDurationBreakMasDuration = duration.Duration

        Next
        Return tsDurationBreakMasDuration
    End Function
    ''' <summary>
    ''' Two-part island rest: takes the first duration reaching the large-part threshold, then the
    ''' first other duration, before or after it, reaching the small-part threshold, and returns
    ''' their sum or zero if either part is missing.
    ''' </summary>
    Private Function pDuracionDescansoDiarioReducidoFraccionado_IslaInferior2300M2(ByVal duracionDescansos As List(Of TimeSpan)) As TimeSpan

        Dim i As Integer = 0
        Dim indexPrimera As Integer = -1
        Dim DescansoDiarioReducidoFraccionadoDiarioPrimeraParteInferior2300M2 As Integer = Rules.getInstancia.DescansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2
        Dim tsDurationPrimeraParte As TimeSpan = TimeSpan.Zero

        For i = 0 To duracionDescansos.Count - 1
            If (duracionDescansos(i).Duration.TotalMinutes >= DescansoDiarioReducidoFraccionadoDiarioPrimeraParteInferior2300M2) Then
                tsDurationPrimeraParte = duracionDescansos(i).Duration
                indexPrimera = i
                Exit For
            End If
        Next

        ' A zero result here means no candidate reached the large-part threshold.
        If tsDurationPrimeraParte.Duration = TimeSpan.Zero Then Return TimeSpan.Zero

        Dim DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 As Integer = Rules.getInstancia.DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2
        Dim tsDurationSegundaParte As TimeSpan = TimeSpan.Zero

        For i = 0 To duracionDescansos.Count - 1
            ' Skipping indexPrimera stops the same break from counting as both parts; other
            ' equal-length breaks are still allowed.
            If (i <> indexPrimera) Then
                If (duracionDescansos(i).Duration.TotalMinutes >= DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2) Then
                    tsDurationSegundaParte = duracionDescansos(i).Duration
                    Exit For
                End If

            End If
        Next

        If tsDurationSegundaParte.Duration = TimeSpan.Zero Then Return TimeSpan.Zero
        Return tsDurationPrimeraParte + tsDurationSegundaParte

    End Function
    ''' <summary>
    ''' Three-part island rest: one large part and two small parts, each from a different index; all
    ''' three must be found, otherwise zero is returned.
    ''' </summary>
    Private Function pDuracionDescansoDiarioNormalFraccionado_IslaInferior2300M2(ByVal duracionDescansos As List(Of TimeSpan)) As TimeSpan
        Dim i As Integer = 0
        Dim indexPrimera As Integer = -1
        Dim indexSegunda As Integer = -1
        Dim DescansoDiarioReducidoFraccionadoDiarioPrimeraParteInferior2300M2 As Integer = Rules.getInstancia.DescansoDiarioNormalFraccionadoParteGrande_IslaInferior2300M2
        Dim tsDurationPrimeraParte As TimeSpan = TimeSpan.Zero

        For i = 0 To duracionDescansos.Count - 1
            If (duracionDescansos(i).Duration.TotalMinutes >= DescansoDiarioReducidoFraccionadoDiarioPrimeraParteInferior2300M2) Then
                tsDurationPrimeraParte = duracionDescansos(i).Duration
                indexPrimera = i
                Exit For
            End If
        Next

        If tsDurationPrimeraParte.Duration = TimeSpan.Zero Then Return TimeSpan.Zero

        Dim DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2 As Integer = Rules.getInstancia.DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2
        Dim tsDurationSegundaParte As TimeSpan = TimeSpan.Zero

        For i = 0 To duracionDescansos.Count - 1
            If (i <> indexPrimera) Then
                If (duracionDescansos(i).Duration.TotalMinutes >= DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2) Then
                    tsDurationSegundaParte = duracionDescansos(i).Duration
                    indexSegunda = i
                    Exit For
                End If

            End If
        Next

        If tsDurationSegundaParte.Duration = TimeSpan.Zero Then Return TimeSpan.Zero


        ' The third part uses the same small-part threshold as the second.
        Dim DescansoDiarioNormalFraccionadoParteTercera_IslaInferior2300M2 As Integer = Rules.getInstancia.DescansoDiarioNormalFraccionadoPartesPequeño_IslaInferior2300M2
        Dim tsDurationTerceraParte As TimeSpan = TimeSpan.Zero

        ' This loop has no Exit For, so the last qualifying break in list order becomes the third
        ' part, not the first.
        For i = 0 To duracionDescansos.Count - 1
            If (indexPrimera <> i AndAlso indexSegunda <> i) Then
                If (duracionDescansos(i).Duration.TotalMinutes >= DescansoDiarioNormalFraccionadoParteTercera_IslaInferior2300M2) Then
                    tsDurationTerceraParte = duracionDescansos(i).Duration
                End If

            End If
        Next

        If tsDurationTerceraParte.Duration = TimeSpan.Zero Then Return TimeSpan.Zero
        Return tsDurationPrimeraParte + tsDurationSegundaParte + tsDurationTerceraParte
    End Function
    ''' <summary>
    ''' Two-part split rest: the first duration reaching the first-part minimum, then the longest
    ''' later duration reaching the second-part minimum; order matters, so a qualifying second part
    ''' listed before the first is ignored.
    ''' </summary>
    Private Function pDuracionDescansoDiarioFraccionado(ByVal duracionDescansos As List(Of TimeSpan)) As TimeSpan
        Dim i As Integer = 0
        Dim DescansoDiarioFraccionadoDiarioPrimeraParte As Integer = Rules.getInstancia.DescansoDiarioFraccionadoDiarioPrimeraParte
        Dim tsDurationPrimeraParte As TimeSpan = TimeSpan.Zero
        For i = 0 To duracionDescansos.Count - 1

            If (duracionDescansos(i).Duration.TotalMinutes >= DescansoDiarioFraccionadoDiarioPrimeraParte) Then
                tsDurationPrimeraParte = duracionDescansos(i).Duration
                Exit For
            End If
        Next

        If tsDurationPrimeraParte.Duration = TimeSpan.Zero Then Return TimeSpan.Zero
        Dim DescansoDiarioFraccionadoDiarioSegundaParte As Integer = Rules.getInstancia.DescansoDiarioFraccionadoDiarioSegundaParte
        Dim tsDurationSegundaParte As TimeSpan = TimeSpan.Zero

        ' Exit For leaves i on the first part's index, so the search restarts at the next entry;
        ' when no first part was found the function has already returned.
        For i = i + 1 To duracionDescansos.Count - 1
            If (duracionDescansos(i).Duration.TotalMinutes >= DescansoDiarioFraccionadoDiarioSegundaParte AndAlso duracionDescansos(i).Duration > tsDurationSegundaParte) Then tsDurationSegundaParte = duracionDescansos(i).Duration
        Next
        If tsDurationSegundaParte.Duration = TimeSpan.Zero Then Return TimeSpan.Zero
        Return tsDurationPrimeraParte + tsDurationSegundaParte

    End Function
    ''' <summary>
    ''' Alternative rest calculation that reads the activities directly instead of the candidate
    ''' list, and counts only pause activities; TotalDescanso does not call it.
    ''' </summary>
    Public ReadOnly Property xTotalDescanso() As TimeSpan
        Get

            Dim tsTotal As TimeSpan = TimeSpan.Zero

            If (Me.TipoActividad = Util.TipoActividad.DescansoDiarioFraccionado) Then
                Dim actPrimerDescanso_diario As Dictionary.TimeActivity = Nothing
                Dim index As Integer
                Dim indexPrimerDescanso As Integer

                Dim tsDuracionPrimerDescanso As TimeSpan = TimeSpan.Zero
                ' Scanning backwards with >= means that, among equally long pauses, the one with
                ' the lowest index is kept.
                For index = m_actividades.Count - 1 To 0 Step -1
                    actPrimerDescanso_diario = m_actividades(index)
                    If (actPrimerDescanso_diario.IsActivityPause AndAlso Me.DuracionActividad(actPrimerDescanso_diario) >= tsDuracionPrimerDescanso) Then
                        tsDuracionPrimerDescanso = Me.DuracionActividad(actPrimerDescanso_diario)
                        indexPrimerDescanso = index
                    End If
                Next

                ' A longest pause that already reaches the normal minimum, or falls below the
                ' reduced minimum, is returned alone without looking for a second part.
                If (tsDuracionPrimerDescanso >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioMinimo) _
                    OrElse tsDuracionPrimerDescanso < TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo)) _
                    Then
                    Return tsDuracionPrimerDescanso
                End If

                Dim actSegundoDescanso_diario As Dictionary.TimeActivity
                Dim tsDuracionSegundoDescanso As TimeSpan = TimeSpan.Zero
                ' Only pauses listed before the longest one are searched, and the first that
                ' reaches the first-part minimum is taken, not the longest.
                For index2 As Integer = 0 To indexPrimerDescanso - 1
                    actSegundoDescanso_diario = m_actividades(index2)
                    If (actSegundoDescanso_diario.IsActivityPause AndAlso Me.DuracionActividad(actSegundoDescanso_diario) >= tsDuracionSegundoDescanso _
                        AndAlso Me.DuracionActividad(actSegundoDescanso_diario) >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioFraccionadoDiarioPrimeraParte) _
                        AndAlso Not actSegundoDescanso_diario.Equals(actPrimerDescanso_diario)) Then
                        tsDuracionSegundoDescanso = Me.DuracionActividad(actSegundoDescanso_diario)
                        Exit For
                    End If

                Next
                Return tsDuracionPrimerDescanso + tsDuracionSegundoDescanso
            Else
                ' For other period types the result is the longest pause measured by
                ' DuracionActividad, or zero when there are none.
                For Each act As Dictionary.TimeActivity In m_actividades
                    If (act.IsActivityPause AndAlso Me.DuracionActividad(act) >= tsTotal) Then
                        tsTotal = Me.DuracionActividad(act)
                    End If
                Next

                Return tsTotal
            End If

        End Get
    End Property


    ''' <summary>
    ''' Longest pause by raw Duracion; with &gt;= a later pause of equal length replaces an earlier
    ''' one; Nothing when no pause exists.
    ''' </summary>
    ReadOnly Property actPrimerDescansoMaximo As Dictionary.TimeActivity
        Get
            Dim actPrimerDescanso_diario As Dictionary.TimeActivity = Nothing
            For Each act As Dictionary.TimeActivity In m_actividades

                If (act.IsActivityPause) Then
                    If actPrimerDescanso_diario Is Nothing OrElse act.Duracion >= actPrimerDescanso_diario.Duracion Then
                        actPrimerDescanso_diario = act
                    End If
                End If
            Next

            Return actPrimerDescanso_diario

        End Get
    End Property

    ''' <summary>
    ''' Longest pause, other than actPrimerDescansoMaximo, whose start lies inclusively between
    ''' fechaMinima and fechaMaxima; Nothing when no pause qualifies.
    ''' </summary>
    ReadOnly Property actSegundoDescansoMaximo(ByVal fechaMinima As DateTime, ByVal fechaMaxima As DateTime) As Dictionary.TimeActivity
        Get
            Dim actSegundoDescanso As Dictionary.TimeActivity = Nothing
            For Each act As Dictionary.TimeActivity In m_actividades

                If (act.IsActivityPause) Then
                    If actSegundoDescanso Is Nothing OrElse act.Duracion >= actSegundoDescanso.Duracion Then
                        ' actPrimerDescansoMaximo is recomputed over the whole list for each
                        ' candidate, so the cost grows with the square of the list length.
                        If Not act.Equals(Me.actPrimerDescansoMaximo) AndAlso act.DateStart >= fechaMinima AndAlso act.DateStart <= fechaMaxima Then
                            actSegundoDescanso = act
                        End If

                    End If
                End If
            Next

            Return actSegundoDescanso

        End Get
    End Property

    Public Property MinimoDescanso() As TimeSpan
        Get
            Return m_minimoDescanso
        End Get
        Set(ByVal value As TimeSpan)
            m_minimoDescanso = value
        End Set
    End Property

    Public Property NumeroExcepcionesConduccionTiempoDiario() As Integer
        Get
            Return m_NumeroExcepcionesConduccionTiempoDiario
        End Get
        Set(ByVal value As Integer)
            m_NumeroExcepcionesConduccionTiempoDiario = value
        End Set
    End Property

    Public Property ConduccionTiempoDiarioMaximo() As Integer
        Get
            Return m_ConduccionTiempoDiarioMaximo
        End Get
        Set(ByVal value As Integer)
            m_ConduccionTiempoDiarioMaximo = value
        End Set
    End Property

    Public Property ExcepcionConduccionTiempoDiarioMaximo() As Integer
        Get
            Return m_ExcepcionConduccionTiempoDiarioMaximo
        End Get
        Set(ByVal value As Integer)
            m_ExcepcionConduccionTiempoDiarioMaximo = value
        End Set
    End Property

    Public Property MinutoDescansoSegundaParte() As TimeSpan
        Get
            Return m_MinutoDescansoSegundaParte
        End Get
        Set(ByVal value As TimeSpan)
            m_MinutoDescansoSegundaParte = value
        End Set
    End Property

    Public Property DescansoDiarioTiempoMaximoFinalizacionConduccion() As TimeSpan
        Get
            Return m_descansoDiarioTiempoMaximoFinalizacionConduccion
        End Get
        Set(ByVal value As TimeSpan)
            m_descansoDiarioTiempoMaximoFinalizacionConduccion = value
        End Set
    End Property

    ''' <summary>
    ''' Gives one hour after the start of the first driving activity, or DateTime.MinValue as a
    ''' marker when the period has no driving.
    ''' </summary>
    Private Function GetHoraInicioEquipo() As DateTime
        For index = 0 To Me.m_actividades.Count - 1
            If (Me.m_actividades.Item(index).IsActivityDrive) Then Return Me.m_actividades.Item(index).DateStart.AddHours(1)
        Next
        Return DateTime.MinValue
    End Function
    ''' <summary>
    ''' Decides whether the period counts as team or individual driving from the DrivingMode of its
    ''' activities, returning as soon as one activity settles it.
    ''' </summary>
    Public ReadOnly Property DrivingMode As FileTGD.Dictionary.eDrivingMode
        Get

            Dim HoraInicioEquipo As DateTime = Me.GetHoraInicioEquipo

            ' With driving present, pauses are ignored, and activities start to count only once
            ' the first hour after driving began has passed.
            If (HoraInicioEquipo <> DateTime.MinValue) Then
                For index = 0 To Me.m_actividades.Count - 1
                    If (Me.m_actividades.Item(index).IsActivityPause) Then Continue For
                    ' Example: first drive at 06:00 gives a mark of 07:00; a 15-minute team drive
                    ' starting at 07:30 makes the period EN_EQUIPO.
                    If (Me.m_actividades.Item(index).DateStart > HoraInicioEquipo) Then

                        If (Me.m_actividades.Item(index).IsActivityDrive) Then
                            If (Me.m_actividades.Item(index).Duracion >= TimeSpan.FromMinutes(10)) Then
                                If (Me.m_actividades.Item(index).DrivingMode = FileTGD.Dictionary.eDrivingMode.EN_EQUIPO) Then Return FileTGD.Dictionary.eDrivingMode.EN_EQUIPO
                            End If
                        End If
                    Else
                        ' Activities starting at or before the one-hour mark need more than an
                        ' hour in team mode to make the period team driving.
                        If (Me.m_actividades.Item(index).Duracion > TimeSpan.FromHours(1)) Then
                            If (Me.m_actividades.Item(index).DrivingMode = FileTGD.Dictionary.eDrivingMode.EN_EQUIPO) Then Return FileTGD.Dictionary.eDrivingMode.EN_EQUIPO
                        End If
                    End If
                Next

            Else

                For i As Integer = 0 To Me.m_actividades.Count - 1
                    ' With no driving, any activity of at least 10 minutes in team mode decides
                    ' it, except a closing pause when the list has more than three items.
                    If (i > 2 AndAlso i = Me.m_actividades.Count - 1 AndAlso Me.m_actividades.Item(i).IsActivityPause) Then Continue For

                    If (Me.m_actividades.Item(i).Duracion >= TimeSpan.FromMinutes(10)) Then
                        If (Me.m_actividades.Item(i).DrivingMode = FileTGD.Dictionary.eDrivingMode.EN_EQUIPO) Then Return FileTGD.Dictionary.eDrivingMode.EN_EQUIPO
                    End If
                Next
            End If


            ' When no team evidence was found, an individual-mode activity of at least 10 minutes
            ' makes the period INDIVIDUAL.
            For i As Integer = 0 To Me.m_actividades.Count - 1
                If (Me.m_actividades.Item(i).DrivingMode = FileTGD.Dictionary.eDrivingMode.INDIVIDUAL) Then
                    If Me.m_actividades.Item(i).Duracion >= TimeSpan.FromMinutes(10) Then
                        Return FileTGD.Dictionary.eDrivingMode.INDIVIDUAL
                    End If
                End If
            Next

            ' With neither team nor individual evidence, including an empty list, the result is
            ' EN_EQUIPO.
            Return FileTGD.Dictionary.eDrivingMode.EN_EQUIPO
        End Get
    End Property
    Public Property TipoActividad() As Util.TipoActividad
        Get
            Return m_tipoActividad
        End Get
        Set(ByVal value As Util.TipoActividad)
            m_tipoActividad = value
        End Set
    End Property

    Public Property InfraccionDetalle() As Infraccion
        Get
            Return _detalleInfraccion
        End Get
        Set(ByVal value As Infraccion)
            _detalleInfraccion = value
        End Set
    End Property

    ''' <summary>
    ''' Activity list tied to a period range; its Add and addFirst silently drop any activity whose
    ''' DateStart lies outside InicioPeriodo to FinPeriodo, both ends included.
    ''' </summary>
    Public Class ActividadesInnerClass
        Inherits List(Of Dictionary.TimeActivity)
        Sub New(ByVal inicioPeriodo As DateTime, ByVal finPeriodo As DateTime)
            _inicioPeriodo = inicioPeriodo
            _finPeriodo = finPeriodo
        End Sub
        Private _inicioPeriodo As DateTime
        Public Property InicioPeriodo As DateTime
            Get
                Return _inicioPeriodo
            End Get
            Set(value As DateTime)
                _inicioPeriodo = value
            End Set
        End Property
        Public ReadOnly Property InicioPeriodoLocal() As DateTime
            Get
                Return InicioPeriodo.ToLocalTime
            End Get
        End Property

        Private _finPeriodo As DateTime
        Public Property FinPeriodo As DateTime
            Get
                Return _finPeriodo
            End Get
            Set(value As DateTime)
                _finPeriodo = value
            End Set
        End Property
        Public ReadOnly Property FinPeriodoLocal() As DateTime
            Get
                Return FinPeriodo.ToLocalTime
            End Get
        End Property
        ''' <summary>
        ''' Declared Overloads rather than Overrides, so calls through a List(Of TimeActivity)
        ''' reference, and AddRange or Insert, go to the base methods and are not filtered.
        ''' </summary>
        Overloads Sub Add(ByVal item As Dictionary.TimeActivity)

            ' Only the start time is checked, so an activity that starts inside the range but ends
            ' after FinPeriodo is kept whole.
            If item.DateStart >= InicioPeriodo _
                AndAlso item.DateStart <= FinPeriodo Then
                MyBase.Add(item)
            End If
        End Sub
        ''' <summary>
        ''' Same range check as Add, but puts the activity at index 0, which changes the order the
        ''' first-match rest strategies see.
        ''' </summary>
        Public Sub addFirst(ByVal item As Dictionary.TimeActivity)

            If item.DateStart >= InicioPeriodo _
                AndAlso item.DateStart <= FinPeriodo Then
                MyBase.Insert(0, item)
            End If
        End Sub
    End Class
    ''' <summary>
    ''' The setter does not copy Inicio and Fin into the new list's bounds, so the list keeps
    ''' whatever range it was built with.
    ''' </summary>
    Public Property Actividades() As ActividadesInnerClass
        Get
            Return m_actividades
        End Get
        Set(ByVal value As ActividadesInnerClass)
            m_actividades = value
        End Set
    End Property
    ''' <summary>
    ''' Sums only activities whose Activity equals DRIVE; compare TotalConduccion, which uses
    ''' IsActivityDrive.
    ''' </summary>
    Public ReadOnly Property TiempoConduccion() As TimeSpan
        Get
            Dim tsTiempoConduccion As New TimeSpan
            For Each act As Dictionary.TimeActivity In m_actividades
                If act.Activity = FileTGD.Dictionary.eActivitatInfo.DRIVE Then
                    tsTiempoConduccion = tsTiempoConduccion + act.Duracion

                End If

            Next

            Return tsTiempoConduccion
        End Get
    End Property
    Public ReadOnly Property TiempoDisponibilidad() As TimeSpan
        Get
            Dim tsTiempoDisponibilidad As New TimeSpan
            For Each act As Dictionary.TimeActivity In m_actividades
                If act.Activity = FileTGD.Dictionary.eActivitatInfo.AVAILABLE Then
                    tsTiempoDisponibilidad = tsTiempoDisponibilidad + act.Duracion

                End If

            Next

            Return tsTiempoDisponibilidad
        End Get
    End Property
    Public ReadOnly Property TiempoTrabajo() As TimeSpan
        Get
            Dim tsTiempoTrabajo As New TimeSpan
            For Each act As Dictionary.TimeActivity In m_actividades
                If act.Activity = FileTGD.Dictionary.eActivitatInfo.WORK Then
                    tsTiempoTrabajo = tsTiempoTrabajo + act.Duracion
                End If

            Next

            Return tsTiempoTrabajo
        End Get
    End Property
    ''' <summary>
    ''' Building this string runs the full TotalConduccion, TotalDescanso and DrivingMode
    ''' calculations over the activity list.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim str As String
        str = "Inicio: " & Inicio.ToString("g").PadRight(20) _
            & " Fin: " & Fin.ToString("g").PadRight(20) _
            & " Cond: " & TotalConduccion.ToString.PadRight(9) _
            & " Max: " & MaximoConduccion.ToString.PadRight(9) _
            & " Desc: " & TotalDescanso.ToString.PadRight(9) _
            & " Min: " & MinimoDescanso.ToString.PadRight(9) _
            & " Tipo: " & TipoActividad.ToString _
            & " Reg: " & DrivingMode.ToString

        ' DateTime.MinValue means no recovery date is set, and the field is then left out.
        If Me.RecuperacionDescansoSemanalReducido <> DateTime.MinValue Then
            str += " Recuperado: " & Me.RecuperacionDescansoSemanalReducido.ToString("g").PadRight(20)
        End If
        ' Infraction id and name are added only when an infraction is attached.
        If Not InfraccionDetalle Is Nothing Then
            str = str & " Inf: " & InfraccionDetalle.IdInfraccion & " " & InfraccionDetalle.Nombre
        End If
        Return str
    End Function
    ''' <summary>
    ''' Returns the id passed to the constructor as text.
    ''' </summary>
    Public ReadOnly Property getIdSemana As String
        Get
            Return Me.m_id.ToString
        End Get
    End Property
    Public Property SemanaDescanso As String
        Get
            Return Me.m_semanaDescanso
        End Get
        Set(value As String)
            Me.m_semanaDescanso = value
        End Set
    End Property
    ''' <summary>
    ''' Holds DateTime.MinValue until a caller assigns it; ToString relies on that value to mean no
    ''' recovery.
    ''' </summary>
    Private _recuperacionDescansoSemanalReducido As DateTime
    Public Property RecuperacionDescansoSemanalReducido As DateTime
        Get
            Return _recuperacionDescansoSemanalReducido
        End Get
        Set(value As DateTime)
            _recuperacionDescansoSemanalReducido = value
        End Set
    End Property
    Private m_IsRecuperacionDescansosSemanalesReducidosExtranjero As Boolean
    Public Property IsRecuperacionDescansosSemanalesReducidosExtranjero As Boolean
        Get
            Return m_IsRecuperacionDescansosSemanalesReducidosExtranjero
        End Get
        Set(value As Boolean)
            m_IsRecuperacionDescansosSemanalesReducidosExtranjero = value
        End Set
    End Property
    Private _UnioDePausesPerInterrupcions As Boolean
    Public Property UnioDePausesPerInterrupcions As Boolean
        Get
            Return _UnioDePausesPerInterrupcions
        End Get
        Set(value As Boolean)
            _UnioDePausesPerInterrupcions = value
        End Set
    End Property
End Class
