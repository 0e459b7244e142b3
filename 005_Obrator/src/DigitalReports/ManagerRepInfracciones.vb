Imports DigitalRules
Imports DigitalTacho.Dictionary

Namespace DigitalReports

    ''' <summary>
    ''' The detailed-infringements report: fleet, then driver (each on a new page); one line per
    ''' infringement with its level, times and fine, optionally followed by its rule detail and by
    ''' the activities it rests on, painted in the program's activity colours.
    ''' </summary>
    Public Class ManagerRepInfracciones

        ''' <summary>
        ''' Both detail flags are read only in GetReport; when set, each infringement line is
        ''' followed by extra lines under the same fleet and driver.
        ''' </summary>
        Private m_DetalleActividades As Boolean
        Private m_DetalleInfracciones As Boolean
        Private m_Unificar As Boolean
        Private m_Desde As Date
        Private m_Hasta As Date
        Private m_Items As List(Of ItemInfraccionAdapter)
        Private m_Colores As ColoresActividad
        Private m_OmitirSinInfracciones As Boolean

        ''' <summary>
        ''' The four colours arrive in the order available, driving, break, work, which differs from
        ''' IFileReport.RunReportAnalysis; they are stored by name in ColoresActividad.
        ''' </summary>
        Public Sub New(ByVal detalleActividades As Boolean, ByVal detalleInfracciones As Boolean, ByVal unificarDescansos As Boolean, ByVal desde As Date, ByVal hasta As Date, _
                       ByVal items As List(Of ItemInfraccionAdapter), ByVal colorDisponible As Color, ByVal colorConduccion As Color, ByVal colorPausa As Color, ByVal colorTrabajo As Color, _
                       ByVal omitirSinInfracciones As Boolean)
            m_DetalleActividades = detalleActividades
            m_DetalleInfracciones = detalleInfracciones
            m_Unificar = unificarDescansos
            m_Desde = desde
            m_Hasta = hasta
            ' A Nothing list is kept as an empty one, so GetReport then adds no rows.
            m_Items = If(items, New List(Of ItemInfraccionAdapter))
            m_Colores = New ColoresActividad With {.Conduccion = colorConduccion, .Pausa = colorPausa, .Trabajo = colorTrabajo, .Disponible = colorDisponible}
            m_OmitirSinInfracciones = omitirSinInfracciones
        End Sub

        Public Function GetReport() As repListado
            Dim rep As New repListado(resReports.TituloInfraccionesDetalladas, factoryReport.Periodo(m_Desde, m_Hasta), True)
            rep.AgregarGrupo(False)
            rep.AgregarGrupo(True, True)
            rep.AgregarColumna(resReports.Nivel, 1.5)
            rep.AgregarColumna(resReports.Infraccion, 5)
            rep.AgregarColumna(resReports.FechaInicio, 2, "{0:dd/MM/yyyy HH:mm}")
            rep.AgregarColumna(resReports.FechaFin, 2, "{0:dd/MM/yyyy HH:mm}")
            rep.AgregarColumna(resReports.Duracion, 1.2)
            rep.AgregarColumna(resReports.Importe, 2)
            Dim flotas As New List(Of String)
            ' The loop runs by index because the index is the driver's group key. This keeps the
            ' list order, and two drivers with the same name and card still form separate groups;
            ' skipped drivers only leave gaps in the keys.
            For nConductor As Integer = 0 To m_Items.Count - 1
                Dim item As ItemInfraccionAdapter = m_Items(nConductor)
                ' Reading ResumenDeInfracciones computes the infringements on first use. A skipped
                ' driver does not register his fleet, so a fleet whose drivers are all skipped
                ' gets no key and no lines.
                If item.ResumenDeInfracciones.Count = 0 AndAlso m_OmitirSinInfracciones Then Continue For
                If Not flotas.Contains(item.Flota) Then flotas.Add(item.Flota)
                ' The fleet key is the fleet's position in order of first appearance among shown
                ' drivers: fleets A, B, A in m_Items give keys 0, 1, 0, so drivers of one fleet
                ' share a key even when they are not adjacent.
                Dim nFlota As Integer = flotas.IndexOf(item.Flota)
                Dim conductor As String = item.NombreAndExternalCode
                If Not String.IsNullOrEmpty(item.Tarjeta) Then conductor &= " - " & resReports.Tarjeta & " " & item.Tarjeta
                ' A driver kept without infringements gets a single line with the no-infringements
                ' text. Like the detail and activity lines, it has Cuenta set to 0; only
                ' infringement lines keep the value a new line starts with.
                If item.ResumenDeInfracciones.Count = 0 Then
                    Dim fila As FilaListado = NuevaFila(rep, nFlota, item.Flota, nConductor, conductor)
                    fila.Valores(String.Empty, resReports.SinInfracciones)
                    fila.Cuenta = 0
                End If
                For Each inf As Infraccion In item.ResumenDeInfracciones
                    Dim fila As FilaListado = NuevaFila(rep, nFlota, item.Flota, nConductor, conductor)
                    fila.Valores(inf.DescripcionNivel, inf.Nombre, inf.FechaInicio, inf.FechaFin, Duracion(inf.Duracion), inf.ImporteSancion)
                    If m_DetalleInfracciones Then
                        ' The description, article and sanctioning rule are joined with spaces.
                        ' Trim drops the leading space when the description is empty, so an empty
                        ' description and article "X" give "X"; no line is added when all three
                        ' are empty.
                        Dim detalle As String = inf.Descripcion
                        If Not String.IsNullOrEmpty(inf.ArticuloInfraccion) Then detalle &= " " & inf.ArticuloInfraccion
                        If Not String.IsNullOrEmpty(inf.NormaSancionadora) Then detalle &= " " & inf.NormaSancionadora
                        If Not String.IsNullOrEmpty(detalle) Then
                            Dim filaDetalle As FilaListado = NuevaFila(rep, nFlota, item.Flota, nConductor, conductor)
                            filaDetalle.Valores(String.Empty, detalle.Trim)
                            filaDetalle.Cuenta = 0
                        End If
                    End If
                    If m_DetalleActividades AndAlso inf.ActividadesRelacionadas IsNot Nothing Then
                        For Each act As TimeActivity In inf.ActividadesRelacionadas
                            Dim filaAct As FilaListado = NuevaFila(rep, nFlota, item.Flota, nConductor, conductor)
                            ' An activity whose end is not set shows its start only.
                            If act.DateFinish > act.DateStart Then
                                ' Activity names are indented three spaces so they read as
                                ' belonging to the infringement above.
                                filaAct.Valores(String.Empty, "   " & act.ActividadNombreLargo, act.DateStart, act.DateFinish, Duracion(act.DateFinish - act.DateStart))
                            Else
                                filaAct.Valores(String.Empty, "   " & act.ActividadNombreLargo, act.DateStart)
                            End If
                            filaAct.Color = m_Colores.De(act)
                            filaAct.Cuenta = 0
                        Next
                    End If
                Next
            Next
            rep.Construir()
            Return rep
        End Function

        ''' <summary>
        ''' Every line, detail and activity lines included, carries both fleet and driver keys and
        ''' captions, so it falls in the same groups as its infringement.
        ''' </summary>
        Private Shared Function NuevaFila(ByVal rep As repListado, ByVal nFlota As Integer, ByVal flota As String, ByVal nConductor As Integer, ByVal conductor As String) As FilaListado
            Dim fila As FilaListado = rep.NuevaFila()
            fila.Agrupar(1, nFlota, flota)
            fila.Agrupar(2, nConductor, conductor)
            Return fila
        End Function

        ''' <summary>A time span as hours and minutes (h:mm).</summary>
        Friend Shared Function Duracion(ByVal t As TimeSpan) As String
            ' Hours come from TotalHours rounded down, so spans over a day keep adding hours and
            ' seconds are dropped: 1 day 2 h 5 min 40 s shows as 26:05.
            Return String.Format("{0}:{1:00}", CInt(Math.Floor(t.TotalHours)), t.Minutes)
        End Function

    End Class

End Namespace
