Imports DigitalTacho
Imports DigitalTacho.FileTGD
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalRules

Namespace DigitalReports

    ''' <summary>
    ''' The reports of a vehicle-unit file: its contents (the unit's sections as read), its
    ''' analysis (days driven, activities, card insertions and over-speeding) and its detailed
    ''' speed, where a change of speed within a second at or above the acceleration setting (m/s²)
    ''' is marked.
    ''' </summary>
    Public Class HandlerFicheroVehiculo
        Implements IFileReport

        ''' <summary>
        ''' Path given to the constructor. The unit is not read until VU is first used.
        ''' </summary>
        Private m_PathFileName As String
        ''' <summary>
        ''' Threshold in m/s² for marking a sudden speed change in the detailed speed report. 0
        ''' turns marking off. Being a Byte, it only holds whole values from 0 to 255.
        ''' </summary>
        Private m_AcceleracionMS As Byte
        ''' <summary>
        ''' Cached unit. It stays Nothing until VU is first read.
        ''' </summary>
        Private m_VU As FileVU

        Public Sub New(ByVal pathFileName As String, ByVal acceleracionMS As Byte)
            m_PathFileName = pathFileName
            m_AcceleracionMS = acceleracionMS
        End Sub

        ''' <summary>The unit as read from the file (read once).</summary>
        Private ReadOnly Property VU() As FileVU
            Get
                ' Lazy read: all three reports share the one FileVU built from the path.
                If m_VU Is Nothing Then m_VU = New FileVU(m_PathFileName)
                Return m_VU
            End Get
        End Property

        Private ReadOnly Property NombreFichero() As String
            Get
                Return IO.Path.GetFileName(m_PathFileName)
            End Get
        End Property

        ''' <summary>Every section of the unit, one line per value or record.</summary>
        Public Function getReportContents() As repListado
            Dim rep As New repListado(resReports.TituloContenidoVehiculo, NombreFichero, False)
            Dim volcado As New VolcadoContenido(rep)
            ' Read once into a local, so every section lambda below captures the same unit.
            Dim v As FileVU = VU
            ' The file section is an anonymous object with the validity checks and the unit's
            ' error message. The later sections use fixed English names.
            volcado.Seccion(resReports.SeccionFichero, Function() New With {.Fichero = NombreFichero, .Generacion = v.Generation, .FicheroValido = v.IsFileValid, _
                                                                            .FirmaValida = v.IsSignatureValid, .CertificadoValido = v.IsCertificateValid, .Error = v.MessageError})
            volcado.Seccion("Overview", Function() v.getResumHeader)
            volcado.Seccion("TachographIdentification", Function() v.getTachographIdentification)
            volcado.Seccion("SensorPaired", Function() v.getTachographSensorPaired)
            volcado.Seccion("TechnicalData", Function() v.getTechnicalData)
            volcado.Seccion("Calibrations", Function() v.getCalibrations)
            volcado.Seccion("CardIW", Function() v.getCardIWs)
            volcado.Seccion("Activities", Function() v.getActivities)
            volcado.Seccion("Places", Function() v.getPlaces)
            volcado.Seccion("GNSS", Function() v.getGNSS)
            volcado.Seccion("BorderCrossing", Function() v.getBorderCrossing)
            volcado.Seccion("LoadUnload", Function() v.getLoadUnload)
            volcado.Seccion("Events", Function() v.getEvents)
            volcado.Seccion("Faults", Function() v.getFaults)
            volcado.Seccion("OverSpeeds", Function() v.getOverSpeeds)
            volcado.Seccion("ControlActivities", Function() v.getControlActivities)
            volcado.Seccion("CompanyLocks", Function() v.getCompanyLockData)
            ' Built only after every section has been added, then returned so it can be exported
            ' or previewed.
            rep.Construir()
            Return rep
        End Function

        ''' <summary>
        ''' The days driven, the activities, the card insertions and the over-speeding events of the
        ''' unit, without colours (for export). The rules take the drivers' cards, not the unit, so
        ''' the unit's infringements are its over-speeding events.
        ''' </summary>
        Public Function getReportAnalysis(ByVal baremo As eBaremoSancionador, ByVal unificarDescansos As Boolean, ByVal islaInferior2300M2 As Boolean, ByVal omplirDiesDeDescansManual As Boolean, _
                                          ByVal paisEmpresa As Country, ByVal fechaMaxima As Date) As repListado
            ' Only fechaMaxima reaches the unit's analysis. The rule options are accepted for the
            ' shared interface and not used.
            Return Analisis(fechaMaxima, Nothing)
        End Function

        Public Sub RunReportContents() Implements IFileReport.RunReportContents
            Util.PreviewReport(getReportContents())
        End Sub

        Public Sub RunReportAnalysis(ByVal baremo As eBaremoSancionador, ByVal colorConduccion As Color, ByVal colorPausa As Color, ByVal colorTrabajo As Color, ByVal colorDisponible As Color, _
                                     ByVal unificarDescansos As Boolean, ByVal islaInferior2300M2 As Boolean, ByVal omplirDiesDeDescansManual As Boolean, ByVal paisEmpresa As Country, ByVal fechaMaxima As Date) Implements IFileReport.RunReportAnalysis
            ' Same colour mapping as the driver-card report, applied by activity type.
            Dim colores As New ColoresActividad With {.Conduccion = colorConduccion, .Pausa = colorPausa, .Trabajo = colorTrabajo, .Disponible = colorDisponible}
            Util.PreviewReport(Analisis(fechaMaxima, colores))
        End Sub

        ''' <summary>The detailed speed of the unit: one line per recorded minute.</summary>
        Public Sub RunReportcontentsDetailedSpeed()
            Util.PreviewReport(getReportDetailedSpeed())
        End Sub

        ''' <summary>
        ''' Per minute: lowest, highest and mean speed, the largest change within a second as an
        ''' acceleration in m/s² (km/h per second / 3.6), marked when it reaches the setting.
        ''' </summary>
        Public Function getReportDetailedSpeed() As repListado
            Dim rep As New repListado(resReports.TituloVelocidadDetallada, NombreFichero, False)
            rep.AgregarGrupo(False)
            ' Six columns: the hour and the notice are double width. Acceleration is shown with
            ' two decimals, e.g. 3.0555 as "3.06".
            rep.AgregarColumna(resReports.Hora, 2)
            rep.AgregarColumna(resReports.VelocidadMinima, 1, Nothing, True)
            rep.AgregarColumna(resReports.VelocidadMaxima, 1, Nothing, True)
            rep.AgregarColumna(resReports.VelocidadMedia, 1, Nothing, True)
            rep.AgregarColumna(resReports.AceleracionMaxima, 1.5, "{0:0.00}", True)
            rep.AgregarColumna(resReports.Aviso, 2)
            ' Missing detailed-speed data gives an empty list and so a report with no rows.
            Dim registros As List(Of vuSpeedRecord) = If(VU.getDetailedSpeedData, New List(Of vuSpeedRecord))
            Dim dias As New List(Of Date)
            For Each r As vuSpeedRecord In registros
                ' minima starts at Integer.MaxValue so the first second replaces it. maxima starts
                ' at 0.
                Dim minima As Integer = Integer.MaxValue, maxima As Integer = 0, suma As Integer = 0
                Dim aceleracion As Double = 0
                ' Every record is read as exactly 60 one-second speeds.
                For s As Integer = 0 To 59
                    Dim vel As Integer = r.SpeedBySecond(s)
                    minima = Math.Min(minima, vel)
                    maxima = Math.Max(maxima, vel)
                    suma += vel
                    ' Compared from the second second on, and only within the record, never across
                    ' records. E.g. 50 to 61 km/h gives 11 / 3.6 ≈ 3.06 m/s².
                    If s > 0 Then aceleracion = Math.Max(aceleracion, Math.Abs(vel - CInt(r.SpeedBySecond(s - 1))) / 3.6)
                Next
                ' Days are grouped in order of first appearance; the group index is that day's
                ' position in dias.
                Dim dia As Date = r.BeginTime.Date
                If Not dias.Contains(dia) Then dias.Add(dia)
                Dim fila As FilaListado = rep.NuevaFila()
                fila.Agrupar(1, dias.IndexOf(dia), dia.ToString("dddd dd/MM/yyyy"))
                ' The mean is the sum over 60, to one decimal, e.g. 3000 gives 50.0. With a
                ' setting of 3, 3.06 is marked; a setting of 0 never marks.
                fila.Valores(r.BeginTime.ToString("HH:mm"), minima, maxima, Math.Round(suma / 60.0, 1), aceleracion, _
                             If(m_AcceleracionMS > 0 AndAlso aceleracion >= m_AcceleracionMS, resReports.AceleracionBrusca, String.Empty))
            Next
            rep.Construir()
            Return rep
        End Function

        Private Function Analisis(ByVal fechaMaxima As Date, ByVal colores As ColoresActividad) As repListado
            Dim v As FileVU = VU
            Dim rep As New repListado(resReports.TituloAnalisisVehiculo, NombreFichero, True)
            rep.AgregarGrupo(False)
            ' Six unnamed columns, one per value of the widest sections. The third, holding the
            ' driver or activity name, is double width.
            For i As Integer = 0 To 5
                rep.AgregarColumna(Nothing, If(i = 2, 2, 1))
            Next

            For Each d As DiaConduit In If(v.getDiesConduits, New List(Of DiaConduit))
                ' Days after fechaMaxima are left out. Activities are filtered the same way, but
                ' card insertions and over-speeding events are not.
                If d.Time > fechaMaxima Then Continue For
                Dim fila As FilaListado = AnalisisFichero.Fila(rep, 1, resReports.SeccionDias, resReports.Fecha, resReports.Tarjeta, resReports.Conductor, resReports.Pais, resReports.Km)
                fila.Valores(d.Time.ToString("dd/MM/yyyy HH:mm"), d.CardNumber, d.HolderCompleteName, d.Nation, d.Kms)
            Next

            For Each a As ActivityComplete In If(v.getActivities, New List(Of ActivityComplete))
                If a.TimeActivity > fechaMaxima Then Continue For
                Dim fila As FilaListado = AnalisisFichero.Fila(rep, 2, resReports.SeccionActividades, resReports.FechaInicio, resReports.Actividad, resReports.Duracion, resReports.Ranura, _
                                                              resReports.EstadoTarjeta, resReports.RegimenConduccion)
                fila.Valores(a.TimeActivity.ToString("dd/MM/yyyy HH:mm"), a.Activitat, a.Duration, a.CardSlotDescription, a.EstatTarjeta, a.NomRegimConduccio)
                ' Rows are coloured by the activity's Type; a kind outside the four gets
                ' Color.Empty.
                If colores IsNot Nothing Then fila.Color = colores.De(a.Type)
            Next

            For Each iw As CardIwComplete In If(v.getCardIWs, New List(Of CardIwComplete))
                Dim fila As FilaListado = AnalisisFichero.Fila(rep, 3, resReports.SeccionInserciones, resReports.Conductor, resReports.Tarjeta, resReports.Insercion, resReports.Extraccion, _
                                                              resReports.KmInicio, resReports.KmFin)
                fila.Valores(iw.HolderCompleteName, iw.FullCardNumber, iw.CardInsertionTime.ToString("dd/MM/yyyy HH:mm"), iw.CardWithdrawalTime.ToString("dd/MM/yyyy HH:mm"), _
                             iw.VehicleKmsValueAtInsertion, iw.VehicleKmsWithdrawal)
            Next

            Dim excesos As List(Of vuOverSpeedingEventRecord) = If(v.getOverSpeeds, New List(Of vuOverSpeedingEventRecord))
            For Each ex As vuOverSpeedingEventRecord In excesos
                Dim fila As FilaListado = AnalisisFichero.Fila(rep, 4, resReports.SeccionInfracciones, resReports.FechaInicio, resReports.FechaFin, resReports.VelocidadMaxima, _
                                                              resReports.VelocidadMedia, resReports.Tarjeta, resReports.Eventos)
                ' The card cell is blank when no driver slot was recorded at the start of the
                ' event.
                fila.Valores(ex.BeginTime.ToString("dd/MM/yyyy HH:mm"), ex.EndTime.ToString("dd/MM/yyyy HH:mm"), ex.MaxSpeedValue, ex.AverageSpeedValue, _
                             If(ex.DriverSlotBegin Is Nothing, String.Empty, ex.DriverSlotBegin.ToString), ex.SimilarEventsNumber)
            Next
            ' An empty section still gets one row with its titles and the no-infringements text.
            If excesos.Count = 0 Then
                AnalisisFichero.Fila(rep, 4, resReports.SeccionInfracciones, resReports.FechaInicio, resReports.FechaFin, resReports.VelocidadMaxima, resReports.VelocidadMedia, _
                                     resReports.Tarjeta, resReports.Eventos).Valores(resReports.SinInfracciones)
            End If
            rep.Construir()
            Return rep
        End Function

    End Class

End Namespace
