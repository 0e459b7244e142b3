Namespace DigitalReports

    ''' <summary>
    ''' Builds the report of each adapter kind: upcoming downloads and revisions with their notices,
    ''' infringements by driver and infringements by severity. Each report's DisplayPreview shows it.
    ''' </summary>
    Public NotInheritable Class factoryReport

        ''' <summary>
        ''' The class has only shared members; the private constructor keeps it from being created.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>Fleet, then driver or vehicle, then category; one line per notice.</summary>
        Public Shared Function getReport(ByVal report As AvisosProximasRevisionesDescargas.IReport) As repListado
            Dim rep As New repListado(report.Title, report.SubTitle, False)
            ' Only the fleet level takes its flag from the report; the driver/vehicle and category
            ' levels always pass False.
            rep.AgregarGrupo(report.BreakAfterFleet)
            rep.AgregarGrupo(False)
            rep.AgregarGrupo(False)
            rep.AgregarColumna(resReports.EstadoAviso, 3)
            rep.AgregarColumna(resReports.FechaEnvio, 2, "{0:dd/MM/yyyy HH:mm}")
            rep.AgregarColumna(resReports.Telefono, 2)
            ' The three counters are never reset, so every key is unique across the report. Two
            ' fleets with two drivers each give driver keys 1 to 4, and same-named categories
            ' under different drivers stay separate.
            Dim nFlota, nConductor, nCategoria As Integer
            ' Vacio lets any level be Nothing; a fleet with Nothing for its drivers simply adds no
            ' lines.
            For Each flota As AvisosProximasRevisionesDescargas.IFlota In Vacio(report.Flotas)
                nFlota += 1
                For Each cv As AvisosProximasRevisionesDescargas.IConductorVehiculo In Vacio(flota.ConductorVehiculo)
                    nConductor += 1
                    For Each cat As AvisosProximasRevisionesDescargas.ICategoria In Vacio(cv.Categorias)
                        nCategoria += 1
                        ' The notices are an array, so the array overload of Vacio applies and
                        ' Length is safe to read.
                        Dim avisos As AvisosProximasRevisionesDescargas.IAviso() = Vacio(cat.Avisos)
                        If avisos.Length = 0 Then
                            ' A category without notices still shows, with a line saying so.
                            Dim fila As FilaListado = rep.NuevaFila()
                            ' Both the no-notice line and each notice line carry all three keys,
                            ' so they land under the same fleet, driver or vehicle, and category.
                            Agrupar(fila, nFlota, flota.Nombre, nConductor, cv.Descripcion, nCategoria, cat.NombreCategoria)
                            fila.Valores(resReports.SinAvisos)
                        End If
                        For Each aviso As AvisosProximasRevisionesDescargas.IAviso In avisos
                            Dim fila As FilaListado = rep.NuevaFila()
                            Agrupar(fila, nFlota, flota.Nombre, nConductor, cv.Descripcion, nCategoria, cat.NombreCategoria)
                            ' Values follow the column order: notice state, send date, phone.
                            fila.Valores(aviso.EstadoAviso, aviso.FechaEnvio, aviso.Telefono)
                        Next
                    Next
                Next
            Next
            rep.Construir()
            Return rep
        End Function

        ''' <summary>Fleet, then driver; one line per infringement, with a count per driver.</summary>
        Public Shared Function getReport(ByVal report As ResumenInfraccionesPorConductor.IReport) As repListado
            Dim rep As New repListado(resReports.TituloInfraccionesPorConductor, Periodo(report.FechaInicio, report.FechaFin), True)
            rep.AgregarGrupo(False)
            ' The driver level's first flag comes from the report; its second is True, as for the
            ' driver level of the detailed-infringements report.
            rep.AgregarGrupo(report.SaltoDePaginaPorConductor, True)
            rep.AgregarColumna(resReports.Infraccion, 5)
            rep.AgregarColumna(resReports.FechaInicio, 2, "{0:dd/MM/yyyy HH:mm}")
            rep.AgregarColumna(resReports.FechaFin, 2, "{0:dd/MM/yyyy HH:mm}")
            rep.AgregarColumna(resReports.Tiempo, 1.5)
            rep.AgregarColumna(resReports.Limite, 1.5)
            rep.AgregarColumna(resReports.Importe, 2)
            Dim nFlota, nConductor As Integer
            For Each flota As ResumenInfraccionesPorConductor.IFlota In Vacio(report.Flotas)
                nFlota += 1
                For Each conductor As ResumenInfraccionesPorConductor.IConductor In Vacio(flota.Conductores)
                    nConductor += 1
                    ' A driver without infringements adds no line, unlike in the detailed report,
                    ' so nothing shows for him. A fleet whose drivers have none adds no line
                    ' either.
                    For Each inf As ResumenInfraccionesPorConductor.IInfraccion In Vacio(conductor.Infracciones)
                        Dim fila As FilaListado = rep.NuevaFila()
                        fila.Agrupar(1, nFlota, flota.Nombre)
                        fila.Agrupar(2, nConductor, conductor.NombreAndExternalCode)
                        ' Values follow the six columns; time, limit and fine arrive already
                        ' written as text by the adapter.
                        fila.Valores(inf.Infraccion, inf.FechaInicio, inf.FechaFin, inf.DescripcionTiempo, inf.DescripcionLimite, inf.DescripcionImporte)
                    Next
                Next
            Next
            rep.Construir()
            Return rep
        End Function

        ''' <summary>Fleet, then severity (in the order of its key); one line per infringement.</summary>
        Public Shared Function getReport(ByVal report As ResumenInfraccionesPorGravedad.IReport) As repListado
            Dim rep As New repListado(resReports.TituloInfraccionesPorGravedad, Periodo(report.FechaInicio, report.FechaFin), True)
            rep.AgregarGrupo(False)
            ' Only the severity level passes True as second argument, matching the driver level of
            ' the by-driver report.
            rep.AgregarGrupo(False, True)
            rep.AgregarColumna(resReports.Conductor, 3)
            rep.AgregarColumna(resReports.Infraccion, 4)
            rep.AgregarColumna(resReports.FechaInicio, 2, "{0:dd/MM/yyyy HH:mm}")
            rep.AgregarColumna(resReports.FechaFin, 2, "{0:dd/MM/yyyy HH:mm}")
            rep.AgregarColumna(resReports.Tiempo, 1.5)
            rep.AgregarColumna(resReports.Limite, 1.5)
            rep.AgregarColumna(resReports.Importe, 2)
            Dim nFlota As Integer
            For Each flota As ResumenInfraccionesPorGravedad.IFlota In Vacio(report.Flotas)
                nFlota += 1
                For Each inf As ResumenInfraccionesPorGravedad.IInfraccion In Vacio(flota.Infracciones)
                    Dim fila As FilaListado = rep.NuevaFila()
                    ' Unlike the other reports, the second key here is the severity, not a running
                    ' count, so all infringements of one severity share a group within the fleet.
                    fila.Agrupar(1, nFlota, flota.NombreFlota)
                    ' The severity key orders the groups; it is shown with its name.
                    fila.Agrupar(2, inf.Gravedad, resReports.Gravedad & ": " & NombreGravedad(inf.Gravedad))
                    fila.Valores(inf.ConductorAndExternalCode, inf.Infraccion, inf.FechaInicio, inf.FechaFin, inf.Tiempo, inf.Limite, inf.Importe)
                Next
            Next
            rep.Construir()
            Return rep
        End Function

        ''' <summary>The name of a severity key as AdapterToResumenInfraccionesPorGravedad sets it.</summary>
        Private Shared Function NombreGravedad(ByVal gravedad As Integer) As String
            ' Keys 1, 2, 3 and 10 have names, and any other key gets the no-severity name. Since
            ' lower keys sort first, groups run serious, medium, minor, then very serious last,
            ' with keys below 1 ahead of all.
            Select Case gravedad
                Case 1
                    Return resReports.GravedadGrave
                Case 2
                    Return resReports.GravedadMedia
                Case 3
                    Return resReports.GravedadLeve
                Case 10
                    Return resReports.GravedadMuyGrave
                Case Else
                    Return resReports.GravedadNinguna
            End Select
        End Function

        ''' <summary>
        ''' Sets the three group levels of a notice line: fleet, driver or vehicle, and category.
        ''' </summary>
        Private Shared Sub Agrupar(ByVal fila As FilaListado, ByVal n1 As Integer, ByVal t1 As String, ByVal n2 As Integer, ByVal t2 As String, ByVal n3 As Integer, ByVal t3 As String)
            fila.Agrupar(1, n1, t1)
            fila.Agrupar(2, n2, t2)
            fila.Agrupar(3, n3, t3)
        End Sub

        ''' <summary>
        ''' The resource text is the format: the start date fills {0} and the end date {1}. It is
        ''' Friend so the detailed-infringements report shares it.
        ''' </summary>
        Friend Shared Function Periodo(ByVal desde As Date, ByVal hasta As Date) As String
            Return String.Format(resReports.PeriodoDesdeHasta, desde, hasta)
        End Function

        ''' <summary>An absent list reads as an empty one.</summary>
        Private Shared Function Vacio(Of T)(ByVal lista As T()) As T()
            ' Nothing becomes a new empty array, so a For Each or Length on the result never
            ' fails.
            Return If(lista, New T() {})
        End Function

        Private Shared Function Vacio(Of T)(ByVal lista As List(Of T)) As List(Of T)
            ' The same rule applies to lists, as a separate overload so each caller gets back the
            ' type it passed.
            Return If(lista, New List(Of T))
        End Function

    End Class

End Namespace
