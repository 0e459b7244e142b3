' Holds the filter settings for a detailed infraction report: the fleet id, a Xofer id or external
' code, a date range, flags for detail, ordering and page breaks, and lists of period types and
' infraction categories. The controller reads these settings to choose records and date windows,
' and the validator reads the two dates. The parameterless constructor fills in defaults, and the
' other constructor sets only some of the fields. Text comparisons in the file are
' case-insensitive under Option Compare Text.
Option Compare Text

Imports System.Collections.Generic

Imports DigitalRules.Infraccion
Namespace Filtros
Public Class InfraccionesDetalladas
    ''' <summary>
    ''' Stored as a Byte. UNDEFINED is 0, which is the value an unset field of this type holds.
    ''' </summary>
    Enum eTipoPeriodoActividad As Byte
        UNDEFINED
        DescansoDiario
        DescansoSemanal
        ConduccionDiaria
        ConduccionIninterrumpida
        ConduccionSemanal
        ConduccionBisemanal
        ActividadDesconocida
        AusensiaAnotacionInicioJornada
        AusensiaAnotacionFinalJornada
    End Enum

#Region "properties"
    Private _idFlota As Integer
    Public Property IdFlota() As Integer
        Get
            Return _idFlota
        End Get
        Set(ByVal Value As Integer)
            _idFlota = Value
        End Set
    End Property

    Private _idXofer As Integer
    Public Property IdXofer() As Integer
        Get
            Return _idXofer
        End Get
        Set(ByVal Value As Integer)
            _idXofer = Value
        End Set
    End Property
    Private _fechaInicio As DateTime
    Public Property FechaInicio() As DateTime
        Get
            Return _fechaInicio
        End Get
        Set(ByVal Value As DateTime)
            _fechaInicio = Value
        End Set
    End Property
    Private _fechaFinal As DateTime
    Public Property FechaFinal() As DateTime
        Get
            Return _fechaFinal
        End Get
        Set(ByVal Value As DateTime)
            _fechaFinal = Value
        End Set
    End Property
    Private _detalleActividades As Boolean
    Public Property DetalleActividades() As Boolean
        Get
            Return _detalleActividades
        End Get
        Set(ByVal Value As Boolean)
            _detalleActividades = Value
        End Set
    End Property
    Private _saltoDePaginaPorConductor As Boolean
    Public Property SaltoDePaginaPorConductor() As Boolean
        Get
            Return _saltoDePaginaPorConductor
        End Get
        Set(ByVal Value As Boolean)
            _saltoDePaginaPorConductor = Value
        End Set
    End Property
    Private _ordenadoPorConductor As Boolean
    Public Property OrdenadoPorConductor() As Boolean
        Get
            Return _ordenadoPorConductor
        End Get
        Set(ByVal Value As Boolean)
            _ordenadoPorConductor = Value
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty string, so HasExternalCode is False until a code is assigned.
    ''' </summary>
    Dim m_ExternalCodeD As String = String.Empty
    Public Property ExternalCodeD() As String
        Get
            Return m_ExternalCodeD
        End Get
        Set(ByVal Value As String)
            m_ExternalCodeD = Value
        End Set
    End Property
    ''' <summary>
    ''' Visible only inside the assembly. Any string that is not empty counts as a code, including
    ''' one made only of spaces, and Nothing does not.
    ''' </summary>
    Friend ReadOnly Property HasExternalCode() As Boolean
        Get
            Return (Not String.IsNullOrEmpty(ExternalCodeD))
        End Get
    End Property


    Private _detalleInfracciones As Boolean
    Public Property DetalleInfracciones() As Boolean
        Get
            Return _detalleInfracciones
        End Get
        Set(ByVal Value As Boolean)
            _detalleInfracciones = Value
        End Set
    End Property
    ''' <summary>
    ''' Both lists are created with the object, so their getters do not return Nothing unless a
    ''' caller assigns Nothing. The getters return the stored list itself.
    ''' </summary>
    Dim m_TiposPeriodoInfraccion As New List(Of eTipoPeriodoActividad)
    Public Property TiposPeriodoInfraccion() As System.Collections.Generic.List(Of eTipoPeriodoActividad)
        Get
            Return m_TiposPeriodoInfraccion
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of eTipoPeriodoActividad))
            m_TiposPeriodoInfraccion = value
        End Set
    End Property
    Dim m_CategoriasInfraccion As New List(Of DigitalRules.Infraccion.CategoriaInfraccion)
    Public Property CategoriasInfraccion() As System.Collections.Generic.List(Of CategoriaInfraccion)
        Get
            Return m_CategoriasInfraccion
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of CategoriaInfraccion))
            m_CategoriasInfraccion = value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' This constructor leaves IdFlota at 0, SaltoDePaginaPorConductor at False and both lists
    ''' empty. An external code of Nothing or empty makes HasExternalCode False.
    ''' </summary>
    Public Sub New(ByVal idXofer As Integer, ByVal _ExternalCode As String, ByVal fechaInicio As DateTime, ByVal fechaFinal As DateTime, ByVal detalleActividades As Boolean, ByVal detalleInfracciones As Boolean, ByVal ordenadoPorConductor As Boolean)
        _idXofer = idXofer
        _fechaInicio = fechaInicio
        _fechaFinal = fechaFinal
        _detalleActividades = detalleActividades
        _detalleInfracciones = detalleInfracciones
        _ordenadoPorConductor = ordenadoPorConductor
        m_ExternalCodeD = _ExternalCode
    End Sub

    ''' <summary>
    ''' The defaults turn on both detail flags and ordering by driver, and set the id to -1 with no
    ''' external code. As a result, the controller's Retrieve_Xofer call falls back to the whole
    ''' fleet unless lookup -1 finds a record.
    ''' </summary>
    Public Sub New()
        _detalleActividades = True
        _detalleInfracciones = True

        _idXofer = -1
        m_ExternalCodeD = String.Empty
        ' Now is read only once, so both ends of the range share the same instant. AddMonths
        ' clamps the day, so a run on the 31st of a month that follows a 30-day month starts on
        ' the 30th of that month.
        _fechaFinal = Date.Now
        _fechaInicio = _fechaFinal.AddMonths(-1)
        _ordenadoPorConductor = True
    End Sub

#End Region

End Class
End Namespace
