Imports System.IO
Imports Obrator.DigitalReports
Imports DevExpress.XtraReports.UI

''' <summary>
''' The notices report the factory builds from the adapters' interface, read back from its CSV
''' export.
''' </summary>
Public Class FactoryTests
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own temporary folder with a GUID in its name, so the CSV files of
    ''' different test instances do not share a path.
    ''' </summary>
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "obrator_t_reports_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The delete is recursive, so every CSV that Csv wrote into the folder goes with it.
        Directory.Delete(m_Folder, True)
    End Sub

    ''' <summary>
    ''' Csv exports the report to a new, uniquely named file in the test's folder and reads it back
    ''' line by line. It strips a leading U+FEFF byte order mark, so the first line compares equal
    ''' to a plain string.
    ''' </summary>
    Private Function Csv(ByVal rep As XtraReport) As String()
        Dim ruta As String = Path.Combine(m_Folder, Guid.NewGuid().ToString("N") & ".csv")
        rep.ExportToCsv(ruta)
        Return File.ReadAllLines(ruta).Select(Function(l) l.TrimStart(ChrW(&HFEFF))).ToArray
    End Function

    ''' <summary>
    ''' This one test double implements all five adapter interfaces, so a single tree of Aviso
    ''' objects can stand for the report, its fleets, drivers, categories and notices. Texto feeds
    ''' every name and status, and Hijos feeds every child list.
    ''' </summary>
    Private Class Aviso
        Implements AvisosProximasRevisionesDescargas.IAviso, AvisosProximasRevisionesDescargas.ICategoria, AvisosProximasRevisionesDescargas.IConductorVehiculo, AvisosProximasRevisionesDescargas.IFlota, AvisosProximasRevisionesDescargas.IReport
        Public Texto As String
        ''' <summary>
        ''' Defaults to an empty array, so a node built without children, such as the revision
        ''' category, hands the factory an empty list rather than Nothing.
        ''' </summary>
        Public Hijos As Aviso() = New Aviso() {}
        Public ReadOnly Property EstadoAviso As String Implements AvisosProximasRevisionesDescargas.IAviso.EstadoAviso
            Get
                Return Texto
            End Get
        End Property
        Public ReadOnly Property FechaEnvio As Date Implements AvisosProximasRevisionesDescargas.IAviso.FechaEnvio
            Get
                Return #6/14/2024 9:30:00 AM#
            End Get
        End Property
        Public ReadOnly Property Telefono As String Implements AvisosProximasRevisionesDescargas.IAviso.Telefono
            Get
                Return "600111222"
            End Get
        End Property
        ''' <summary>
        ''' One property answers five interface members, so the report's title and subtitle both
        ''' equal Texto.
        ''' </summary>
        Public ReadOnly Property Nombre As String Implements AvisosProximasRevisionesDescargas.ICategoria.NombreCategoria, AvisosProximasRevisionesDescargas.IConductorVehiculo.Descripcion, AvisosProximasRevisionesDescargas.IFlota.Nombre, AvisosProximasRevisionesDescargas.IReport.Title, AvisosProximasRevisionesDescargas.IReport.SubTitle
            Get
                Return Texto
            End Get
        End Property
        ''' <summary>
        ''' Array covariance lets the Aviso() be returned as an array of any of the four child
        ''' interfaces, because Aviso implements each of them.
        ''' </summary>
        Public ReadOnly Property Avisos As AvisosProximasRevisionesDescargas.IAviso() Implements AvisosProximasRevisionesDescargas.ICategoria.Avisos
            Get
                Return Hijos
            End Get
        End Property
        Public ReadOnly Property Categorias As AvisosProximasRevisionesDescargas.ICategoria() Implements AvisosProximasRevisionesDescargas.IConductorVehiculo.Categorias
            Get
                Return Hijos
            End Get
        End Property
        Public ReadOnly Property ConductorVehiculo As AvisosProximasRevisionesDescargas.IConductorVehiculo() Implements AvisosProximasRevisionesDescargas.IFlota.ConductorVehiculo
            Get
                Return Hijos
            End Get
        End Property
        Public ReadOnly Property Flotas As AvisosProximasRevisionesDescargas.IFlota() Implements AvisosProximasRevisionesDescargas.IReport.Flotas
            Get
                Return Hijos
            End Get
        End Property
        Public ReadOnly Property BreakAfterFleet As Boolean Implements AvisosProximasRevisionesDescargas.IReport.BreakAfterFleet
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The tree has four levels: report, then fleet NORTE, then driver GARCIA, then two categories.
    ''' Lines are checked by their offset from the fleet's line. Offsets n+3 and n+6 come right
    ''' after each category's name and are skipped before its notices or its empty marker.
    ''' </summary>
    <Fact>
    Public Sub NoticesListEachCategorysNoticesUnderItsDriverAndFleet()
        ' Fleet NORTE, driver GARCIA: a download with one notice sent and a revision with none.
        Dim descarga As New Aviso With {.Texto = "Descarga", .Hijos = {New Aviso With {.Texto = "Enviado"}}}
        Dim revision As New Aviso With {.Texto = "Revisión por km"}
        Dim informe As New Aviso With {.Texto = "Próximas descargas", .Hijos = {New Aviso With {.Texto = "NORTE", .Hijos = {New Aviso With {.Texto = "GARCIA", .Hijos = {descarga, revision}}}}}}
        Dim lineas As String() = Csv(factoryReport.getReport(CType(informe, AvisosProximasRevisionesDescargas.IReport)))
        Dim n As Integer = Array.IndexOf(lineas, "NORTE")
        ' The joined export is the failure message, so a layout shift shows the whole CSV.
        Assert.True(n >= 0 AndAlso lineas(n + 1) = "GARCIA" AndAlso lineas(n + 2) = "Descarga", String.Join("|", lineas))
        ' The notice's line is its status, its send date in dd/MM/yyyy HH:mm and its phone,
        ' separated by semicolons. All three come from the fixed getters of the child Aviso.
        Assert.Equal("Enviado;14/06/2024 09:30;600111222", lineas(n + 4))
        Assert.Equal("Revisión por km", lineas(n + 5))
        ' The revision category has no children, so its place in the report holds a line starting
        ' "Sin avisos".
        Assert.StartsWith("Sin avisos", lineas(n + 7))
    End Sub


End Class
