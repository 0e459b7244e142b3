' Splits a driver's tachograph record into workdays (jornadas) and driving weeks and works out
' per-workday time figures for reports. GestorSemanaConduccion asks
' PeriodoJornadaConduccion.GetPeriodosJornadaConduccion for the workdays, which runs
' PeriodoJornada.GetPeriodosJornada over the daily rest periods held by a GestorInfracciones. It
' then groups the workdays into weeks with PeriodoSemanaConduccion.GetPeriodos. Reading
' PeriodosConduccion or GetPeriodos changes the workdays it returns: it writes week totals onto
' the first workday in range and week bounds onto each workday kept. Most figures are TimeSpan
' values with a Minutos twin and, for shares of the workday, a whole-number percent string.
Namespace Analisis

    ''' <summary>
    ''' Holds the driving weeks built once in the constructor, plus a date range that filters which
    ''' workdays each week hands out; the range does not change how the weeks are built.
    ''' </summary>
    Public Class GestorSemanaConduccion

#Region "Properties"

        ''' <summary>
        ''' Kept only as given; after the constructor has built the workdays from it, the class does
        ''' not read it again.
        ''' </summary>
        Private m_Gestor As GestorInfracciones
        Private m_Inicio As DateTime
        Private m_Fin As DateTime

        ''' <summary>
        ''' Inicio de rango.
        ''' </summary>
        Public ReadOnly Property Inicio As DateTime
            Get
                Return m_Inicio
            End Get
        End Property

        ''' <summary>
        ''' Fin de rango.
        ''' </summary>
        Public ReadOnly Property Fin As DateTime
            Get
                Return m_Fin
            End Get
        End Property

        ''' <summary>
        ''' Built once in the constructor and never changed afterwards, so CountSemanas and the
        ''' indexers always agree.
        ''' </summary>
        Private m_Semanas As List(Of PeriodoSemanaConduccion)


        ''' <summary>
        ''' Default property, so a manager can be indexed directly, as in mGestor(0); an index
        ''' outside 0 to CountSemanas - 1 throws from List.
        ''' </summary>
        Default Public ReadOnly Property Semana(_Index As Integer) As PeriodoSemanaConduccion
            Get
                Return m_Semanas(_Index)
            End Get
        End Property

        ''' <summary>
        ''' Returns a new list of the week's workdays that start inside this manager's range, not
        ''' the week's own bounds. As a side effect it stores weekly totals on the first workday it
        ''' keeps. Each read recomputes the same totals, so repeated reads, as GetPeriodos makes,
        ''' give the same result.
        ''' </summary>
        Public ReadOnly Property PeriodosConduccion(_IndexSemana As Integer) As List(Of PeriodoJornadaConduccion)
            Get
                Dim mSemana As PeriodoSemanaConduccion
                Dim mPeriodosConduccion As List(Of PeriodoJornadaConduccion)
                Dim mPeriodosSemana As List(Of PeriodoJornadaConduccion)
                Dim mFirstItem As Boolean
                Dim mFirstPeriodoJornada As PeriodoJornadaConduccion = Nothing

                mSemana = Semana(_IndexSemana)
                mPeriodosSemana = New List(Of PeriodoJornadaConduccion)
                mPeriodosConduccion = mSemana.PeriodosConduccion
                mFirstItem = True

                ' Sum of TiempoNoProductivo over the workdays kept, not over the whole week.
                Dim mTotalNoProductiuSetmana As New TimeSpan(0)

                For Each mPeriodo As PeriodoJornadaConduccion In mPeriodosConduccion
                    'If the journey begin between the week INICI | FI, then is valid so push.
                    If mPeriodo.Inicio >= Inicio Then
                        ' The upper bound is the last second of Fin's calendar day, whatever Fin's
                        ' time. If Fin is 10:00 on some day, workdays starting up to 23:59:59 that
                        ' day still pass.
                        If mPeriodo.Inicio <= Fin.Date.AddDays(1).AddSeconds(-1) Then

                            ' The first workday kept in list order, which is the one that receives
                            ' the weekly totals below.
                            If mFirstPeriodoJornada Is Nothing Then mFirstPeriodoJornada = mPeriodo

                            mPeriodosSemana.Add(mPeriodo)
                            mTotalNoProductiuSetmana += mPeriodo.TiempoNoProductivo
                        End If
                    End If
                Next

                If Not mFirstPeriodoJornada Is Nothing Then
                    If mPeriodosConduccion.Count > 0 Then
                        ' The extended-driving figure comes from the week's first workday
                        ' (Item(0)), even when that one was filtered out. The non-productive sum
                        ' comes only from the workdays kept. When the first kept workday is
                        ' Item(0) itself, it copies its own value, so repeating the call changes
                        ' nothing.
                        mFirstPeriodoJornada.AssignTiemposSemanales(mPeriodosConduccion.Item(0), mTotalNoProductiuSetmana)
                    End If
                End If

                Return mPeriodosSemana
            End Get
        End Property

        Public ReadOnly Property CountSemanas As Integer
            Get
                Return m_Semanas.Count
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Builds everything up front. The gestor supplies the daily rest and driving periods, and
        ''' the activity list decides which times count as productive. _Inicio and _Fin only limit
        ''' what PeriodosConduccion returns later.
        ''' </summary>
        Public Sub New(_ConductorCodi As Integer, _ConductorNom As String, _CardNumber As String, _CountryName As String, _ActividadesProductivas As List(Of DigitalTacho.FileTGD.Dictionary.eActivitatInfo), _Gestor As GestorInfracciones, _Inicio As DateTime, _Fin As DateTime)
            m_Gestor = _Gestor
            m_Inicio = _Inicio
            m_Fin = _Fin
            ' With a null gestor or fewer than two daily rest periods this list is empty, so there
            ' are no weeks.
            Dim mPeriodosJornada As List(Of PeriodoJornadaConduccion) = Analisis.PeriodoJornadaConduccion.GetPeriodosJornadaConduccion(_ConductorCodi, _ConductorNom, _CardNumber, _CountryName, _ActividadesProductivas, _Gestor)
            m_Semanas = Analisis.PeriodoSemanaConduccion.GetPeriodos(mPeriodosJornada)
        End Sub

        ''' <summary>
        ''' Flattens all weeks into one list of in-range workdays, in week order. Each workday kept
        ''' gets its week's bounds stamped on it so that VisualSemana can show them.
        ''' </summary>
        Public Function GetPeriodos() As List(Of PeriodoJornadaConduccion)
            Dim mResult As New List(Of PeriodoJornadaConduccion)
            For i As Integer = 0 To Me.CountSemanas - 1
                ' Each PeriodosConduccion(i) read filters the week again and reassigns its weekly
                ' totals; the second read in the loop below returns equal content.
                If Me.PeriodosConduccion(i).Count > 0 Then
                    For Each mPeriodoJornada As PeriodoJornadaConduccion In Me.PeriodosConduccion(i)
                        ' Skips workdays whose end is not after their start. Such workdays would
                        ' also make every percentage divide by zero minutes.
                        If mPeriodoJornada.TiempoJornadaMinutos > 0 Then
                            'Assignation inici fi setmana.
                            mPeriodoJornada.setInicioFinSemana(Me.Semana(i).Inicio(), Me.Semana(i).Fin())
                            mResult.Add(mPeriodoJornada)
                        End If
                    Next
                End If
            Next
            Return mResult
        End Function

    End Class

    Partial Public Class PeriodoJornada


        ''' <summary>
        ''' The daily rest period this workday was cut from. The copy constructor shares it, so both
        ''' objects read the same Periodo.
        ''' </summary>
        Private m_Periodo As Periodo = Nothing
        ''' <summary>
        ''' A private copy of the caller's list, filled in the constructors, so later changes to the
        ''' caller's list do not affect this workday.
        ''' </summary>
        Private m_ActividadesProductivas As New List(Of DigitalTacho.FileTGD.Dictionary.eActivitatInfo)

#Region "Campos"

#Region "DESCANSO MÍNIMO"

        Friend ReadOnly Property Periodo As Periodo
            Get
                Return m_Periodo
            End Get
        End Property

        ''' <summary>
        ''' Parses the rest period's week number text; empty or null text gives 0. Any failure,
        ''' including text that is not a number, also returns 0 through the catch.
        ''' </summary>
        Public ReadOnly Property SemanaDescanso As Integer
            Get
                Try
                    If String.IsNullOrEmpty(Periodo.SemanaDescanso) Then
                        Return 0
                    Else
                        Return CInt(Periodo.SemanaDescanso)
                    End If
                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Time lost before the rest limit plus dead time inside the workday. It is the per-workday
        ''' figure that GestorSemanaConduccion adds up per week.
        ''' </summary>
        Public ReadOnly Property TiempoNoProductivo As TimeSpan
            Get
                Return TiempoNoAprovechadoJornada + TiempoHorasMuertasJornada
            End Get
        End Property
        Public ReadOnly Property TiempoNoProductivoMinutos As Double
            Get
                Return TiempoNoProductivo.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property MinimoDescanso As TimeSpan
            Get
                Return Periodo.MinimoDescanso
            End Get
        End Property

        Public ReadOnly Property MinutoDescansoSegundaParte As TimeSpan
            Get
                Return Periodo.MinutoDescansoSegundaParte
            End Get
        End Property

        Public ReadOnly Property MinimoDescansoMinutos As Double
            Get
                Return MinimoDescanso.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property DescansoDiarioTiempoMaximoFinalizacionConduccion As TimeSpan
            Get
                Return Periodo.DescansoDiarioTiempoMaximoFinalizacionConduccion
            End Get
        End Property

        Public ReadOnly Property DescansoDiarioTiempoMaximoFinalizacionConduccionMinutos As Double
            Get
                Return DescansoDiarioTiempoMaximoFinalizacionConduccion.TotalMinutes
            End Get
        End Property

        ''' <summary>
        ''' Latest time the workday could end and still leave the required rest before the rest
        ''' period's maximum finish. With rest start 06:00, maximum 24 h and minimum rest 11 h, the
        ''' limit is 06:00 + 24 h - 11 h = 19:00.
        ''' </summary>
        Public ReadOnly Property FinLimiteJornada As DateTime
            Get
                ' For a split daily rest with a positive second part, only that second part is
                ' subtracted. With the numbers above and a 9 h second part, the limit is 21:00.
                If Periodo.TipoActividad = Util.TipoActividad.DescansoDiarioFraccionado Then
                    If MinutoDescansoSegundaParte.TotalMinutes > 0 Then
                        Return Periodo.Inicio + Periodo.DescansoDiarioTiempoMaximoFinalizacionConduccion - MinutoDescansoSegundaParte
                    End If
                End If
                Return Periodo.Inicio + Periodo.DescansoDiarioTiempoMaximoFinalizacionConduccion - MinimoDescanso
            End Get
        End Property

        Public ReadOnly Property VisualFinLimiteJornada As String
            Get
                Return PeriodoJornada.GetFormatDate(FinLimiteJornada)
            End Get
        End Property

        ''' <summary>
        ''' True whenever the rest period carries infraction detail, whatever that detail holds.
        ''' </summary>
        Public ReadOnly Property HasInfraccion As Boolean
            Get
                Return Not Periodo.InfraccionDetalle Is Nothing
            End Get
        End Property

        ''' <summary>
        ''' Time left between the actual end and FinLimiteJornada, never negative. With limit 19:00
        ''' and Fin 17:00 it gives 2 h. With Fin 20:00 it gives 0.
        ''' </summary>
        Public ReadOnly Property TiempoNoAprovechadoJornada As TimeSpan
            Get
                If FinLimiteJornada < Fin Then Return New TimeSpan(0)
                Return FinLimiteJornada - Fin
            End Get
        End Property
        Public ReadOnly Property TiempoNoAprovechadoJornadaMinutos As Double
            Get
                Return TiempoNoAprovechadoJornada.TotalMinutes
            End Get
        End Property

#End Region

        Public ReadOnly Property ActividadesProductivas As List(Of DigitalTacho.FileTGD.Dictionary.eActivitatInfo)
            Get
                Return m_ActividadesProductivas
            End Get
        End Property

        Private m_Inicio As DateTime
        Public ReadOnly Property Inicio As DateTime
            Get
                Return m_Inicio
            End Get
        End Property

        Public ReadOnly Property VisualInicio As String
            Get
                Return PeriodoJornada.GetFormatDate(Inicio)
            End Get
        End Property

        Private m_Fin As DateTime
        Public ReadOnly Property Fin As DateTime
            Get
                Return m_Fin
            End Get
        End Property

        Public ReadOnly Property VisualFin As String
            Get
                Return PeriodoJornada.GetFormatDate(Fin)
            End Get
        End Property

        Private m_ConductorCodi As Integer
        Public ReadOnly Property ConductorCodi As Integer
            Get
                Return m_ConductorCodi
            End Get
        End Property

        Private m_ConductorNom As String
        Public ReadOnly Property ConductorNom As String
            Get
                Return m_ConductorNom
            End Get
        End Property

        Private m_CardNumber As String
        Public ReadOnly Property CardNumber As String
            Get
                Return m_CardNumber
            End Get
        End Property

        Private m_CountryName As String
        Public ReadOnly Property CountryName As String
            Get
                Return m_CountryName
            End Get
        End Property

        Private m_TiempoConduccion As TimeSpan
        Public ReadOnly Property TiempoConduccion As TimeSpan
            Get
                Return m_TiempoConduccion
            End Get
        End Property

        Public ReadOnly Property TiempoConduccionMinutos As Double
            Get
                Return TiempoConduccion.TotalMinutes
            End Get
        End Property

        ''' <summary>
        ''' All Porcentage properties divide by TiempoJornada in minutes. A workday with no length
        ''' gives a non-finite Double instead of a number.
        ''' </summary>
        Public ReadOnly Property PorcentageTiempoConduccionJornada As Double
            Get
                Return TiempoConduccion.TotalMinutes * 100 / TiempoJornada.TotalMinutes
            End Get
        End Property
        ''' <summary>
        ''' CInt rounds to the nearest whole number, with halves going to the even one: 12.5 gives
        ''' "12%" and 13.5 gives "14%".
        ''' </summary>
        Private Shared Function pGetPercentatge(_Value As Double) As String
            Return CInt(_Value).ToString & "%"
        End Function
        Public ReadOnly Property VisualPorcentageTiempoConduccionJornada() As String
            Get
                ' The only percentage text guarded here. If the conversion throws, for example on
                ' a NaN from a zero-length workday, it shows "Error".
                Try
                    Return pGetPercentatge(PorcentageTiempoConduccionJornada)
                Catch ex As Exception
                    Return "Error"
                End Try
            End Get
        End Property

        Private m_TiempoDisponibilidad As TimeSpan
        Public ReadOnly Property TiempoDisponibilidad As TimeSpan
            Get
                Return m_TiempoDisponibilidad
            End Get
        End Property

        Public ReadOnly Property TiempoDisponibilidadMinutos As Double
            Get
                Return TiempoDisponibilidad.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property PorcentageTiempoDisponibilidadJornada As Double
            Get
                Return TiempoDisponibilidad.TotalMinutes * 100 / TiempoJornada.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property VisualPorcentageTiempoDisponibilidadJornada() As String
            Get
                Return pGetPercentatge(PorcentageTiempoDisponibilidadJornada)
            End Get
        End Property

        Private m_TiempoDescanso As TimeSpan
        Public ReadOnly Property TiempoDescanso As TimeSpan
            Get
                Return m_TiempoDescanso
            End Get
        End Property

        Public ReadOnly Property TiempoDescansoMinutos As Double
            Get
                Return TiempoDescanso.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property PorcentageTiempoDescansoJornada As Double
            Get
                Return TiempoDescanso.TotalMinutes * 100 / TiempoJornada.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property VisualPorcentageTiempoDescansoJornada() As String
            Get
                Return pGetPercentatge(PorcentageTiempoDescansoJornada)
            End Get
        End Property

        Private m_TiempoTrabajo As TimeSpan
        Public ReadOnly Property TiempoTrabajo As TimeSpan
            Get
                Return m_TiempoTrabajo
            End Get
        End Property

        Public ReadOnly Property TiempoTrabajoMinutos As Double
            Get
                Return TiempoTrabajo.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property PorcentageTiempoTrabajoJornada As Double
            Get
                Return TiempoTrabajo.TotalMinutes * 100 / TiempoJornada.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property VisualPorcentageTiempoTrabajoJornada() As String
            Get
                Return pGetPercentatge(PorcentageTiempoTrabajoJornada)
            End Get
        End Property

        Public ReadOnly Property TiempoJornada As TimeSpan
            Get
                Return Fin - Inicio
            End Get
        End Property

        Public ReadOnly Property TiempoJornadaMinutos As Double
            Get
                Return TiempoJornada.TotalMinutes
            End Get
        End Property

        ''' <summary>
        ''' Adds up the activity times named in ActividadesProductivas. Each entry in the list adds
        ''' its time once, so a repeated entry counts twice. Activities outside the four cases add
        ''' nothing.
        ''' </summary>
        Public ReadOnly Property TiempoProductividad() As TimeSpan
            Get
                Dim mResult As New TimeSpan
                For Each Task As DigitalTacho.FileTGD.Dictionary.eActivitatInfo In m_ActividadesProductivas
                    Select Case Task
                        Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccio
                            mResult += TiempoConduccion
                        Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponibilitat
                            mResult += TiempoDisponibilidad
                        Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Treball
                            mResult += TiempoTrabajo
                        Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Descans
                            mResult += TiempoDescanso
                    End Select
                Next
                Return mResult
            End Get
        End Property

        Public ReadOnly Property TiempoProductividadMinutos As Double
            Get
                Return TiempoProductividad.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property PorcentageTiempoProductividadJornada As Double
            Get
                Return TiempoProductividad.TotalMinutes * 100 / TiempoJornada.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property VisualPorcentageTiempoProductividadJornada() As String
            Get
                Return pGetPercentatge(PorcentageTiempoProductividadJornada)
            End Get
        End Property

        ''' <summary>
        ''' Workday length not covered by productive activity. With a 10 h workday, and only driving
        ''' (6 h) and work (2 h) listed as productive, this is 2 h.
        ''' </summary>
        Public ReadOnly Property TiempoHorasMuertasJornada As TimeSpan
            Get
                Return TiempoJornada - TiempoProductividad
            End Get
        End Property
        Public ReadOnly Property TiempoHorasMuertasJornadaMinutos As Double
            Get
                Return TiempoHorasMuertasJornada.TotalMinutes
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Stay at DateTime's default until setInicioFinSemana is called. The copy constructor does
        ''' not carry them over.
        ''' </summary>
        Private m_InicioSemana As DateTime
        Private m_FinSemana As DateTime

        ''' <summary>
        ''' Called by GestorSemanaConduccion.GetPeriodos for each workday it returns.
        ''' </summary>
        Public Sub setInicioFinSemana(_InicioSemana As DateTime, _FinSemana As DateTime)
            m_InicioSemana = _InicioSemana
            m_FinSemana = _FinSemana
        End Sub

        ''' <summary>
        ''' Shows the week bounds as day/month/two-digit year. Before setInicioFinSemana it shows
        ''' the default date on both sides.
        ''' </summary>
        Public ReadOnly Property VisualSemana As String
            Get
                Return String.Format("{0:dd/MM/yy} - {1:dd/MM/yy}", m_InicioSemana, m_FinSemana)
            End Get
        End Property

        ''' <summary>
        ''' Takes its first bounds from the rest period. GetPeriodosJornada then overwrites m_Inicio
        ''' and m_Fin with the real workday limits. The activity times are left unset here.
        ''' </summary>
        Friend Sub New(_ConductorCodi As Integer, _ConductorNom As String, _CardNumber As String, _CountryName As String, _Periodo As Periodo, _ActividadesProductivas As List(Of DigitalTacho.FileTGD.Dictionary.eActivitatInfo))
            m_Periodo = _Periodo
            m_Inicio = _Periodo.Inicio
            m_Fin = _Periodo.Fin
            m_ConductorCodi = _ConductorCodi
            m_ConductorNom = _ConductorNom
            m_CardNumber = _CardNumber
            m_CountryName = _CountryName
            Dim mActividadProductiva As DigitalTacho.FileTGD.Dictionary.eActivitatInfo
            For Each mActividadProductiva In _ActividadesProductivas
                m_ActividadesProductivas.Add(mActividadProductiva)
            Next
        End Sub

        ''' <summary>
        ''' Copies the bounds, driver data, the shared Periodo reference and the four activity
        ''' times, so a derived class can take over a finished workday. The week bounds are not
        ''' copied.
        ''' </summary>
        Friend Sub New(_PeriodoJornada As PeriodoJornada)
            m_Fin = _PeriodoJornada.m_Fin
            m_Inicio = _PeriodoJornada.m_Inicio
            m_ConductorCodi = _PeriodoJornada.ConductorCodi
            m_ConductorNom = _PeriodoJornada.ConductorNom
            m_CardNumber = _PeriodoJornada.CardNumber
            m_CountryName = _PeriodoJornada.CountryName

            m_Periodo = _PeriodoJornada.m_Periodo

            Me.m_TiempoConduccion = _PeriodoJornada.m_TiempoConduccion
            Me.m_TiempoDescanso = _PeriodoJornada.m_TiempoDescanso
            Me.m_TiempoDisponibilidad = _PeriodoJornada.m_TiempoDisponibilidad
            Me.m_TiempoTrabajo = _PeriodoJornada.m_TiempoTrabajo

            Dim mActividadProductiva As DigitalTacho.FileTGD.Dictionary.eActivitatInfo
            For Each mActividadProductiva In _PeriodoJornada.m_ActividadesProductivas
                m_ActividadesProductivas.Add(mActividadProductiva)
            Next
        End Sub

        ''' <summary>
        ''' True when the span from the rest period's start to the end of its last non-pause
        ''' activity reaches the maximum finish time in hours. If there is no such activity, the end
        ''' is DateTime's default, the span is huge, and the result is True.
        ''' </summary>
        Private Shared Function PeriodeSuperiorHoresMaximes(_Periode As Periodo) As Boolean
            Dim mHoresMaximes As Double
            Dim mDescansoDiarioTiempoMaximoFinalizacionConduccion As TimeSpan = _Periode.DescansoDiarioTiempoMaximoFinalizacionConduccion
            mHoresMaximes = mDescansoDiarioTiempoMaximoFinalizacionConduccion.TotalHours
            Return Math.Abs((_Periode.Inicio - getLastNonPauseActivity(_Periode)).TotalHours) >= mHoresMaximes
        End Function

        ''' <summary>
        ''' Walks the activities from the last one back and returns the first one that is not a
        ''' pause. It returns Nothing for a null period, a null activity list, or a list that holds
        ''' only pauses.
        ''' </summary>
        Private Shared Function pLastOrDefaultActivityPause(_Periodo As Periodo) As DigitalTacho.Dictionary.TimeActivity
            If _Periodo Is Nothing Then Return Nothing
            If _Periodo.Actividades Is Nothing Then Return Nothing
            For i As Integer = _Periodo.Actividades.Count - 1 To 0 Step -1
                If Not _Periodo.Actividades(i).IsActivityPause Then Return _Periodo.Actividades(i)
            Next
            Return Nothing
        End Function
        ''' <summary>
        ''' End time of the last non-pause activity, or DateTime's default when there is none.
        ''' </summary>
        Private Shared Function getLastNonPauseActivity(_periode As Periodo) As DateTime
            If Not _periode.Actividades Is Nothing Then
                If _periode.Actividades.Count > 0 Then
                    Dim mActivitatPausa As DigitalTacho.Dictionary.TimeActivity = pLastOrDefaultActivityPause(_periode)
                    If Not mActivitatPausa Is Nothing Then Return mActivitatPausa.DateFinish
                End If
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Builds one workday per daily rest period except the last, in list order, so n rest
        ''' periods give n - 1 workdays. A null gestor or null rest list gives an empty list, never
        ''' Nothing.
        ''' </summary>
        Public Shared Function GetPeriodosJornada(_ConductorCodi As Integer, _ConductorNom As String, _CardNumber As String, _CountryName As String, _ActividadesProductivas As List(Of DigitalTacho.FileTGD.Dictionary.eActivitatInfo), _GestorInfracciones As GestorInfracciones) As List(Of PeriodoJornada)
            Dim mResult As List(Of PeriodoJornada) = New List(Of PeriodoJornada)

            If _GestorInfracciones Is Nothing Then Return mResult
            If _GestorInfracciones.PeriodosDescansoDiario Is Nothing Then Return mResult

            ' Carries a start time forward. When a rest period is cut at a long rest, the next
            ' workday starts where that rest ended, not at its own rest period's start.
            Dim mPerAmbFinal As DateTime = Nothing


            Dim mPeriodosDescansoDiario As List(Of Periodo) = _GestorInfracciones.PeriodosDescansoDiario
            For i As Integer = 0 To mPeriodosDescansoDiario.Count - 2

                Dim mPeriodSalt As New PeriodoJornada(_ConductorCodi, _ConductorNom, _CardNumber, _CountryName, mPeriodosDescansoDiario.Item(i), _ActividadesProductivas)

                ' DateTime's default stands for "nothing carried". The carry is cleared as soon as
                ' it is used, so it affects only the next workday.
                If mPerAmbFinal <> Nothing Then
                    mPeriodSalt.m_Inicio = mPerAmbFinal
                    mPerAmbFinal = Nothing
                Else
                    mPeriodSalt.m_Inicio = mPeriodosDescansoDiario.Item(i).Inicio
                End If

                ' When activity runs past the maximum hours, the workday ends at the start of the
                ' first long rest inside the period, or at the period's end if there is none. The
                ' next workday picks up at that rest's finish or that same end.
                If PeriodeSuperiorHoresMaximes(mPeriodosDescansoDiario.Item(i)) Then
                    'Si un periodo de descanso supera las horas máximas de actividad
                    'se utilizará solo la última jornada.
                    If mPeriodosDescansoDiario.Item(i).actPrimerDescansoMaximo Is Nothing Then
                        mPeriodSalt.m_Fin = mPeriodosDescansoDiario.Item(i).Fin
                        mPerAmbFinal = mPeriodosDescansoDiario.Item(i).Fin
                    Else
                        mPeriodSalt.m_Fin = mPeriodosDescansoDiario.Item(i).actPrimerDescansoMaximo.DateStart
                        mPerAmbFinal = mPeriodosDescansoDiario.Item(i).actPrimerDescansoMaximo.DateFinish
                    End If
                Else
                    'Corresponden al final del periodo de seguido las últimas actividades sin tener
                    'en cuenta las que son tipo solo de interrupción (pausa).
                    mPeriodSalt.m_Fin = PeriodoJornada.getLastNonPauseActivity(mPeriodosDescansoDiario.Item(i))
                End If
                ' Runs once both final bounds are set, so the activity times it works out match
                ' the workday as it is added.
                mPeriodSalt.pCalcularTempsActivitats()
                mResult.Add(mPeriodSalt)
            Next

            Return mResult
        End Function

        ''' <summary>
        ''' Builds a composite format item for the given argument slot, for example "{0:dd/MM/yy
        ''' HH:mm}" for 0, with a 24-hour clock.
        ''' </summary>
        Private Shared Function pFormatStringDate(_Num As Integer) As String
            Return "{" & _Num.ToString & ":dd/MM/yy HH:mm}"
        End Function

        ''' <summary>
        ''' The "/" in the pattern is the culture's date separator, so the output follows the
        ''' current culture.
        ''' </summary>
        Private Shared Function GetFormatDate(_Value As DateTime) As String
            Return String.Format(pFormatStringDate(0), _Value)
        End Function

    End Class

    Partial Public Class PeriodoJornadaConduccion
        Inherits PeriodoJornada

        ''' <summary>
        ''' The first daily driving period that starts inside this workday. While it is Nothing, the
        ''' driving properties below return zero or normal daily driving.
        ''' </summary>
        Private m_PeriodoConduccion As Periodo

#Region "Campos"
        Public ReadOnly Property PeriodoConduccion As Periodo
            Get
                Return m_PeriodoConduccion
            End Get
        End Property

        Public ReadOnly Property TipoActividadConduccionDiaria As Util.TipoActividad
            Get
                If m_PeriodoConduccion Is Nothing Then Return Util.TipoActividad.ConduccionDiariaNormal
                Return m_PeriodoConduccion.TipoActividad
            End Get
        End Property

        ''' <summary>
        ''' Time from the workday's start to the start of its driving period, never negative. With a
        ''' start at 06:00 and driving from 06:45, it gives 45 min.
        ''' </summary>
        Public ReadOnly Property TiempoHastaPrimeraConduccion As TimeSpan
            Get
                If m_PeriodoConduccion Is Nothing Then Return New TimeSpan(0)
                ' A driving period that began before the workday counts as no waiting time.
                If m_PeriodoConduccion.Inicio < Inicio Then Return New TimeSpan(0)
                Return m_PeriodoConduccion.Inicio - Inicio
            End Get
        End Property
        Public ReadOnly Property TiempoHastaPrimeraConduccionMinutos As Double
            Get
                Return TiempoHastaPrimeraConduccion.TotalMinutes
            End Get
        End Property

        ''' <summary>
        ''' Time from the end of the last driving activity to the workday's end. The search runs
        ''' over the rest period's activities and skips driving that ends after Fin. If driving last
        ''' ended at 16:30 and Fin is 17:00, it gives 30 min.
        ''' </summary>
        Public ReadOnly Property TiempoUltimaConduccionHastaFinal As TimeSpan
            Get
                If m_PeriodoConduccion Is Nothing Then Return New TimeSpan(0)
                For i As Integer = (Me.Periodo.Actividades.Count - 1) To 0 Step -1
                    ' The end time is worked out as start plus duration, not read from a stored
                    ' finish time.
                    If Me.Periodo.Actividades(i).Activity = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccio AndAlso (Me.Periodo.Actividades(i).DateStart + Me.Periodo.Actividades(i).Duracion) <= Me.Fin Then
                        Return Me.Fin - (Me.Periodo.Actividades(i).DateStart + Me.Periodo.Actividades(i).Duracion)
                    End If
                Next
                Return New TimeSpan(0)
            End Get
        End Property
        Public ReadOnly Property TiempoUltimaConduccionHastaFinalMinutos As Double
            Get
                Return TiempoUltimaConduccionHastaFinal.TotalMinutes
            End Get
        End Property

        ''' <summary>
        ''' Allowed daily driving that was not used, never negative. With a 9 h maximum and 7 h 30
        ''' min driven it gives 1 h 30 min. With 10 h driven it gives 0.
        ''' </summary>
        Public ReadOnly Property TiempoConduccionPerdida As TimeSpan
            Get
                If m_PeriodoConduccion Is Nothing OrElse m_PeriodoConduccion.MaximoConduccion < TiempoConduccion Then Return New TimeSpan(0)
                Return m_PeriodoConduccion.MaximoConduccion - TiempoConduccion
            End Get
        End Property

        Public ReadOnly Property TiempoConduccionPerdidaMinutos As Double
            Get
                Return TiempoConduccionPerdida.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property TiempoMaximoConduccion As TimeSpan
            Get
                If m_PeriodoConduccion Is Nothing Then Return New TimeSpan(0)
                Return m_PeriodoConduccion.MaximoConduccion
            End Get
        End Property

        Public ReadOnly Property TiempoMaximoConduccionMinutos As Double
            Get
                Return TiempoMaximoConduccion.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property NumeroExcepcionesConduccionTiempoDiario As Integer
            Get
                If m_PeriodoConduccion Is Nothing Then Return 0
                Return m_PeriodoConduccion.NumeroExcepcionesConduccionTiempoDiario
            End Get
        End Property

        Public ReadOnly Property ConduccionTiempoDiarioMaximo As Integer
            Get
                If m_PeriodoConduccion Is Nothing Then Return 0
                Return m_PeriodoConduccion.ConduccionTiempoDiarioMaximo
            End Get
        End Property

        Public ReadOnly Property ExcepcionConduccionTiempoDiarioMaximo As Integer
            Get
                If m_PeriodoConduccion Is Nothing Then Return 0
                Return m_PeriodoConduccion.ExcepcionConduccionTiempoDiarioMaximo
            End Get
        End Property

#Region "Semana"

        ''' <summary>
        ''' Set only by AssignTiemposSemanales, on the first in-range workday of a week. On other
        ''' workdays it stays zero.
        ''' </summary>
        Private m_TiempoNoProductivoSemana As TimeSpan
        Public ReadOnly Property TiempoNoProductivoSemana As TimeSpan
            Get
                Return m_TiempoNoProductivoSemana
            End Get
        End Property

        Public ReadOnly Property TiempoNoProductivoSemanaMinutos As Double
            Get
                Return TiempoNoProductivoSemana.TotalMinutes
            End Get
        End Property

        ''' <summary>
        ''' Copied from the week's first workday by AssignTiemposSemanales. Outside that call it can
        ''' be set only from inside the assembly.
        ''' </summary>
        Private m_TiempoSemanalParaHacerConduccionExtendida As TimeSpan
        Public Property TiempoSemanalParaHacerConduccionExtendida As TimeSpan
            Get
                Return m_TiempoSemanalParaHacerConduccionExtendida
            End Get
            Friend Set(value As TimeSpan)
                m_TiempoSemanalParaHacerConduccionExtendida = value
            End Set
        End Property
        Public ReadOnly Property TiempoSemanalParaHacerConduccionExtendidaMinutos As Double
            Get
                Return m_TiempoSemanalParaHacerConduccionExtendida.TotalMinutes
            End Get
        End Property

#End Region

#End Region

        ''' <summary>
        ''' Keeps the first period in the gestor's list whose start lies in [Inicio, Fin], bounds
        ''' included. If none matches, the field is left as it was.
        ''' </summary>
        Private Sub pAsignarPeriodoConduccion(_GestorInfracciones As GestorInfracciones)
            For Each Periodo As Periodo In _GestorInfracciones.PeriodosConduccionDiaria
                If Periodo.Inicio >= Inicio AndAlso Periodo.Inicio <= Fin Then
                    m_PeriodoConduccion = Periodo
                    Return
                End If
            Next
        End Sub

        ''' <summary>
        ''' Builds the plain workdays, then wraps each one in a driving workday linked to the same
        ''' gestor, keeping the order and the count.
        ''' </summary>
        Friend Shared Function GetPeriodosJornadaConduccion(_ConductorCodi As Integer, _ConductorNom As String, _CardNumber As String, _CountryName As String, _ActividadesProductivas As List(Of DigitalTacho.FileTGD.Dictionary.eActivitatInfo), _GestorInfracciones As GestorInfracciones) As List(Of PeriodoJornadaConduccion)

            Dim mPeriodosJornada As List(Of PeriodoJornada) = GetPeriodosJornada(_ConductorCodi, _ConductorNom, _CardNumber, _CountryName, _ActividadesProductivas, _GestorInfracciones)
            If mPeriodosJornada Is Nothing Then Return Nothing

            Dim mResult As New List(Of PeriodoJornadaConduccion)
            For Each PeriodoJornada As PeriodoJornada In mPeriodosJornada
                mResult.Add(New PeriodoJornadaConduccion(PeriodoJornada, _GestorInfracciones))
            Next
            Return mResult
        End Function

        ''' <summary>
        ''' A null _Item leaves both weekly values unchanged. Otherwise the week's non-productive
        ''' time is the summed per-workday figure plus the extended-driving time copied from _Item.
        ''' </summary>
        Friend Sub AssignTiemposSemanales(_Item As PeriodoJornadaConduccion, _TotalNoProductiuSetmana As TimeSpan)
            If Not _Item Is Nothing Then
                m_TiempoSemanalParaHacerConduccionExtendida = _Item.TiempoSemanalParaHacerConduccionExtendida
                ' Reads the property just assigned above, so it must come after the first
                ' assignment. For example, 3 h summed plus 1 h copied gives 4 h.
                m_TiempoNoProductivoSemana = _TotalNoProductiuSetmana + TiempoSemanalParaHacerConduccionExtendida
            End If
        End Sub

    End Class


End Namespace
