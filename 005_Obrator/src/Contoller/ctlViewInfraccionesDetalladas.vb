' Supplies the data behind a detailed infraction report. The controller holds the user and a
' filter object, InfraccionesDetalladas. Each time a filter is assigned, a validator is built
' around it and the change flag is cleared. Retrieve_Data first picks the Xofer records to report
' on: either one record found through Retrieve_Xofer, or every Xofer of the filter's fleet. For
' each record it then loads activities, Ferry periods, discs and places over the filter's date
' range, with extra days added at the end.
Option Compare Text

Imports System.Collections.Generic

Imports DigitalTacho.Dictionary
Imports DigitalTacho.FileTGD.Dictionary

Imports DigitalRules

Imports DigitalData
Imports DigitalData.Reports

Imports Obrator.Validators
Imports Obrator.Filtros

Namespace Contoller
Public Class ctlViewInfraccionesDetalladas

#Region "nested classes"

#End Region


#Region "properties"
    Protected m_user As UserInfo
    Public Property User() As UserInfo
        Get
            Return m_user
        End Get
        Set(ByVal value As UserInfo)
            m_user = value
        End Set
    End Property

    Protected m_validator As ViewInfraccionesDetalladasValidator
    Public ReadOnly Property Validator() As ViewInfraccionesDetalladasValidator
        Get
            Return m_validator
        End Get
    End Property

    Dim m_dataObject As InfraccionesDetalladas
    Public Property DataObject() As InfraccionesDetalladas
        Get
            Return m_dataObject
        End Get
        Set(ByVal value As InfraccionesDetalladas)
            m_dataObject = value
            ' The validator keeps a reference to the filter it was built with, so it has to be
            ' rebuilt here, or it would go on checking the previous filter.
            m_validator = New ViewInfraccionesDetalladasValidator(m_dataObject)
            ' A newly assigned filter counts as unchanged; nothing in this class sets the flag
            ' back to True, so callers must do that.
            m_hasDataObjectChanged = False
        End Set
    End Property

    Dim m_hasDataObjectChanged As Boolean
    Public Property HasDataObjectChanged() As Boolean
        Get
            Return m_hasDataObjectChanged
        End Get
        Set(ByVal value As Boolean)
            m_hasDataObjectChanged = value
        End Set
    End Property
#End Region


#Region "Com.of."
    ''' <summary>
    ''' The user is set first, and assigning DataObject also creates the validator, so Validator is
    ''' not Nothing once the constructor returns.
    ''' </summary>
    Public Sub New(ByVal user As UserInfo)
        Me.User = user
        Me.DataObject = New InfraccionesDetalladas
    End Sub

#End Region


    ''' <summary>
    ''' Returns a fresh filter with default values without attaching it; DataObject stays the same
    ''' until the new filter is assigned to it.
    ''' </summary>
    Public Function CreateNewDataObject() As InfraccionesDetalladas
        Dim dataObject As New InfraccionesDetalladas
        Return dataObject
    End Function


#Region "Retrieves"
    Public Function Retrieve_DetalleInfracciones() As Boolean
        Return Me.m_dataObject.DetalleInfracciones
    End Function
    Public Function Retrieve_DetalleActividades() As Boolean
        Return Me.m_dataObject.DetalleActividades
    End Function
    Public Function Retrieve_OrdenPorConductor() As Boolean
        Return Me.m_dataObject.OrdenadoPorConductor
    End Function
    Public Function Retrieve_SaltoDePaginaPorConductor() As Boolean
        Return Me.m_dataObject.SaltoDePaginaPorConductor
    End Function
    ''' <summary>
    ''' Returns the filter's own list, not a copy, so whatever a caller adds or removes changes the
    ''' filter.
    ''' </summary>
    Public ReadOnly Property TiposPeriodoInfraccion() As System.Collections.Generic.List(Of InfraccionesDetalladas.eTipoPeriodoActividad)
        Get
            Return Me.m_dataObject.TiposPeriodoInfraccion
        End Get
    End Property
    Public ReadOnly Property CategoriasInfraccion() As System.Collections.Generic.List(Of Infraccion.CategoriaInfraccion)
        Get
            Return Me.m_dataObject.CategoriasInfraccion
        End Get
    End Property

    ''' <summary>
    ''' All five ByRef lists are replaced with new ones at the start, so any lists the caller passes
    ''' in are dropped. After the loop, each of the four per-record lists has one entry per Xofer,
    ''' and entry i belongs to _xofers(i).
    ''' </summary>
    Protected Sub Retrieve_Data(ByRef _xofers As List(Of DigitalData.Reports.Xofer), ByRef _actividades As List(Of TimeActivityCollection), ByRef _discs As List(Of DiscCollection), ByRef _periodosFueraDeAmbito As List(Of List(Of SpecificConditionPeriod)), ByRef _places As List(Of PlaceCollection))
        _xofers = New List(Of DigitalData.Reports.Xofer)
        _actividades = New List(Of TimeActivityCollection)
        _discs = New List(Of DiscCollection)
        _periodosFueraDeAmbito = New List(Of List(Of SpecificConditionPeriod))
        _places = New List(Of PlaceCollection)

        Dim selectedXofer As DigitalData.Reports.Xofer = Retrieve_Xofer()
        ' Nothing here means no record was found by id and no external code was set, so the whole
        ' fleet is used.
        If selectedXofer Is Nothing Then
            Dim xofers As XoferCollection = Xofer.getXofers(mParse.CFlota(m_dataObject.IdFlota))
            ' If the fleet lookup returns Nothing, _xofers stays empty, the loop below does not
            ' run, and every list comes back empty.
            If Not xofers Is Nothing Then
                Dim _xofer As DigitalData.Reports.Xofer
                For Each _xofer In xofers
                    _xofers.Add(_xofer)
                Next
            End If
        Else
            _xofers.Add(selectedXofer)
        End If

        ' Computed once from a setting and added to the end date of every load. For example, an
        ' end of 10:30 on the 10th with a two-day span loads up to 00:00 on the 12th, because the
        ' time of day is dropped first.
        Dim NumDiesExtra As TimeSpan = DigitalRules.Rules.GetDiesExtraAnalitzarInfraccions(My.Settings.IslaNoSuperior2300M2)

        For Each currentXofer As DigitalData.Reports.Xofer In _xofers
            _actividades.Add(Me.Retreive_Actividades(currentXofer.Id, NumDiesExtra))
            _periodosFueraDeAmbito.Add(Me.Retreive_PeriodosFueraDeAmbito(currentXofer.Id, NumDiesExtra))
            _discs.Add(Me.Retreive_Discs(currentXofer.Id, NumDiesExtra))
            _places.Add(Retreive_Places(currentXofer.Id, NumDiesExtra))
        Next
    End Sub

    ''' <summary>
    ''' Looks the record up by IdXofer first, then by ExternalCodeD only when an external code is
    ''' set; if that second lookup also fails, it throws an ApplicationException with a validation
    ''' message.
    ''' </summary>
    Private Function Retrieve_Xofer() As DigitalData.Reports.Xofer
        Dim foundXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(Me.m_user, Me.m_dataObject.IdXofer)
        If foundXofer Is Nothing AndAlso Me.m_dataObject.HasExternalCode Then
            foundXofer = DigitalData.Reports.Xofer.DoRead(m_user, Me.m_dataObject.ExternalCodeD)
            If foundXofer Is Nothing Then
                Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            End If
        End If

        Return foundXofer
    End Function
    ''' <summary>
    ''' All four loaders use the same window, from FechaInicio.Date to FechaFinal.Date plus the
    ''' extra days. Both ends are cut to midnight, so any time of day in the filter is ignored.
    ''' </summary>
    Private Function Retreive_PeriodosFueraDeAmbito(ByVal IdXofer As Integer, ByVal _NumDiesExtra As TimeSpan) As List(Of SpecificConditionPeriod)
        Dim periodos As List(Of SpecificConditionPeriod) = Ferry.DoRead(Me.m_user, IdXofer, Me.m_dataObject.FechaInicio.Date, Me.m_dataObject.FechaFinal.Date.Add(_NumDiesExtra))
        Return periodos
    End Function
    Private Function Retreive_Actividades(ByVal IdXofer As Integer, ByVal _NumDiesExtra As TimeSpan) As TimeActivityCollection
        Dim actividades As TimeActivityCollection = DigitalData.CreateCommon.LoadTimeActivities(Me.m_user, Me.m_dataObject.FechaInicio.Date, Me.m_dataObject.FechaFinal.Date.Add(_NumDiesExtra), IdXofer)
        Return actividades
    End Function
    Private Function Retreive_Discs(ByVal IdXofer As Integer, ByVal _NumDiesExtra As TimeSpan) As DiscCollection
        Dim discos As DiscCollection = DigitalData.CreateCommon.LoadDiscos(Me.m_user, Me.m_dataObject.FechaInicio.Date, Me.m_dataObject.FechaFinal.Date.Add(_NumDiesExtra), IdXofer)
        Return discos
    End Function
    Private Function Retreive_Places(ByVal IdXofer As Integer, ByVal _NumDiesExtra As TimeSpan) As PlaceCollection
        Dim discos As PlaceCollection = DigitalData.CreateCommon.LoadPlaces(Me.m_user, Me.m_dataObject.FechaInicio.Date, Me.m_dataObject.FechaFinal.Date.Add(_NumDiesExtra), IdXofer)
        Return discos
    End Function

#End Region


End Class
End Namespace
