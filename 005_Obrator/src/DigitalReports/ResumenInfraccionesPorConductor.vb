' Declares the read-only tree the per-driver infringement summary prints from, three levels deep:
' the report holds fleets, each fleet holds its drivers, and each driver holds his infringements.
' Members only expose values, so the report reads the tree but never changes it.
Namespace DigitalReports.ResumenInfraccionesPorConductor

    ''' <summary>
    ''' Summary of infringements by fleet and driver over a date range. The adapters in
    ''' AdapterToResumenInfraccionesPorConductor implement it.
    ''' </summary>
    Public Interface IReport
        ReadOnly Property FechaInicio() As Date
        ReadOnly Property FechaFin() As Date
        ReadOnly Property Flotas() As List(Of IFlota)
        ReadOnly Property SaltoDePaginaPorConductor() As Boolean
    End Interface

    Public Interface IFlota
        ReadOnly Property Nombre() As String
        ReadOnly Property Conductores() As List(Of IConductor)
    End Interface

    Public Interface IConductor
        ReadOnly Property Nombre() As String
        ReadOnly Property ExternalCode() As String
        ReadOnly Property HasExternalCode() As Boolean
        ReadOnly Property NombreAndExternalCode() As String
        ReadOnly Property Infracciones() As List(Of IInfraccion)
    End Interface

    Public Interface IInfraccion
        ReadOnly Property Infraccion() As String
        ''' <summary>
        ''' Each infringement has its own dates, apart from the range of the whole report.
        ''' </summary>
        ReadOnly Property FechaInicio() As Date
        ReadOnly Property FechaFin() As Date
        ''' <summary>
        ''' Time, limit and amount arrive already as text, so the report prints them as given and
        ''' cannot add them up.
        ''' </summary>
        ReadOnly Property DescripcionTiempo() As String
        ReadOnly Property DescripcionLimite() As String
        ReadOnly Property DescripcionImporte() As String
    End Interface

End Namespace
