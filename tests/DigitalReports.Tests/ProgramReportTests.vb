Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraPrinting.Preview

''' <summary>
''' The reports as the program feeds them: its forms and its command line, on test files integrated
''' into the program's own database (ProgramHarness), read back from the preview and the exports.
''' </summary>
Public Class ProgramReportTests
    Implements IDisposable

    ''' <summary>
    ''' The same names are passed later as the stored-file argument of the command-line export, so
    ''' they must match what integration stored.
    ''' </summary>
    Private Const CardName As String = "C_1234567890123401_E_20240613_0800.TGD"
    Private Const VuName As String = "V_1234ABC_E_20240613_0900.TGD"
    ''' <summary>
    ''' Shared across instances because xUnit builds a new instance per test. The flag lets later
    ''' instances skip integration, so every test reads the same integrated files.
    ''' </summary>
    Private Shared s_Integrated As Boolean
    Private ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "obrator_t_reports_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Called before the early return, so every instance, not only the first, runs with the
        ' program started.
        ProgramHarness.Start()
        Directory.CreateDirectory(m_Folder)
        If s_Integrated Then Return
        ' The card goes in first, then the vehicle unit. Save's result is what Integrate receives,
        ' and msg and result come back filled by Integrate.
        For Each f As KeyValuePair(Of String, Byte()) In {New KeyValuePair(Of String, Byte())(CardName, TachoFiles.DriverCard(1)), New KeyValuePair(Of String, Byte())(VuName, TachoFiles.VehicleUnit())}
            Dim msg As String = Nothing
            Dim result As Global.DigitalData.Dictionary.ProcessResult
            Global.DigitalData.Dominio.File.Integrate(TachoFiles.Save(f.Key, f.Value), False, msg, result)
            ' The test files carry no valid signature: integrated with a warning.
            Assert.True(result <> Global.DigitalData.Dictionary.ProcessResult.Error, msg)
        Next
        ' Set only after both files pass. If an assertion throws, the flag stays False and the
        ' next instance tries again.
        s_Integrated = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the open previews first, because closing a form changes
        ' Application.OpenForms during the loop. This clears previews a failed test left open, so
        ' the next test's Single finds only its own.
        For Each f As PrintPreviewFormEx In Application.OpenForms.OfType(Of PrintPreviewFormEx).ToList
            f.Close()
        Next
        Directory.Delete(m_Folder, True)
    End Sub

    <Fact>
    Public Sub CommandLineExportWritesAStoredFilesReportsAsPdfAndCsv()
        ' As frmMenuPrincipal runs "Obrator exportreport <kind> <format> <stored file> <output>".
        Dim menu As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(Obrator.frmMenuPrincipal))
        ' The private command-line handler is reached by reflection and invoked on an
        ' uninitialized frmMenuPrincipal. No constructor or form setup runs; only the argument
        ' handling does.
        Dim comando As MethodInfo = GetType(Obrator.frmMenuPrincipal).GetMethod("pProcessParametresLiniaComandes", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim exportar = Function(tipo As String, formato As String, fichero As String) As String
                           Dim salida As String = Path.Combine(m_Folder, tipo & "." & formato)
                           ' The argument array starts with the executable's name, as the program
                           ' receives its command line. The output goes to "<kind>.<format>" in
                           ' the test folder.
                           comando.Invoke(menu, New Object() {New String() {"Obrator.exe", "exportreport", tipo, formato, fichero, salida}})
                           Return salida
                       End Function

        Dim pdf As String = exportar("contentdriverfile", "pdf", CardName)
        ' A PDF file begins with the ASCII bytes "%PDF", so reading the first four bytes is enough
        ' to tell the format.
        Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))
        Dim contenido As String() = File.ReadAllLines(exportar("contentdriverfile", "csv", CardName))
        Assert.Contains(contenido, Function(l) l.Contains(TachoFiles.Surname) AndAlso l.Contains(TachoFiles.FirstNames))
        Dim analisis As String() = File.ReadAllLines(exportar("analysisdriverfile", "csv", CardName))
        ' The day's row holds its start odometer, end odometer and distance. For example, with
        ' KmStart k the row contains "k;k+KmDay;KmDay".
        Assert.Contains(analisis, Function(l) l.Contains(TachoFiles.KmStart & ";" & (TachoFiles.KmStart + TachoFiles.KmDay) & ";" & TachoFiles.KmDay))
        ' The newest day keeps its last activity: the work from 14:00, up to 14:30 where the card is withdrawn and its day ends.
        Dim ultimo As Date = TachoFiles.Day(TachoFiles.Days - 1)
        ' 840 minutes after midnight is 14:00, and the row ends at EndMinute minutes after
        ' midnight.
        Assert.Contains(ultimo.AddMinutes(840).ToString("dd/MM/yyyy HH:mm") & ";" & ultimo.AddMinutes(TachoFiles.EndMinute).ToString("dd/MM/yyyy HH:mm") & ";Trabajo;0:30;Conductor;;;;", analisis)
        Dim vehiculo As String() = File.ReadAllLines(exportar("contentvehiclefile", "csv", VuName))
        Assert.Contains(vehiculo, Function(l) l.Contains("VF1234567890ABCDE"))
    End Sub

    <Fact>
    Public Sub TimeSummaryFormPreviewsTheIntegratedDays()
        Using frm As New Obrator.viewResumenTiempos
            frm.Show()
            ' Pumped after Show and again after the button, so loading and the preview's opening
            ' have happened before fields are set and before the preview is looked for.
            ProgramHarness.Pump(200)
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataInicial").EditValue = TachoFiles.Day(0)
            ' The final date is Day(Days), one past the last card day, so the range takes in all
            ' the card's days.
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataFinal").EditValue = TachoFiles.Day(TachoFiles.Days)
            ProgramHarness.Field(Of Object)(frm, "Agrupar").EditValue = "Sem"
            ProgramHarness.Raise(frm, "btnPrint_Click")
            ProgramHarness.Pump(200)
            ' Single makes the test fail if no preview or more than one preview is open.
            Dim preview As PrintPreviewFormEx = Application.OpenForms.OfType(Of PrintPreviewFormEx).Single
            Assert.True(preview.PageCount >= 1)
            Dim csv As String = Path.Combine(m_Folder, "resumen.csv")
            preview.ExportTo("csv", csv)
            Dim lineas As String() = File.ReadAllLines(csv)
            Assert.Contains(lineas, Function(l) l.StartsWith("Conductor;" & TachoFiles.Surname) AndAlso l.Contains(TachoFiles.CardNumber14))
            ' The card's three days: their kilometres and driving minutes (4:00 + 2:45 a day) for the
            ' week, the driver and the report, in h:mm as the days.
            Dim totales As String = TachoFiles.Days * TachoFiles.KmDay & ";" & New TimeSpan(0, TachoFiles.Days * 405, 0).ToString("hh\:mm") & ";"
            ' "2024-24" is the year-week label of the week that holds the card's days.
            Assert.Contains(lineas, Function(l) l.StartsWith("Semana;2024-24;") AndAlso l.Contains(totales))
            Assert.Contains(lineas, Function(l) l.StartsWith("Total conductor;" & totales))
            Assert.Contains(lineas, Function(l) l.StartsWith("Total general;" & totales))
        End Using
    End Sub

    <Fact>
    Public Sub TimeSummaryDetailShowsEachDaysCtd()
        Using frm As New Obrator.viewResumenTiempos
            frm.Show()
            ProgramHarness.Pump(200)
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataInicial").EditValue = TachoFiles.Day(0)
            ProgramHarness.Field(Of DevExpress.XtraEditors.DateEdit)(frm, "iDataFinal").EditValue = TachoFiles.Day(TachoFiles.Days)
            ProgramHarness.Field(Of Object)(frm, "Agrupar").EditValue = "Sem"
            ' The third option, ticked, adds the per-day detail rows read below.
            ProgramHarness.Field(Of DevExpress.XtraEditors.CheckedListBoxControl)(frm, "Options").Items(2).CheckState = CheckState.Checked
            ProgramHarness.Raise(frm, "btnPrint_Click")
            ProgramHarness.Pump(200)
            Dim preview As PrintPreviewFormEx = Application.OpenForms.OfType(Of PrintPreviewFormEx).Single
            Dim csv As String = Path.Combine(m_Folder, "resumen-detalle.csv")
            preview.ExportTo("csv", csv)
            ' Each of the card's days: its CTD is its driving, work and availability.
            Dim dias As List(Of String()) = File.ReadAllLines(csv).Select(Function(l) l.Split(";"c)).Where(Function(c) c.Length = 11 AndAlso c(6) = "06:45").ToList
            Assert.Equal(TachoFiles.Days, dias.Count)
            For Each c As String() In dias
                ' Columns 6, 8 and 9 (driving, work and availability) must add up to column 10.
                Assert.Equal(TimeSpan.Parse(c(6)) + TimeSpan.Parse(c(8)) + TimeSpan.Parse(c(9)), TimeSpan.Parse(c(10)))
            Next
            preview.Close()
        End Using
    End Sub

    <Fact>
    Public Sub KilometreReportsPreviewTheIntegratedUses()
        ' The card's three days in the one vehicle, 300 km each.
        Dim desde As Date = TachoFiles.Day(0), hasta As Date = TachoFiles.Day(TachoFiles.Days)
        ' For example, 3 days × 300 km gives 900.
        Dim total As Integer = TachoFiles.Days * TachoFiles.KmDay
        Dim conductor As String() = Previsualizar(New Obrator.viewKmRecorridos, "btnPrint_Click", "iDataInicial", desde, "iDataFinal", hasta, "grupoTiempos", "Sem")
        For d As Integer = 0 To TachoFiles.Days - 1
            ' Day d starts where the previous day ended: KmStart + d×300, and it ends 300 km
            ' further on.
            Dim km As Integer = TachoFiles.KmStart + d * TachoFiles.KmDay
            ' Each row reads plate, start km, country ES, end km, country ES, distance and a
            ' trailing 0.
            Assert.Contains(conductor, Function(l) l.Contains(";" & TachoFiles.Plate & ";" & km & ";ES;" & (km + TachoFiles.KmDay) & ";ES;" & TachoFiles.KmDay & ";0"))
        Next
        Assert.Contains("Total conductor;" & total & ";0", conductor)
        Dim vehiculo As String() = Previsualizar(New Obrator.viewKmPerVehicle, "btnPrint_Click", "iDataInicial", desde, "iDataFinal", hasta, "grupoTiempos", "Sem")
        Assert.Contains(vehiculo, Function(l) l.StartsWith("Matrícula;" & TachoFiles.Plate))
        Assert.Contains("Total vehículo;" & total, vehiculo)
    End Sub

    <Fact>
    Public Sub TimeAnalysesPreviewTheIntegratedDays()
        ' A day of the card: driving 4:00 + 2:45 (405 min).
        Dim desde As Date = TachoFiles.Day(0), hasta As Date = TachoFiles.Day(TachoFiles.Days)
        ' The total row starts with the kilometres, then the driving time, formatted as in the
        ' time summary.
        Dim efectivos As String() = Previsualizar(New Obrator.viewResumenTiemposEfectivos, "btnPrint_Click", "iDataInicial", desde, "iDataFinal", hasta, "Agrupar", "Sem")
        Assert.Contains(efectivos, Function(l) l.StartsWith("Total conductor;" & TachoFiles.Days * TachoFiles.KmDay & ";" & New TimeSpan(0, TachoFiles.Days * 405, 0).ToString("hh\:mm") & ";"))
        ' Lost time: a line per working day closed by a daily rest, with its driving, and the week.
        Dim perdidos As String() = Previsualizar(New Obrator.viewTiemposPerdidos, "btnPrint_Click", "iDataInicial", desde, "iDataFinal", hasta)
        ' Day rows are those with " 06:00;", the card's start of each working day.
        Dim dias As String() = perdidos.Where(Function(l) l.Contains(" 06:00;")).ToArray
        Assert.NotEmpty(dias)
        ' Column 3 holds the day's driving in minutes, not in h:mm.
        Assert.All(dias, Sub(l) Assert.Equal("405", l.Split(";"c)(3)))
        ' The period total is the sum of the day rows. For example, two rows give "810" in column
        ' 2.
        Assert.Equal(CStr(dias.Length * 405), perdidos.Single(Function(l) l.StartsWith("Total periodo;")).Split(";"c)(2))
        ' Working hours: a line per working day and the month's minutes.
        Dim horas As String() = Previsualizar(New Obrator.viewHorasTrabajo, "btnPrint_Click", "iDataInicial", desde, "iDataFinal", hasta)
        Assert.Contains(horas, Function(l) l.StartsWith("Conductor;" & TachoFiles.Surname))
        ' Column 3 of each working-day row is a duration in h:mm. The durations are summed in
        ' whole minutes and compared with the month's total.
        Dim jornadas As String() = horas.Where(Function(l) l.Contains(";06:00;")).ToArray
        Assert.NotEmpty(jornadas)
        Dim minutos As Integer = jornadas.Sum(Function(l) CInt(TimeSpan.Parse(l.Split(";"c)(3)).TotalMinutes))
        ' Commas and dots are removed first, so a grouped figure such as "1.215 min" is compared
        ' as "1215 min", whatever the culture's separator.
        Assert.Contains(horas, Function(l) l.StartsWith("Total del mes;") AndAlso l.Replace(",", "").Replace(".", "").Contains(minutos & " min"))
    End Sub

    <Fact>
    Public Sub IncidentsPreviewTheIntegratedFaultsAndEvents()
        Dim lineas As String() = Previsualizar(New Obrator.viewIncidencies, "btnPrint_Click", "iDataInicial", TachoFiles.Day(0), "iDataFinal", TachoFiles.Day(TachoFiles.Days))
        ' The vehicle's header is located first, and the driver's header must follow on the very
        ' next line.
        Dim vehiculo As Integer = Array.FindIndex(lineas, Function(l) l.StartsWith("Matrícula;" & TachoFiles.Plate))
        Assert.True(vehiculo >= 0, String.Join("|", lineas))
        Assert.StartsWith("Conductor;" & TachoFiles.Surname, lineas(vehiculo + 1))
        ' The card's event and fault and the unit's, each with its times.
        Assert.Contains(lineas, Function(l) l.Contains(";10:00;10:05;"))
        Assert.Contains(lineas, Function(l) l.Contains(";11:00;11:30;"))
        ' From three lines after the vehicle header, exactly four lines may contain a colon: the
        ' timed incidents. Any extra or missing incident changes the count.
        Assert.Equal(4, lineas.Skip(vehiculo + 3).Count(Function(l) l.Contains(":")))
    End Sub

    <Fact>
    Public Sub InfringementReportsPreviewTheIntegratedDriversInfringements()
        ' The card leaves two nights without activity: two very serious infringements.
        Dim conductor As String = TachoFiles.Surname & "," & TachoFiles.FirstNames & " - Tarjeta " & TachoFiles.CardNumber14
        ' From 14:30 to 06:00 the next morning is 9:30 to midnight plus 6:00, which makes 15:30.
        Dim inf1 As String = "Muy grave;Actividad desconocida;10/06/2024 14:30;11/06/2024 06:00;15:30;"
        Dim inf2 As String = "Muy grave;Actividad desconocida;11/06/2024 14:30;12/06/2024 06:00;15:30;"
        ' Detailed: each infringement, its rule's text and its activities; the count is of infringements.
        Dim detalle As String() = Infracciones(True, True, True)
        ' n must be above 0 because title lines precede the driver's header, which in this report
        ' carries " - Tarjeta ".
        Dim n As Integer = Array.IndexOf(detalle, conductor)
        Assert.True(n > 0, String.Join("|", detalle))
        ' The detailed layout per infringement is the infringement line, then its rule's text,
        ' then its activities indented. The second infringement starts at n+5, and the count lands
        ' at n+8.
        Assert.StartsWith(inf1, detalle(n + 2))
        Assert.StartsWith(";Actividad desconocida desde el 10/06/2024 14:30", detalle(n + 3))
        Assert.StartsWith(";   Desconocida;10/06/2024 14:30;11/06/2024 06:00;", detalle(n + 4))
        Assert.StartsWith(inf2, detalle(n + 5))
        Assert.Equal("Total;2", detalle(n + 8))
        ' By driver and by severity, from the adapters.
        Dim porConductor As String() = Infracciones(False, False, True)
        ' Without detail, the driver heading joins name and card number with a space instead of "
        ' - Tarjeta ", and durations carry an "h" suffix.
        n = Array.IndexOf(porConductor, TachoFiles.Surname & "," & TachoFiles.FirstNames & " " & TachoFiles.CardNumber14)
        Assert.True(n > 0, String.Join("|", porConductor))
        Assert.StartsWith("Actividad desconocida;10/06/2024 14:30;11/06/2024 06:00;15:30h;", porConductor(n + 2))
        Assert.StartsWith("Actividad desconocida;11/06/2024 14:30;12/06/2024 06:00;15:30h;", porConductor(n + 3))
        Assert.Equal("Total;2", porConductor(n + 4))
        Dim porGravedad As String() = Infracciones(False, False, False)
        ' Sorted by severity, the grouping heading names the severity, and each line is prefixed
        ' with the driver.
        n = Array.IndexOf(porGravedad, "Gravedad: Muy grave")
        Assert.True(n > 0, String.Join("|", porGravedad))
        Assert.StartsWith(TachoFiles.Surname & "," & TachoFiles.FirstNames & " " & TachoFiles.CardNumber14 & ";Actividad desconocida;10/06/2024 14:30;", porGravedad(n + 2))
        Assert.Equal("Total;2", porGravedad(n + 4))
    End Sub

    <Fact>
    Public Sub ActivitiesCertificatePreviewsTheChosenDriversPeriod()
        ' The first driver read from all drivers, whatever their current situation.
        Dim xofer As Global.DigitalData.Reports.Xofer = CType(Global.DigitalData.Reports.XoferCollection.DoRead(Obrator.App.GetInstance.User, Global.DigitalData.Reports.eActualSituation.All)(0), Global.DigitalData.Reports.Xofer)
        ' iConductor takes the driver's Id. "checkVacaciones.Checked" sets the check box's Checked
        ' rather than EditValue. This form's button is bAccept_Click.
        Dim lineas As String() = Previsualizar(New Obrator.viewActividades, "bAccept_Click", "iConductor", xofer.Id, "checkVacaciones.Checked", True, _
                                               "iDataDocumento", TachoFiles.Day(4), "iDataInicial", TachoFiles.Day(3), "iDataFinal", TachoFiles.Day(5))
        Assert.Contains(lineas, Function(l) l.EndsWith(";" & TachoFiles.Surname & "," & TachoFiles.FirstNames))
        Assert.Contains(lineas, Function(l) l.EndsWith(";20/05/1980"))
        ' The period's start and end come from iDataInicial and iDataFinal, printed at 00:00.
        Assert.Contains(lineas, Function(l) l.EndsWith(";00:00 13/06/2024"))
        Assert.Contains(lineas, Function(l) l.EndsWith(";00:00 15/06/2024"))
        ' Only the reason chosen is ticked.
        Assert.Single(lineas, Function(l) l.StartsWith("☑"))
        Assert.Contains(lineas, Function(l) l.StartsWith("☑") AndAlso l.Contains("vacaciones"))
    End Sub

    <Fact>
    Public Sub RevisionReportsListTheVehiclesRevisions()
        ' The integrated unit's vehicle, with an ITV every 12 months or 60,000 km, last done on
        ' 10/01/2024 at 120,000 km; as frmProximasRevisiones and frmHistoricoRevisionesMaster pass
        ' their lists.
        Dim vehiculo As Global.DigitalData.Dominio.Vehiculo = Global.DigitalData.Dominio.Vehiculo.Cache.FindByMatricula(TachoFiles.Plate)
        ' The next ITV is due 12 months and 60000 km after the last one, so 120000 + 60000 =
        ' 180000 km. Its warning comes 5000 km and 30 days earlier: 175000 km and the due date
        ' less 30 days.
        Dim tipo As New Global.DigitalData.Dominio.TipoRevision(1, "ITV", String.Empty, True, True, 60000, 12, Global.DigitalData.Dominio.TipoRevision.TiempoProximaRevision.Meses, 5000, 30, False)
        ' And a tachograph check every 24 months, with no distance control: its kilometres are blank, as in the grid.
        Dim bienal As New Global.DigitalData.Dominio.TipoRevision(2, "Tacografo bienal", String.Empty, False, True, 0, 24, Global.DigitalData.Dominio.TipoRevision.TiempoProximaRevision.Meses, 0, 60, False)
        Dim revisiones As New List(Of Global.DigitalData.Dominio.Revision) From {New Global.DigitalData.Dominio.Revision(1, vehiculo, tipo, New Date(2024, 1, 10), 120000, "Frenos"),
                                                                                 New Global.DigitalData.Dominio.Revision(2, vehiculo, bienal, New Date(2024, 1, 10), 120000, String.Empty)}

        Dim proximas As New Obrator.DigitalReports.repProximasRevisiones
        proximas.DataSource = revisiones
        Obrator.DigitalReports.Util.PreviewReport(proximas)
        Dim lineas As String() = Vista("proximas")
        ' Each row is plate, model, type, last date, last km, due date, due km, warning date,
        ' warning km, then the vehicle's LastKm.
        Assert.Contains(String.Join(";", TachoFiles.Plate, vehiculo.ModeloVehiculo, "ITV", "10/01/2024", "120000", "10/01/2025", "180000", "11/12/2024", "175000", vehiculo.LastKm), lineas)
        Assert.Contains(String.Join(";", TachoFiles.Plate, vehiculo.ModeloVehiculo, "Tacografo bienal", "10/01/2024", "120000", "10/01/2026", "", "11/11/2025", "", vehiculo.LastKm), lineas)

        Dim historico As New Obrator.DigitalReports.repHistoricoRevisiones
        ' The historic report is fed a BindingSource wrapping the same list, not the list itself.
        historico.DataSource = New BindingSource With {.DataSource = revisiones}
        Obrator.DigitalReports.Util.PreviewReport(historico)
        Assert.Contains(String.Join(";", TachoFiles.Plate, "ITV", "10/01/2024", "120000", "Frenos"), Vista("historico"))
    End Sub

    ''' <summary>The preview that the last command opened, read back through its CSV export and closed.</summary>
    Private Function Vista(ByVal nombre As String) As String()
        ' Vista has no form to close, only the preview that Util.PreviewReport opened. The dialog
        ' texts go into the failure message in case a dialog was shown instead of the preview.
        ProgramHarness.Pump(200)
        Dim preview As PrintPreviewFormEx = Application.OpenForms.OfType(Of PrintPreviewFormEx).SingleOrDefault
        Assert.True(preview IsNot Nothing, nombre & ": " & String.Join(" | ", Dialogs.Texts))
        Try
            Assert.True(preview.PageCount >= 1)
            Dim csv As String = Path.Combine(m_Folder, nombre & ".csv")
            preview.ExportTo("csv", csv)
            ' Finally closes the preview even when an assertion fails, so the next preview lookup
            ' finds only its own.
            Return File.ReadAllLines(csv)
        Finally
            preview.Close()
        End Try
    End Function

    ''' <summary>
    ''' The infringements controller of viewInfraccionesDetalladas over the card's days, for all the
    ''' drivers: with the detail of activities or rules (the detailed report), or else sorted by driver
    ''' or not (by severity).
    ''' </summary>
    Private Function Infracciones(ByVal actividades As Boolean, ByVal detalle As Boolean, ByVal porConductor As Boolean) As String()
        ' Cleared first, so a failure message lists only the dialogs of this run.
        Dialogs.Clear()
        ' The controller is built directly on the program's user, with no form, and fed its filter
        ' object.
        Dim wctl As New Obrator.wCtlViewInfraccionesDetalladas(Obrator.App.GetInstance.User)
        ' Flota.TODAS.Id asks for all fleets. The period runs from the first card day to one past
        ' the last.
        wctl.DataObject = New Obrator.Filtros.InfraccionesDetalladas With {.IdFlota = Global.DigitalData.Dominio.Flota.TODAS.Id, .FechaInicio = TachoFiles.Day(0), _
                                                                           .FechaFinal = TachoFiles.Day(TachoFiles.Days), .DetalleActividades = actividades, .DetalleInfracciones = detalle, _
                                                                           .OrdenadoPorConductor = porConductor}
        wctl.ValidateAndShow()
        ProgramHarness.Pump(200)
        Dim preview As PrintPreviewFormEx = Application.OpenForms.OfType(Of PrintPreviewFormEx).SingleOrDefault
        Assert.True(preview IsNot Nothing, String.Join(" | ", Dialogs.Texts))
        Try
            ' Every call reuses the same file name; each export overwrites it and is read back at
            ' once.
            Dim csv As String = Path.Combine(m_Folder, "infracciones.csv")
            preview.ExportTo("csv", csv)
            Return File.ReadAllLines(csv)
        Finally
            ' Closed in Finally, so the next call's SingleOrDefault sees only the preview it
            ' opens.
            preview.Close()
        End Try
    End Function

    ''' <summary>
    ''' Opens a form of the program, sets its editors ("control" its EditValue, "control.Property"
    ''' that property), presses its print button and reads the preview that opens back through its
    ''' CSV export.
    ''' </summary>
    Private Function Previsualizar(ByVal frm As Form, ByVal boton As String, ByVal ParamArray valores() As Object) As String()
        Dialogs.Clear()
        frm.Show()
        ProgramHarness.Pump(200)
        ' valores holds name/value pairs, so it steps by 2; an odd count would index past the end.
        ' A name with a dot sets the named property of that field; otherwise it sets EditValue.
        For i As Integer = 0 To valores.Length - 1 Step 2
            Dim nombre As String() = CStr(valores(i)).Split("."c)
            ' CallByName with CallType.Let sets the property late-bound, so fields of any editor
            ' type are filled the same way.
            CallByName(ProgramHarness.Field(Of Object)(frm, nombre(0)), If(nombre.Length > 1, nombre(1), "EditValue"), CallType.Let, valores(i + 1))
        Next
        ProgramHarness.Raise(frm, boton)
        ProgramHarness.Pump(200)
        Dim preview As PrintPreviewFormEx = Application.OpenForms.OfType(Of PrintPreviewFormEx).SingleOrDefault
        ' Names the form and lists any dialog texts when no preview opened.
        Assert.True(preview IsNot Nothing, frm.Name & ": " & String.Join(" | ", Dialogs.Texts))
        Try
            Assert.True(preview.PageCount >= 1)
            ' Named after the form, so each form's export gets its own file in the folder.
            Dim csv As String = Path.Combine(m_Folder, frm.Name & ".csv")
            preview.ExportTo("csv", csv)
            Return File.ReadAllLines(csv)
        Finally
            preview.Close()
            ' The form is closed after its preview, in Finally, so neither outlives a failed
            ' assertion.
            frm.Close()
        End Try
    End Function

End Class
