Namespace DigitalReports.AvisosProximasRevisionesDescargas

    ''' <summary>
    ''' Report of upcoming downloads and revisions with the notices sent for them: fleets, then
    ''' drivers or vehicles, then categories (download, revision by kms, revision by time), then
    ''' notices. The adapters in AdapterToAvisosProximasDescargasRevisiones implement it.
    ''' </summary>
    Public Interface IReport
        ReadOnly Property Title() As String
        ReadOnly Property SubTitle() As String
        ''' <summary>Each fleet starts on a new page.</summary>
        ReadOnly Property BreakAfterFleet() As Boolean
        ReadOnly Property Flotas() As IFlota()
    End Interface

    Public Interface IFlota
        ReadOnly Property Nombre() As String
        ReadOnly Property ConductorVehiculo() As IConductorVehiculo()
    End Interface

    Public Interface IConductorVehiculo
        ReadOnly Property Descripcion() As String
        ReadOnly Property Categorias() As ICategoria()
    End Interface

    Public Interface ICategoria
        ReadOnly Property NombreCategoria() As String
        ReadOnly Property Avisos() As IAviso()
    End Interface

    Public Interface IAviso
        ReadOnly Property EstadoAviso() As String
        ReadOnly Property FechaEnvio() As DateTime
        ReadOnly Property Telefono() As String
    End Interface

End Namespace
