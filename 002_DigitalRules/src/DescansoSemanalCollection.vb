''' <summary>
''' Groups a driver's time activities into weekly rest periods and then checks those periods for
''' weekly rest infractions; add expects the activities in chronological order. Each accepted
''' activity is appended to the last Periodo in _periodos. DebeCrearPeriodo decides when a new
''' period starts, and it may cut the current period at 144 hours past its start or split it through
''' InsertarPeriodo. AsignarTipoDescanso moves a period from reduced to normal once its rest total
''' is large enough. getInfracciones then walks the periods in order and, for each reduced one, asks
''' RecuperarTiempo or the foreign-tachograph path whether the shortfall was made up later.
''' Recoveries are written onto the periods as RecuperacionDescansoSemanalReducido, and
''' pIsPeriodeJaRecuperat reads those marks so one later rest is not credited to two periods.
''' </summary>
Public Class DescansoSemanalCollection

#Region "Properties & Members"
    ''' <summary>
    ''' The getter does not return the stored list directly: it passes it with the manager's
    ''' FechaMaxima through GestorInfracciones.GetPeriodosFechaMaxima. The setter stores the list as
    ''' given, and add and the infraction checks then work on that list.
    ''' </summary>
    Public Property Periodos As List(Of Periodo)
        Get
            Return GestorInfracciones.GetPeriodosFechaMaxima(_periodos, _gestor.FechaMaxima)
        End Get
        Set(value As List(Of Periodo))
            _periodos = value
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until add gets its first activity that is not a pause. Once created, it only
    ''' ever grows through add or InsertarPeriodo, so the code treats its last element as the open
    ''' period.
    ''' </summary>
    Private _periodos As List(Of Periodo)
    ''' <summary>
    ''' Supplies FechaMaxima to the Periodos getter and FechaInicialBaremo to every infraction built
    ''' in getInfracciones.
    ''' </summary>
    Private _gestor As GestorInfraccionesBase
    Private m_IslaInferior2300M2 As Boolean = False
    ''' <summary>
    ''' The company's country. Its Code2 is compared with subdisc end nations to tell whether
    ''' reduced rests were taken abroad. When it is Nothing, both foreign checks answer False.
    ''' </summary>
    Private m_CountryCompany As DigitalTacho.FileTGD.Country = Nothing

    ''' <summary>
    ''' add compares a pause's start time of day with this shared value to spot the one-minute
    ''' tachograph pauses it drops.
    ''' </summary>
    Private Shared HoraPausaOmetre As TimeSpan
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Keeps the manager and the company country for later checks. The island flag is kept in a
    ''' field, and each Periodo also gets its own island flag through add.
    ''' </summary>
    Public Sub New(gestorInf As GestorInfraccionesBase, _IslaInferior2300M2 As Boolean, _CountryCompany As DigitalTacho.FileTGD.Country, _PeriodesDescansDiari As DescansoDiarioCollection)
        _gestor = gestorInf
        m_IslaInferior2300M2 = _IslaInferior2300M2
        m_CountryCompany = _CountryCompany
    End Sub

#End Region

#Region "Methods"
    Public Sub add(act As DigitalTacho.Dictionary.TimeActivity, _Illa As Boolean)
        ' Activities of unknown type are counted as rest, so they add to the period's rest rather
        ' than breaking it.
        If (act.IsActivityUnknown) Then
            act.setActivity(DigitalTacho.FileTGD.Dictionary.eActivitatInfo.DESCANSO)
        End If

        ' A one-minute pause from OMETRE in slot 255 that starts exactly at HoraPausaOmetre is
        ' ignored entirely: it neither extends a period nor adds an activity.
        If (act.IsActivityPause AndAlso act.Origen = DigitalTacho.Dictionary.OrigenActividad.OMETRE AndAlso act.CardSlotNumber = 255) Then
            If (act.DateStart.TimeOfDay = HoraPausaOmetre) Then
                If (act.Duracion.TotalMinutes = 1) Then
                    Return
                End If
            End If
        End If

        Dim periodo As Periodo
        'afegeix la pausa a la primera activitat de descans si es que està en un continú de pausa - pausa
        If (act.IsActivityPause AndAlso Not _periodos Is Nothing AndAlso
            _periodos(_periodos.Count - 1).Actividades.Count > 0 AndAlso
                _periodos(_periodos.Count - 1).Actividades(_periodos(_periodos.Count - 1).Actividades.Count - 1).IsActivityPause) Then
            ' Consecutive pauses are merged: the last pause is stretched to this one's finish
            ' instead of adding a new activity. The _periodos Is Nothing test in the condition
            ' matters, because a pause that arrives before any period exists goes on to
            ' DebeCrearPeriodo, which refuses it, and then add exits.
            _periodos(_periodos.Count - 1).Actividades(_periodos(_periodos.Count - 1).Actividades.Count - 1).DateFinish = act.DateFinish

            periodo = _periodos(_periodos.Count - 1)
            periodo.Fin = act.DateFinish

            ' The merged pause may have pushed the rest total over the weekly minimum, so the
            ' period type is checked again.
            AsignarTipoDescanso(periodo)

            Return
        End If

        ' DebeCrearPeriodo must run before the new Periodo is built, because it can move
        ' act.DateStart to the 144-hour limit. It can also split the last period itself, so the
        ' last element may already have changed by the time execution reaches the append below.
        If (DebeCrearPeriodo(act, _Illa)) Then
            If _periodos Is Nothing Then _periodos = New List(Of Periodo)
            ' Every new period starts as a reduced weekly rest with the reduced minimum. Only
            ' AsignarTipoDescanso can raise it to normal.
            _periodos.Add(New Periodo(_periodos.Count, act.DateStart, act.DateFinish, TimeSpan.Zero, TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalReducidoMinimo), Util.TipoActividad.DescansoSemanalReducido, _Illa))
        End If

        ' Reached only when no period exists and DebeCrearPeriodo declined, which happens for
        ' pauses; such leading activities are dropped.
        If _periodos Is Nothing Then Exit Sub

        ' Whether or not a period was just created, the activity always goes into the last period,
        ' and that period's end follows the activity's finish.
        periodo = _periodos(_periodos.Count - 1)
        periodo.Fin = act.DateFinish
        periodo.Actividades.Add(act)

        AsignarTipoDescanso(periodo)
    End Sub

    ''' <summary>
    ''' Works in one direction only: a period whose TotalDescanso reaches DescansoSemanalMinimo
    ''' becomes normal with that minimum, and nothing here ever turns it back into a reduced period.
    ''' </summary>
    Private Shared Sub AsignarTipoDescanso(per As Periodo)
        If per.TotalDescanso >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalMinimo) Then
            per.MinimoDescanso = TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalMinimo)
            per.TipoActividad = Util.TipoActividad.DescansoSemanalNormal
        End If
    End Sub

    ''' <summary>
    ''' Torna el numero de descansos reducids desde la seva posició cap enrere
    ''' </summary>
    Private Function pNumDescansosReducidosUltimos(_IndexMirant As Integer) As Integer
        ' Counts the reduced periods that directly precede the given index and stops at the first
        ' period of any other type. For example, with types reduced, normal, reduced, reduced
        ' before index 4, the count is 2. Index 0 gives 0.
        Dim _NumPeriodesReduits As Integer = 0
        For i As Integer = _IndexMirant - 1 To 0 Step -1
            If i >= 0 Then
                If _periodos(i).TipoActividad = Util.TipoActividad.DescansoSemanalReducido Then
                    _NumPeriodesReduits += 1
                Else
                    Return _NumPeriodesReduits
                End If
            Else
                Return _NumPeriodesReduits
            End If
        Next

        Return _NumPeriodesReduits
    End Function

    ''' <summary>
    ''' Returns the infractions found over all periods, in period order. Each period gives at most
    ''' one infraction, which is also stored in its InfraccionDetalle. Normal periods that reach the
    ''' reduced minimum give none.
    ''' </summary>
    Public Function getInfracciones(_discs As DigitalTacho.Dictionary.DiscCollection, fechaMaxima As Date) As List(Of Infraccion)
        Dim infracciones As New List(Of Infraccion)

        ' Any exception, including the one raised when no period was ever created, ends the scan
        ' silently. The list is then returned with whatever had been found so far.
        Try
            'si en lo ultimos 14 dias ha tenido 2 descansos semanales reducidos
            'o 1 que no haya sido compensado en las 3 semanas siguientes, infraccion
            For i As Integer = 0 To _periodos.Count - 1
                Dim _Periode As Periodo = _periodos(i)

                ' Below the reduced minimum, a period counts as insufficient rest whatever its
                ' type, and its own MinimoDescanso is reported as the required value.
                If _Periode.TotalDescanso < TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalReducidoMinimo) Then
                    Dim inf As New Infraccion(Infraccion.CategoriaInfraccion.Grave, Infraccion.TipoInfraccion.DescansoSemanalInsuficiente,
                                              My.Resources.DigitalRules.DescansoSemanalInsuficiente,
                                              Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.DescansoSemanalInsuficienteDetalle, DigitalRules.Util.HHmm(_Periode.MinimoDescanso.TotalMinutes),
                                                                                     DigitalRules.Util.HHmm(_Periode.TotalDescanso.TotalMinutes)),
                                              _Periode.TotalDescanso.TotalMinutes, _Periode.MinimoDescanso.TotalMinutes, _Periode.Inicio, _Periode.Fin, String.Empty, _gestor.FechaInicialBaremo, _Periode.TipoActividad)

                    ' An insufficient period is reported only if it ends no more than seven days
                    ' after fechaMaxima. Periods later than that are skipped without an
                    ' infraction.
                    If (inf.FechaFin <= fechaMaxima.AddDays(7)) Then
                        infracciones.Add(inf)
                        _Periode.InfraccionDetalle = inf
                    End If
                ElseIf (_Periode.TipoActividad = Util.TipoActividad.DescansoSemanalReducido) Then
                    ' The count includes this period, so a lone reduced period gives 1 and two
                    ' back-to-back reduced periods give 2 at the second one.
                    Dim _NumDescansosReducidosConsecutius As Integer = pNumDescansosReducidosUltimos(i)
                    _NumDescansosReducidosConsecutius += 1
                    Dim _HasDescansosSemanalesReducidosExtranjeroPorRecuperar As Boolean = False

                    ' The foreign-recovery check runs only when the feature flag is on and the
                    ' streak holds between 2 and the configured number of earlier reduced weeks.
                    If _NumDescansosReducidosConsecutius > 1 AndAlso Rules.getInstancia.HasDescansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores _
                        AndAlso _NumDescansosReducidosConsecutius <= Rules.getInstancia.DescansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores Then
                        _HasDescansosSemanalesReducidosExtranjeroPorRecuperar = pHasDescansosReducidosExtranjeroPorRecuperar(_Periode, _discs)
                    End If

                    ' An excess infraction is raised when the streak is longer than the allowed
                    ' number of reduced rests in a row, using the island limit for island periods,
                    ' and no foreign recovery is pending. Continue For stops the recovery check
                    ' for this period.
                    If (Not _Periode.IslaInferior2300M2 AndAlso _NumDescansosReducidosConsecutius > Rules.getInstancia.DescansoBisemanalMinimoDescansosSemanales AndAlso Not _HasDescansosSemanalesReducidosExtranjeroPorRecuperar) OrElse
                        (_Periode.IslaInferior2300M2 AndAlso _NumDescansosReducidosConsecutius > Rules.getInstancia.DescansoBisemanalMinimoDescansosSemanales_IslaInferior2300M2 AndAlso Not _HasDescansosSemanalesReducidosExtranjeroPorRecuperar) Then

                        Dim inf As New Infraccion(Infraccion.CategoriaInfraccion.Grave, Infraccion.TipoInfraccion.ExcesoDescansosSemanalesReducidos,
                                                  My.Resources.DigitalRules.ExcesoDescansosSemanalesReducidos,
                                          Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.ExcesoDescansosSemanalesReducidosDetalle, DigitalRules.Util.HHMM(Rules.getInstancia.DescansoSemanalMinimo),
                                                     DigitalRules.Util.HHMM(_Periode.TotalDescanso.TotalMinutes)),
                                          _Periode.TotalDescanso.TotalMinutes, Rules.getInstancia.DescansoSemanalMinimo, _Periode.Inicio, _Periode.Fin, String.Empty, _gestor.FechaInicialBaremo, _Periode.TipoActividad)

                        infracciones.Add(inf)
                        _Periode.InfraccionDetalle = inf
                        Continue For
                    End If

                    'com el tiempo es de màxim DescansoSemanalReducidoSemanasRecuperacion semanas devem revisar la inicial fins avui...
                    Dim TiempoARecuperar = TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalMinimo) - _Periode.TotalDescanso
                    ' The shortfall is the weekly minimum minus the rest taken. For example, 2700
                    ' required and 2160 taken gives 540 minutes to make up. A pending foreign
                    ' recovery is tested with RecuperarTiempoDescansosReducidosEnExtranjero.
                    ' Otherwise the shortfall must be made up in a later period before the Sunday
                    ' deadline.
                    If (Not _HasDescansosSemanalesReducidosExtranjeroPorRecuperar AndAlso Not isDescansoSemanalRecuperado(_Periode, TiempoARecuperar)) OrElse
                       (_HasDescansosSemanalesReducidosExtranjeroPorRecuperar AndAlso Not RecuperarTiempoDescansosReducidosEnExtranjero(_Periode, _discs)) Then
                        Dim infDiariReduitNoRecuperatS As Infraccion = Nothing
                        ' Both branches report the same shortfall and number of weeks. Only the
                        ' infraction type and title differ: an excess of reduced rests when the
                        ' foreign path was used, and an unrecovered reduced rest otherwise.
                        If _HasDescansosSemanalesReducidosExtranjeroPorRecuperar Then
                            infDiariReduitNoRecuperatS = New Infraccion(Infraccion.CategoriaInfraccion.Grave, Infraccion.TipoInfraccion.ExcesoDescansosSemanalesReducidos,
                                                    My.Resources.DigitalRules.ExcesoDescansosSemanalesReducidos,
                                            Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.DescansoSemanalReducidoNoRecuperadoDetalle, DigitalRules.Util.HHMM(TiempoARecuperar.TotalMinutes),
                                                                               Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion.ToString),
                                            _Periode.TotalDescanso.TotalMinutes, Rules.getInstancia.DescansoSemanalMinimo, _Periode.Inicio, _Periode.Fin, String.Empty, _gestor.FechaInicialBaremo, _Periode.TipoActividad)
                        Else
                            infDiariReduitNoRecuperatS = New Infraccion(Infraccion.CategoriaInfraccion.Grave, Infraccion.TipoInfraccion.DescansoSemanalReducidoNoRecuperado,
                                                                My.Resources.DigitalRules.DescansoSemanalReducidoNoRecuperado,
                                                                Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.DescansoSemanalReducidoNoRecuperadoDetalle, DigitalRules.Util.HHMM(TiempoARecuperar.TotalMinutes),
                                                                                       Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion.ToString),
                                                                       _Periode.TotalDescanso.TotalMinutes, Rules.getInstancia.DescansoSemanalMinimo, _Periode.Inicio, _Periode.Fin, String.Empty, _gestor.FechaInicialBaremo, _Periode.TipoActividad)

                        End If

                        infracciones.Add(infDiariReduitNoRecuperatS)
                        _Periode.InfraccionDetalle = infDiariReduitNoRecuperatS

                        Continue For
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

        ' The list may be empty, and it is never Nothing.
        Return infracciones
    End Function

    ''' <summary>
    ''' The deadline is 23:59 on the day that falls 7 × weeks after the period's start date, then
    ''' pushed forward to that week's Sunday. For example, with 3 weeks and a Wednesday start, the
    ''' date plus 22 days minus one minute is Wednesday 23:59, and adding 7 − 3 days gives Sunday
    ''' 23:59. Island periods use their own number of weeks.
    ''' </summary>
    Private Function isDescansoSemanalRecuperado(per As Periodo, tiempoARecuperar As TimeSpan) As Boolean
        If per.IslaInferior2300M2 Then
            Dim fechaMaximaARevisar As DateTime = per.Inicio.Date.AddDays(7 * Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion_IslaInferior2300M2 + 1).AddMinutes(-1)

            If (Not fechaMaximaARevisar.DayOfWeek = DayOfWeek.Sunday) Then
                fechaMaximaARevisar = fechaMaximaARevisar.AddDays(7 - fechaMaximaARevisar.DayOfWeek)
            End If

            If RecuperarTiempo(per, fechaMaximaARevisar, tiempoARecuperar) Then Return True
            Return False
        Else
            Dim fechaMaximaARevisar As DateTime = per.Inicio.Date.AddDays(7 * Rules.getInstancia.DescansoSemanalReducidoSemanasRecuperacion + 1).AddMinutes(-1)
            If (Not fechaMaximaARevisar.DayOfWeek = DayOfWeek.Sunday) Then
                fechaMaximaARevisar = fechaMaximaARevisar.AddDays(7 - fechaMaximaARevisar.DayOfWeek)
            End If

            If RecuperarTiempo(per, fechaMaximaARevisar, tiempoARecuperar) Then Return True
            Return False
        End If
    End Function

    ''' <summary>
    ''' Without an exclusion list, any period already marked as recovered on this date means the
    ''' date is taken.
    ''' </summary>
    Private Function pIsPeriodeJaRecuperat(_DataRecuperacio As DateTime) As Boolean
        Return pIsPeriodeJaRecuperat(_DataRecuperacio, Nothing)
    End Function

    ''' <summary>
    ''' The first period whose recovery mark equals the date decides the answer. If that period is
    ''' in the given list, the date is treated as free (False). Otherwise it is already taken
    ''' (True). No match at all also gives False.
    ''' </summary>
    Private Function pIsPeriodeJaRecuperat(_DataRecuperacio As DateTime, _PeriodesDescansSetmanalReduitsAfectatsEstranger As List(Of Periodo)) As Boolean
        For Each _Periode As Periodo In _periodos
            If _Periode.RecuperacionDescansoSemanalReducido = _DataRecuperacio Then
                If _PeriodesDescansSetmanalReduitsAfectatsEstranger Is Nothing Then
                    Return True
                Else
                    For Each _PeriodeReduit As Periodo In _PeriodesDescansSetmanalReduitsAfectatsEstranger
                        If _Periode.Inicio = _PeriodeReduit.Inicio Then
                            Return False
                        End If
                    Next

                    Return True
                End If
            End If
        Next

        Return False
    End Function

    Private Function RecuperarTiempo(periodoPorRecuperar As Periodo, fechaMaxima As Date, tiempoPorRecuperar As TimeSpan) As Boolean
        ' Only periods that start between the reduced period's end and the deadline can supply
        ' recovery time, and the first one that covers the whole shortfall wins.
        For Each per As Periodo In _periodos
            If per.Inicio >= periodoPorRecuperar.Fin AndAlso per.Inicio <= fechaMaxima Then
                Dim actPrimerDescansoMaximo As DigitalTacho.Dictionary.TimeActivity = per.actPrimerDescansoMaximo()
                If actPrimerDescansoMaximo Is Nothing Then Continue For
                ' The surplus is how much this period's first longest rest goes beyond the weekly
                ' minimum. For example, a rest of 3000 minutes against 2700 gives 300. It can be
                ' negative.
                Dim tiempoADescontar As TimeSpan = actPrimerDescansoMaximo.Duracion.Subtract(TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalMinimo))
                Dim tiempoAFavor As DigitalTacho.Dictionary.TimeActivity = per.Item(periodoPorRecuperar.Inicio, fechaMaxima)

                ' The activity that per.Item returns for the window is used instead when its
                ' excess over the reduced daily minimum is larger than the weekly surplus.
                Dim tiempoAFavorReal As TimeSpan = tiempoADescontar
                If (Not tiempoAFavor Is Nothing) Then
                    Dim tiempoFavor As TimeSpan = tiempoAFavor.Duracion.Subtract(TimeSpan.FromMinutes(Rules.getInstancia.DescansoDiarioReducidoMinimo))
                    If tiempoFavor > tiempoADescontar Then
                        tiempoAFavorReal = tiempoFavor
                    End If
                End If

                ' When the larger credit covers the shortfall, its start date is recorded, unless
                ' another period has already claimed that date. The function reports success even
                ' when the date was already claimed and nothing was recorded.
                If tiempoAFavorReal >= tiempoPorRecuperar Then
                    If tiempoAFavorReal = tiempoADescontar Then
                        If Not pIsPeriodeJaRecuperat(actPrimerDescansoMaximo.DateStart) Then
                            'si solo descontando el tiempo maximo se ha recuperado, si se ha recuperado todo
                            periodoPorRecuperar.RecuperacionDescansoSemanalReducido = actPrimerDescansoMaximo.DateStart
                        End If
                    Else
                        If Not pIsPeriodeJaRecuperat(tiempoAFavor.DateStart) Then
                            'si se ha recuperado solo con descanso diario
                            periodoPorRecuperar.RecuperacionDescansoSemanalReducido = tiempoAFavor.DateStart
                        End If
                    End If

                    Return True
                End If
            End If
        Next

        Return False
    End Function

    Private Function IsPeriodosExtranjero(_Periodos As List(Of Periodo), _Discs As DigitalTacho.Dictionary.DiscCollection) As Boolean
        ' Without a company country or without discs, no period can be shown to be abroad.
        If m_CountryCompany Is Nothing OrElse _Discs Is Nothing OrElse _Discs.Count = 0 Then
            Return False
        End If

        ' Each period is checked against the newest subdiscs first. For a period with a longest
        ' rest, only subdiscs that begin no later than that rest's start count. For a period
        ' without one, only subdiscs that begin no later than the period's end count.
        For Each _Periode As Periodo In _Periodos
            For h As Integer = _Discs.Count - 1 To 0 Step -1
                Dim _HasOtherCountry As Boolean = False
                For n As Integer = _Discs(h).CountSubdiscos - 1 To 0 Step -1
                    Dim _SubDisc As DigitalTacho.Dictionary.Subdisc = _Discs(h)(n)

                    If Not _Periode.actPrimerDescansoMaximo Is Nothing AndAlso _SubDisc.BeginDate <= _Periode.actPrimerDescansoMaximo.DateStart Then
                    ElseIf Not _Periode.actPrimerDescansoMaximo Is Nothing OrElse _SubDisc.BeginDate > _Periode.Fin Then
                        Continue For
                    End If

                    ' The first subdisc that counts decides for that period: if it ends in the
                    ' company's country, the whole set is not foreign. Otherwise the scan moves on
                    ' to the next period.
                    If m_CountryCompany.Code2 = _SubDisc.EndNation.Code2 Then
                        Return False
                    End If

                    _HasOtherCountry = True : Exit For
                Next

                If _HasOtherCountry Then Exit For
            Next
        Next

        ' Also True when no subdisc counted for any period, or when the list is empty.
        Return True
    End Function

    Private Sub pCalculateDescansosReducidosUltimosExtranjero(_UltimoPeriodoPorRecuperar As Periodo, _
                                                              ByRef _TiempoPorRecuperar As TimeSpan, _
                                                              ByRef _PeriodesDescansSetmanalReduitsAfectats As List(Of Periodo), _
                                                              ByRef _PeriodoOnShaDeRecuperar As Periodo)
        ' The shortfall starts with the given period's own deficit. The loop then adds the
        ' deficits of the N − 1 periods just before it, where N is the configured number of
        ' earlier reduced weeks. For example, with N = 2 and deficits of 300 and 200 minutes, the
        ' total is 500 and two periods are affected.
        _TiempoPorRecuperar = TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalMinimo) - _UltimoPeriodoPorRecuperar.TotalDescanso
        _PeriodesDescansSetmanalReduitsAfectats = New List(Of Periodo)

        'l'últim indice de periode que ha cobert amb el casteig
        For j As Integer = Rules.getInstancia.DescansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores - 1 To _periodos.Count - 1
            If _periodos(j).Inicio = _UltimoPeriodoPorRecuperar.Inicio Then
                _PeriodesDescansSetmanalReduitsAfectats.Add(_periodos(j))

                For i As Integer = j - 1 To j - Rules.getInstancia.DescansoBisemanalMinimoDescansosSemanalesExtranjero_RecuperacionSemanasReducidasAnteriores + 1 Step -1
                    _PeriodesDescansSetmanalReduitsAfectats.Add(_periodos(i))

                    _TiempoPorRecuperar = _TiempoPorRecuperar.Add(TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalMinimo) - _periodos(i).TotalDescanso)
                Next

                ' The period right after the group is where the recovery must happen. When the
                ' group ends the list, the caller's variable keeps its earlier value.
                If _periodos.Count > j + 1 Then
                    _PeriodoOnShaDeRecuperar = _periodos(j + 1)
                End If

                Exit For
            End If
        Next
    End Sub

    Private Function pHasDescansosReducidosExtranjeroPorRecuperar(_UltimoPeriodoPorRecuperar As Periodo, _Discs As DigitalTacho.Dictionary.DiscCollection) As Boolean
        Dim _PeriodOnShaDeRecuperar As Periodo = Nothing
        Dim _PeriodesDescansSetmanalReduitsAfectats As New List(Of Periodo)
        Dim _TiempoPorRecuperar As New TimeSpan
        pCalculateDescansosReducidosUltimosExtranjero(_UltimoPeriodoPorRecuperar, _TiempoPorRecuperar, _PeriodesDescansSetmanalReduitsAfectats, _PeriodOnShaDeRecuperar)


        ' A foreign recovery is pending only if a following period exists, at least two reduced
        ' periods are affected, and IsPeriodosExtranjero finds none of them in the company's
        ' country.
        If _PeriodOnShaDeRecuperar Is Nothing OrElse _PeriodesDescansSetmanalReduitsAfectats Is Nothing OrElse _PeriodesDescansSetmanalReduitsAfectats.Count < 2 Then Return False
        If Not IsPeriodosExtranjero(_PeriodesDescansSetmanalReduitsAfectats, _Discs) Then Return False

        Return True
    End Function

    Private Function RecuperarTiempoDescansosReducidosEnExtranjero(_UltimoPeriodoPorRecuperar As Periodo, _Discs As DigitalTacho.Dictionary.DiscCollection) As Boolean
        ' Needs the company country before the shared preconditions are checked again, because the
        ' subdisc scan below compares with its Code2.
        If m_CountryCompany Is Nothing Then Return False

        Dim _PeriodOnShaDeRecuperar As Periodo = Nothing
        Dim _PeriodesDescansSetmanalReduitsAfectats As New List(Of Periodo)
        Dim _TiempoPorRecuperar As New TimeSpan
        pCalculateDescansosReducidosUltimosExtranjero(_UltimoPeriodoPorRecuperar, _TiempoPorRecuperar, _PeriodesDescansSetmanalReduitsAfectats, _PeriodOnShaDeRecuperar)


        If _PeriodOnShaDeRecuperar Is Nothing OrElse _PeriodesDescansSetmanalReduitsAfectats Is Nothing OrElse _PeriodesDescansSetmanalReduitsAfectats.Count < 2 Then Return False
        If Not IsPeriodosExtranjero(_PeriodesDescansSetmanalReduitsAfectats, _Discs) Then Return False

        'si dos criterios - 1º que el periodo posterior tenga cambio de cronotacografo a una nacionalidad diferente a la empresa antes del 1º descanso maximo????
        'fecha actual - primer descanso maximo >= fecha inicio periodo - 12 horas??????
        'ACTUALMENT AMB ELS DOS CRITERIS

        Dim _HasCambioCronotacografoAnterior As Boolean = False
        Dim _FoundPeriodoPosterior As Boolean = False
        ' Only the newest subdisc that ends no later than the following period's end is looked at.
        ' The check passes only if that subdisc ends in the company's country, and if no such
        ' subdisc exists it fails.
        For j As Integer = _Discs.Count - 1 To 0 Step -1
            For i As Integer = _Discs(j).CountSubdiscos - 1 To 0 Step -1
                Dim _SubDisc As DigitalTacho.Dictionary.Subdisc = _Discs(j)(i)

                If Not _SubDisc.EndDate <= _PeriodOnShaDeRecuperar.Fin Then Continue For
                If _SubDisc.EndNation.Code2 = m_CountryCompany.Code2 Then _HasCambioCronotacografoAnterior = True
                _FoundPeriodoPosterior = True

                Exit For
            Next

            If _FoundPeriodoPosterior Then Exit For
        Next

        If Not _HasCambioCronotacografoAnterior Then Return False

        Dim FechaFinPeriodoPosterior As Date = _PeriodOnShaDeRecuperar.Inicio

        ' The following period's first longest rest must start no later than its start plus
        ' DescansoSemanalTiempoMaximoInicio minus the whole shortfall. For example, with 8640
        ' minutes and a shortfall of 1200 minutes, it must start within 7440 minutes. It must also
        ' not already be claimed by a period outside the affected group. A following period
        ' without any rest recovers nothing.
        Dim _MaxFechaInicio As Date = FechaFinPeriodoPosterior.AddMinutes(Rules.getInstancia.DescansoSemanalTiempoMaximoInicio).Add(-_TiempoPorRecuperar)
        If Not _PeriodOnShaDeRecuperar.actPrimerDescansoMaximo Is Nothing AndAlso _PeriodOnShaDeRecuperar.actPrimerDescansoMaximo.DateStart <= _MaxFechaInicio AndAlso Not pIsPeriodeJaRecuperat(_PeriodOnShaDeRecuperar.actPrimerDescansoMaximo.DateStart, _PeriodesDescansSetmanalReduitsAfectats) Then
            'si tenemos cronotacografo en extranjero como el primer periodo puede ocurrir que podamos casteigar otros periodos
            'con los descansos diarios ordenarios

            'com tots els periodes q es van a restar dies estan basats en recuperar el dia despres del primer periode - fem el calcul aqui
            For Each _PeriodeNoRecuperat As Periodo In _PeriodesDescansSetmanalReduitsAfectats
                ' Every affected period gets the same recovery date and the foreign flag, so
                ' pIsPeriodeJaRecuperat will treat that rest as already claimed for other periods.
                _PeriodeNoRecuperat.RecuperacionDescansoSemanalReducido = _PeriodOnShaDeRecuperar.actPrimerDescansoMaximo.DateStart
                _PeriodeNoRecuperat.IsRecuperacionDescansosSemanalesReducidosExtranjero = True
            Next

            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Pauses never open a period. The first activity that is not a pause, when no period exists
    ''' yet, always does.
    ''' </summary>
    Private Function DebeCrearPeriodo(act As DigitalTacho.Dictionary.TimeActivity, _Illa As Boolean) As Boolean
        If act.IsActivityPause OrElse act.Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.PAUSA Then Return False
        If _periodos Is Nothing Then Return True

        Dim lastPeriodo As Periodo = _periodos(_periodos.Count - 1)
        ' The current period may run for at most 144 hours, so a period starting Monday 00:00
        ' reaches its limit on Sunday 00:00.
        Dim fechaMaxBaseLastPeriodo As Date = lastPeriodo.Inicio.AddHours(144)

        If lastPeriodo.Actividades.Count > 0 Then 'actividades de ultimo periodo
            Dim actividad As DigitalTacho.Dictionary.TimeActivity = lastPeriodo.Actividades(lastPeriodo.Actividades.Count - 1)
            If (actividad.IsActivityPause OrElse actividad.IsActivityUnknown) Then
                'si ultima actividad del periodo es alguna actividad sin disco y su duracion es mayor o igual al minimo de descanso semanal,
                'si la actividad a añadir en este punto es actividad y se produce (3dias menos 1 min) de transcurso respecto del 
                'la primera actividad del 
                'primer descanso semanal, se crea nuevo periodo desde la primera actividad con disco,
                'en otro caso una sola actividad de descanaso que termina en (3dias menos 1 min) desde el inicio del ultimo periodo
                If (actividad.Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalMinimo) AndAlso actividad.DateStart <= fechaMaxBaseLastPeriodo) Then
                    Return True
                End If
            End If
        End If

        ' An activity that runs past the limit forces a new period. The code first looks backwards
        ' for the latest activity that lasts at least the reduced weekly minimum, so that it can
        ' be used as the boundary.
        If Not act.IsActivityPause AndAlso Not act.IsActivityUnknown AndAlso act.DateFinish > fechaMaxBaseLastPeriodo Then
            Dim _HasActividadAlFinal As Boolean = False
            If lastPeriodo.Actividades.Count > 0 Then
                Dim _ActivitatUltimaLastPeriode As DigitalTacho.Dictionary.TimeActivity = lastPeriodo.Actividades(lastPeriodo.Actividades.Count - 1)
                _HasActividadAlFinal = _ActivitatUltimaLastPeriode.IsActivityPause OrElse _ActivitatUltimaLastPeriode.IsActivityUnknown
            End If

            'si act que toca a limite y hay mas actividad, busca actividad con duracion minima inicio nuevo periodo
            For i As Integer = lastPeriodo.Actividades.Count - 1 To 0 Step -1
                If lastPeriodo.Actividades(i).Duracion >= TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalReducidoMinimo) Then
                    ' When that long activity is not the last one, the period is split right after
                    ' it and False is returned, because InsertarPeriodo has already opened the new
                    ' period that this activity will join. When it is the last one, a fresh period
                    ' simply starts with this activity.
                    If i <> lastPeriodo.Actividades.Count - 1 Then
                        InsertarPeriodo(i, _Illa)
                        Return False
                    Else 'no tiene sustituta
                        Return True
                    End If
                End If
            Next

            'si sale del bucle sin salir buscar sustituta y hay periodo y la última actividad del periodo es actividad - hay que cerrarlo
            'y crea nuevo empezando en el inicio de la activdad
            If lastPeriodo.Actividades.Count > 0 AndAlso Not _HasActividadAlFinal Then
                ' With no long activity to use and no pause or unknown activity at the end, the
                ' last activity and the period are cut at the limit. This activity is then moved
                ' to start at the limit, where add builds the new period.
                lastPeriodo.Actividades(lastPeriodo.Actividades.Count - 1).DateFinish = fechaMaxBaseLastPeriodo
                lastPeriodo.Fin = fechaMaxBaseLastPeriodo
            End If

            If Not _HasActividadAlFinal Then act.DateStart = fechaMaxBaseLastPeriodo
            Return True
        End If

        'si el ultimo periodo termina justo en la fecha maxima crear nuevo periodo
        If lastPeriodo.Fin = fechaMaxBaseLastPeriodo Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Precondition: actIdx must not be the last index, since the activity after it opens the new
    ''' period. DebeCrearPeriodo only calls this with a long activity that has a successor.
    ''' </summary>
    Private Sub InsertarPeriodo(actIdx As Integer, _Illa As Boolean)
        If _periodos(_periodos.Count - 1).Actividades.Count = 0 Then Exit Sub

        Dim act As DigitalTacho.Dictionary.TimeActivity = _periodos(_periodos.Count - 1).Actividades(actIdx)
        Dim actNext As DigitalTacho.Dictionary.TimeActivity = _periodos(_periodos.Count - 1).Actividades(actIdx + 1)

        _periodos.Add(New Periodo(_periodos.Count, actNext.DateStart, actNext.DateFinish, TimeSpan.Zero, TimeSpan.FromMinutes(Rules.getInstancia.DescansoSemanalReducidoMinimo), Util.TipoActividad.DescansoSemanalReducido, _Illa))

        ' After the Add, the period being split is second to last and the new one is last.
        Dim PeriodoViejo As Periodo = _periodos(_periodos.Count - 2)
        Dim PeriodoNuevo As Periodo = _periodos(_periodos.Count - 1)

        'guardar actividades sin agregar,
        'borrarlas y agregarlas a los periodos segun las fechas
        Dim acts As New List(Of DigitalTacho.Dictionary.TimeActivity)
        For i As Integer = 0 To PeriodoViejo.Actividades.Count - 1
            ' All activities are first collected through Clone, then both lists are cleared and
            ' the activities are shared out again.
            acts.Add(PeriodoViejo.Actividades(i).Clone)
        Next

        PeriodoViejo.Actividades.Clear()
        PeriodoNuevo.Actividades.Clear()

        For Each actAdd In acts
            ' Activities that start before the new period's first activity stay in the old period,
            ' which now ends with them. The rest move to the new period, whose end follows the
            ' last one added.
            If actAdd.DateStart < actNext.DateStart Then
                'pertenece al viejo
                PeriodoViejo.Fin = actAdd.DateFinish
                PeriodoViejo.Actividades.Add(actAdd)
            Else
                PeriodoNuevo.Fin = actAdd.DateFinish
                PeriodoNuevo.Actividades.Add(actAdd)
            End If
        Next
    End Sub

#End Region
End Class
