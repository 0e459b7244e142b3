' Builds the data source for the infractions-by-severity report: a date range and a list of
' fleets, each holding a flat list of infractions that carry their driver. Callers invoke Add once
' per fleet/driver pair. Add finds or creates the fleet by name and appends one ItemInfraccion per
' infraction.
Option Compare Text

Imports Obrator.DigitalReports.ResumenInfraccionesPorGravedad
Imports Obrator.DigitalReports
Imports DigitalData.Dominio

Namespace AdapterToResumenInfraccionesPorGravedad

    Public Class ItemReport
        Implements IReport


        Private m_fechaFin As Date
        Private m_fechaInicio As Date
        Private m_flotas As List(Of IFlota)

        ''' <summary>
        ''' FechaFinal and FechaInicial implement IReport.FechaFin and IReport.FechaInicio, so code
        ''' using the interface reads them under those names.
        ''' </summary>
        Public ReadOnly Property FechaFinal() As Date Implements IReport.FechaFin
            Get
                Return Me.m_fechaFin
            End Get
        End Property

        Public ReadOnly Property FechaInicial() As Date Implements IReport.FechaInicio
            Get
                Return Me.m_fechaInicio
            End Get
        End Property

        Public ReadOnly Property Flotas() As System.Collections.Generic.List(Of Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IFlota) Implements Obrator.DigitalReports.ResumenInfraccionesPorGravedad.IReport.Flotas
            Get
                Return Me.m_flotas
            End Get
        End Property


#Region " Constructores "

        Public Sub New(ByVal _fechaInicio As Date, ByVal _fechaFin As Date)
            Me.m_flotas = New List(Of IFlota)
            Me.m_fechaInicio = _fechaInicio
            Me.m_fechaFin = _fechaFin
        End Sub

#End Region


        Public Sub Add(ByVal _flota As Flota, ByVal _conductor As DigitalData.Reports.Xofer, ByVal _infracciones As List(Of DigitalRules.Infraccion))
            ' An empty or missing list returns before the fleet lookup, so a fleet appears only
            ' once it has at least one infraction.
            If (_infracciones Is Nothing) OrElse (_infracciones.Count < 1) Then
                Exit Sub
            End If
            Dim flotaConInfraccion As ItemFlota = Nothing
            Dim flota As ItemFlota
            For Each flota In Me.m_flotas
                ' Option Compare Text makes the name match case-insensitive; a new fleet is
                ' appended at the end, so Flotas keeps first-seen order.
                If flota.NombreFlota = _flota.Name Then
                    flotaConInfraccion = flota
                    Exit For
                End If
            Next
            If flotaConInfraccion Is Nothing Then
                flotaConInfraccion = New ItemFlota(_flota.Name)
                Me.m_flotas.Add(flotaConInfraccion)
            End If
            Dim laInfraccion As ItemInfraccion
            Dim infraccion As DigitalRules.Infraccion
            For Each infraccion In _infracciones
                laInfraccion = New ItemInfraccion(infraccion, _conductor)
                flotaConInfraccion.AddInfraccion(laInfraccion)
            Next
        End Sub


    End Class

End Namespace
