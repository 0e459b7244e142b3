' Finds tachograph rule infractions and driving and rest periods in a driver's activity history by
' handing the work to regulation-specific gestor classes chosen by date. GestorInfracciones keeps
' the activities, discs, places and options from its constructor. getInfracciones cuts the
' activities into ranges at each regulation's start date, runs one gestor per non-empty range,
' joins the results, drops those after m_FechaMaxima and caches the list. The period properties
' instead share one gestor built lazily by pChargeGestor from the collection's last date. Factory
' picks a gestor for a file from the creation date in its name. Each gestor constructor applies
' its regulation's values through Rules.getInstancia, so values read from it follow the gestor
' built last.
Imports DigitalTacho

Public Class GestorInfracciones


    Private m_actividades As DigitalTacho.Dictionary.TimeActivityCollection
    Private m_discs As Dictionary.DiscCollection
    Private m_Places As Dictionary.PlaceCollection
    Private m_unificarDescansos As Boolean = True
    Private m_CountryCompany As FileTGD.Country = Nothing
    Private m_IslasInferior2300M2 As Boolean = False
    ''' <summary>
    ''' Date.MinValue means no upper limit: getInfracciones, pChargeGestor and
    ''' GetPeriodosFechaMaxima all skip the cutoff in that case.
    ''' </summary>
    Private m_FechaMaxima As Date

    ''' <summary>
    ''' Start dates of each regulation version (as the Rules constants name them). The range split
    ''' in getInfracciones and the gestor choice in pChargeGestor both assume they rise in the
    ''' order declared.
    ''' </summary>
    Friend Shared FECHA_INICIO_REGLAMENTO_561 As Date = #4/11/2007#
    Friend Shared FECHA_INICIO_REGLAMENTO_561_2010 As Date = #1/1/2010#
    Friend Shared FECHA_INICIO_REGLAMENTO_561_2013 As Date = #7/25/2013#
    Friend Shared FECHA_INICIO_REGLAMENTO_561_ISLASINFERIORES2300M2 As Date = #7/25/2013#
    Friend Shared FECHA_INICIO_REGLAMENTO_561_2019 As Date = #2/25/2019#
    Friend Shared FECHA_INICIO_REGLAMENTO_561_2020 As Date = #8/20/2020#
    Friend Shared FECHA_INICIO_REGLAMENTO_561_2022 As Date

    ''' <summary>
    ''' Handed to the 3820 gestor in the date-range split and to the gestor built for a file; the
    ''' other gestors do not receive it.
    ''' </summary>
    Private m_eventos As System.Collections.Generic.List(Of DigitalTacho.FileTGD.Dictionary.EventFaultRecord)
    Public Property Eventos() As System.Collections.Generic.List(Of DigitalTacho.FileTGD.Dictionary.EventFaultRecord)
        Get
            Return m_eventos
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of DigitalTacho.FileTGD.Dictionary.EventFaultRecord))
            m_eventos = value
        End Set
    End Property

    ''' <summary>
    ''' Set only by the constructor and passed to every gestor of the 561 family.
    ''' </summary>
    Private m_specificConditionPeriods As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)
    Public ReadOnly Property SpecificConditionPeriods() As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)
        Get
            Return m_specificConditionPeriods
        End Get
    End Property

    ''' <summary>
    ''' Stays Nothing until the first computation and is never reset, so the instance returns one
    ''' result list for its whole lifetime.
    ''' </summary>
    Private m_InternalInfraccions As List(Of Infraccion) = Nothing

    Public Sub New(ByVal acts As DigitalTacho.Dictionary.TimeActivityCollection, _
                      ByVal discs As DigitalTacho.Dictionary.DiscCollection, ByVal unificarDescansos As Boolean, _
                      ByVal _islasInferior2300M2 As Boolean, ByVal _CountryCompany As FileTGD.Country, ByVal specs As System.Collections.Generic.List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod), _
                      ByVal _Places As DigitalTacho.Dictionary.PlaceCollection, ByVal baremo As eBaremoSancionador, ByVal _FechaMaxima As Date)
        Me.m_actividades = acts : Me.m_discs = discs : Me.m_Places = _Places
        Me.m_unificarDescansos = unificarDescansos
        m_CountryCompany = _CountryCompany
        m_IslasInferior2300M2 = _islasInferior2300M2
        m_specificConditionPeriods = specs
        ' The penalty scale is applied through Rules.getInstancia during construction, before any
        ' gestor is built.
        Rules.getInstancia.AplicarBaremoSancionador(baremo)
        m_FechaMaxima = _FechaMaxima
    End Sub

    Public Function getInfracciones(ByVal fechaInicial As Date) As List(Of Infraccion)
        ' Passes True for _AfegirDescans3DiesFicticiAlFinal.
        Return getInfracciones(fechaInicial, True)
    End Function
    Public Function getInfracciones(ByVal fechaInicial As Date, ByVal _AfegirDescans3DiesFicticiAlFinal As Boolean) As List(Of Infraccion)
        ' Only the first call computes, so the fechaInicial and flag of that call decide the
        ' cached result. Later calls with other arguments get the same list.
        If m_InternalInfraccions Is Nothing Then
            m_InternalInfraccions = getInfracciones(m_actividades, m_discs, fechaInicial, _AfegirDescans3DiesFicticiAlFinal)
        End If
        Return m_InternalInfraccions

    End Function

    Public Function getInfracciones() As List(Of Infraccion)
        Return getInfracciones(True)
    End Function

    Public Function getInfracciones(ByVal _AfegirDescans3DiesFicticiAlFinal As Boolean) As List(Of Infraccion)
        ' Uses Date.MinValue as the start. Any exception during the computation yields an empty
        ' list instead of propagating.
        Try
            Return getInfracciones(Date.MinValue, _AfegirDescans3DiesFicticiAlFinal)
        Catch e As Exception
            Return New List(Of Infraccion)

        End Try
    End Function

    ''' <summary>
    ''' Carrega la llista d'infraccions d'un fitxer TGD
    ''' </summary>
    Private Function getInfracciones(ByVal _pathFileName As String, ByVal fechaInicial As Date, ByVal excludeNonCriticalSections As Boolean) _
       As List(Of Infraccion)
        Dim _Infracciones As New List(Of Infraccion)
        Try
            Dim gestor As GestorInfraccionesBase


            ' The factory chooses the gestor from the creation date encoded in the file name. The
            ' events held here are copied onto it before its infractions are read.
            gestor = GestorInfracciones.Factory.CreateNew(_pathFileName, Me.m_unificarDescansos, Me.m_IslasInferior2300M2, excludeNonCriticalSections, m_FechaMaxima)
            gestor.Eventos = Me.Eventos
            _Infracciones.AddRange(gestor.getInfracciones)

            ' Creem un comentari no obligatori per a les activitats que no en tenen.
            Util.RellenarActividades(gestor.TimeActCol, _Infracciones)
            ' Runs after the activity comments are filled and removes infractions that start
            ' before fechaInicial.
            ExtraerInfracciones(_Infracciones, fechaInicial)
        Catch ex As Exception
        End Try

        ' Any exception above is swallowed, so the returned list may be partial or empty.
        Return _Infracciones

    End Function

    ''' <summary>
    ''' Builds a synthetic activity of the given type for the vehicle over the given range. The
    ''' other constructor arguments are fixed.
    ''' </summary>
    Private Shared Function GetActivitatFicticia(ByVal _Inici As Date, ByVal _Final As Date, ByVal _IdVeh As Integer, ByVal _Activitat As FileTGD.Dictionary.eActivitatInfo) As Dictionary.TimeActivity
        Return New Dictionary.TimeActivity(_Inici, _Final, _Activitat, 0, _IdVeh, 0, False)
    End Function

    ''' <summary>
    ''' Appends each activity to the collection using its start time, type, card slot, vehicle,
    ''' driving mode and manual flag. A Nothing list leaves the collection unchanged.
    ''' </summary>
    Private Shared Sub CombineTimeActivities(ByRef _Coleccio As Dictionary.TimeActivityCollection, ByVal _Items As List(Of Dictionary.TimeActivity))
        If _Items Is Nothing Then
            Exit Sub
        End If
        For Each _Activitat As Dictionary.TimeActivity In _Items
            _Coleccio.Add(_Activitat.DateHour, _Activitat.Activity, _Activitat.CardSlotNumber, _Activitat.IdVEH, _Activitat.DrivingMode, _Activitat.IsManual)
        Next
    End Sub

    ''' <summary>
    ''' Generates a model workday starting at _DataHoraInici. It lays driving blocks no longer than
    ''' the continuous-driving maximum, separated by minimum breaks, until the daily driving maximum
    ''' is reached, then optionally adds a minimum daily rest. All lengths come from
    ''' Rules.getInstancia, so the result depends on whichever regulation values were applied last.
    ''' </summary>
    Private Shared Function GetActivitatsFicticiaJornadaDiaria(ByVal _DataHoraInici As Date, ByVal _IdVeh As Integer, ByVal _AfegirDescansDiari As Boolean) As List(Of Dictionary.TimeActivity)
        Dim _InicJornada, _InicPeriode, _FinalPeriode, _Final As Date
        Dim _Items As New List(Of Dictionary.TimeActivity)

        _InicJornada = _DataHoraInici
        _InicPeriode = _DataHoraInici
        _Final = _DataHoraInici.AddMinutes(Rules.getInstancia.ConduccionTiempoDiarioMaximo)

        Dim _PeriodoConduccionJornadaMaximo As New TimeSpan(0, Rules.getInstancia.ConduccionPeriodoConduccionMaximo, 0)
        Dim _DescansoPeriodoConduccionMinimo As New TimeSpan(0, Rules.getInstancia.DescansoPeriodoConduccionMinimo, 0)

        Dim _ConduccionInterrumpida As New TimeSpan()
        Dim _DescansoInterrumpida As Dictionary.TimeActivity = Nothing
        Dim _AcumuladoJornada As New TimeSpan()
        Dim _FinalJornada As New TimeSpan(0, Rules.getInstancia.ConduccionTiempoDiarioMaximo, 0)
        Dim _Faltan As TimeSpan
        Dim _DescansoJornada As Dictionary.TimeActivity = Nothing

        ' Example with a 540-minute daily maximum, a 270-minute period maximum and a 45-minute
        ' break: the first pass drives 270 and, with 270 left, adds a 45-minute break. The second
        ' pass drives the remaining 270, and with 0 left the loop exits.
        Do While _AcumuladoJornada.TotalMinutes < Rules.getInstancia.ConduccionTiempoDiarioMaximo

            ' The comparison is strictly greater, so when exactly one period's worth remains, the
            ' else branch drives just the remainder.
            If (_FinalJornada - _AcumuladoJornada) > _PeriodoConduccionJornadaMaximo Then
                _AcumuladoJornada += New TimeSpan(0, Rules.getInstancia.ConduccionPeriodoConduccionMaximo, 0)
                _FinalPeriode = _InicPeriode.AddMinutes(Rules.getInstancia.ConduccionPeriodoConduccionMaximo)
            Else
                _Faltan = _FinalJornada - _AcumuladoJornada
                _AcumuladoJornada += _Faltan
                _FinalPeriode = _InicPeriode.AddMinutes(_Faltan.TotalMinutes)
            End If

            _DescansoJornada = GetActivitatFicticia(_InicPeriode, _FinalPeriode, _IdVeh, FileTGD.Dictionary.eActivitatInfo.Conduccion)
            ' Each item starts where the previous one ended, so the generated activities are
            ' contiguous.
            _InicPeriode = _FinalPeriode
            _Items.Add(_DescansoJornada)
            ' A break is added only when more than a break's length of driving remains; otherwise
            ' the loop ends. For example, with a 560-minute maximum and 270-minute periods, two
            ' blocks of 270 leave 20 minutes, which is not more than 45, so the day stops at 540
            ' driven minutes.
            If (_FinalJornada - _AcumuladoJornada) > _DescansoPeriodoConduccionMinimo Then
                _FinalPeriode = _InicPeriode.AddMinutes(Rules.getInstancia.DescansoPeriodoConduccionMinimo)

                _DescansoJornada = GetActivitatFicticia(_InicPeriode, _FinalPeriode, _IdVeh, FileTGD.Dictionary.eActivitatInfo.Descanso)
                _InicPeriode = _FinalPeriode
                _Items.Add(_DescansoJornada)
            Else
                Exit Do
            End If
        Loop
        ' The daily rest starts where the last generated item ended.
        If _AfegirDescansDiari Then
            _FinalPeriode = _InicPeriode.AddMinutes(Rules.getInstancia.DescansoDiarioMinimo)

            _DescansoJornada = GetActivitatFicticia(_InicPeriode, _FinalPeriode, _IdVeh, FileTGD.Dictionary.eActivitatInfo.Descanso)
            _Items.Add(_DescansoJornada)
        End If

        Return _Items
    End Function


    Private Sub ExtraerInfracciones(ByVal infracciones As System.Collections.Generic.List(Of Infraccion), ByVal fechaInicial As Date)
        ' Walks backwards so RemoveAt does not shift entries that are still to be checked. An
        ' infraction starting exactly at fechaInicial is kept.
        For i As Integer = infracciones.Count - 1 To 0 Step -1
            If infracciones(i).FechaInicio < fechaInicial Then
                infracciones.RemoveAt(i)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Splits the activities into ranges bounded by consecutive regulation start dates and runs the
    ''' matching gestor on each non-empty range, appending results in regulation order. The last
    ''' range runs open-ended to Date.MaxValue. Each gestor is queried right after it is built,
    ''' before the next constructor applies other values through Rules.getInstancia. The joined
    ''' results are then trimmed by m_FechaMaxima.
    ''' </summary>
    Private Function getInfracciones(ByVal actividades As DigitalTacho.Dictionary.TimeActivityCollection, ByVal discs As Dictionary.DiscCollection, _
       ByVal fechaInicial As Date, ByVal _AfegirDescans3DiesFicticiAlFinal As Boolean) As List(Of Infraccion)
        Dim filtered As List(Of Infraccion) = New List(Of Infraccion)

        Dim newActs As Dictionary.TimeActivityCollection
        Dim _Infracciones As New List(Of Infraccion)
        Dim _InfraccionesCargar As List(Of Infraccion)
        Try

            ' Each range's end bound is one minute before midnight of the next regulation's start
            ' day, because .Date drops the time before AddMinutes(-1).
            newActs = actividades.getRange(Date.MinValue, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561.Date.AddMinutes(-1))
            If Not newActs Is Nothing Then
                If newActs.Count > 0 Then
                    ' Only this range passes the event list; the later gestors receive the
                    ' specific condition periods instead.
                    Dim gest3824 As New GestorInfracciones3820(newActs, discs, Me.m_unificarDescansos, Me.Eventos, Me.m_Places, m_FechaMaxima)
                    _InfraccionesCargar = gest3824.getInfracciones()
                    If _InfraccionesCargar IsNot Nothing Then
                        _Infracciones.AddRange(_InfraccionesCargar)
                    End If
                End If
            End If
            newActs = actividades.getRange(GestorInfracciones.FECHA_INICIO_REGLAMENTO_561.Date, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2010.Date.AddMinutes(-1))
            If Not newActs Is Nothing Then
                If newActs.Count > 0 Then
                    Dim gest561 As New GestorInfracciones561(newActs, Me.m_discs, Me.m_unificarDescansos, Me.SpecificConditionPeriods, Me.m_Places, _AfegirDescans3DiesFicticiAlFinal, m_FechaMaxima)
                    _InfraccionesCargar = gest561.getInfracciones()
                    If _InfraccionesCargar IsNot Nothing Then
                        _Infracciones.AddRange(_InfraccionesCargar)
                    End If
                End If
            End If
            newActs = actividades.getRange(GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2010.Date, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013.Date.AddMinutes(-1))
            If Not newActs Is Nothing Then
                If newActs.Count > 0 Then
                    Dim gest561_2010 As New GestorInfracciones561_2010(newActs, Me.m_discs, Me.m_unificarDescansos, Me.SpecificConditionPeriods, Me.m_Places, m_FechaMaxima)
                    _InfraccionesCargar = gest561_2010.getInfracciones()
                    If _InfraccionesCargar IsNot Nothing Then
                        _Infracciones.AddRange(_InfraccionesCargar)
                    End If
                End If
            End If
            newActs = actividades.getRange(GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013.Date, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019.Date.AddMinutes(-1))
            If Not newActs Is Nothing Then
                If newActs.Count > 0 Then
                    ' These gestors take False in the argument position where pChargeGestor passes
                    ' True.
                    Dim gest561_2013 As New GestorInfracciones561_2013(newActs, Me.m_discs, Me.m_unificarDescansos, m_IslasInferior2300M2, Me.SpecificConditionPeriods, Me.m_Places, False, _AfegirDescans3DiesFicticiAlFinal, m_FechaMaxima)
                    _InfraccionesCargar = gest561_2013.getInfracciones()
                    If _InfraccionesCargar IsNot Nothing Then
                        _Infracciones.AddRange(_InfraccionesCargar)
                    End If
                End If
            End If
            newActs = actividades.getRange(GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019.Date, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2020.Date.AddMinutes(-1))
            If Not newActs Is Nothing Then
                If newActs.Count > 0 Then
                    Dim gest561_2019 As New GestorInfracciones561_2019(newActs, Me.m_discs, Me.m_unificarDescansos, m_IslasInferior2300M2, Me.SpecificConditionPeriods, Me.m_Places, False, _AfegirDescans3DiesFicticiAlFinal, m_FechaMaxima)
                    _InfraccionesCargar = gest561_2019.getInfracciones()
                    If _InfraccionesCargar IsNot Nothing Then
                        _Infracciones.AddRange(_InfraccionesCargar)
                    End If
                End If
            End If
            ' Everything from the 2020 start date onward goes to the 2020 gestor.
            newActs = actividades.getRange(GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2020.Date, Date.MaxValue)
            If Not newActs Is Nothing Then
                If newActs.Count > 0 Then
                    ' Only the 2020 gestor receives the company country.
                    Dim gest561_2020 As New GestorInfracciones561_2020(newActs, Me.m_discs, Me.m_unificarDescansos, m_IslasInferior2300M2, m_CountryCompany, Me.SpecificConditionPeriods, Me.m_Places, False, _AfegirDescans3DiesFicticiAlFinal, m_FechaMaxima)
                    _InfraccionesCargar = gest561_2020.getInfracciones()
                    If _InfraccionesCargar IsNot Nothing Then
                        _Infracciones.AddRange(_InfraccionesCargar)
                    End If
                End If
            End If

            ' Creem un comentari no obligatori per a les activitats que no en tenen.
            Util.RellenarActividades(actividades, _Infracciones)

        Catch ex As Exception
        End Try
        ' Exceptions from any range are swallowed above, so infractions from earlier ranges are
        ' still returned when a later range fails.
        If _Infracciones IsNot Nothing Then
            If _Infracciones.Count = 0 Then
                Return filtered
            End If
        End If
        For Each inf As Infraccion In _Infracciones
            ' Dates are compared without their time. With a cutoff on some day at 08:00, an
            ' infraction starting later that same day is kept, and one starting the next day is
            ' dropped.
            If Not m_FechaMaxima = Date.MinValue AndAlso inf.FechaInicio.Date > m_FechaMaxima.Date Then
                Continue For
            End If
            filtered.Add(inf)
        Next
        Return filtered
    End Function
    ''' <summary>
    ''' Builds the single period gestor on first read through pChargeGestor.
    ''' </summary>
    Private Property gestor() As GestorInfraccionesBase
        Get
            If m_gestor Is Nothing Then
                pChargeGestor()
            End If
            Return Me.m_gestor
        End Get
        Set(ByVal value As GestorInfraccionesBase)
            Me.m_gestor = value
        End Set
    End Property
    Private m_gestor As GestorInfraccionesBase
    Private Sub pChargeGestor()

        pChargeGestor(True)
    End Sub

    ''' <summary>
    ''' Chooses one gestor for the whole activity collection from its last date, capped at
    ''' m_FechaMaxima when set. Unlike getInfracciones, it passes the full collection rather than a
    ''' date range. Nothing is rebuilt once m_gestor exists, so the flag of the first call wins.
    ''' </summary>
    Private Sub pChargeGestor(ByVal _AfegirDescans3DiesFicticiAlFinal As Boolean)
        Dim _FechaFinal As Date
        _FechaFinal = m_actividades.ToDate
        If Not m_FechaMaxima = Date.MinValue _
            AndAlso m_FechaMaxima < _FechaFinal Then
            _FechaFinal = m_FechaMaxima
        End If

        If Me.m_gestor Is Nothing Then
            ' The comparisons are strict, so a final date equal to a regulation's start falls to
            ' the previous regulation's gestor. A final date on or before the 561 start gives the
            ' 3820 gestor.
            If _FechaFinal > GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2020 Then
                Me.m_gestor = New GestorInfracciones561_2020(Me.m_actividades, Me.m_discs, Me.m_unificarDescansos, Me.m_IslasInferior2300M2, m_CountryCompany, Me.SpecificConditionPeriods, Me.m_Places, True, _AfegirDescans3DiesFicticiAlFinal, m_FechaMaxima)
            ElseIf _FechaFinal > GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2019 Then
                Me.m_gestor = New GestorInfracciones561_2019(Me.m_actividades, Me.m_discs, Me.m_unificarDescansos, Me.m_IslasInferior2300M2, Me.SpecificConditionPeriods, Me.m_Places, True, _AfegirDescans3DiesFicticiAlFinal, m_FechaMaxima)
            ElseIf _FechaFinal > GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2013 Then
                Me.m_gestor = New GestorInfracciones561_2013(Me.m_actividades, Me.m_discs, Me.m_unificarDescansos, Me.m_IslasInferior2300M2, Me.SpecificConditionPeriods, Me.m_Places, True, _AfegirDescans3DiesFicticiAlFinal, m_FechaMaxima)
            ElseIf _FechaFinal > GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_2010 Then
                Me.m_gestor = New GestorInfracciones561_2010(Me.m_actividades, Me.m_discs, Me.m_unificarDescansos, Me.SpecificConditionPeriods, Me.m_Places, m_FechaMaxima)
            ElseIf _FechaFinal > GestorInfracciones.FECHA_INICIO_REGLAMENTO_561 Then
                Me.m_gestor = New GestorInfracciones561(Me.m_actividades, Me.m_discs, Me.m_unificarDescansos, Me.SpecificConditionPeriods, Me.m_Places, m_FechaMaxima)
            Else
                Me.m_gestor = New GestorInfracciones3820(Me.m_actividades, Me.m_discs, Me.m_unificarDescansos, Me.m_Places, m_FechaMaxima)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps periods starting on or before _FechaMaxima, comparing full date and time rather than
    ''' the date only as getInfracciones does. Date.MinValue keeps all periods, and a Nothing or
    ''' empty input is returned as the same object.
    ''' </summary>
    Friend Shared Function GetPeriodosFechaMaxima(ByVal _Periodos As List(Of Periodo), ByVal _FechaMaxima As Date) As List(Of Periodo)
        If _Periodos Is Nothing OrElse _Periodos.Count = 0 Then
            Return _Periodos
        End If
        Dim _Periodos_Final As New List(Of Periodo)
        For Each l_Periodo As Periodo In _Periodos
            If _FechaMaxima = Date.MinValue OrElse l_Periodo.Inicio <= _FechaMaxima Then
                _Periodos_Final.Add(l_Periodo)
            End If
        Next
        Return _Periodos_Final
    End Function

#Region "Properties to access to periods"

    ''' <summary>
    ''' Every period property first makes sure the gestor exists, then returns that one gestor's
    ''' list, so all these properties reflect the same regulation choice.
    ''' </summary>
    Public ReadOnly Property PeriodosConduccionIninterrumpida() As List(Of Periodo)
        Get

            pChargeGestor()
            Return Me.gestor.PeriodosConduccionIninterrumpida
        End Get
    End Property

    Public ReadOnly Property PeriodosConduccionDiaria() As List(Of Periodo)
        Get
            pChargeGestor()
            Return Me.gestor.PeriodosConduccionDiaria
        End Get
    End Property

    Public ReadOnly Property PeriodosConduccionSemanal() As List(Of Periodo)
        Get
            pChargeGestor()
            Return Me.gestor.PeriodosConduccionSemanal
        End Get
    End Property
    Public ReadOnly Property PeriodosConduccionBisemanal() As List(Of Periodo)
        Get
            pChargeGestor()
            Return Me.gestor.PeriodosConduccionBisemanal
        End Get
    End Property

    Public ReadOnly Property PeriodosDescansoDiario() As List(Of Periodo)
        Get
            pChargeGestor()
            Return Me.gestor.PeriodosDescansoDiario
        End Get
    End Property
    ''' <summary>
    ''' Builds the gestor with False for the flag. This has no effect when the gestor was already
    ''' built by a period property or an earlier call.
    ''' </summary>
    Public Sub CalculaSenseAfegirDescans3DiesAlFinal()
        pChargeGestor(False)
    End Sub

    Public ReadOnly Property PeriodosDescansoSemanal() As List(Of Periodo)
        Get
            pChargeGestor()

            Return Me.gestor.PeriodosDescansoSemanal
        End Get
    End Property
    Public ReadOnly Property PeriodosFaltaAnotacionManualInicial() As List(Of Periodo)
        Get
            pChargeGestor()
            Return Me.gestor.PeriodosFaltaAnotacionManualInicial
        End Get
    End Property
    Public ReadOnly Property PeriodosFaltaAnotacionManualFinal() As List(Of Periodo)
        Get
            pChargeGestor()
            Return Me.gestor.PeriodosFaltaAnotacionManualFinal
        End Get
    End Property

    Public ReadOnly Property PeriodosActividadDesconocida() As List(Of Periodo)
        Get
            pChargeGestor()
            Return Me.gestor.PeriodosActividadDesconocida
        End Get
    End Property

#End Region
    Public Class Factory
        ''' <summary>
        ''' Picks a gestor for a TGD file from the creation date read from its file name, with the
        ''' directory dropped. Dates before the 561 start give the 3820 gestor, and dates before the
        ''' 2010 start give the 561 gestor. Every other date gives GestorInfracciones561_2010, as
        ''' does any exception while reading the date or building the other two.
        ''' </summary>
        Public Shared Function CreateNew(ByVal _pathFileName As String, ByVal _unificarDescansos As Boolean, ByVal _IslasInferior2300M2 As Boolean, ByVal _excludeNonCriticalSections As Boolean, ByVal _FechaMaxima As Date) As GestorInfraccionesBase
            Dim _creacionFichero As Date
            Try
                _creacionFichero = FileTGD.Tools.GetCreationDateFromFile(IO.Path.GetFileName(_pathFileName))
                Select Case _creacionFichero
                    Case Is < FECHA_INICIO_REGLAMENTO_561
                        Return New GestorInfracciones3820(_pathFileName, _unificarDescansos, _excludeNonCriticalSections, _FechaMaxima)
                    Case Is < FECHA_INICIO_REGLAMENTO_561_2010
                        Return New GestorInfracciones561(_pathFileName, _unificarDescansos, _excludeNonCriticalSections, _FechaMaxima)
                End Select
            Catch ex As Exception

            End Try
            Return New GestorInfracciones561_2010(_pathFileName, _unificarDescansos, _excludeNonCriticalSections, _FechaMaxima)
        End Function
    End Class
End Class
''' <summary>
''' Gestor para el reglamento 3820
''' </summary>
Public Class GestorInfracciones3820
    Inherits GestorInfraccionesBase
    ''' <summary>
    ''' Passes Date.MinValue where GestorInfracciones561 passes the 561 start date. The 3820 rule
    ''' values are applied only after the base constructor returns.
    ''' </summary>
    Public Sub New(ByVal fileName As String, ByVal unificarDescansos As Boolean, ByVal excludeNonCriticalSections As Boolean, ByVal _FechaMaxima As Date)
        MyBase.New(fileName, unificarDescansos, False, Nothing, excludeNonCriticalSections, Date.MinValue, _FechaMaxima, False)
        Rules.getInstancia.AplicarValoresReglamento3820()
    End Sub


    Public Sub New(ByVal actividades As Dictionary.TimeActivityCollection, _
                    ByVal discs As Dictionary.DiscCollection, ByVal unificarDescansos As Boolean, _
                    ByVal _Places As Dictionary.PlaceCollection, ByVal _FechaMaxima As Date)

        ' Delegates with no event list.
        Me.New(actividades, discs, unificarDescansos, Nothing, _Places, _FechaMaxima)
    End Sub
    Public Sub New(ByVal actividades As Dictionary.TimeActivityCollection, _
                    ByVal discs As DigitalTacho.Dictionary.DiscCollection, ByVal unificarDescansos As Boolean, _
                    ByVal listaDeEventos As System.Collections.Generic.List(Of DigitalTacho.FileTGD.Dictionary.EventFaultRecord), _
                    ByVal _Places As Dictionary.PlaceCollection, ByVal _FechaMaxima As Date)
        MyBase.New(actividades, discs, unificarDescansos, False, Nothing, _
                Date.MinValue, _FechaMaxima, _Places, False, True)
        Rules.getInstancia.AplicarValoresReglamento3820()
        ' Events are attached only after the base constructor has run.
        Eventos = listaDeEventos
    End Sub

End Class
''' <summary>
''' Gestor for the 561 regulation. Each constructor passes the 561 start date to the base and then
''' applies the 561 rule values through Rules.getInstancia.
''' </summary>
Public Class GestorInfracciones561
    Inherits GestorInfraccionesBase


    Public Sub New(ByVal fileName As String, ByVal unificarDescansos As Boolean, ByVal excludeNonCriticalSections As Boolean, ByVal _FechaMaxima As Date)
        MyBase.New(fileName, unificarDescansos, False, Nothing, excludeNonCriticalSections, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561, _FechaMaxima, False)
        Rules.getInstancia.AplicarValoresReglamento561()
    End Sub

    Public Sub New(ByVal timeCol As Dictionary.TimeActivityCollection, ByVal discs As DigitalTacho.Dictionary.DiscCollection, ByVal unificarDescansos As Boolean, _
                  ByVal specs As System.Collections.Generic.List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod), _
                  ByVal _Places As Dictionary.PlaceCollection, ByVal _FechaMaxima As Date)
        ' Defaults the flag to True before delegating.
        Me.New(timeCol, discs, unificarDescansos, specs, _Places, True, _FechaMaxima)
    End Sub
    Public Sub New(ByVal timeCol As Dictionary.TimeActivityCollection, _
                    ByVal discs As Dictionary.DiscCollection, _
                    ByVal unificarDescansos As Boolean, _
                   ByVal specs As System.Collections.Generic.List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod), ByVal _Places As Dictionary.PlaceCollection, ByVal _AfegirDescans3DiesFicticiAlFinal As Boolean, ByVal _FechaMaxima As Date)
        MyBase.New(timeCol, discs, unificarDescansos, False, Nothing, specs, _Places, GestorInfracciones.FECHA_INICIO_REGLAMENTO_561, _FechaMaxima, _
                   False, _AfegirDescans3DiesFicticiAlFinal)
        Rules.getInstancia.AplicarValoresReglamento561()
    End Sub


End Class
