Namespace DigitalReports.ResumenInfraccionesPorGravedad

    ''' <summary>
    ''' Summary of infringements by fleet and severity over a date range. The adapters in
    ''' AdapterToResumenInfraccionesPorGravedad implement it.
    ''' </summary>
    Public Interface IReport
        ReadOnly Property FechaInicio() As Date
        ReadOnly Property FechaFin() As Date
        ReadOnly Property Flotas() As List(Of IFlota)
    End Interface

    Public Interface IFlota
        ReadOnly Property NombreFlota() As String
        ReadOnly Property Infracciones() As List(Of IInfraccion)
    End Interface

    Public Interface IInfraccion
        ReadOnly Property Conductor() As String
        ReadOnly Property ConductorAndExternalCode() As String
        ReadOnly Property ExternalCode() As String
        ReadOnly Property FechaInicio() As Date
        ReadOnly Property FechaFin() As Date
        ''' <summary>Sort key of the severity as the adapter computes it (lower sorts first).</summary>
        ReadOnly Property Gravedad() As Integer
        ReadOnly Property Importe() As String
        ReadOnly Property Infraccion() As String
        ReadOnly Property Limite() As String
        ReadOnly Property Tiempo() As String
    End Interface

End Namespace
