''' <summary>
''' Splits a time-ordered stream of tachograph activities into uninterrupted driving periods. A
''' period ends once the breaks stored in it amount to a full break: one long break, a recognised
''' sequence of split parts, or, under the island rule, a limited number of shorter parts. Each add
''' asks DebeCrearPeriodo, which defers to IsPausaSuficiente, whether to open a period, then asks
''' DebeAñadirActividad whether to append. IsPausaSuficiente can also stretch the last stored break
''' over an incoming rest and report, through a ByRef flag, that add must not append that rest.
''' getInfracciones reports periods whose driving exceeds the configured maximum.
''' </summary>
Public Class ConduccionIninterrumpidaCollection

    Private m_periodos As List(Of Periodo)
    Private _gestor As GestorInfraccionesBase
    Private m_IslaInferior2300M2 As Boolean

    Public ReadOnly Property Periodos As List(Of Periodo)
        Get
            Return GestorInfracciones.GetPeriodosFechaMaxima(Me.m_periodos, _gestor.FechaMaxima)
        End Get
    End Property

    Public Sub New(ByVal gestorInf As GestorInfraccionesBase, _IslaInferior2300M2 As Boolean)
        _gestor = gestorInf
        Me.m_IslaInferior2300M2 = _IslaInferior2300M2
    End Sub

    ''' <summary>
    ''' _illa selects the island split-break rules for this activity's checks and is stored on any
    ''' period it opens.
    ''' </summary>
    Public Sub add(ByVal _act As DigitalTacho.Dictionary.TimeActivity, _illa As Boolean)
        ' Set by the first DebeCrearPeriodo call. The second call, made through
        ' DebeAñadirActividad, uses its own flag, so only this first answer decides whether the
        ' activity is appended.
        Dim _EvitarAñadirActividad As Boolean = False

        If DebeCrearPeriodo(_act, _illa, _EvitarAñadirActividad) Then
            If Me.m_periodos Is Nothing Then
                Me.m_periodos = New List(Of Periodo)
            End If
            Me.m_periodos.Add( _
                New Periodo(Me.m_periodos.Count, _
                            _act.DateStart, _
                            _act.DateFinish, _
                            TimeSpan.FromMinutes(Rules.getInstancia.ConduccionPeriodoConduccionMaximo), _
                            TimeSpan.Zero, _
                            Util.TipoActividad.ConduccionIninterrumpida, _
                            _illa))

        End If

        If DebeAñadirActividad(_act, _illa) Then
            If Me.m_periodos(Me.m_periodos.Count - 1).Actividades.Count = 0 Then
                Me.m_periodos(Me.m_periodos.Count - 1).Inicio = _act.DateStart
            End If
            ' Fin follows every accepted activity, including a rest that was merged into the
            ' previous break and not appended.
            Me.m_periodos(Me.m_periodos.Count - 1).Fin = _act.DateFinish


            Dim _Periode As Periodo = Me.m_periodos(Me.m_periodos.Count - 1)

            If _Periode.Actividades.Count > 0 Then
                Dim _minact As DigitalTacho.Dictionary.TimeActivity = _Periode.Actividades(_Periode.Actividades.Count - 1)

                ' An unknown last activity is rewritten to Activity 0, the same value
                ' IsPausaSuficiente writes into a break it stretches.
                If _minact.IsActivityUnknown Then
                    _minact.Activity = 0
                End If

                ' Consecutive pauses with different DrivingMode become one by stretching the
                ' earlier pause, and in that case the incoming pause is never appended, whatever
                ' the flag says. Pauses with equal DrivingMode are kept separate.
                If _act.IsActivityPause AndAlso _minact.IsActivityPause AndAlso _act.DrivingMode <> _minact.DrivingMode Then
                    _minact.DateFinish = _act.DateFinish
                Else
                    'Añadir actividad solo cuando no se juntan descansos
                    If Not _EvitarAñadirActividad Then
                        _Periode.Actividades.Add(_act)
                    End If
                End If

            Else
                'Añadir actividad solo cuando no se juntan descansos
                If Not _EvitarAñadirActividad Then
                    _Periode.Actividades.Add(_act)
                End If

            End If


        End If
    End Sub

    ''' <summary>
    ''' The limit comes from Rules for every period rather than from each period's MaximoConduccion.
    ''' Infractions after fechaMaxima are dropped. An exception, including a Nothing list before any
    ''' period exists, ends the loop and returns what was gathered.
    ''' </summary>
    Public Function getInfracciones(ByVal fechaMaxima As Date) As List(Of Infraccion)
        Dim infracciones As New List(Of Infraccion)
        Try
            Dim inf As Infraccion
            For Each periodo As Periodo In Me.m_periodos
                If periodo.TotalConduccion > TimeSpan.FromMinutes(Rules.getInstancia.ConduccionPeriodoConduccionMaximo) Then
                    inf = New Infraccion(Infraccion.CategoriaInfraccion.GravementeSancionable, _
                                        Infraccion.TipoInfraccion.ExcesoDeConduccionEnUnPeriodo, _
                                         My.Resources.DigitalRules.ExcesoDeConduccionEnUnPeriodo, _
                                         Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.ExcesoDeConduccionEnUnPeriodoDetalle, Util.HHmm(periodo.TotalConduccion.TotalMinutes), Util.HHmm(Rules.getInstancia.ConduccionPeriodoConduccionMaximo)), _
                                         periodo.TotalConduccion.TotalMinutes, _
                                         Rules.getInstancia.ConduccionPeriodoConduccionMaximo, _
                                        periodo.Inicio, _
                                        periodo.Fin, _
                                        String.Empty, _
                                        Me._gestor.FechaInicialBaremo, periodo.TipoActividad)
                    If inf.FechaInicio <= fechaMaxima Then
                        infracciones.Add(inf)
                        periodo.InfraccionDetalle = inf
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        Return infracciones
    End Function


    ''' <summary>
    ''' Once periods exist, the decision rests on the breaks already stored in the last period; the
    ''' incoming activity only matters for the break-stretching case.
    ''' </summary>
    Private Function DebeCrearPeriodo(ByVal act As DigitalTacho.Dictionary.TimeActivity, _Illa As Boolean, ByRef _EvitarAñadirActividad As Boolean) As Boolean
        If Me.m_periodos Is Nothing Then
            If Not act.CanBeginPeriodDrive Then
                If Not act.ActivityChangeByOUT OrElse act.ActivityRealOUT <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.OTHER_WORK Then
                    Return False
                End If
            End If

            Return True
        End If
        'Buscamos si habido alguna pausa que haga final el periodo de actividad, calculado has final de la semana.
        If IsPausaSuficiente(_Illa, act, _EvitarAñadirActividad) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Scans the last period's activities in order, looking only at pauses, unknown and available
    ''' time, and returns True once they make a full break. The same exception applies at every
    ''' success point: if the qualifying break is the last stored activity and the incoming one is a
    ''' pause or unknown, the break is stretched to the incoming end and set to Activity 0. The
    ''' caller is then told not to append, and False keeps the period open, so a rest grows until a
    ''' non-rest activity opens the next period.
    ''' </summary>
    Private Function IsPausaSuficiente(_Illa As Boolean, _ActivityCurrent As DigitalTacho.Dictionary.TimeActivity, ByRef _EvitarAñadirActividad As Boolean) As Boolean
        _EvitarAñadirActividad = False
        Dim _DescansoFraccionadoPeriodoConduccionPrimeraParteReconocida As Boolean = False
        Dim _DescansoFraccionadoPeriodoConduccionSegundaParteReconocida As Boolean = False
        Dim _DescansoFraccionadoPeriodoConduccionTerceraParteDurado As Integer = 0
        ' With no third part configured, the second part counts as already seen, so a first part
        ' followed by one of at least second-part length is enough. With a third part configured,
        ' three parts are needed, or the long parts' summed minutes must exceed the full break
        ' minimum.
        If Rules.getInstancia.DescansoFraccionadoPeriodoConduccionTerceraParte = 0 Then
            _DescansoFraccionadoPeriodoConduccionSegundaParteReconocida = True
        End If


        ' This is -1 when the last period is empty; both loops are then skipped and False is
        ' returned.
        Dim _IndexLast As Integer = m_periodos(m_periodos.Count - 1).Actividades.Count - 1
        For i As Integer = 0 To _IndexLast
            Dim _activity As DigitalTacho.Dictionary.TimeActivity = m_periodos(m_periodos.Count - 1).Actividades(i)
            If Not _activity.IsActivityPause AndAlso Not _activity.IsActivityUnknown AndAlso Not _activity.IsActivityAvailable Then
                Continue For
            End If

            ' Order matters. Assuming parts of 15 and 30 minutes and no third part, breaks of 20
            ' then 35 minutes end the period at the 35. Breaks of 35 then 20 do not, because the
            ' 35 is taken as the first part and the 20 only as the second.
            Dim _duration As Double = _activity.Duracion.TotalMinutes
            If _duration >= Rules.getInstancia.DescansoPeriodoConduccionMinimo Then
                If i = _IndexLast Then
                    If _ActivityCurrent.IsActivityPause OrElse _ActivityCurrent.IsActivityUnknown Then
                        m_periodos(m_periodos.Count - 1).Actividades(i).DateFinish = _ActivityCurrent.DateFinish
                        m_periodos(m_periodos.Count - 1).Actividades(i).Activity = 0
                        _EvitarAñadirActividad = True
                        Return False
                    End If
                End If
                Return True
            ElseIf _duration >= Rules.getInstancia.DescansoFraccionadoPeriodoConduccionSegundaParte Then
                If _DescansoFraccionadoPeriodoConduccionPrimeraParteReconocida Then
                    If _DescansoFraccionadoPeriodoConduccionSegundaParteReconocida Then
                        If i = _IndexLast Then
                            If _ActivityCurrent.IsActivityPause OrElse _ActivityCurrent.IsActivityUnknown Then
                                m_periodos(m_periodos.Count - 1).Actividades(i).DateFinish = _ActivityCurrent.DateFinish
                                m_periodos(m_periodos.Count - 1).Actividades(i).Activity = 0
                                _EvitarAñadirActividad = True
                                Return False
                            End If
                        End If
                        Return True
                    End If
                    _DescansoFraccionadoPeriodoConduccionSegundaParteReconocida = True
                Else
                    _DescansoFraccionadoPeriodoConduccionPrimeraParteReconocida = True
                End If
                If Rules.getInstancia.DescansoFraccionadoPeriodoConduccionTerceraParte <> 0 Then
                    ' Only breaks of at least second-part length are summed, and CInt rounds the
                    ' running total at each step.
                    _DescansoFraccionadoPeriodoConduccionTerceraParteDurado = CInt(_DescansoFraccionadoPeriodoConduccionTerceraParteDurado + _activity.Duracion.TotalMinutes)
                    If _DescansoFraccionadoPeriodoConduccionTerceraParteDurado > Rules.getInstancia.DescansoPeriodoConduccionMinimo Then
                        If i = _IndexLast Then

                            If _ActivityCurrent.IsActivityPause OrElse _ActivityCurrent.IsActivityUnknown Then
                                m_periodos(m_periodos.Count - 1).Actividades(i).DateFinish = _ActivityCurrent.DateFinish
                                m_periodos(m_periodos.Count - 1).Actividades(i).Activity = 0
                                _EvitarAñadirActividad = True
                                Return False
                            End If

                        End If
                        Return True
                    End If
                End If
            ElseIf _duration >= Rules.getInstancia.DescansoFraccionadoPeriodoConduccionPrimeraParte Then
                If Not _DescansoFraccionadoPeriodoConduccionPrimeraParteReconocida Then
                    _DescansoFraccionadoPeriodoConduccionPrimeraParteReconocida = True
                Else
                    _DescansoFraccionadoPeriodoConduccionSegundaParteReconocida = True
                End If
            End If
        Next

        ' Under the island rule, breaks of at least the island minimum are summed in order, and
        ' the period ends when the total reaches the full break minimum within the allowed number
        ' of parts. With a 45-minute minimum, three parts allowed and every break counting, 15, 15
        ' and 15 end it at the third. With 10, 10, 10 and 20, False is returned at the fourth
        ' break, which exceeds the part count.
        If _Illa Then
            Dim _TimeInferior2300 As Double = 0
            Dim _DescansosFraccionadosInferior2300 As Integer = 0

            For i As Integer = 0 To _IndexLast
                Dim _activity As DigitalTacho.Dictionary.TimeActivity = m_periodos(m_periodos.Count - 1).Actividades(i)

                ' Unknown time is not counted here, unlike in the first loop.
                If _activity.IsActivityPause OrElse _activity.IsActivityAvailable Then
                    Dim _duration As Double = _activity.Duracion.TotalMinutes

                    If _duration >= Rules.getInstancia.DescansoFraccionadoPeriodoConduccionMinimo_IslaInferior2300M2 Then
                        _TimeInferior2300 += _activity.Duracion.TotalMinutes
                        _DescansosFraccionadosInferior2300 += 1
                        If _DescansosFraccionadosInferior2300 <= Rules.getInstancia.DescansoFraccionadoPeriodoConduccionNumeroPartes_IslaInferior2300M2 Then
                            If _TimeInferior2300 >= Rules.getInstancia.DescansoPeriodoConduccionMinimo Then
                                If i = _IndexLast Then

                                    If _ActivityCurrent.IsActivityPause OrElse _ActivityCurrent.IsActivityUnknown Then
                                        m_periodos(m_periodos.Count - 1).Actividades(i).DateFinish = _ActivityCurrent.DateFinish
                                        m_periodos(m_periodos.Count - 1).Actividades(i).Activity = 0
                                        _EvitarAñadirActividad = True
                                        Return False
                                    End If

                                End If
                                Return True
                            End If
                        Else
                            Return False
                        End If
                    End If


                End If
            Next
        End If

        Return False

    End Function


    ''' <summary>
    ''' An empty last period uses the same start test as the first period; otherwise the activity is
    ''' appended unless a new period should start. This call's flag is discarded.
    ''' </summary>
    Private Function DebeAñadirActividad(ByVal act As DigitalTacho.Dictionary.TimeActivity, _Illa As Boolean) As Boolean
        If Me.m_periodos Is Nothing Then
            Return False
        ElseIf Me.m_periodos(Me.m_periodos.Count - 1).Actividades.Count = 0 Then
            If Not act.CanBeginPeriodDrive Then
                If Not act.ActivityChangeByOUT OrElse act.ActivityRealOUT <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.OTHER_WORK Then
                    Return False
                End If
            End If

            Return True
        Else
            Dim _EvitarAñadirActividad As Boolean = False
            Return Not DebeCrearPeriodo(act, _Illa, _EvitarAñadirActividad)
        End If
    End Function
End Class
