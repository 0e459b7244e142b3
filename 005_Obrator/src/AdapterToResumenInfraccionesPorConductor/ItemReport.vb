' Builds the data source for the infractions-per-driver report, grouped fleet, then driver, then
' infraction, plus a date range and a page-break-per-driver flag fixed at construction. Callers
' invoke Add once per fleet/driver pair with that driver's infractions. Add wraps each infraction
' in an ItemInfraccion and the driver in an ItemConductor, then routes the driver into the fleet
' with the same name, creating that fleet on first use. Fleets and drivers with no infractions
' never enter the tree.
Option Compare Text

Imports Obrator.DigitalReports.ResumenInfraccionesPorConductor
Imports Obrator.DigitalReports
Imports DigitalData.Dominio

Namespace AdapterToResumenInfraccionesPorConductor

    Public Class ItemReport
        Implements IReport


#Region " Atributos "

        Private m_fechaFin As Date
        Private m_fechaInicio As Date
        Private m_saltoDePaginaPorConductor As Boolean
        Private m_flotas As List(Of IFlota)


#End Region


        Public ReadOnly Property FechaFin() As Date Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IReport.FechaFin
            Get
                Return Me.m_fechaFin
            End Get
        End Property

        Public ReadOnly Property FechaInicio() As Date Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IReport.FechaInicio
            Get
                Return Me.m_fechaInicio
            End Get
        End Property


        Public ReadOnly Property Flotas() As List(Of IFlota) Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IReport.Flotas
            Get
                Return Me.m_flotas
            End Get
        End Property


        ''' <summary>
        ''' m_flotas starts empty; Flotas returns this same list, which Add fills.
        ''' </summary>
        Public Sub New(ByVal _fechaInicio As Date, ByVal _fechaFin As Date, ByVal _saltoDePaginaPorConductor As Boolean)
            Me.m_flotas = New List(Of IFlota)
            Me.m_fechaInicio = _fechaInicio
            Me.m_fechaFin = _fechaFin
            Me.m_saltoDePaginaPorConductor = _saltoDePaginaPorConductor
        End Sub


        Public Sub Add(ByVal _flota As DigitalData.Dominio.Flota, ByVal _conductor As DigitalData.Reports.Xofer, ByVal _infracciones As List(Of DigitalRules.Infraccion))
            If (_infracciones Is Nothing) OrElse (_infracciones.Count < 1) Then
                Exit Sub
            End If
            ' A fresh ItemConductor is built on every call; if the fleet already holds a driver
            ' with the same Nombre, ItemFlota.AddConductor moves these infractions into that entry
            ' instead of keeping this instance.
            Dim conductorConInfraccion As ItemConductor = New ItemConductor(_conductor.LargeName, _conductor.ExternalCode, _conductor.CardNumber14)
            Dim laInfraccion As ItemInfraccion
            Dim infraccion As DigitalRules.Infraccion
            For Each infraccion In _infracciones
                laInfraccion = New ItemInfraccion(infraccion)
                conductorConInfraccion.AddInfraccion(laInfraccion)
            Next


            Dim laFlota As ItemFlota
            For Each laFlota In Me.m_flotas
                ' Fleets match by Name under Option Compare Text, so "North" and "NORTH" land in
                ' the same ItemFlota; new fleets are appended at the end, keeping first-seen
                ' order.
                If laFlota.Nombre = _flota.Name Then
                    laFlota.AddConductor(conductorConInfraccion)
                    Exit Sub
                End If
            Next
            Dim flotaConInfraccion = New ItemFlota(_flota.Name)
            flotaConInfraccion.AddConductor(conductorConInfraccion)
            Me.m_flotas.Add(flotaConInfraccion)

        End Sub


        Public ReadOnly Property SaltoDePaginaPorConductor() As Boolean Implements Obrator.DigitalReports.ResumenInfraccionesPorConductor.IReport.SaltoDePaginaPorConductor
            Get
                Return Me.m_saltoDePaginaPorConductor
            End Get
        End Property
    End Class

End Namespace
