Imports DigitalTacho
Imports DigitalTacho.Dictionary
Imports DigitalTacho.FileTGD
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalRules

Namespace DigitalReports

    ''' <summary>
    ''' The reports of a driver-card file: its contents (the card's sections as read) and its
    ''' analysis (the days on the card, the activities and the infringements they give).
    ''' </summary>
    Public Class HandlerFicheroConductor
        Implements IFileReport

        ''' <summary>
        ''' Path given to the constructor. The file is not read until Card is first used.
        ''' </summary>
        Private m_PathFileName As String
        Private m_UnificarDescansos As Boolean
        ''' <summary>
        ''' Handed to FileCard on the first read. Because the card is cached, this flag applies for
        ''' the whole life of the handler.
        ''' </summary>
        Private m_ExcludeNonCriticalSections As Boolean
        ''' <summary>
        ''' Cached card. It stays Nothing until Card is first read.
        ''' </summary>
        Private m_Card As FileCard

        Public Sub New(ByVal pathFileName As String, ByVal unificarDescansos As Boolean, ByVal excludeNonCriticalSections As Boolean)
            m_PathFileName = pathFileName
            m_UnificarDescansos = unificarDescansos
            m_ExcludeNonCriticalSections = excludeNonCriticalSections
        End Sub

        ''' <summary>The card as read from the file (read once).</summary>
        Private ReadOnly Property Card() As FileCard
            Get
                ' Lazy read: the first access builds the FileCard from the path and flag. Later
                ' calls, from both the contents and the analysis reports, share this one instance.
                If m_Card Is Nothing Then m_Card = New FileCard(m_PathFileName, m_ExcludeNonCriticalSections)
                Return m_Card
            End Get
        End Property

        Private ReadOnly Property NombreFichero() As String
            Get
                ' Only the name without its folder goes into the report heading, e.g.
                ' "dir\card.ddd" gives "card.ddd".
                Return IO.Path.GetFileName(m_PathFileName)
            End Get
        End Property

        ''' <summary>Every section of the card, one line per value or record.</summary>
        Public Function getReportContents() As repListado
            Dim rep As New repListado(resReports.TituloContenidoConductor, NombreFichero, False)
            Dim volcado As New VolcadoContenido(rep)
            ' Read once into a local, so every section lambda below captures the same card.
            Dim c As FileCard = Card
            ' The first section is an anonymous object gathering the file-level facts (generation,
            ' dates, signature, block completeness) under the localized title. The later sections
            ' use fixed English names.
            volcado.Seccion(resReports.SeccionFichero, Function() New With {.Fichero = NombreFichero, .Generacion = c.Generation, .FechaCreacion = c.CreationDate, .FechaTransferencia = c.TransferDate, _
                                                                            .FirmaValida = c.IsSignatureValid, .TodosLosBloques = c.ExistAllBlocks, .FechaMinimaValida = c.MinimumValidDate})
            volcado.Seccion("Errors", Function() c.Errors)
            volcado.Seccion("ApplicationIdentification", Function() c.ApplicationIdentification)
            volcado.Seccion("Identification", Function() c.Identification)
            volcado.Seccion("DrivingLicenseInfo", Function() c.DrivingLicenseInfo)
            volcado.Seccion("EventsData", Function() c.EventsData)
            volcado.Seccion("FaultsData", Function() c.FaultsData)
            ' Unlike the other sections, activities are not a card property.
            ' CreateCommon.LoadTimeActivities builds them from the raw card here, whereas the
            ' analysis builds them from the analysed card.
            volcado.Seccion("ActivityData", Function() CreateCommon.LoadTimeActivities(c))
            volcado.Seccion("VehiclesUsed", Function() c.VehiclesUsed)
            volcado.Seccion("Places", Function() c.Places)
            volcado.Seccion("GNSSPlaces", Function() c.GNSSPlaces)
            volcado.Seccion("ControlActivity", Function() c.ControlActivity)
            volcado.Seccion("CardDownload", Function() c.CardDownload)
            volcado.Seccion("SpecificConditions", Function() c.SpecificConditionsPeriods)
            ' Built only after every section has been added. It is returned unrendered, so
            ' getReportContents can be exported and RunReportContents previewed.
            rep.Construir()
            Return rep
        End Function

        ''' <summary>The days, activities and infringements of the card, without colours (for export).</summary>
        Public Function getReportAnalysis(ByVal baremo As eBaremoSancionador, ByVal unificarDescansos As Boolean, ByVal islaInferior2300M2 As Boolean, ByVal omplirDiesDeDescansManual As Boolean, _
                                          ByVal paisEmpresa As Country, ByVal fechaMaxima As Date) As repListado
            ' Passing Nothing for colours is what leaves the rows uncoloured. RunReportAnalysis
            ' passes a ColoresActividad instead.
            Return Analisis(baremo, unificarDescansos, islaInferior2300M2, omplirDiesDeDescansManual, paisEmpresa, fechaMaxima, Nothing)
        End Function

        Public Sub RunReportContents() Implements IFileReport.RunReportContents
            Util.PreviewReport(getReportContents())
        End Sub

        Public Sub RunReportAnalysis(ByVal baremo As eBaremoSancionador, ByVal colorConduccion As Color, ByVal colorPausa As Color, ByVal colorTrabajo As Color, ByVal colorDisponible As Color, _
                                     ByVal unificarDescansos As Boolean, ByVal islaInferior2300M2 As Boolean, ByVal omplirDiesDeDescansManual As Boolean, ByVal paisEmpresa As Country, ByVal fechaMaxima As Date) Implements IFileReport.RunReportAnalysis
            ' Maps the four chosen colours to activities. ColoresActividad.De gives Color.Empty
            ' for any other activity.
            Dim colores As New ColoresActividad With {.Conduccion = colorConduccion, .Pausa = colorPausa, .Trabajo = colorTrabajo, .Disponible = colorDisponible}
            ' Same analysis as getReportAnalysis, differing only in the colours.
            Util.PreviewReport(Analisis(baremo, unificarDescansos, islaInferior2300M2, omplirDiesDeDescansManual, paisEmpresa, fechaMaxima, colores))
        End Sub

        ''' <summary>
        ''' Days come from the card's discs (days filled by a manual rest only when asked),
        ''' activities from its activity records, infringements from the rules over them.
        ''' </summary>
        Private Function Analisis(ByVal baremo As eBaremoSancionador, ByVal unificarDescansos As Boolean, ByVal islaInferior2300M2 As Boolean, ByVal omplirDiesDeDescansManual As Boolean, _
                                  ByVal paisEmpresa As Country, ByVal fechaMaxima As Date, ByVal colores As ColoresActividad) As repListado
            Dim c As FileCard = Card
            Dim rep As New repListado(resReports.TituloAnalisisConductor, NombreFichero, True)
            rep.AgregarGrupo(False)
            ' Nine unnamed columns, one per value of the widest section (the days). The second
            ' column, holding the vehicle, end date or infringement name, is double width.
            For i As Integer = 0 To 8
                rep.AgregarColumna(Nothing, If(i = 1, 2, 1))
            Next

            ' The card is analysed once for the whole report: the analysis changes the card (it
            ' drops the last withdrawal), so a second one would end the newest day a change early.
            Dim analizado As AnalizeFileDC = AnalizeFileDC.DoAnalize(c)
            ' Copied into a List so it can be looped, searched with Max and handed to
            ' DiscCollection.GetDiscs.
            Dim discos As New List(Of Analize_DiscoRecord)
            For i As Integer = 0 To analizado.Discos.Count - 1
                discos.Add(analizado.Discos(i))
            Next
            ' Activities come from the analysed card, not from c, so they reflect the analysis.
            Dim actividades As TimeActivityCollection = CreateCommon.LoadTimeActivities(analizado)

            For Each d As Analize_DiscoRecord In discos
                ' Manual-rest days are only hidden from this list. They stay in discos, so they
                ' still count for finUltimoDisco and for the rules.
                If d.IsSimulatByDescansManual AndAlso Not omplirDiesDeDescansManual Then Continue For
                Dim fila As FilaListado = AnalisisFichero.Fila(rep, 1, resReports.SeccionDias, resReports.Fecha, resReports.Vehiculo, resReports.KmInicio, resReports.KmFin, resReports.Km, _
                                                              resReports.Conduccion, resReports.Trabajo, resReports.Disponibilidad, resReports.Descanso)
                ' A day with no vehicle shows a blank vehicle cell.
                Dim vehiculo As String = If(d.Vehicle Is Nothing, String.Empty, d.Vehicle.ToString)
                ' Minute totals are shown as hh:mm. The date carries the abbreviated weekday.
                fila.Valores(d.DateDay.ToString("ddd dd/MM/yyyy"), vehiculo, d.BeginKms, d.EndKms, d.GetKmsDriven, DigitalTacho.Util.GethhmmFromMinutes(d.GetMinutesDrive), DigitalTacho.Util.GethhmmFromMinutes(d.GetMinutesWork), _
                             DigitalTacho.Util.GethhmmFromMinutes(d.GetMinutesAvailable), DigitalTacho.Util.GethhmmFromMinutes(d.GetMinutesPause))
            Next

            ' The newest end across all discs is used, not the last disc's end. If it is 23:59:59,
            ' the last activity ends at 00:00 the next day. With no discs it is Date.MinValue.
            Dim finUltimoDisco As Date = If(discos.Count = 0, Date.MinValue, discos.Max(Function(d) d.EndDateOfLastDisk).AddSeconds(1))
            For i As Integer = 0 To actividades.Count - 1
                Dim act As TimeActivity = actividades(i)
                Dim fila As FilaListado = AnalisisFichero.Fila(rep, 2, resReports.SeccionActividades, resReports.FechaInicio, resReports.FechaFin, resReports.Actividad, resReports.Duracion, _
                                                              resReports.Ranura, resReports.Manual)
                ' An activity lasts until the next one starts; the last one until the newest disc ends (the second after its last).
                Dim fin As String = String.Empty, duracion As String = String.Empty
                Dim hasta As Date = If(i < actividades.Count - 1, actividades(i + 1).DateStart, finUltimoDisco)
                ' Only when there are no discs is the last activity left without an end or
                ' duration.
                If hasta <> Date.MinValue Then
                    fin = hasta.ToString("dd/MM/yyyy HH:mm")
                    duracion = ManagerRepInfracciones.Duracion(hasta - act.DateStart)
                End If
                fila.Valores(act.DateStart.ToString("dd/MM/yyyy HH:mm"), fin, act.ActividadNombreLargo, duracion, act.CardSlotNumber.ToString, If(act.IsManual, resReports.Si, String.Empty))
                ' Colours apply only in the preview path; the export path passes Nothing.
                If colores IsNot Nothing Then fila.Color = colores.De(act)
            Next

            ' The rules get every disc, including hidden manual-rest days, plus the card's
            ' specific conditions and places, the penalty scale and the latest date.
            Dim gestor As New GestorInfracciones(actividades, DiscCollection.GetDiscs(discos), unificarDescansos, islaInferior2300M2, paisEmpresa, c.SpecificConditionsPeriods, _
                                                 PlaceCollection.GetPlaces(c.GetPlaces), baremo, fechaMaxima)
            ' A Nothing result is treated as no infringements.
            Dim infracciones As List(Of Infraccion) = If(gestor.getInfracciones(), New List(Of Infraccion))
            For Each inf As Infraccion In infracciones
                Dim fila As FilaListado = AnalisisFichero.Fila(rep, 3, resReports.SeccionInfracciones, resReports.Nivel, resReports.Infraccion, resReports.FechaInicio, resReports.FechaFin, _
                                                              resReports.Duracion, resReports.Importe)
                fila.Valores(inf.DescripcionNivel, inf.Nombre, inf.FechaInicio.ToString("dd/MM/yyyy HH:mm"), inf.FechaFin.ToString("dd/MM/yyyy HH:mm"), ManagerRepInfracciones.Duracion(inf.Duracion), inf.ImporteSancion)
            Next
            ' An empty section still gets one row with its titles and the no-infringements text,
            ' so the section is shown.
            If infracciones.Count = 0 Then
                AnalisisFichero.Fila(rep, 3, resReports.SeccionInfracciones, resReports.Nivel, resReports.Infraccion, resReports.FechaInicio, resReports.FechaFin, _
                                     resReports.Duracion, resReports.Importe).Valores(resReports.SinInfracciones)
            End If
            rep.Construir()
            Return rep
        End Function

    End Class

    ''' <summary>The program's activity colours, for the analysis shown in the preview.</summary>
    Friend Class ColoresActividad
        ''' <summary>
        ''' One colour per activity kind. Anything De does not map stays Color.Empty.
        ''' </summary>
        Public Conduccion As Color
        Public Pausa As Color
        Public Trabajo As Color
        Public Disponible As Color

        ''' <summary>
        ''' Colour of a card activity, chosen by its Activity value.
        ''' </summary>
        Friend Function De(ByVal act As TimeActivity) As Color
            Return De(act.Activity)
        End Function

        Friend Function De(ByVal actividad As eActivitatInfo) As Color
            Select Case actividad
                Case eActivitatInfo.Conduccio
                    Return Conduccion
                Case eActivitatInfo.Pausa_Descans
                    Return Pausa
                Case eActivitatInfo.Disponibilitat
                    Return Disponible
                Case eActivitatInfo.Treball
                    Return Trabajo
                Case Else
                    ' Any activity outside the four kinds gets no colour.
                    Return Color.Empty
            End Select
        End Function
    End Class

    ''' <summary>Rows of the file analyses: each section carries its own column titles.</summary>
    Friend NotInheritable Class AnalisisFichero

        ''' <summary>
        ''' Private constructor: the class only offers the shared Fila.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The report's columns are unnamed, so each row carries its section's titles and is
        ''' grouped under the section number and name.
        ''' </summary>
        Friend Shared Function Fila(ByVal rep As repListado, ByVal seccion As Integer, ByVal nombre As String, ByVal ParamArray titulos() As String) As FilaListado
            Dim f As FilaListado = rep.NuevaFila()
            f.Agrupar(1, seccion, nombre)
            f.Titulos(titulos)
            Return f
        End Function

    End Class

End Namespace
