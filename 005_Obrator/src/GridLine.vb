''' <summary>
''' Holds the values of one row of the infractions grid: the driver, the infraction's period, type,
''' level, rule and sanction amount, and up to three formatted detail lines. Rows are built by
''' Infracciones.GetGridLineInfractions, which copies the infraction's values and the current
''' driver's data into a new instance. It then calls pGetVisualInfraction, which writes DPeriode and
''' DLin1 to DLin3. Every property is a plain get/set over its backing field, with no checks or
''' conversion.
''' </summary>
Public Class GridLine

#Region "Atributos"
    ''' <summary>
    ''' Receives the driver id that the Infracciones instance holds at the moment the row is built,
    ''' not an id read from the infraction itself.
    ''' </summary>
    Private _CodiXOF As Integer
    Private _nomConductor As String
    Private _nomVehicle As String
    ''' <summary>
    ''' Both dates stay at the Date default until assigned. Before FinishTime is copied here,
    ''' CalculateInfractions may already have cut it back to the last activity's end.
    ''' </summary>
    Private _startTime As Date
    Private _finishTime As Date

    Private _infractionType As String
    Private _infractionTypeDescription As String
    ''' <summary>
    ''' Receives the ToString text of the infraction's Tipo enum value, while _infractionType
    ''' receives its Nombre.
    ''' </summary>
    Private _InfractionTypeCode As String
    ''' <summary>
    ''' Holds one of the labels produced by pNormalizeInfractionLevel, or an empty string for a
    ''' level that method doesn't map.
    ''' </summary>
    Private _infractionLevel As String
    Private _description As String
    Private _RuleDescription As String
    Private _LegalTextFile As String
    Private _LegalTextHeader As String
    Private _Descripcio As String
    ''' <summary>
    ''' Kept as text exactly as copied from the infraction's sanction amount; nothing in this class
    ''' parses or totals it.
    ''' </summary>
    Private _Import As String


    'Datos de cada linea del grid de infracciones
    Private _DPeriode As String
    ''' <summary>
    ''' The detail lines start empty, so a row whose category writes no detail still shows blank
    ''' text instead of Nothing. A speed infraction of a type other than Velocidad_Infringida is one
    ''' such row.
    ''' </summary>
    Private _DLin1 As String = String.Empty
    Private _DLin2 As String = String.Empty
    Private _DLin3 As String = String.Empty

    ''' <summary>
    ''' Driver fields start empty. Flota stays empty on rows built for a single driver, because
    ''' Infracciones only sets a fleet name when it processes all drivers of a fleet.
    ''' </summary>
    Private _LargeName As String = String.Empty
    Private _CardNumber14 As String = String.Empty
    Private _CountryXof As String = String.Empty
    Private _Flota As String = String.Empty

#End Region

#Region "Propiedades"


    Public Property CodiXOF() As Integer
        Get
            Return Me._CodiXOF
        End Get
        Set(ByVal Value As Integer)
            Me._CodiXOF = Value
        End Set
    End Property
    Public Property Description() As String
        Get
            Return Me._description
        End Get
        Set(ByVal Value As String)
            Me._description = Value
        End Set
    End Property
    Public Property FinishTime() As Date
        Get
            Return Me._finishTime
        End Get
        Set(ByVal Value As Date)
            Me._finishTime = Value
        End Set
    End Property
    Public Property InfractionLevel() As String
        Get
            Return Me._infractionLevel
        End Get
        Set(ByVal Value As String)
            Me._infractionLevel = Value
        End Set
    End Property
    Public Property InfractionTypeDescription() As String
        Get
            Return Me._infractionTypeDescription
        End Get
        Set(ByVal Value As String)
            Me._infractionTypeDescription = Value
        End Set
    End Property
    Public Property InfractionType() As String
        Get
            Return Me._infractionType
        End Get
        Set(ByVal Value As String)
            Me._infractionType = Value
        End Set
    End Property
    Public Property InfractionTypeCode() As String
        Get
            Return Me._InfractionTypeCode
        End Get
        Set(ByVal Value As String)
            Me._InfractionTypeCode = Value
        End Set
    End Property
    Public Property NomVehicle() As String
        Get
            Return Me._nomVehicle
        End Get
        Set(ByVal Value As String)
            Me._nomVehicle = Value
        End Set
    End Property
    Public Property StartTime() As Date
        Get
            Return Me._startTime
        End Get
        Set(ByVal Value As Date)
            Me._startTime = Value
        End Set
    End Property
    Public Property NomConductor() As String
        Get
            Return Me._nomConductor
        End Get
        Set(ByVal Value As String)
            Me._nomConductor = Value
        End Set
    End Property

    Public Property RuleDescription() As String
        Get
            Return _RuleDescription
        End Get
        Set(ByVal value As String)
            _RuleDescription = value
        End Set
    End Property
    Public Property LegalTextFile() As String
        Get
            Return _LegalTextFile
        End Get
        Set(ByVal value As String)
            _LegalTextFile = value
        End Set
    End Property
    Public Property LegalTextHeader() As String
        Get
            Return _LegalTextHeader
        End Get
        Set(ByVal value As String)
            _LegalTextHeader = value
        End Set
    End Property
    Public Property Descripcio() As String
        Get
            Return _Descripcio
        End Get
        Set(ByVal value As String)
            _Descripcio = value
        End Set
    End Property
    Public Property Import() As String
        Get
            Return _Import
        End Get
        Set(ByVal value As String)
            _Import = value
        End Set
    End Property
    ''' <summary>
    ''' Reads as "Periodo: " followed by start and end in dd/MM/yy HH:mm joined by "-&gt;". The end
    ''' shown is the already clipped one.
    ''' </summary>
    Public Property DPeriode() As String
        Get
            Return _DPeriode
        End Get
        Set(ByVal value As String)
            _DPeriode = value
        End Set
    End Property
    ''' <summary>
    ''' For excess or shortfall infractions the three lines hold the limit, the actual time and the
    ''' percentage. For a reached speed they hold the speed and the vehicle plate, with the third
    ''' line empty.
    ''' </summary>
    Public Property DLin1() As String
        Get
            Return _DLin1
        End Get
        Set(ByVal value As String)
            _DLin1 = value
        End Set
    End Property

    Public Property DLin2() As String
        Get
            Return _DLin2
        End Get
        Set(ByVal value As String)
            _DLin2 = value
        End Set
    End Property
    Public Property DLin3() As String
        Get
            Return _DLin3
        End Get
        Set(ByVal value As String)
            _DLin3 = value
        End Set
    End Property
    Public Property LargeName() As String
        Get
            Return _LargeName
        End Get
        Set(ByVal value As String)
            _LargeName = value
        End Set
    End Property
    Public Property CardNumber14() As String
        Get
            Return _CardNumber14
        End Get
        Set(ByVal value As String)
            _CardNumber14 = value
        End Set
    End Property

    ''' <summary>
    ''' Country name resolved through Pais.GetNameCountryNum. It is blank when the numeric code or
    ''' its resource entry isn't found.
    ''' </summary>
    Public Property CountryXof() As String
        Get
            Return _CountryXof
        End Get
        Set(ByVal value As String)
            _CountryXof = value
        End Set
    End Property

    Public Property Flota() As String
        Get
            Return _Flota
        End Get
        Set(ByVal value As String)
            _Flota = value
        End Set
    End Property



#End Region

End Class
