Imports System.IO
Imports Obrator.DigitalReports
Imports DevExpress.XtraReports.UI

''' <summary>
''' The reports the factories build from the adapters' interfaces and from the infringement
''' managers, read back from their CSV export.
''' </summary>
Public Class FactoryTests
    Implements IDisposable

    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "obrator_t_reports_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(m_Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_Folder, True)
    End Sub

    Private Function Csv(ByVal rep As XtraReport) As String()
        Dim ruta As String = Path.Combine(m_Folder, Guid.NewGuid().ToString("N") & ".csv")
        rep.ExportToCsv(ruta)
        Return File.ReadAllLines(ruta).Select(Function(l) l.TrimStart(ChrW(&HFEFF))).ToArray
    End Function

    Private Class Infraccion
        Implements ResumenInfraccionesPorConductor.IInfraccion, ResumenInfraccionesPorGravedad.IInfraccion
        Public Nombre, Conductor, Tiempo As String
        Public Nivel As Integer
        Public Inicio As Date
        Public ReadOnly Property Infraccion As String Implements ResumenInfraccionesPorConductor.IInfraccion.Infraccion, ResumenInfraccionesPorGravedad.IInfraccion.Infraccion
            Get
                Return Nombre
            End Get
        End Property
        Public ReadOnly Property FechaInicio As Date Implements ResumenInfraccionesPorConductor.IInfraccion.FechaInicio, ResumenInfraccionesPorGravedad.IInfraccion.FechaInicio
            Get
                Return Inicio
            End Get
        End Property
        Public ReadOnly Property FechaFin As Date Implements ResumenInfraccionesPorConductor.IInfraccion.FechaFin, ResumenInfraccionesPorGravedad.IInfraccion.FechaFin
            Get
                Return Inicio.AddHours(1)
            End Get
        End Property
        Public ReadOnly Property DescripcionTiempo As String Implements ResumenInfraccionesPorConductor.IInfraccion.DescripcionTiempo, ResumenInfraccionesPorGravedad.IInfraccion.Tiempo
            Get
                Return Tiempo
            End Get
        End Property
        Public ReadOnly Property DescripcionLimite As String Implements ResumenInfraccionesPorConductor.IInfraccion.DescripcionLimite, ResumenInfraccionesPorGravedad.IInfraccion.Limite
            Get
                Return "9:00h"
            End Get
        End Property
        Public ReadOnly Property DescripcionImporte As String Implements ResumenInfraccionesPorConductor.IInfraccion.DescripcionImporte, ResumenInfraccionesPorGravedad.IInfraccion.Importe
            Get
                Return "401"
            End Get
        End Property
        Public ReadOnly Property NombreConductor As String Implements ResumenInfraccionesPorGravedad.IInfraccion.Conductor, ResumenInfraccionesPorGravedad.IInfraccion.ConductorAndExternalCode
            Get
                Return Conductor
            End Get
        End Property
        Public ReadOnly Property ExternalCode As String Implements ResumenInfraccionesPorGravedad.IInfraccion.ExternalCode
            Get
                Return String.Empty
            End Get
        End Property
        Public ReadOnly Property Gravedad As Integer Implements ResumenInfraccionesPorGravedad.IInfraccion.Gravedad
            Get
                Return Nivel
            End Get
        End Property
    End Class

    Private Class Conductor
        Implements ResumenInfraccionesPorConductor.IConductor
        Public NombreConductor As String
        Public Lista As New List(Of ResumenInfraccionesPorConductor.IInfraccion)
        Public ReadOnly Property Nombre As String Implements ResumenInfraccionesPorConductor.IConductor.Nombre, ResumenInfraccionesPorConductor.IConductor.NombreAndExternalCode
            Get
                Return NombreConductor
            End Get
        End Property
        Public ReadOnly Property ExternalCode As String Implements ResumenInfraccionesPorConductor.IConductor.ExternalCode
            Get
                Return String.Empty
            End Get
        End Property
        Public ReadOnly Property HasExternalCode As Boolean Implements ResumenInfraccionesPorConductor.IConductor.HasExternalCode
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property Infracciones As List(Of ResumenInfraccionesPorConductor.IInfraccion) Implements ResumenInfraccionesPorConductor.IConductor.Infracciones
            Get
                Return Lista
            End Get
        End Property
    End Class

    Private Class Flota
        Implements ResumenInfraccionesPorConductor.IFlota, ResumenInfraccionesPorGravedad.IFlota
        Public NombreFlotaDada As String
        Public ListaConductores As New List(Of ResumenInfraccionesPorConductor.IConductor)
        Public ListaInfracciones As New List(Of ResumenInfraccionesPorGravedad.IInfraccion)
        Public ReadOnly Property Nombre As String Implements ResumenInfraccionesPorConductor.IFlota.Nombre, ResumenInfraccionesPorGravedad.IFlota.NombreFlota
            Get
                Return NombreFlotaDada
            End Get
        End Property
        Public ReadOnly Property Conductores As List(Of ResumenInfraccionesPorConductor.IConductor) Implements ResumenInfraccionesPorConductor.IFlota.Conductores
            Get
                Return ListaConductores
            End Get
        End Property
        Public ReadOnly Property Infracciones As List(Of ResumenInfraccionesPorGravedad.IInfraccion) Implements ResumenInfraccionesPorGravedad.IFlota.Infracciones
            Get
                Return ListaInfracciones
            End Get
        End Property
    End Class

    Private Class Informe
        Implements ResumenInfraccionesPorConductor.IReport, ResumenInfraccionesPorGravedad.IReport
        Public Lista As New List(Of Flota)
        Public ReadOnly Property FechaInicio As Date Implements ResumenInfraccionesPorConductor.IReport.FechaInicio, ResumenInfraccionesPorGravedad.IReport.FechaInicio
            Get
                Return #6/1/2024#
            End Get
        End Property
        Public ReadOnly Property FechaFin As Date Implements ResumenInfraccionesPorConductor.IReport.FechaFin, ResumenInfraccionesPorGravedad.IReport.FechaFin
            Get
                Return #6/30/2024#
            End Get
        End Property
        Public ReadOnly Property PorConductor As List(Of ResumenInfraccionesPorConductor.IFlota) Implements ResumenInfraccionesPorConductor.IReport.Flotas
            Get
                Return Lista.Cast(Of ResumenInfraccionesPorConductor.IFlota).ToList
            End Get
        End Property
        Public ReadOnly Property PorGravedad As List(Of ResumenInfraccionesPorGravedad.IFlota) Implements ResumenInfraccionesPorGravedad.IReport.Flotas
            Get
                Return Lista.Cast(Of ResumenInfraccionesPorGravedad.IFlota).ToList
            End Get
        End Property
        Public ReadOnly Property SaltoDePaginaPorConductor As Boolean Implements ResumenInfraccionesPorConductor.IReport.SaltoDePaginaPorConductor
            Get
                Return True
            End Get
        End Property
    End Class

    Private Class Aviso
        Implements AvisosProximasRevisionesDescargas.IAviso, AvisosProximasRevisionesDescargas.ICategoria, AvisosProximasRevisionesDescargas.IConductorVehiculo, AvisosProximasRevisionesDescargas.IFlota, AvisosProximasRevisionesDescargas.IReport
        Public Texto As String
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
        Public ReadOnly Property Nombre As String Implements AvisosProximasRevisionesDescargas.ICategoria.NombreCategoria, AvisosProximasRevisionesDescargas.IConductorVehiculo.Descripcion, AvisosProximasRevisionesDescargas.IFlota.Nombre, AvisosProximasRevisionesDescargas.IReport.Title, AvisosProximasRevisionesDescargas.IReport.SubTitle
            Get
                Return Texto
            End Get
        End Property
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

    <Fact>
    Public Sub NoticesListEachCategorysNoticesUnderItsDriverAndFleet()
        ' Fleet NORTE, driver GARCIA: a download with one notice sent and a revision with none.
        Dim descarga As New Aviso With {.Texto = "Descarga", .Hijos = {New Aviso With {.Texto = "Enviado"}}}
        Dim revision As New Aviso With {.Texto = "Revisión por km"}
        Dim informe As New Aviso With {.Texto = "Próximas descargas", .Hijos = {New Aviso With {.Texto = "NORTE", .Hijos = {New Aviso With {.Texto = "GARCIA", .Hijos = {descarga, revision}}}}}}
        Dim lineas As String() = Csv(factoryReport.getReport(CType(informe, AvisosProximasRevisionesDescargas.IReport)))
        Dim n As Integer = Array.IndexOf(lineas, "NORTE")
        Assert.True(n >= 0 AndAlso lineas(n + 1) = "GARCIA" AndAlso lineas(n + 2) = "Descarga", String.Join("|", lineas))
        Assert.Equal("Enviado;14/06/2024 09:30;600111222", lineas(n + 4))
        Assert.Equal("Revisión por km", lineas(n + 5))
        Assert.StartsWith("Sin avisos", lineas(n + 7))
    End Sub

    ''' <summary>Two fleets; GARCIA has two infringements (a serious and a minor one), LOPEZ one.</summary>
    Private Shared Function Datos() As Informe
        Dim a As New Infraccion With {.Nombre = "Conducción diaria excesiva", .Conductor = "GARCIA", .Tiempo = "10:30h", .Nivel = 3, .Inicio = #6/10/2024 6:00:00 AM#}
        Dim b As New Infraccion With {.Nombre = "Descanso diario insuficiente", .Conductor = "GARCIA", .Tiempo = "8:00h", .Nivel = 1, .Inicio = #6/11/2024 6:00:00 AM#}
        Dim c As New Infraccion With {.Nombre = "Conducción ininterrumpida", .Conductor = "LOPEZ", .Tiempo = "5:00h", .Nivel = 3, .Inicio = #6/12/2024 6:00:00 AM#}
        Dim f1 As New Flota With {.NombreFlotaDada = "NORTE"}
        f1.ListaConductores.Add(New Conductor With {.NombreConductor = "GARCIA", .Lista = New List(Of ResumenInfraccionesPorConductor.IInfraccion) From {a, b}})
        f1.ListaInfracciones.AddRange({a, b})
        Dim f2 As New Flota With {.NombreFlotaDada = "SUR"}
        f2.ListaConductores.Add(New Conductor With {.NombreConductor = "LOPEZ", .Lista = New List(Of ResumenInfraccionesPorConductor.IInfraccion) From {c}})
        f2.ListaInfracciones.Add(c)
        Dim r As New Informe
        r.Lista.AddRange({f1, f2})
        Return r
    End Function

    <Fact>
    Public Sub InfringementsByDriverListEachDriversInfringementsUnderHisFleet()
        Dim lineas As String() = Csv(factoryReport.getReport(CType(Datos(), ResumenInfraccionesPorConductor.IReport)))
        Dim norte As Integer = Array.IndexOf(lineas, "NORTE"), garcia As Integer = Array.IndexOf(lineas, "GARCIA")
        Dim sur As Integer = Array.IndexOf(lineas, "SUR"), lopez As Integer = Array.IndexOf(lineas, "LOPEZ")
        Assert.True(norte >= 0 AndAlso norte < garcia AndAlso garcia < sur AndAlso sur < lopez, String.Join("|", lineas))
        Assert.StartsWith("Conducción diaria excesiva;10/06/2024 06:00;10/06/2024 07:00;10:30h;9:00h;401", lineas(garcia + 2))
        Assert.StartsWith("Descanso diario insuficiente;", lineas(garcia + 3))
        Assert.Contains(";2", lineas(garcia + 4))
        Assert.StartsWith("Conducción ininterrumpida;", lineas(lopez + 2))
    End Sub

    <Fact>
    Public Sub InfringementsBySeverityGroupEachFleetsInfringementsBySeverity()
        Dim lineas As String() = Csv(factoryReport.getReport(CType(Datos(), ResumenInfraccionesPorGravedad.IReport)))
        Dim norte As Integer = Array.IndexOf(lineas, "NORTE")
        ' Severity 1 (serious) comes before 3 (minor) within the fleet.
        Dim grave As Integer = Array.FindIndex(lineas, norte, Function(l) l.EndsWith(": Grave"))
        Dim leve As Integer = Array.FindIndex(lineas, norte, Function(l) l.EndsWith(": Leve"))
        Assert.True(norte >= 0 AndAlso norte < grave AndAlso grave < leve, String.Join("|", lineas))
        Assert.StartsWith("GARCIA;Descanso diario insuficiente;", lineas(grave + 2))
        Assert.StartsWith("GARCIA;Conducción diaria excesiva;", lineas(leve + 2))
    End Sub

End Class
