' Turns a driver's activity records into rule infractions. The records come either from a card
' file read by `FileCard` or from supplied activity and disc collections. Each constructor ends
' with a collection of activities whose finishes are set, plus discs and places. On the first
' request for infractions or for any `Periodos*` list, `pCalcularInfracciones` runs once. It
' adjusts ferry and out-of-scope activities, merges neighbouring equal activities and feeds every
' activity through `add` into the driving, rest, unknown-activity and annotation collections. It
' then gathers their infractions, plus speed infractions from events, into one sorted list. Shared
' helpers append made-up activities, days or a whole week after the last recorded disc.
Imports DigitalTacho.Dictionary

Public MustInherit Class GestorInfraccionesBase
    ''' <summary>
    ''' Vehicle id given to every activity added without a known vehicle: activities read from a
    ''' card file, the appended final rest and all made-up activities.
    ''' </summary>
    Friend Const CUALQUIER_VEHICULO As Integer = -1
    ''' <summary>
    ''' These nine collections each receive the activities through `add` and produce periods and
    ''' infractions; `CleanPeriodos` rebuilds all of them, so they hold results of at most one
    ''' calculation.
    ''' </summary>
    Private _conduccionesIninterrumpidas As ConduccionIninterrumpidaCollection
    Private _conduccionesDiarias As ConduccionDiariaCollection
    Private _conduccionesSemanales As ConduccionSemanalCollection
    Private _conduccionesBisemanales As ConduccionBisemanalCollection

    Private _descansosDiarios As DescansoDiarioCollection
    Private _descansosSemanales As DescansoSemanalCollection
    Private _anotacionInicioJornada As AnotacionInicioFinalJornada
    Private _anotacionFinalJornada As AnotacionInicioFinalJornada
    Private _actividadesDesconocidas As ActividadDesconocidaCollection

    ''' <summary>
    ''' Activity list analysed by the calculation; `Compactar` replaces it with a merged copy, so
    ''' references taken before calculation may point to the old list.
    ''' </summary>
    Private m_timeActCol As TimeActivityCollection
    ''' <summary>
    ''' Created here so the list-based constructor can `Add` discs into it; the file constructor
    ''' replaces it with the discs read from the card.
    ''' </summary>
    Private m_discs As New DiscCollection
    Private m_Places As New PlaceCollection
    Private _eventos As List(Of DigitalTacho.FileTGD.Dictionary.EventFaultRecord)
    ''' <summary>
    ''' An empty list means "not yet calculated" to `getInfracciones` and the `Periodos*`
    ''' properties, which start the calculation when they see it empty.
    ''' </summary>
    Private _infracciones As List(Of Infraccion)
    ''' <summary>
    ''' The ferry budgets of these conditions (one hour and two interruptions) are reset in
    ''' `CleanPeriodos` and consumed by `VerificarFerry`.
    ''' </summary>
    Private _specificConditions As New List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)
    Private _unificarDescansos As Boolean = True
    Private m_IslaInferior2300M2 As Boolean = False
    Private m_CountryCompany As DigitalTacho.FileTGD.Country = Nothing
    ''' <summary>
    ''' Passed to every speed infraction created in `getInfraccionesVelocidad`.
    ''' </summary>
    Private m_FechaInicialBaremo As DateTime
    ''' <summary>
    ''' Fecha inicial que se va a tener en cuenta para el baremo. Ha de ser espuesta<br/>
    ''' lo antes posible en el constructor puesto que otras partes de la clase pueden usarla.
    ''' </summary>
    Public ReadOnly Property FechaInicialBaremo() As DateTime
        Get
            Return m_FechaInicialBaremo
        End Get
    End Property
    ''' <summary>
    ''' `DateTime.MinValue` means no cap; any other value limits the date up to which rest periods
    ''' are kept and infractions are computed.
    ''' </summary>
    Private m_FechaMaxima As DateTime
    ''' <summary>
    ''' Fecha que no se tendrá en cuenta para calcular el baremo.<br/>
    ''' En la licencia CE para la empresa será la 'FechaDesdeControlTemporal', <br/>
    ''' y para el conductor será la fecha que el introduzca manualmente.
    ''' </summary>
    Public ReadOnly Property FechaMaxima() As DateTime
        Get
            Return m_FechaMaxima
        End Get
    End Property
    Private m_AnalizarTodosLosDiscos As Boolean = False
    ''' <summary>
    ''' Indica si se van a analizar todos los discos (True) o solo el más reciente. Será False para<br/>
    ''' licencias CE o CT de tipo conductor,  porque en estas solamente nos interesa el disco más reciente,<br/>
    ''' y en el caso de que el disco más reciente sea por ejemplo del 09-01-2015 y el conductor no tenga tarjeta<br/>
    ''' no se analizará el siguiente disco anterior de la ultima visita del 01-11-2014 por que ese disco ya ha sido<br/>
    ''' analizado en un CT o CE anterior.
    ''' </summary>
    Public ReadOnly Property AnalizarTodosLosDiscos() As Boolean
        Get
            Return m_AnalizarTodosLosDiscos
        End Get
    End Property

    ''' <summary>
    ''' Unlike the `Periodos*` properties below, these accessors do not trigger the calculation, so
    ''' before it runs they return the empty collections built by `CleanPeriodos`.
    ''' </summary>
    Public ReadOnly Property ConduccionesSemanales() As ConduccionSemanalCollection
        Get
            Return _conduccionesSemanales
        End Get
    End Property

    Public ReadOnly Property ConduccionesDiarias() As ConduccionDiariaCollection
        Get
            Return _conduccionesDiarias
        End Get
    End Property
    Public ReadOnly Property DescansosDiarios() As DescansoDiarioCollection
        Get
            Return _descansosDiarios
        End Get
    End Property
    Public ReadOnly Property SpecificConditions As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)
        Get
            Return _specificConditions
        End Get
    End Property

    Public ReadOnly Property Places As DigitalTacho.Dictionary.PlaceCollection
        Get
            Return m_Places
        End Get
    End Property
    ''' <summary>
    ''' `CleanPeriodos` runs before the assignments below, so the collections built here get the
    ''' field defaults; `pCalcularInfracciones` calls `CleanPeriodos` again, when the fields hold
    ''' the values passed here.
    ''' </summary>
    Public Sub New(ByVal unificarDescansos As Boolean, ByVal _IslaInferior2300M2 As Boolean, _CountryCompany As DigitalTacho.FileTGD.Country, _FechaInicialBaremo As DateTime, _FechaMaxima As DateTime, _AnalizarTodosLosDiscos As Boolean)
        CleanPeriodos()
        _unificarDescansos = unificarDescansos
        m_IslaInferior2300M2 = _IslaInferior2300M2
        m_CountryCompany = _CountryCompany
        m_FechaInicialBaremo = _FechaInicialBaremo
        m_FechaMaxima = _FechaMaxima
        m_AnalizarTodosLosDiscos = _AnalizarTodosLosDiscos
    End Sub
    ''' <summary>
    ''' Collections that take `Me` can read this instance's state. `DescansoSemanalCollection` is
    ''' given the new daily-rest collection, so the two must be built in this order. The ferry
    ''' budgets are reset on whatever specific conditions the instance holds at the time of the
    ''' call.
    ''' </summary>
    Private Sub CleanPeriodos()
        _conduccionesIninterrumpidas = New ConduccionIninterrumpidaCollection(Me, m_IslaInferior2300M2)
        _conduccionesDiarias = New ConduccionDiariaCollection(Me)
        _conduccionesSemanales = New ConduccionSemanalCollection(Me)
        _conduccionesBisemanales = New ConduccionBisemanalCollection(Me)
        _descansosDiarios = New DescansoDiarioCollection(Me, _unificarDescansos, m_IslaInferior2300M2)
        _descansosSemanales = New DescansoSemanalCollection(Me, m_IslaInferior2300M2, m_CountryCompany, _descansosDiarios)
        _actividadesDesconocidas = New ActividadDesconocidaCollection(Me)
        _anotacionInicioJornada = New AnotacionInicioFinalJornada(Me, True)
        _anotacionFinalJornada = New AnotacionInicioFinalJornada(Me, False)
        _infracciones = New List(Of Infraccion)
        For Each SpecificCondition In _specificConditions
            SpecificCondition.MinutosFerry = New TimeSpan(1, 0, 0)
            SpecificCondition.InterrupcionesFerry = 2
        Next
    End Sub
    ''' <summary>
    ''' Looks for the weekly driving period that contains the day, treating it as half-open [Inicio,
    ''' Fin): a day equal to `Fin` belongs to the next period. Returns an empty string when there
    ''' are no periods or none matches.
    ''' </summary>
    Public Function getSemanaConduccio(ByVal dia As Date) As String
        If _conduccionesSemanales.Periodos Is Nothing Then Return String.Empty
        For Each p As Periodo In _conduccionesSemanales.Periodos
            If dia >= p.Inicio AndAlso dia < p.Fin Then
                Return p.getIdSemana
            End If
        Next
        Return String.Empty
    End Function
    ''' <summary>
    ''' Same search as `getSemanaConduccio`, but over the weekly rest periods.
    ''' </summary>
    Public Function getSemana(ByVal dia As Date) As String
        If _descansosSemanales.Periodos Is Nothing Then Return String.Empty
        For Each p As Periodo In _descansosSemanales.Periodos
            If dia >= p.Inicio AndAlso dia < p.Fin Then
                Return p.getIdSemana
            End If
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' Builds an activity over [_Inici, _Final] for the given vehicle, with the remaining
    ''' constructor arguments fixed and no manual flag.
    ''' </summary>
    Public Shared Function GetActivitatFicticia(_Inici As DateTime, _Final As DateTime, _IdVeh As Integer, _Activitat As DigitalTacho.FileTGD.Dictionary.eActivitatInfo) As DigitalTacho.Dictionary.TimeActivity
        Return New DigitalTacho.Dictionary.TimeActivity(_Inici, _Final, _Activitat, 0, _IdVeh, 0, False)
    End Function
    ''' <summary>
    ''' Appends each item by its start (`DateHour`) without passing its finish. A Nothing list
    ''' leaves the collection unchanged.
    ''' </summary>
    Public Shared Sub CombineTimeActivities(ByRef _Coleccio As DigitalTacho.Dictionary.TimeActivityCollection, ByVal _Items As List(Of DigitalTacho.Dictionary.TimeActivity))
        If _Items Is Nothing Then Exit Sub
        For Each act In _Items
            _Coleccio.Add(act.DateHour, act.Activity, act.CardSlotNumber, act.IdVEH, act.DrivingMode, act.IsManual)
        Next
    End Sub
    ''' <summary>
    ''' Builds one made-up working day starting at `_DataHoraInici`: driving blocks separated by
    ''' minimum breaks, optionally followed by a daily rest. With example rule values of 8640 for
    ''' the weekly-rest start, 5400 biweekly, 540 daily, 270 per driving period, 45 per break and a
    ''' daily rest minimum of 660, the result is: drive 270, break 45, drive 90, then a 900-minute
    ''' rest.
    ''' </summary>
    Public Shared Function GetActivitatsFicticiaJornadaDiaria(ByVal _DataHoraInici As DateTime, ByVal _IdVeh As Integer, ByVal _AfegirDescansDiari As Boolean) As List(Of DigitalTacho.Dictionary.TimeActivity)
        Dim fila1 As New List(Of DigitalTacho.Dictionary.TimeActivity)
        Dim actividadAuxiliar As DigitalTacho.Dictionary.TimeActivity
        Dim inicio As DateTime
        Dim actInicio As DateTime
        Dim actFin As DateTime
        Dim fin As DateTime
        Dim numDiasDescansoSemanal As Integer
        Dim DuracionConduccionBiSemanalMaximo As Integer
        Dim DuracionJornadasStandar As Integer
        Dim descansoDM As Integer

        DuracionJornadasStandar = 1440

        inicio = _DataHoraInici
        actInicio = _DataHoraInici
        ' `actFin` is computed but not read afterwards.
        actFin = _DataHoraInici.AddMinutes(Rules.getInstancia.ConduccionTiempoDiarioMaximo)
        Dim DiferenciaFinDuracion As TimeSpan = New TimeSpan(0, Rules.getInstancia.ConduccionPeriodoConduccionMaximo, 0)
        Dim DiferenciaFinDescanso As TimeSpan = New TimeSpan(0, Rules.getInstancia.DescansoPeriodoConduccionMinimo, 0)
        Dim DuracionActual As TimeSpan = New TimeSpan(0)
        Dim DescansoActual As TimeSpan = New TimeSpan(0)
        Dim DuracionADesconareixer As TimeSpan
        actividadAuxiliar = Nothing

        ' Number of days in the weekly-rest window. If the rule value is below one day this is
        ' zero, and the division on the next line throws.
        numDiasDescansoSemanal = Rules.getInstancia.DescansoSemanalTiempoMaximoInicio \ 60 \ 24
        ' The biweekly maximum is split into two weeks and then into that many days, less one
        ' hour. Example: 5400 \ 2 \ 6 = 450, minus 60 gives 390, capped by the daily maximum.
        DuracionConduccionBiSemanalMaximo = Rules.getInstancia.ConduccionTiempoBisemanalMaximo \ 2 \ numDiasDescansoSemanal
        DuracionConduccionBiSemanalMaximo -= 60
        If DuracionConduccionBiSemanalMaximo > Rules.getInstancia.ConduccionTiempoDiarioMaximo Then
            DuracionConduccionBiSemanalMaximo = Rules.getInstancia.ConduccionTiempoDiarioMaximo
        End If
        ' The target driving time is truncated to whole hours (390 minutes gives 6 hours), while
        ' the loop below compares against the untruncated 390 minutes.
        DuracionADesconareixer = New TimeSpan(DuracionConduccionBiSemanalMaximo \ 60, 0, 0)

        ' Each pass adds either a full driving period or the remainder up to the target. A break
        ' follows only while more than one break's length of driving is still missing. Once the
        ' remainder branch runs, the exit check always ends the loop.
        While DuracionActual.TotalMinutes < DuracionConduccionBiSemanalMaximo
            If DuracionADesconareixer - DuracionActual > DiferenciaFinDuracion Then
                DuracionActual = DuracionActual + New TimeSpan(0, Rules.getInstancia.ConduccionPeriodoConduccionMaximo, 0)
                fin = inicio.AddMinutes(Rules.getInstancia.ConduccionPeriodoConduccionMaximo)
            Else
                Dim Actualizacion As TimeSpan
                Actualizacion = DuracionADesconareixer - DuracionActual
                DuracionActual += Actualizacion
                fin = inicio.AddMinutes(Actualizacion.TotalMinutes)
            End If
            actividadAuxiliar = DigitalRules.GestorInfraccionesBase.GetActivitatFicticia(inicio, fin, _IdVeh, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccion)
            inicio = fin
            fila1.Add(actividadAuxiliar)

            ' Example: after 270 of 360 minutes, 90 remain, which is more than 45, so a break is
            ' added. After the 90-minute remainder nothing is left, so the loop exits without a
            ' trailing break.
            If DuracionADesconareixer - DuracionActual <= DiferenciaFinDescanso Then
                Exit While
            End If

            fin = inicio.AddMinutes(Rules.getInstancia.DescansoPeriodoConduccionMinimo)
            actividadAuxiliar = DigitalRules.GestorInfraccionesBase.GetActivitatFicticia(inicio, fin, _IdVeh, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Opcional)
            inicio = fin
            fila1.Add(actividadAuxiliar)
        End While

        If _AfegirDescansDiari Then

            ' The daily rest fills the rest of a 1440-minute day after the maximum daily driving
            ' (1440 - 540 = 900), but never less than the daily rest minimum.
            descansoDM = DuracionJornadasStandar - Rules.getInstancia.ConduccionTiempoDiarioMaximo
            If Rules.getInstancia.DescansoDiarioMinimo > descansoDM Then
                descansoDM = Rules.getInstancia.DescansoDiarioMinimo
            End If

            fin = inicio.AddMinutes(descansoDM)
            actividadAuxiliar = DigitalRules.GestorInfraccionesBase.GetActivitatFicticia(inicio, fin, _IdVeh, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Opcional)
            fila1.Add(actividadAuxiliar)
        End If

        GetActivitatsFicticiaJornadaDiaria = fila1
    End Function

    ''' <summary>
    ''' Appends `_MinutAfegir` minutes of the given activity after the end of the last subdisc of
    ''' the last disc, and stretches that subdisc to cover it. Returns False when discs, activities
    ''' or the last disc's subdiscs are empty, or on any exception.
    ''' </summary>
    Public Shared Function AfegirActivitatAlFinal(ByRef m_discs As DigitalTacho.Dictionary.DiscCollection, ByRef m_actividades As DigitalTacho.Dictionary.TimeActivityCollection, ByVal _Activity As DigitalTacho.FileTGD.Dictionary.eActivitatInfo, ByVal _MinutAfegir As Integer) As Boolean
        Dim DataIni As DateTime
        Dim DataFin As DateTime
        Dim DataFinArrodonit As DateTime
        Dim _Disc As DigitalTacho.Dictionary.Disc
        Try
            If m_discs Is Nothing OrElse m_discs.Count = 0 OrElse m_actividades Is Nothing OrElse m_actividades.Count = 0 OrElse m_discs(m_discs.Count - 1).CountSubdiscos = 0 Then
                Return False
            End If

            _Disc = m_discs(m_discs.Count - 1)
            ' Example: the last subdisc ends at 10:15:42, which is truncated to 10:15:00. If the
            ' last activity already starts at 10:15, the new one starts at 10:16. With 30 minutes
            ' it runs to 10:46.
            DataIni = _Disc(_Disc.CountSubdiscos - 1).EndDate
            ' Fem un arrodoniment perque les fitxes no acostumen a guardar segons.
            DataFinArrodonit = DataIni.AddSeconds(-DataIni.Second)
            ' No col·locar la activitat si ja existeix una de la mateixa hora d'inici.
            If m_actividades(m_actividades.Count - 1).DateStart = DataFinArrodonit Then
                DataFinArrodonit = DataFinArrodonit.AddMinutes(1)
            End If

            DataFin = DataFinArrodonit.AddMinutes(_MinutAfegir)
            m_actividades.Add(GetActivitatFicticia(DataFinArrodonit, DataFin, CUALQUIER_VEHICULO, _Activity))
            ' The subdisc end becomes the last second of the final minute, 10:46:59 in the example
            ' above.
            _Disc(_Disc.CountSubdiscos - 1).SetEndDate(DataFin.AddMinutes(1).AddSeconds(-1))

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Appends a made-up rest week after the last recorded disc, one disc per day, using the last
    ''' known nation and region. Returns False on empty input or on any exception.
    ''' </summary>
    Public Shared Function AfegirSetmanaFicticia(ByRef m_discs As DigitalTacho.Dictionary.DiscCollection, ByRef m_actividades As DigitalTacho.Dictionary.TimeActivityCollection) As Boolean
        Dim _FinArrodonit As DateTime, NumJornadas As Integer, _Disc As DigitalTacho.Dictionary.Disc
        Dim IdVeh As Integer, UltNation As DigitalTacho.FileTGD.Country, UltRegion As DigitalTacho.FileTGD.Region
        ' k,j1 i j2 són indexs temporals
        Dim k As Integer, j1 As Integer, j2 As Integer
        Try
            If m_discs Is Nothing OrElse m_discs.Count = 0 OrElse m_actividades Is Nothing OrElse m_actividades.Count = 0 OrElse m_discs(m_discs.Count - 1).CountSubdiscos = 0 Then
                Return False
            End If
            IdVeh = CUALQUIER_VEHICULO
            UltNation = Nothing
            UltRegion = Nothing
            ' Obtenemos la nacionalidad y región del último día.
            For k = m_discs.Count - 1 To 0 Step -1
                If m_discs(k).CountSubdiscos > 0 Then
                    For j2 = m_discs(k).CountSubdiscos - 1 To 0 Step -1
                        If m_discs(k)(j2).EndRegion IsNot Nothing AndAlso m_discs(k)(j2).EndNation IsNot Nothing Then
                            UltNation = m_discs(k)(j2).EndNation
                            UltRegion = m_discs(k)(j2).EndRegion
                        End If
                        If UltNation Is Nothing AndAlso m_discs(k)(j2).BeginRegion IsNot Nothing AndAlso m_discs(k)(j2).BeginNation IsNot Nothing Then
                            UltNation = m_discs(k)(j2).BeginNation
                            UltRegion = m_discs(k)(j2).BeginRegion
                        End If
                        If UltNation IsNot Nothing AndAlso UltRegion IsNot Nothing Then
                            Exit For
                        End If
                    Next
                    If UltNation IsNot Nothing AndAlso UltRegion IsNot Nothing Then
                        Exit For
                    End If
                End If
            Next

            ' Changes the values on the shared `Rules` instance before the day count is read. This
            ' affects every later user of `Rules.getInstancia`, not just this call.
            Rules.getInstancia.AplicarValoresReglamento561_CIRCULAR_2020_08_20()
            _Disc = m_discs.Item(m_discs.Count - 1)

            _FinArrodonit = _Disc(_Disc.CountSubdiscos - 1).EndDate
            ' Fem un arrodoniment perque les fitxes no acostumen a guardar segons.
            _FinArrodonit = _FinArrodonit.AddSeconds(-_FinArrodonit.Second)
            ' Uses floating division rounded by `CInt`, unlike the integer division in
            ' `GetActivitatsFicticiaJornadaDiaria`.
            NumJornadas = CInt(Rules.getInstancia.DescansoSemanalTiempoMaximoInicio / 60 / 24)
            For j1 = 1 To NumJornadas
                ' Every day except the last gets a daily rest. `_FinArrodonit` is passed by
                ' reference and advanced to each new subdisc's end, so the days follow one
                ' another.
                m_discs.Add(GetDiscFicticiJornadaDiaria(_FinArrodonit, IdVeh, UltNation, UltRegion, j1 <> NumJornadas, m_actividades))
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Generates one made-up day from `DataIni`, merges its activities into `m_actividades` and
    ''' wraps the day in a single-subdisc disc. The subdisc begins and ends in the same nation and
    ''' region.
    ''' </summary>
    Private Shared Function GetDiscFicticiJornadaDiaria(ByRef DataIni As DateTime, ByVal IdVeh As Integer, ByVal UltNation As DigitalTacho.FileTGD.Country, ByVal UltRegion As DigitalTacho.FileTGD.Region, ByVal _AfegirDescansDiari As Boolean, ByRef m_actividades As DigitalTacho.Dictionary.TimeActivityCollection) As DigitalTacho.Dictionary.Disc
        Dim Jornada As List(Of DigitalTacho.Dictionary.TimeActivity)
        Dim DataFin As DateTime, DataFinArrodonit As DateTime
        Dim _Disc As DigitalTacho.Dictionary.Disc, _Subdisc As DigitalTacho.Dictionary.Subdisc
        Jornada = GetActivitatsFicticiaJornadaDiaria(DataIni, IdVeh, _AfegirDescansDiari)
        CombineTimeActivities(m_actividades, Jornada)
        DataFin = Jornada(Jornada.Count - 1).DateFinish
        DataFinArrodonit = DataFin.AddSeconds(-DataFin.Second)
        ' The end is the last second of the minute in which the final activity finishes. Example:
        ' a finish at 02:30 gives 02:30:59.
        DataFin = DataFinArrodonit.AddMinutes(1).AddSeconds(-1)
        _Subdisc = New DigitalTacho.Dictionary.Subdisc(DataIni, UltNation, UltRegion, DataFin, UltNation, UltRegion, 1, False)
        _Disc = New DigitalTacho.Dictionary.Disc
        _Disc.AddSubdisc(_Subdisc)
        ' Moves the caller's start date to this subdisc's end date, so the next made-up day begins
        ' at that time, seconds included.
        DataIni = _Subdisc.EndDate
        Return _Disc
    End Function

    ''' <summary>
    ''' Reads the card file, then builds discs, places and activities from it. The final three-day
    ''' rest is always appended, and the events are copied into this instance's own list.
    ''' `AddDescansoFinal` needs `m_timeActCol` to be filled first.
    ''' </summary>
    Public Sub New(ByVal fileName As String, ByVal unificarDescansos As Boolean, ByVal _IslasInferior2300M2 As Boolean, _CountryCompany As DigitalTacho.FileTGD.Country, ByVal excludeNonCriticalSections As Boolean, _FechaInicialBaremo As DateTime, _FechaMaxima As DateTime, _AnalizarTodosLosDiscos As Boolean)
        Me.New(unificarDescansos, _IslasInferior2300M2, _CountryCompany, _FechaInicialBaremo, _FechaMaxima, _AnalizarTodosLosDiscos)
        Dim fileCard As New DigitalTacho.FileTGD.FileCard(fileName, excludeNonCriticalSections)

        m_timeActCol = New TimeActivityCollection()

        m_discs = DiscCollection.GetDiscs(fileCard.GetDiscs)
        m_Places = PlaceCollection.GetPlaces(fileCard.GetPlaces)
        FillActivities(fileCard, m_timeActCol)
        AddDescansoFinal()
        ' As in the list constructor, the appended activities get their finish here.
        m_timeActCol.AsignarFechaFinYBorrarDuplicados()

        _eventos = New List(Of DigitalTacho.FileTGD.Dictionary.EventFaultRecord)
        ' Without events, `Eventos` is never Nothing here, so speed infractions are always looked
        ' for on file-built instances.
        For i As Integer = 0 To fileCard.EventsData.Items.Count - 1
            _eventos.Add(fileCard.EventsData.Items(i))
        Next
    End Sub

    ''' <summary>
    ''' Same as the next constructor, but afterwards replaces the specific-condition list with
    ''' `specs`. Their ferry budgets are set when the calculation calls `CleanPeriodos`.
    ''' </summary>
    Public Sub New(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection, ByVal discs As DigitalTacho.Dictionary.DiscCollection, ByVal unificarDescansos As Boolean, _IslasInferior2300M2 As Boolean, _CountryCompany As DigitalTacho.FileTGD.Country, ByVal specs As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod), _Places As DigitalTacho.Dictionary.PlaceCollection, _FechaInicialBaremo As DateTime, _FechaMaxima As DateTime, _AnalizarTodosLosDiscos As Boolean, _AfegirDescans3DiesFicticiAlFinal As Boolean)
        Me.New(timeCol, discs, unificarDescansos, _IslasInferior2300M2, _CountryCompany, _FechaInicialBaremo, _FechaMaxima, _Places, _AnalizarTodosLosDiscos, _AfegirDescans3DiesFicticiAlFinal)
        _specificConditions = specs
    End Sub
    ''' <summary>
    ''' Copies only the discs that have subdiscs, and copies the activities by start time, so their
    ''' finishes are recalculated below. The places collection is taken by reference, not copied.
    ''' </summary>
    Public Sub New(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection, ByVal discs As DigitalTacho.Dictionary.DiscCollection, ByVal unificarDescansos As Boolean, _IslasInferior2300M2 As Boolean, _CountryCompany As DigitalTacho.FileTGD.Country, _FechaInicialBaremo As DateTime, _FechaMaxima As DateTime, _Places As DigitalTacho.Dictionary.PlaceCollection, _AnalizarTodosLosDiscos As Boolean, _AfegirDescans3DiesFicticiAlFinal As Boolean)
        Me.New(unificarDescansos, _IslasInferior2300M2, _CountryCompany, _FechaInicialBaremo, _FechaMaxima, _AnalizarTodosLosDiscos)
        Dim i As Integer, j As Integer

        m_timeActCol = New TimeActivityCollection(timeCol.IdXOF())
        m_FechaInicialBaremo = _FechaInicialBaremo
        For i = 0 To discs.Count - 1
            If discs(i).CountSubdiscos > 0 Then
                m_discs.Add(discs(i))
            End If
        Next

        For j = 0 To timeCol.Count - 1
            m_timeActCol.Add(timeCol(j).DateStart, timeCol(j).Activity, timeCol(j).CardSlotNumber, timeCol(j).IdVEH, timeCol(j).DrivingMode, timeCol(j).Origen, timeCol(j).IsManual)
        Next

        ' Appending the final rest is optional here, whereas the file constructor always appends
        ' it.
        If _AfegirDescans3DiesFicticiAlFinal Then
            AddDescansoFinal()
        End If

        If m_timeActCol IsNot Nothing AndAlso m_timeActCol.Count > 0 Then
            m_timeActCol.AsignarFechaFinYBorrarDuplicados()
        End If

        m_Places = _Places
    End Sub

    ''' <summary>
    ''' Routes one activity (at `idx`) into every period collection. `pCalcularInfracciones` calls
    ''' it for each index in order, after merging. Activities shorter than one minute are ignored by
    ''' all collections.
    ''' </summary>
    Public Sub add(ByVal idx As Integer, ByVal actividades As TimeActivityCollection)
        If actividades(idx).Duracion.TotalMinutes < 1 Then
            Exit Sub
        End If
        Dim anterior As TimeActivity
        Dim TiempoDuplicado As TimeActivity
        Dim _Subdisc As DigitalTacho.Dictionary.Subdisc = Nothing
        Dim IslaInferior2300M3 As Boolean
        IslaInferior2300M3 = False
        ' The island flag is set only when the activity's subdisc begins on or after the
        ' regulation start date and has a qualifying region. It also needs either all of the
        ' subdisc's regions to qualify, or the instance-wide island setting to be True.
        _Subdisc = m_discs.GetSubDisc(actividades(idx))
        If _Subdisc IsNot Nothing AndAlso _Subdisc.BeginDate >= GestorInfracciones.FECHA_INICIO_REGLAMENTO_561_ISLASINFERIORES2300M2 AndAlso _Subdisc.HasRegionIslaInferior2300M3 Then
            If _Subdisc.HasRegionTotesIllesInferior2300M2 Then
                IslaInferior2300M3 = _Subdisc.HasRegionIslaInferior2300M3
            Else
                If m_IslaInferior2300M2 Then
                    IslaInferior2300M3 = _Subdisc.HasRegionIslaInferior2300M3
                End If
            End If
        End If

        anterior = Nothing
        If idx > 0 Then
            anterior = actividades(idx - 1)
        End If
        ' The unknown-activity collection gets the previous activity (Nothing for the first) and
        ' the activity as recorded, including `SinActividad`.
        _actividadesDesconocidas.add(anterior, actividades(idx).Clone)

        ' For the other collections, `SinActividad` is changed to `Opcional` on the value returned
        ' by `Clone`. The daily-rest collection instead receives the index and the whole list.
        TiempoDuplicado = actividades(idx).Clone()
        If TiempoDuplicado.Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.SinActividad Then
            TiempoDuplicado.Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Opcional
        End If

        _conduccionesIninterrumpidas.add(TiempoDuplicado, IslaInferior2300M3)
        _descansosDiarios.add(idx, actividades, IslaInferior2300M3)
        _descansosSemanales.add(TiempoDuplicado, IslaInferior2300M3)
        _conduccionesDiarias.add(TiempoDuplicado)
        _conduccionesSemanales.add(TiempoDuplicado)
        _conduccionesBisemanales.add(TiempoDuplicado)
    End Sub
    Public ReadOnly Property TimeActCol() As TimeActivityCollection
        Get
            Return m_timeActCol
        End Get
    End Property

    ''' <summary>
    ''' For instances built from collections this stays Nothing unless set. It must be set before
    ''' the first calculation, because the result is cached.
    ''' </summary>
    Public Property Eventos() As List(Of DigitalTacho.FileTGD.Dictionary.EventFaultRecord)
        Get
            Return _eventos
        End Get
        Set(ByVal value As List(Of DigitalTacho.FileTGD.Dictionary.EventFaultRecord))
            _eventos = value
        End Set
    End Property

#Region " Infracciones "
    ''' <summary>
    ''' Calculates on first use. If the result is empty, later calls go through
    ''' `calcularInfracciones` again, but its flag returns the cached list, so the calculation runs
    ''' at most once per instance.
    ''' </summary>
    Public Function getInfracciones() As List(Of Infraccion)
        If _infracciones.Count = 0 Then
            _infracciones = Me.calcularInfracciones()
        End If
        Return _infracciones
    End Function
    ''' <summary>
    ''' Each `Periodos*` property first makes sure the calculation has run, then returns the
    ''' collection's own list (not a copy), or a new empty list when it is Nothing. Changing the
    ''' returned list changes the collection.
    ''' </summary>
    Public ReadOnly Property PeriodosConduccionIninterrumpida() As List(Of Periodo)
        Get
            Dim periodos As New List(Of Periodo)

            If _infracciones.Count = 0 Then
                _infracciones = Me.calcularInfracciones()
            End If

            If _conduccionesIninterrumpidas.Periodos IsNot Nothing Then
                periodos = _conduccionesIninterrumpidas.Periodos
            End If
            Return periodos
        End Get
    End Property
    Public ReadOnly Property PeriodosConduccionDiaria() As List(Of Periodo)
        Get
            Dim periodos As New List(Of Periodo)

            If _infracciones.Count = 0 Then
                _infracciones = Me.calcularInfracciones()
            End If

            If _conduccionesDiarias.Periodos IsNot Nothing Then
                periodos = _conduccionesDiarias.Periodos
            End If
            Return periodos
        End Get
    End Property
    Public ReadOnly Property PeriodosConduccionSemanal() As List(Of Periodo)
        Get
            Dim periodos As New List(Of Periodo)

            If _infracciones.Count = 0 Then
                _infracciones = Me.calcularInfracciones()
            End If

            If _conduccionesSemanales.Periodos IsNot Nothing Then
                periodos = _conduccionesSemanales.Periodos
            End If

            Return periodos
        End Get
    End Property
    Public ReadOnly Property PeriodosConduccionBisemanal() As List(Of Periodo)
        Get
            Dim periodos As New List(Of Periodo)

            If _infracciones.Count = 0 Then
                _infracciones = Me.calcularInfracciones()
            End If

            If _conduccionesBisemanales.Periodos IsNot Nothing Then
                periodos = _conduccionesBisemanales.Periodos
            End If

            Return periodos
        End Get
    End Property
    ''' <summary>
    ''' These daily rest periods have already been cut to the last activity date by
    ''' `pCalcularInfracciones`.
    ''' </summary>
    Public ReadOnly Property PeriodosDescansoDiario() As List(Of Periodo)
        Get
            Dim periodos As New List(Of Periodo)

            If _infracciones.Count = 0 Then
                _infracciones = Me.calcularInfracciones()
            End If

            If _descansosDiarios.Periodos IsNot Nothing Then
                periodos = _descansosDiarios.Periodos
            End If

            Return periodos
        End Get
    End Property
    ''' <summary>
    ''' Also cut to the last activity date during the calculation.
    ''' </summary>
    Public ReadOnly Property PeriodosDescansoSemanal() As List(Of Periodo)
        Get
            Dim periodos As New List(Of Periodo)

            If _infracciones.Count = 0 Then
                _infracciones = Me.calcularInfracciones()
            End If

            If _descansosSemanales.Periodos IsNot Nothing Then
                periodos = _descansosSemanales.Periodos
            End If

            Return periodos
        End Get
    End Property
    Public ReadOnly Property PeriodosFaltaAnotacionManualInicial() As List(Of Periodo)
        Get
            Dim periodos As New List(Of Periodo)

            If _infracciones.Count = 0 Then
                _infracciones = Me.calcularInfracciones()
            End If

            If _anotacionInicioJornada.Periodos IsNot Nothing Then
                periodos = _anotacionInicioJornada.Periodos
            End If
            Return periodos
        End Get
    End Property
    Public ReadOnly Property PeriodosActividadDesconocida() As List(Of Periodo)
        Get
            Dim periodos As New List(Of Periodo)

            If _infracciones.Count = 0 Then
                _infracciones = Me.calcularInfracciones()
            End If

            If _actividadesDesconocidas.Periodos IsNot Nothing Then
                periodos = _actividadesDesconocidas.Periodos
            End If
            Return periodos
        End Get
    End Property
    Public ReadOnly Property PeriodosFaltaAnotacionManualFinal() As List(Of Periodo)
        Get
            Dim periodos As New List(Of Periodo)

            If _infracciones.Count = 0 Then
                _infracciones = Me.calcularInfracciones()
            End If

            If _anotacionFinalJornada.Periodos IsNot Nothing Then
                periodos = _anotacionFinalJornada.Periodos
            End If
            Return periodos
        End Get
    End Property

    ''' <summary>
    ''' Keeps the periods whose start is on or before `fechaMaxima`, limit included. A period that
    ''' starts before the limit and ends after it is kept whole. Nothing gives an empty list.
    ''' </summary>
    Private Function ObtenerPeriodosDentroDePlazo(ByVal periodos As List(Of Periodo), ByVal fechaMaxima As DateTime) As List(Of Periodo)
        Dim out As New List(Of Periodo)

        If periodos Is Nothing Then
            Return out
        End If

        For Each p As Periodo In periodos
            If p.Inicio <= fechaMaxima Then
                out.Add(p)
            End If
        Next

        Return out
    End Function
    ''' <summary>
    ''' A flag separate from the list, so an empty result is still treated as calculated.
    ''' </summary>
    Private m_InfraccionesCalculades As Boolean = False
    Private m_Infracciones As List(Of Infraccion) = Nothing
    Private Function calcularInfracciones() As List(Of Infraccion)
        If Not m_InfraccionesCalculades Then
            m_Infracciones = pCalcularInfracciones()
            m_InfraccionesCalculades = True
        End If
        Return m_Infracciones
    End Function
    ''' <summary>
    ''' Runs the full calculation. Order matters: incoherent data is corrected, the collections are
    ''' rebuilt, ferry changes are applied before merging so that changed neighbours can merge, and
    ''' every activity is then routed. Next, the cut-off date is set, rests are trimmed, extended
    ''' and reduced periods are marked, and infractions are collected. With no activities, only
    ''' speed infractions are produced.
    ''' </summary>
    Private Function pCalcularInfracciones() As List(Of Infraccion)
        Dim infracciones As New List(Of Infraccion)

        If m_timeActCol IsNot Nothing AndAlso m_timeActCol.Count > 0 Then
            If Rules.getInstancia.CorregirDatosIncoherentes Then m_timeActCol.CorregirDatosIncoherentes()

            ' Limpiar períodos por si el objeto GestorInfracciones no se crea nuevo.
            CleanPeriodos()

            Dim i As Integer
            For i = 0 To m_timeActCol.Count - 1
                ' Verificar si hay algún Ferry que se deba computar como conducción.
                VerificarFerry(m_timeActCol(i))
            Next

            ' Optimizar las actividades.
            Compactar(m_timeActCol)

            Dim j As Integer
            For j = 0 To m_timeActCol.count() - 1
                Me.add(j, m_timeActCol)
            Next

            Dim FechaUltimaActividad As DateTime
            ' The default cut-off is the start of the last activity, which `AddDescansoFinal` may
            ' have appended.
            FechaUltimaActividad = m_timeActCol.Item(m_timeActCol.Count - 1).DateStart
            If m_discs IsNot Nothing Then
                ' Tomamos la hora de inicio del último disco que tenga subdiscos.
                Dim encontradoDiaConVehiculo As Boolean = False
                ' The inner loop runs down to subdisc 0, so the result is the begin date of the
                ' first subdisc of the newest disc that has subdiscs. Example: subdiscs beginning
                ' at 08:00 and 14:00 leave 08:00. If all discs are empty, the activity date stays.
                For i = m_discs.Count - 1 To 0 Step -1
                    For j = m_discs(i).CountSubdiscos - 1 To 0 Step -1
                        FechaUltimaActividad = m_discs(i)(j).BeginDate
                        encontradoDiaConVehiculo = True
                    Next
                    If encontradoDiaConVehiculo Then
                        Exit For
                    End If
                Next
            End If
            If FechaMaxima <> DateTime.MinValue AndAlso FechaMaxima < FechaUltimaActividad Then
                FechaUltimaActividad = FechaMaxima
            End If
            ' Cortamos los periodos de descanso.
            _descansosDiarios.Periodos = Me.ObtenerPeriodosDentroDePlazo(_descansosDiarios.Periodos, FechaUltimaActividad)
            _descansosSemanales.Periodos = Me.ObtenerPeriodosDentroDePlazo(_descansosSemanales.Periodos, FechaUltimaActividad)


            ' Extended driving days and reduced daily rests are marked before any collection
            ' computes its infractions.
            ConduccionesDiarias.EstablecerConduccionesExtendidas()
            DescansosDiarios.EstablecerDescansosReducidos()

            ' Lo primero que hacemos antes de calcular las infracciones
            ' es establecer el contador de infracciones al 0.
            Infraccion.InicializaContador()

            infracciones.AddRange(_conduccionesIninterrumpidas.getInfracciones(FechaUltimaActividad))
            infracciones.AddRange(_conduccionesDiarias.getInfracciones(FechaUltimaActividad))
            infracciones.AddRange(_descansosDiarios.getInfracciones(FechaUltimaActividad))
            infracciones.AddRange(_conduccionesSemanales.getInfracciones(FechaUltimaActividad))
            infracciones.AddRange(_descansosSemanales.getInfracciones(m_discs, FechaUltimaActividad))
            infracciones.AddRange(_conduccionesBisemanales.getInfracciones(FechaUltimaActividad))
            infracciones.AddRange(_anotacionInicioJornada.getInfracciones(m_discs, m_Places, _descansosDiarios, FechaUltimaActividad, True))
            infracciones.AddRange(_anotacionFinalJornada.getInfracciones(m_discs, m_Places, _descansosDiarios, FechaUltimaActividad, False))
            infracciones.AddRange(_actividadesDesconocidas.getInfracciones(FechaUltimaActividad))
        End If

        If Me.Eventos IsNot Nothing Then
            infracciones.AddRange(Me.getInfraccionesVelocidad)
        End If

        ' The combined list is put in the order defined by `Infraccion`'s own comparison, whatever
        ' order the collections added their items in.
        infracciones.Sort()

        Return infracciones
    End Function
    ''' <summary>
    ''' Optimiza la colección de actividades.
    ''' Busca actividades contiguas con las mismas propiedades e inserta
    ''' los datos de duración de las mismas en una actividad.
    ''' Y crea una nueva la colección con las mismas actividades y con con el mínimo
    ''' número de elementos para poder rodear una eventual mejora de rendimiento.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Compactar(ByRef oldActCol As TimeActivityCollection)
        ' The first and last activities are copied unchanged. Each middle activity is compared
        ' with the last entry of the new list, so a run of equal activities collapses into one.
        ' Example: Driving 8:00–9:00 followed by Driving 9:00–9:30 becomes Driving 8:00–9:30. The
        ' caller ensures the list is not empty.
        Dim newActCol As New TimeActivityCollection(oldActCol.IdXOF)
        Dim i, j As Integer

        newActCol.Add(oldActCol.Item(0).DateStart, oldActCol.Item(0).DateFinish, oldActCol.Item(0).Activity, oldActCol.Item(0).CardSlotNumber, oldActCol.Item(0).IdVEH, oldActCol.Item(0).DrivingMode, oldActCol.Item(0).Origen, oldActCol.Item(0).IsManual)
        If oldActCol.Item(0).ActivityChangeByOUT Then
            newActCol.Item(newActCol.Count - 1).setActivityRealOUT(oldActCol.Item(0).ActivityRealOUT)
        End If
        For i = 1 To oldActCol.Count - 2
            ' Merging needs the same activity, driving mode and OUT-change state and value. Card
            ' slot and vehicle of the later item are not compared and are dropped.
            If (oldActCol.Item(i).Activity = newActCol.Item(newActCol.Count - 1).Activity) AndAlso (oldActCol.Item(i).DrivingMode = newActCol.Item(newActCol.Count - 1).DrivingMode) AndAlso (oldActCol.Item(i).ActivityChangeByOUT = newActCol.Item(newActCol.Count - 1).ActivityChangeByOUT) AndAlso (oldActCol.Item(i).ActivityRealOUT = newActCol.Item(newActCol.Count - 1).ActivityRealOUT) Then
                ' Son la misma actividad, así que actualizamos solo la fecha de final.
                newActCol.Item(newActCol.Count - 1).DateFinish = oldActCol.Item(i).DateFinish
            ElseIf (oldActCol.Item(i).DateFinish = newActCol.Item(newActCol.Count - 1).DateFinish) AndAlso (newActCol.Item(newActCol.Count - 1).Activity <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccion) AndAlso ((Not newActCol.Item(newActCol.Count - 1).ActivityChangeByOUT) OrElse (newActCol.Item(newActCol.Count - 1).ActivityRealOUT <> DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccion)) Then
                ' Terminan a la vez: nos quedamos con la actividad de la nueva.
                newActCol.Item(newActCol.Count - 1).Activity = oldActCol.Item(i).Activity
            Else
                ' Son actividades completamente diferentes.
                newActCol.Add(oldActCol.Item(i).DateStart, oldActCol.Item(i).DateFinish, oldActCol.Item(i).Activity, oldActCol.Item(i).CardSlotNumber, oldActCol.Item(i).IdVEH, oldActCol.Item(i).DrivingMode, oldActCol.Item(i).Origen, oldActCol.Item(i).IsManual)
                If oldActCol.Item(i).ActivityChangeByOUT Then
                    newActCol.Item(newActCol.Count - 1).setActivityRealOUT(oldActCol.Item(i).ActivityRealOUT)
                End If
            End If
        Next
        j = oldActCol.Count - 1
        newActCol.Add(oldActCol.Item(j).DateStart, oldActCol.Item(j).DateFinish, oldActCol.Item(j).Activity, oldActCol.Item(j).CardSlotNumber, oldActCol.Item(j).IdVEH, oldActCol.Item(j).DrivingMode, oldActCol.Item(j).Origen, oldActCol.Item(j).IsManual)
        If oldActCol.Item(j).ActivityChangeByOUT Then
            newActCol.Item(newActCol.Count - 1).setActivityRealOUT(oldActCol.Item(j).ActivityRealOUT)
        End If

        ' Replaces the caller's variable, here the field `m_timeActCol`, with the merged
        ' collection.
        oldActCol = newActCol
    End Sub
    ''' <summary>
    ''' Ajusta la actividad si cae dentro de un periodo de condición específica (ferry/tren o fuera de ámbito).
    ''' </summary>
    Private Sub VerificarFerry(ByVal act As TimeActivity)
        ' Conditions are checked in list order. A pause or unknown activity that starts inside a
        ' condition marks that condition to count an interruption and stops the search.
        For Each condicion As DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod In SpecificConditions
            If act.IsActivityPause() OrElse act.IsActivityUnknown() Then
                If act.DateStart >= condicion.BeginDate AndAlso act.DateStart <= condicion.EndDate Then
                    condicion.ContarInterrupcion = True
                    Exit Sub
                End If
            End If
            ' Ferry: an activity lying fully inside the crossing and shorter than the remaining
            ' budget becomes `Opcional`, while interruptions remain. Example: with a 60-minute
            ' budget, 20 minutes of driving becomes rest and leaves 40; a following 45-minute
            ' activity is then left unchanged.
            If (condicion.Type = DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType.FerryTrainCrossingBegin OrElse condicion.Type = DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType.FerryTrainCrossingEnd) AndAlso act.DateStart >= condicion.BeginDate AndAlso act.DateFinish <= condicion.EndDate AndAlso act.Duracion < condicion.MinutosFerry AndAlso condicion.InterrupcionesFerry > 0 Then
                ' Durante el ferry la actividad se computa como descanso.
                act.setActivityRealOUT(act.Activity)
                act.setActivity(DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Opcional)
                condicion.MinutosFerry -= act.Duracion
                ' One interruption is used only when a pause or out-of-scope activity has marked
                ' the condition, and the mark is cleared so it counts once.
                If condicion.ContarInterrupcion Then
                    condicion.InterrupcionesFerry -= 1
                    condicion.ContarInterrupcion = False
                End If
            ElseIf (condicion.Type = DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType.OutOfScopeBegin OrElse condicion.Type = DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType.OutOfScopeEnd) AndAlso act.DateStart >= condicion.BeginDate AndAlso act.DateStart <= condicion.EndDate AndAlso Not act.IsActivityUnknown() AndAlso Not act.IsActivityPause() Then
                act.setActivityRealOUT(act.Activity)
                act.setActivity(DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Trabajo)
                condicion.ContarInterrupcion = True
            End If
        Next
    End Sub
    Private Sub PrintDebugInfoActividades(ByVal i As Integer)
    End Sub
    Private Sub PrintDebugInfoInfracciones()
        For i As Integer = 0 To _conduccionesIninterrumpidas.Periodos.Count - 1
        Next
        For i As Integer = 0 To _conduccionesDiarias.Periodos.Count - 1
        Next
        For i As Integer = 0 To _descansosDiarios.Periodos.Count - 1
        Next
        For i As Integer = 0 To _conduccionesSemanales.Periodos.Count - 1
        Next
        For i As Integer = 0 To _descansosSemanales.Periodos.Count - 1
        Next
    End Sub
    ''' <summary>
    ''' Only events with `Type` equal to 7 become infractions. Each is filed as `ExcesoVelocidad`
    ''' under `ConduccionConductor`, with the event's `MaximumSpeed`, begin and end times and the
    ''' vehicle's `Matricula`.
    ''' </summary>
    Private Function getInfraccionesVelocidad() As List(Of Infraccion)
        Dim infracciones As New List(Of Infraccion)


        For Each e As DigitalTacho.FileTGD.Dictionary.EventFaultRecord In Eventos
            If e.Type = 7 Then
                infracciones.Add(New Infraccion(Infraccion.CategoriaInfraccion.ConduccionConductor, Infraccion.TipoInfraccion.ExcesoVelocidad, My.Resources.DigitalRules.ExcesoDeVelocidad, Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.ExcesoDeVelocidadDetalle, e.Vehicle.Matricula), e.MaximumSpeed, 0, e.BeginTime, e.EndTime, e.Vehicle.Matricula, Nothing, String.Empty, String.Empty, Me.FechaInicialBaremo, Util.TipoActividad.UNDEFINED))
            End If
        Next

        Return infracciones
    End Function
#End Region

#Region "Private Subs"
    ''' <summary>
    ''' Each activity day gives a base time, and each entry starts `Minuts` after it. Example: a
    ''' base of 00:00 and 90 minutes gives 01:30. Entries before the card's `MinimumValidDate` are
    ''' dropped, and every entry gets `CUALQUIER_VEHICULO`. Finishes are assigned at the end.
    ''' </summary>
    Private Shared Sub FillActivities(ByVal fileCard As DigitalTacho.FileTGD.FileCard, ByVal timeActCol As TimeActivityCollection)
        Dim i, j As Integer
        Dim fecha As DateTime
        For i = 0 To fileCard.ActivityData.Items.Count - 1
            For j = 0 To fileCard.ActivityData.Items(i).items.Count - 1
                fecha = fileCard.ActivityData.Items(i).Time
                fecha = fecha.AddMinutes(fileCard.ActivityData.Items(i).items(j).Minuts)

                If fecha >= fileCard.MinimumValidDate Then
                    timeActCol.Add(fecha, fileCard.ActivityData.Items(i).items(j).Activitat, fileCard.ActivityData.Items(i).items(j).CardSlotNumber, CUALQUIER_VEHICULO, fileCard.ActivityData.Items(i).items(j).DrivingMode, fileCard.ActivityData.Items(i).items(j).IsManual)
                End If
            Next
        Next
        timeActCol.AsignarFechaFinYBorrarDuplicados()
    End Sub
    ''' <summary>
    ''' Reads the seconds from `DateHour` and subtracts that many from `DateStart`. Example:
    ''' 10:15:42 becomes 10:15:00.
    ''' </summary>
    Private Sub CorregirSegundos()
        Dim i As Integer, Segundo As Integer, DataIniArrodonit As Date

        For i = 0 To Me.m_timeActCol.Count - 1
            ' Fem un arrodoniment perque les fitxes no acostumen a guardar segons.
            Segundo = Me.m_timeActCol(i).DateHour.Second
            If Segundo > 0 Then
                DataIniArrodonit = Me.m_timeActCol(i).DateStart.AddSeconds(-Segundo)
                Me.m_timeActCol(i).DateStart = DataIniArrodonit
            End If
        Next
    End Sub
    ''' <summary>
    ''' Appends the rest that closes the record. With no activities nothing is added.
    ''' </summary>
    Private Sub AddDescansoFinal()
        Dim ult As DigitalTacho.Dictionary.TimeActivity

        If m_timeActCol.Count = 0 Then
            Exit Sub
        End If

        ' Veure que les activitats es guarden sense segons.
        Me.CorregirSegundos()

        ' Read after the seconds are truncated, so the appended times fall on whole minutes.
        ' Example: a last activity starting at 18:20 gives `Opcional` from 18:21 and `Disponible`
        ' at 18:21 three days later. Both are measured from the last activity's start, not its
        ' finish.
        ult = m_timeActCol.Item(m_timeActCol.Count - 1)

        ' Afegir un descans al final de l'última activitat.
        m_timeActCol.Add(ult.DateStart.AddMinutes(1), DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Opcional, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Conductor, CUALQUIER_VEHICULO, DigitalTacho.FileTGD.Dictionary.eDrivingMode.Owner, False)

        ' Afegim un dia amb descans d'estat disponible que tampoc es comptarà.
        m_timeActCol.Add(ult.DateStart.AddMinutes(1).AddDays(3), DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponible, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Conductor, CUALQUIER_VEHICULO, DigitalTacho.FileTGD.Dictionary.eDrivingMode.Owner, False)
    End Sub
#End Region
End Class
