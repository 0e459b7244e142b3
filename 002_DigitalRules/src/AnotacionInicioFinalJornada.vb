' Reports missing manual start-of-day and end-of-day entries as infractions, along two routes.
' When every subdisc carries places, daily-rest periods are matched against start-type and
' end-type place entries within a time window around each period. Otherwise each subdisc's own
' start or end annotation flag is checked, and short trips are filtered out. Every reported
' infraction also gets a new Periodo appended to m_Periodos and linked to it through
' InfraccionDetalle, so Periodos and the returned list stay paired. Which flag the subdisc route
' checks is fixed at construction, while the places route is gated by the argument passed to
' getInfracciones.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.Dictionary

Public Class AnotacionInicioFinalJornada
    'Cuanto margen tomar respecto al cambio de periodo para buscar un place y validar que has pasado por él.
    Private Const MARGE_MINUTS_TROBAR_PLACE As Integer = 180

    Private m_gestor As GestorInfraccionesBase
    Private m_Periodos As New List(Of Periodo)
    ''' <summary>
    ''' The getter replaces m_Periodos with the list filtered by the manager's FechaMaxima, so later
    ''' pGetPeriodo calls append to that filtered list. The private setter rebuilds the list with
    ''' ids numbered from 1, typed as ConduccionIninterrumpida, and copies each period's activities.
    ''' </summary>
    Public Property Periodos() As List(Of Periodo)
        Get
            m_Periodos = GestorInfracciones.GetPeriodosFechaMaxima(m_Periodos, m_gestor.FechaMaxima)
            Return m_Periodos
        End Get
        Private Set(ByVal value As List(Of Periodo))
            m_Periodos.Clear()
            For Each periodo As Periodo In value
                m_Periodos.Add(New Periodo(m_Periodos.Count + 1, periodo.Inicio, periodo.Fin, New TimeSpan(), New TimeSpan(), Util.TipoActividad.ConduccionIninterrumpida, periodo.IslaInferior2300M2))
                m_Periodos(m_Periodos.Count - 1).Actividades.AddRange(periodo.Actividades)
            Next
        End Set
    End Property

    ''' <summary>
    ''' Chooses whether the subdisc route checks the start-of-day flag (True) or the end-of-day flag
    ''' (False).
    ''' </summary>
    Private m_EsAnotacioInicial As Boolean

    Public Sub New(ByVal gestorInf As GestorInfraccionesBase, ByVal _EsAnotacioInicial As Boolean)
        m_gestor = gestorInf
        m_EsAnotacioInicial = _EsAnotacioInicial
    End Sub

    ''' <summary>
    ''' Keeps the periods whose start falls on the given calendar day; the comparison uses
    ''' Inicio.Date, so _Data must be a midnight value to match anything.
    ''' </summary>
    Private Shared Function pGetPeriodesJornades(ByVal _DescansoDiarioCollection As DescansoDiarioCollection, ByVal _Data As Date) As List(Of Periodo)
        Dim ListPeriodos As New List(Of Periodo)
        For i As Integer = 0 To _DescansoDiarioCollection.Periodos.Count - 1
            If _DescansoDiarioCollection.Periodos(i).Inicio.Date = _Data Then
                ListPeriodos.Add(_DescansoDiarioCollection.Periodos(i))
            End If
        Next

        Return ListPeriodos
    End Function

    ''' <summary>
    ''' Returns the index of the first activity that is neither accident nor unknown; if there is
    ''' none it returns Count - 1, which is -1 for an empty list.
    ''' </summary>
    Private Function GetFirstActivity(ByVal _act As Periodo.ActividadesInnerClass) As Integer
        For i As Integer = 0 To _act.Count - 1
            If _act(i).Activity <> eActivitatInfo.Accident AndAlso _act(i).Activity <> eActivitatInfo.Desconeguda Then
                Return i
            End If
        Next

        Return _act.Count - 1
    End Function

    ''' <summary>
    ''' Returns -1 when every activity is accident or unknown, or the list is empty, so no
    ''' activity is kept.
    ''' </summary>
    Private Function GetLastActivity(ByVal _act As Periodo.ActividadesInnerClass) As Integer
        For i As Integer = _act.Count - 1 To 0 Step -1
            If _act(i).Activity <> eActivitatInfo.Accident AndAlso _act(i).Activity <> eActivitatInfo.Desconeguda Then
                Return i
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Copies each daily-rest period, dropping trailing accident or unknown activities (leading
    ''' ones are kept), then resets Inicio and Fin to the first kept start and the last kept finish.
    ''' For example, driving 08:00-10:00, work 10:00-12:00 and unknown 12:00-13:00 yields a period
    ''' of 08:00-12:00. Periods left with no activities are dropped, so the ids stay consecutive.
    ''' </summary>
    Private Function GetPeriodosDescanso(ByVal _descansoDiarioCollection As DescansoDiarioCollection) As List(Of Periodo)
        Dim ListPeriodos As New List(Of Periodo)
        For i As Integer = 0 To _descansoDiarioCollection.Periodos.Count - 1
            Dim PeriodoRespuesta As Periodo
            Dim periodoDescanso As Periodo = _descansoDiarioCollection.Periodos(i)
            PeriodoRespuesta = New Periodo(ListPeriodos.Count + 1, periodoDescanso.Inicio, periodoDescanso.Fin, periodoDescanso.MaximoConduccion, periodoDescanso.MinimoDescanso, periodoDescanso.TipoActividad, periodoDescanso.SemanaDescanso, periodoDescanso.IslaInferior2300M2)
            Dim UltimaActividad As Integer = GetLastActivity(periodoDescanso.Actividades)

            For j As Integer = 0 To UltimaActividad
                PeriodoRespuesta.Actividades.Add(periodoDescanso.Actividades(j))
            Next

            If PeriodoRespuesta.Actividades.Count > 0 Then
                'Si no tiene actividades no puede hacer un periodo de actividades.
                PeriodoRespuesta.Inicio = PeriodoRespuesta.Actividades(0).DateStart
                PeriodoRespuesta.Fin = PeriodoRespuesta.Actividades(PeriodoRespuesta.Actividades.Count - 1).DateFinish
                ListPeriodos.Add(PeriodoRespuesta)
            End If
        Next

        Return ListPeriodos
    End Function

    ''' <summary>
    ''' True when any place strictly between the two indices is a start-type entry; with indices 2
    ''' and 5, only places 3 and 4 are examined. The guards return False for fewer than three places
    ''' or when no index lies between the two.
    ''' </summary>
    Private Shared Function HasPlaceIniciEnMig(ByVal _places As PlaceCollection, ByVal _IndexInici As Integer, ByVal _IndexFinal As Integer) As Boolean
        If _places Is Nothing OrElse _places.Count < 3 Then
            Return False
        End If

        If _IndexInici + 2 >= _places.Count Then
            Return False
        End If

        If _IndexInici + 1 > _IndexFinal - 1 Then
            Return False
        End If

        For i As Integer = _IndexInici + 1 To _IndexFinal - 1
            If _places.Items(i).Type = eTypeDailyWorkPeriod.InicioTrabajo OrElse _places.Items(i).Type = eTypeDailyWorkPeriod.PrincipioTraslado OrElse _places.Items(i).Type = eTypeDailyWorkPeriod.IniciodeDescansodiario Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' For each trimmed period, picks the earliest start-type place and the latest end-type place
    ''' inside the widened window. A missing start place raises a start-of-day infraction and a
    ''' missing end place raises an end-of-day one, so a single call produces both kinds.
    ''' </summary>
    Private Function GetInfraccionesWithPlaces(ByVal _places As PlaceCollection, ByVal _descansoDiarioCollection As DescansoDiarioCollection, ByVal _fechaMaxima As Date) As List(Of Infraccion)
        Dim Infraccions As New List(Of Infraccion)

        If _places Is Nothing Then
            Return Infraccions
        End If
        If _places.Count = 0 Then
            Return Infraccions
        End If

        Dim periodosDescansoOriginales As List(Of Periodo) = GetPeriodosDescanso(_descansoDiarioCollection)
        Dim indexPlaceFinal As Integer = -1
        Dim indexPlaceInicio As Integer = -1
        For i As Integer = 0 To periodosDescansoOriginales.Count - 1
            Dim PeriodoActual As Periodo = periodosDescansoOriginales(i)

            'Busquem quan hi ha un canvi de periode al fitxer.
            indexPlaceInicio = indexPlaceFinal
            ' indexPlaceInicio now holds the previous period's last end-place index, or -1 for the
            ' first period. If this period finds no end place, indexPlaceFinal keeps that same
            ' value, leaving an empty range for HasPlaceIniciEnMig.
            Dim InicioPeriodoDescanso As Date = PeriodoActual.Inicio
            Dim InicioPeriodoMenysMarge As Date = InicioPeriodoDescanso.AddMinutes(-MARGE_MINUTS_TROBAR_PLACE)
            Dim FinalPeriodo As Date = PeriodoActual.Fin
            Dim FinalPeriodoMasMarge As Date = FinalPeriodo.AddMinutes(MARGE_MINUTS_TROBAR_PLACE)
            Dim PlacePrincipioTrabajo As Place = Nothing
            Dim PlaceFinTrabajo As Place = Nothing
            For j As Integer = 0 To _places.Count - 1
                If _places.Items(j).Date >= InicioPeriodoMenysMarge AndAlso _places.Items(j).Date <= FinalPeriodoMasMarge Then
                    If (_places.Items(j).Type = eTypeDailyWorkPeriod.InicioTrabajo OrElse _places.Items(j).Type = eTypeDailyWorkPeriod.PrincipioTraslado OrElse _places.Items(j).Type = eTypeDailyWorkPeriod.IniciodeDescansodiario) Then
                        ' Keeps the earliest start-type place in the window; a later one never
                        ' replaces an earlier one.
                        If PlacePrincipioTrabajo Is Nothing OrElse _places.Items(j).Date < PlacePrincipioTrabajo.Date Then
                            'Hi ha un place de principi de treball 3 hores abans de que hi hagi un canvi a per un periode de descans.
                            'Comprovem que hi hagi un altre canvi de periode a descans despres de l'actual.
                            If i + 1 < periodosDescansoOriginales.Count Then
                                ' When another period follows, the start place must come before
                                ' that period's start, so it is not taken from the next working
                                ' day.
                                If _places.Items(j).Date < periodosDescansoOriginales(i + 1).Inicio Then
                                    'Ens guardem el primer principi de treball desprès del final d'un descans diari.
                                    PlacePrincipioTrabajo = _places.Items(j)
                                End If
                            Else
                                PlacePrincipioTrabajo = _places.Items(j)
                            End If
                        End If
                    End If

                    If (_places.Items(j).Type = eTypeDailyWorkPeriod.FinalTrabajo OrElse _places.Items(j).Type = eTypeDailyWorkPeriod.FinalTraslado OrElse _places.Items(j).Type = eTypeDailyWorkPeriod.FinalDiarioDescansoDiario) Then
                        'Ens guardem l'ultim final de treball menys de 3 hores despres de un canvi de periode a treball.
                        If PlaceFinTrabajo Is Nothing OrElse _places.Items(j).Date > PlaceFinTrabajo.Date Then
                            ' An end place is accepted only if it is later than the start place
                            ' chosen so far; because places are scanned in order, the outcome
                            ' depends on the order of the collection.
                            If PlacePrincipioTrabajo Is Nothing OrElse _places.Items(j).Date > PlacePrincipioTrabajo.Date Then
                                PlaceFinTrabajo = _places.Items(j)
                                indexPlaceFinal = j
                            End If
                        End If
                    End If
                End If
            Next

            ' A start place later than the chosen end place cannot open this period, so it is
            ' discarded and treated as missing.
            If Not PlacePrincipioTrabajo Is Nothing AndAlso Not PlaceFinTrabajo Is Nothing AndAlso PlacePrincipioTrabajo.Date > PlaceFinTrabajo.Date Then
                PlacePrincipioTrabajo = Nothing
            End If

            'Apuntem que no tenim les dades de llocs necessaries al voltant d'un canvi de periode a descans.
            Dim InfraccioRespuesta As Infraccion = Nothing
            ' A start-of-day infraction needs three things: no start place, a period that is not
            ' the first one, and no start-type place between the previous period's end place and
            ' this one's. The first period is exempt because its start may lie before the recorded
            ' data. This check is filtered on FechaInicio, while the end-of-day check below is
            ' filtered on FechaFin.
            If PlacePrincipioTrabajo Is Nothing AndAlso Not periodosDescansoOriginales(0).Inicio = InicioPeriodoDescanso AndAlso HasPlaceIniciEnMig(_places, indexPlaceInicio, indexPlaceFinal) = False Then
                InfraccioRespuesta = New Infraccion(Infraccion.CategoriaInfraccion.NO_IMPLANTADA, Infraccion.TipoInfraccion.FaltaAnotacionInicioJornada, My.Resources.DigitalRules.FaltaAnotacionInicioJornada, Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.FaltaAnotacionInicioJornadaDetalle, String.Format("{0:dd/MM/yyyy}", InicioPeriodoDescanso)), 0, 0, InicioPeriodoDescanso, FinalPeriodo, My.Resources.DigitalRules.ExistenInfraccionesDeFaltaAnotacionManual, m_gestor.FechaInicialBaremo, Util.TipoActividad.UNDEFINED)
                If InfraccioRespuesta.FechaInicio <= _fechaMaxima Then
                    pAfegirPeriodo(Infraccions, InfraccioRespuesta, PeriodoActual)
                End If
            End If
            ' Any period without an accepted end place raises an end-of-day infraction.
            If PlaceFinTrabajo Is Nothing Then
                InfraccioRespuesta = New Infraccion(Infraccion.CategoriaInfraccion.NO_IMPLANTADA, Infraccion.TipoInfraccion.FaltaAnotacionFinalJornada, My.Resources.DigitalRules.FaltaAnotacionFinalJornada, Infraccion.DarFormatoDetalleInfraccion(My.Resources.DigitalRules.FaltaAnotacionFinalJornadaDetalle, String.Format("{0:dd/MM/yyyy}", FinalPeriodo)), 0, 0, InicioPeriodoDescanso, FinalPeriodo, My.Resources.DigitalRules.ExistenInfraccionesDeFaltaAnotacionManual, m_gestor.FechaInicialBaremo, Util.TipoActividad.UNDEFINED)
                If InfraccioRespuesta.FechaFin <= _fechaMaxima Then
                    pAfegirPeriodo(Infraccions, InfraccioRespuesta, PeriodoActual)
                End If
            End If
        Next

        Return Infraccions
    End Function

    ''' <summary>
    ''' Appends the infraction and a matching DescansoDiarioNormal period linked to it; a Nothing
    ''' infraction adds neither.
    ''' </summary>
    Private Sub pAfegirPeriodo(ByVal _Infracciones As List(Of Infraccion), ByVal _Inf As Infraccion, ByVal _Per As Periodo)
        If Not _Inf Is Nothing Then
            _Infracciones.Add(_Inf)
            Dim periode As Periodo = pGetPeriodo(_Per)
            If Not periode Is Nothing Then periode.InfraccionDetalle = _Inf
        End If
    End Sub

    Private Function pGetInfraccioSubdiscSistemaAntic(ByVal subdisc As Subdisc) As Infraccion
        Dim Infraccio As Infraccion = Nothing
        ' The empty branches act as a filter: processing continues only when the flag matching
        ' m_EsAnotacioInicial is not correct, and otherwise the function exits returning Nothing.
        If Not subdisc.IsCorrect_AnotacioIniciJornada AndAlso m_EsAnotacioInicial = True Then
        ElseIf Not subdisc.IsCorrect_AnotacioFinalJornada AndAlso m_EsAnotacioInicial = False Then
        Else
            Exit Function
        End If

        ' Trips of 2 km or less are ignored, so exactly 2 km yields Nothing.
        If subdisc.Kmsrecorridos > 2 Then 'es vol filtrar les faltes inferiors a 2km
            Dim Format_Detall As String, NomInf As String, TipInf As Infraccion.TipoInfraccion
            If m_EsAnotacioInicial = True Then
                TipInf = Infraccion.TipoInfraccion.FaltaAnotacionInicioJornada
                NomInf = My.Resources.DigitalRules.FaltaAnotacionInicioJornada
                Format_Detall = My.Resources.DigitalRules.FaltaAnotacionInicioJornadaDetalle
            Else
                TipInf = Infraccion.TipoInfraccion.FaltaAnotacionFinalJornada
                NomInf = My.Resources.DigitalRules.FaltaAnotacionFinalJornada
                Format_Detall = My.Resources.DigitalRules.FaltaAnotacionFinalJornadaDetalle
            End If
            Dim sDetall As String = Infraccion.DarFormatoDetalleInfraccion(Format_Detall, String.Format("{0:dd/MM/yyyy}", subdisc.BeginDate))
            Infraccio = New Infraccion(Infraccion.CategoriaInfraccion.NO_IMPLANTADA, TipInf, NomInf, sDetall, 0, 0, subdisc.BeginDate, subdisc.EndDate, My.Resources.DigitalRules.ExistenInfraccionesDeFaltaAnotacionManual, m_gestor.FechaInicialBaremo, Util.TipoActividad.UNDEFINED)
            Return Infraccio
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' When all subdiscs carry places, only the call with _esAnotacionInicio True produces results,
    ''' including end-of-day infractions; a False call returns an empty list. Without places,
    ''' _esAnotacionInicio is ignored and m_EsAnotacioInicial decides.
    ''' </summary>
    Public Function getInfracciones(ByVal _discs As DiscCollection, ByVal _places As PlaceCollection, ByVal _descansoDiarioCollection As DescansoDiarioCollection, ByVal _fechaMaxima As Date, ByVal _esAnotacionInicio As Boolean) As List(Of Infraccion)
        Dim Infraccions As New List(Of Infraccion)
        If AllSubdisksHavePlaces(_discs) = True Then
            If _esAnotacionInicio = True Then
                Infraccions = GetInfraccionesWithPlaces(_places, _descansoDiarioCollection, _fechaMaxima)
            End If
        Else
            Infraccions = GetInfraccionesWithoutPlaces(_discs, _places, _descansoDiarioCollection, _fechaMaxima)
        End If

        Return Infraccions
    End Function

    ''' <summary>
    ''' Returns True for an empty collection or for discs with no subdiscs.
    ''' </summary>
    Private Function AllSubdisksHavePlaces(ByVal _diskCol As DiscCollection) As Boolean
        For idisc As Integer = 0 To _diskCol.Count - 1
            For isub As Integer = 0 To _diskCol(idisc).CountSubdiscos - 1
                Dim subDisc As Subdisc = _diskCol(idisc)(isub)
                If subDisc.HasPlaces = False Then Return False
            Next
        Next

        Return True
    End Function

    Private Function GetInfraccionesWithoutPlaces(ByVal _diskCol As DiscCollection, ByVal _placesCol As PlaceCollection, ByVal _descansoCol As DescansoDiarioCollection, ByVal _maxDate As Date) As List(Of Infraccion)
        Dim Infraccions As New List(Of Infraccion)
        'recorro los diferentes subdiscs
        Try
            For idisc As Integer = 0 To _diskCol.Count - 1
                Dim disc As Disc = _diskCol(idisc)
                For isub As Integer = 0 To disc.CountSubdiscos - 1
                    Dim subdisc As Subdisc = disc(isub)

                    'miro si tenemos que analizar todos los discos
                    If Not m_gestor.AnalizarTodosLosDiscos AndAlso subdisc.BeginDate < m_gestor.FechaInicialBaremo Then
                        Continue For
                    End If

                    Dim Infraccio As Infraccion = Nothing
                    'de tipo 1
                    '(4)-> Inicio de la Jornada Diaria y Final de la Jornada Diaria - Falta de Realizacion Manual	               Ninguna	                            No existe Articulo Reglamento CE	        No existe Articulo Reglamento CEuropeo	    RGU.IngresoInicioJornada	                                    RGU.IngresoFinJornada
                    'Actividades (cuando se introducen discos en la unidad siempre que el driver esta activo, la unidad entiende que inica o finaliza jornada (codigos 1 o 2))
                    Infraccio = pGetInfraccioSubdiscSistemaAntic(subdisc)
                    ' Only infractions that begin on or before _maxDate are kept, and each gets
                    ' its own linked period.
                    If Not Infraccio Is Nothing AndAlso Infraccio.FechaInicio <= _maxDate Then
                        Infraccions.Add(Infraccio)
                        Dim Periode As Periodo = pGetPeriodo(subdisc)
                        If Periode Is Nothing Then Exit For
                        Periode.InfraccionDetalle = Infraccio
                        ' Leaves the subdisc loop after the first infraction, so each disc reports
                        ' at most one.
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
        End Try

        Return Infraccions
    End Function

    'Esto es un provisional hasta que nos den detalle como calcular los periodos del subdisc
    'Inicio Provisional
    Private Function pGetPeriodo(ByVal _Subdisc As Subdisc) As Periodo
        ' Builds the linked period from the subdisc's begin and end dates, numbered after the
        ' existing entries.
        m_Periodos.Add(New Periodo(m_Periodos.Count + 1, _Subdisc.BeginDate, _Subdisc.EndDate, New TimeSpan(), New TimeSpan(), Util.TipoActividad.ConduccionIninterrumpida, False))
        Return m_Periodos(m_Periodos.Count - 1)
    End Function

    ''' <summary>
    ''' Builds the linked period from the trimmed rest period's bounds, typed as
    ''' DescansoDiarioNormal.
    ''' </summary>
    Private Function pGetPeriodo(ByVal _Periodo As Periodo) As Periodo
        m_Periodos.Add(New Periodo(m_Periodos.Count + 1, _Periodo.Inicio, _Periodo.Fin, New TimeSpan(), New TimeSpan(), Util.TipoActividad.DescansoDiarioNormal, False))
        Return m_Periodos(m_Periodos.Count - 1)
    End Function
    'Fin Provisional
End Class
