''' <summary>
''' Builds, for one vehicle identified by an id and a name, a timeline of periods clipped to a fixed
''' date window, with ConDatos stretches separated by SinDatos gaps, and keeps a separate list of
''' transfer timestamps. Callers feed periods through AddPeriodo in ascending order, then call
''' CompletarDatos to pad the window edges with SinDatos periods. The nested Compare class supplies
''' a name ordering for sorting and an id match against a stored copy for searching. Periodo holds
''' each interval and lets only its end move later.
''' </summary>
Public Class DatosDescarga

    Private m_periodosCol As New List(Of Periodo)
    Private _descargas As New List(Of DateTime)

    Public ReadOnly Property Periodos() As List(Of Periodo)
        Get
            Return m_periodosCol
        End Get
    End Property

    Public Property Descargas() As List(Of DateTime)
        Get
            Return _descargas
        End Get
        Set(ByVal value As List(Of DateTime))
            _descargas = value
        End Set
    End Property

    Private _idXofVeh As Integer
    Public ReadOnly Property IdXofVeh() As Integer
        Get
            Return _idXofVeh
        End Get
    End Property

    Private _nameXofVeh As String
    Public ReadOnly Property NameXofVeh() As String
        Get
            Return _nameXofVeh
        End Get
    End Property

    ''' <summary>
    ''' Window limits: every added period is clipped to them, and CompletarDatos fills the timeline
    ''' out to them.
    ''' </summary>
    Private m_minDate As DateTime = DateTime.MaxValue
    Private m_maxDate As DateTime = DateTime.MaxValue

    Private Sub New()
    End Sub

    Public Sub New(ByVal idXofVeh As Integer, ByVal nameXofVeh As String, ByVal minDate As DateTime, ByVal maxDate As DateTime)
        _idXofVeh = idXofVeh
        _nameXofVeh = nameXofVeh
        m_minDate = minDate
        m_maxDate = maxDate
    End Sub

    Public Sub AddDescarga(ByVal transferDate As DateTime)
        ' Appended as given, with no clipping to the window and no ordering.
        Descargas.Add(transferDate)
    End Sub

    Public Sub AddPeriodo(ByVal beginDate As DateTime, ByVal endDate As DateTime)
        ' Clips to the window; an input lying wholly outside it ends with begin after end and is
        ' dropped at the next check.
        beginDate = MaxDate(beginDate, m_minDate)
        endDate = MinDate(endDate, m_maxDate)
        If beginDate > endDate Then Return
        If m_periodosCol.Count = 0 Then
            m_periodosCol.Add(New Periodo(beginDate, endDate, eSerie.ConDatos))
        Else
            ' Obtener el último periodo
            Dim periodoAnt As Periodo = m_periodosCol(m_periodosCol.Count - 1)
            ' Only the last period is compared, so inputs must arrive sorted by start, and an
            ' input ending before the last end is ignored even if it starts earlier. With a window
            ' of days 1–31: (5,10) gives ConDatos 5–10; (8,15) extends it to 15; (20,25) adds
            ' SinDatos 15–20 and then ConDatos 20–25.
            If endDate < periodoAnt.EndDate Then
                ' no hace nada, el periodo ya está contenido
            ElseIf beginDate > periodoAnt.EndDate Then
                ' Añadir el nuevo periodo
                m_periodosCol.Add(New Periodo(periodoAnt.EndDate, beginDate, eSerie.SinDatos))
                m_periodosCol.Add(New Periodo(beginDate, endDate, eSerie.ConDatos))
            Else
                ' Here the input overlaps or touches the last period and ends at or after its end,
                ' so Extend cannot throw.
                periodoAnt.Extend(endDate)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Run after all AddPeriodo calls. Continuing the example, it inserts SinDatos 1–5 at the front
    ''' and appends SinDatos 25–31, so the periods cover the whole window.
    ''' </summary>
    Public Sub CompletarDatos()
        ' Si la serie no contiene periodos, se crea un periodo SinDatos entre las fechas límite
        If m_periodosCol.Count = 0 Then
            ' An empty series becomes a single SinDatos period spanning the whole window.
            m_periodosCol.Add(New Periodo(m_minDate, m_maxDate, eSerie.SinDatos))

        Else
            ' Si no empieza en fecha mínima, crear un intervalo sin datos
            Dim inicio As DateTime = m_periodosCol(0).BeginDate
            If inicio > m_minDate Then
                m_periodosCol.Insert(0, New Periodo(m_minDate, inicio, eSerie.SinDatos))
            End If

            Dim fin As DateTime = m_periodosCol(m_periodosCol.Count - 1).EndDate
            If fin < m_maxDate Then
                m_periodosCol.Add(New Periodo(fin, m_maxDate, eSerie.SinDatos))
            End If
        End If
    End Sub

    Private Function MinDate(ByVal date1 As DateTime, ByVal date2 As DateTime) As DateTime
        If date1 < date2 Then Return date1 Else Return date2
    End Function

    Private Function MaxDate(ByVal date1 As DateTime, ByVal date2 As DateTime) As DateTime
        If date1 > date2 Then Return date1 Else Return date2
    End Function

Friend Class Compare

        Private m_barraXofVeh As DatosDescarga = Nothing

        ''' <summary>
        ''' The signature fits Comparison(Of DatosDescarga), for example for List.Sort, and orders
        ''' by the String CompareTo of the names.
        ''' </summary>
        Public Shared Function ByName(ByVal x As DatosDescarga, ByVal y As DatosDescarga) As Integer
            Return x.NameXofVeh.CompareTo(y.NameXofVeh)
        End Function

        ''' <summary>
        ''' Suited to use as a match predicate: it returns true when the argument's id equals the id
        ''' of the stored copy.
        ''' </summary>
        Public Function ByIdXofVeh(ByVal toCmp As DatosDescarga) As Boolean
            Return Me.m_barraXofVeh._idXofVeh = toCmp._idXofVeh
        End Function

        Private Sub New()
        End Sub

        Public Sub New(ByVal barXofVeh As DatosDescarga)
            ' Stores a new instance that carries only the id, the name and the window, without
            ' periods or transfers.
            m_barraXofVeh = New DatosDescarga( _
                barXofVeh.IdXofVeh, _
                barXofVeh.NameXofVeh, _
                barXofVeh.m_minDate, _
                barXofVeh.m_maxDate)
        End Sub

    End Class
    ' Estados de los intervalos
    Public Enum eSerie As Integer
        UNDEFINED '= 0
        ConDatos '= 1
        SinDatos '= 2
        Descarga '= 3
    End Enum

''' <summary>
''' An interval in one state; its begin and state are fixed at construction, and only its end can
''' change.
''' </summary>
Public Class Periodo

        Private _serie As eSerie
        Private _beginDate As DateTime

        Public ReadOnly Property Serie() As eSerie
            Get
                Return _serie
            End Get
        End Property

        Public ReadOnly Property BeginDate() As DateTime
            Get
                Return _beginDate
            End Get
        End Property

        Private _endDate As DateTime
        Public Property EndDate() As DateTime
            Get
                Return _endDate
            End Get
            Set(ByVal value As DateTime)
                _endDate = value
            End Set
        End Property

        Private Sub New()
        End Sub

        Public Sub New(ByVal beginDate As DateTime, ByVal endDate As DateTime, ByVal serie As eSerie)
            Me._beginDate = beginDate
            Me._endDate = endDate
            Me._serie = serie
        End Sub

        Public Sub Extend(ByVal fecha As DateTime)
            ' The end may only move later; an earlier date raises an exception with a resource
            ' message.
            If fecha < Me._endDate Then Throw New Exception(My.Resources.resDatosDescargados.NoPuedeAlargarFechaInferior)
            Me._endDate = fecha
        End Sub
    End Class


End Class
