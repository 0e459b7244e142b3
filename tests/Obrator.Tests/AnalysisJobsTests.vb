Imports F = Obrator.Tests.ProgramHarness
Imports R = Obrator.My.Resources

''' <summary>
''' The analysis, query and chart jobs, each from the form its menu handler opens, on the card and
''' vehicle unit of AnalysisData; each print ends in the preview, read and closed by Previews.
''' </summary>
Public Class AnalysisJobsTests

    ''' <summary>
    ''' Runs before each test, since xUnit builds a new instance of the class for every test.
    ''' AnalysisData.Ensure starts the harness each time but integrates the card and the vehicle
    ''' unit only on its first call, so every test reads the same IdXof, IdVeh and days.
    ''' </summary>
    Public Sub New()
        AnalysisData.Ensure()
    End Sub

    ''' <summary>
    ''' Writes the editor's EditValue where a user's choice would land, so the form's own change
    ''' handlers react to it. The typed external code test depends on that reaction resetting the
    ''' driver combo. The control is found by name through the harness's Field and must be a
    ''' DevExpress BaseEdit.
    ''' </summary>
    Private Shared Sub SetValue(ByVal frm As Form, ByVal control As String, ByVal value As Object)
        F.Field(Of DevExpress.XtraEditors.BaseEdit)(frm, control).EditValue = value
    End Sub

    ''' <summary>
    ''' The form's named grid control. Its DataSource stays Nothing when a search lists nothing, and
    ''' the tests check that through this function rather than through Rows.
    ''' </summary>
    Private Shared Function Grid(ByVal frm As Form, ByVal control As String) As DevExpress.XtraGrid.GridControl
        Return F.Field(Of DevExpress.XtraGrid.GridControl)(frm, control)
    End Function

    ''' <summary>
    ''' The grid's rows as the form bound them. CType of a Nothing DataSource gives Nothing, so a
    ''' caller that enumerates the result needs a search that produced rows. A DataSource that is
    ''' not an IList fails the cast.
    ''' </summary>
    Private Shared Function Rows(ByVal frm As Form, ByVal control As String) As IList
        Return CType(Grid(frm, control).DataSource, IList)
    End Function

    <Fact>
    Public Sub OutFerryListsTheDriversFerryCrossingAndPrintsIt()
        ' Open shows the form and pumps messages so its load code has run. The Using block
        ' disposes the form at the end, even when an assertion fails.
        Using frm As Obrator.OutFerry = Open(New Obrator.OutFerry)
            SetValue(frm, "iConductor", IdXof)
            SetValue(frm, "iDataInicial", First)
            ' The end bound is one day past the data's last day. The period asserted below starts
            ' on Day(1) at 15:00, well inside the range.
            SetValue(frm, "iDataFinal", Last.AddDays(1))
            F.Raise(frm, "btnOk_Click")
            ' Single throws unless exactly one row is listed, so this also proves that no other
            ' period of the card falls in the range.
            Dim ferry As DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod = CType(Rows(frm, "gridForm").Cast(Of Object).Single(), DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)
            Assert.Equal(TachoFiles.Day(1).AddHours(15), ferry.BeginDate)
            ' Previews.Take runs the print handler while a 50 ms timer exports each visible
            ' preview to a temporary CSV and closes it. Single demands that the handler opened
            ' exactly one preview.
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Card14, shown.Single().Rows)
            ' An external code nobody has: no rows, printing off, no message.
            SetValue(frm, "iExternalCodeD", "NADIE-" & Card14)
            F.Raise(frm, "btnOk_Click")
            Assert.Null(Grid(frm, "gridForm").DataSource)
            Assert.False(F.Field(Of Control)(frm, "btnPrint").Enabled)
            ' Open cleared Dialogs, so Empty means this search showed no message at all, unlike
            ' the unknown codes in the other forms.
            Assert.Empty(Dialogs.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub KmsPorVehiculoListsTheVehicleAndItsDriverAndPrintsThem()
        Using frm As Obrator.KmsPorVehiculo = Open(New Obrator.KmsPorVehiculo)
            SetValue(frm, "iVehiculo", IdVeh)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last)
            F.Raise(frm, "btnOk_Click")
            Dim used As List(Of DigitalData.Reports.UsedVehByXOF) = Rows(frm, "gridForm").Cast(Of DigitalData.Reports.UsedVehByXOF).ToList()
            ' Contains is used rather than Single because other drivers may appear for the
            ' vehicle. The row of this module's driver must cover exactly one day's distance:
            ' EndKms minus BeginKms equals TachoFiles.KmDay.
            Assert.Contains(used, Function(u) u.IdXof = IdXof AndAlso u.EndKms - u.BeginKms = TachoFiles.KmDay)
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            ' The plate is searched in the rows Previews read from the preview's CSV export.
            Assert.Contains(Plate, shown.Single().Rows)
            ' A driver's external code that matches nobody: the program's message.
            SetValue(frm, "iExternalCodeD", "NADIE-" & Card14)
            F.Raise(frm, "btnOk_Click")
            ' Open cleared Dialogs and nothing above shows a message, so Single proves that the
            ' unknown code raised exactly this resource text.
            Assert.Equal(R.mensajesValidacion.ExternalCodeC_Incorrecte, Dialogs.Texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub ActividadesDesconocidasListsTheDriversUnknownPeriodsAndPrintsThem()
        Using frm As Obrator.frmActividadesDesconocidas = Open(New Obrator.frmActividadesDesconocidas)
            SetValue(frm, "iConductor", IdXof)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last)
            F.Raise(frm, "btnOk_Click")
            ' Each row pairs an unknown period with the disc it lies in and the activity that
            ' follows it. The casts fail if the grid binds another row type.
            Dim unknown As List(Of Obrator.ActividadConDisco) = Rows(frm, "GridActividadesDesconocidas").Cast(Of Obrator.ActividadConDisco).ToList()
            ' No card from 14:30 to 06:00 of the next day, joined across midnight: 15 h 30 min each night.
            Assert.Equal({TachoFiles.Day(0), TachoFiles.Day(1)}, unknown.Select(Function(u) u.ActividadDesconocida.DateDisk))
            Assert.All(unknown, Sub(u) Assert.Equal("15:30", u.DuracionActividadDesconocida))
            ' Every unknown period must be tied to a disc of this module's driver.
            Assert.All(unknown, Sub(u) Assert.Equal(IdXof, u.DiscoDesconocido.IdXof))
            ' After each, the next morning's work, 06:00-06:30.
            Dim after As Func(Of Obrator.ActividadConDisco, String()) = Function(u) {u.ActividadPosterior.IdActivitat.ToString(), u.ActividadPosterior.HoraInici.ToString("HH:mm"), u.ActividadPosterior.HoraFi.ToString("HH:mm")}
            ' The enum member's name as ToString gives it, which is also what after yields for the
            ' activity, so both sides are compared as the same text.
            Dim work As String = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Trabajo.ToString()
            Assert.All(unknown, Sub(u) Assert.Equal({work, "06:00", "06:30"}, after(u)))
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Surname, shown.Single().Rows)
            ' Analogue days: one ends unknown, the next begins so; after the first comes the next day's work.
            Dim analogDay As New Date(2024, 8, 5)
            ' Worked: the first analogue disc has work from 06:00 and unknown from 10:00. The next
            ' day's disc is unknown from 06:00, work from 07:00 and driving from 08:00. The row
            ' found for the first day is followed by the next day's work, 07:00 to 08:00, so the
            ' unknown stretch is followed across both discs.
            AnalogDisc(analogDay, 6, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Trabajo, 10, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Desconocida)
            AnalogDisc(analogDay.AddDays(1), 6, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Desconocida, 7, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Trabajo, 8, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccion)
            ' Both bounds are on the first analogue day. The second disc is outside the range, yet
            ' its work is still found as the activity that follows.
            SetValue(frm, "iDataInicial", analogDay)
            SetValue(frm, "iDataFinal", analogDay)
            F.Raise(frm, "btnOk_Click")
            Assert.Equal({work, "07:00", "08:00"}, after(Rows(frm, "GridActividadesDesconocidas").Cast(Of Obrator.ActividadConDisco).Single()))
            ' Unknown from 10:00 of one day, all the next day, until 07:00 of the third: one row to that end.
            Dim longDay As New Date(2024, 9, 2)
            ' Three consecutive analogue discs are imported straight through ImportAnalogDisc
            ' rather than AnalogDisc, because their windows differ. Day 0 runs from 6 * 3600 s
            ' (06:00) to 86399 s (23:59:59), day 1 covers the whole day, and day 2 runs from 00:00
            ' to 7 * 3600 s (07:00).
            For d As Integer = 0 To 2
                Dim acts As New DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecordCollection
                ' Only the first disc starts with work at 06:00. Each disc then has a single
                ' unknown record, from 10:00 on day 0 and from midnight on the other two.
                If d = 0 Then acts.Add(New DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecord(longDay.AddHours(6), DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Trabajo, DigitalTacho.FileTGD.Dictionary.eDrivingMode.Solitario, DigitalTacho.FileTGD.Dictionary.eCardState.Insertada, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Driver, False))
                acts.Add(New DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecord(longDay.AddDays(d).AddHours(If(d = 0, 10, 0)), DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Desconocida, DigitalTacho.FileTGD.Dictionary.eDrivingMode.Solitario, DigitalTacho.FileTGD.Dictionary.eCardState.Insertada, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Driver, False))
                DigitalData.ImportFileTGD.ImportAnalogDisc(Obrator.App.GetInstance.User, Obrator.App.GetInstance.User.IdOrg, longDay.AddDays(d), IdVeh, IdXof, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Driver,
                                                           If(d = 0, 6 * 3600, 0), If(d = 2, 7 * 3600, 86399), 200000, 200000, 14, 0, 14, 0, 0, 0, 0, 0, acts)
            Next
            SetValue(frm, "iDataInicial", longDay)
            SetValue(frm, "iDataFinal", longDay)
            F.Raise(frm, "btnOk_Click")
            Dim night As Obrator.ActividadConDisco = Rows(frm, "GridActividadesDesconocidas").Cast(Of Obrator.ActividadConDisco).Single()
            ' Worked: 10:00 to 24:00 is 14 h, the whole next day is 24 h, and then 7 h to 07:00 on
            ' the third day, 45 h in all. Searched on the first day alone, the single row ends on
            ' longDay + 2 and its duration is shown as 45:00, with hours beyond 24.
            Assert.Equal({longDay.AddDays(2).ToString("d"), "45:00"}, {night.ActividadDesconocidaEndDate.ToString("d"), night.DuracionActividadDesconocida})
            ' A range that ends before it starts: nothing to show, printing off.
            SetValue(frm, "iDataInicial", Last)
            SetValue(frm, "iDataFinal", First.AddDays(-30))
            F.Raise(frm, "btnOk_Click")
            ' The reversed range leaves the grid unbound, not bound to an empty list, and the
            ' print button disabled.
            Assert.Null(Grid(frm, "GridActividadesDesconocidas").DataSource)
            Assert.False(F.Field(Of Control)(frm, "btnPrint").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TiemposEfectivosSumsTheDriversDaysAndPrintsThem()
        Using frm As Obrator.TiemposEfectivos = Open(New Obrator.TiemposEfectivos)
            SetValue(frm, "iConductor", IdXof)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last)
            F.Raise(frm, "btnOk_Click")
            ' Each item is one day of effective times. Every item must carry this module's card
            ' number in its driver text.
            Dim days As List(Of DigitalData.Reports.DiskCollection.TiempoEfectivoItem) = Rows(frm, "gridForm").Cast(Of DigitalData.Reports.DiskCollection.TiempoEfectivoItem).ToList()
            Assert.All(days, Sub(d) Assert.Contains(Card14, d.CardDriver))
            ' Driving 06:30-10:30 and 11:15-14:00 each day: 6 h 45 min, all of it by day.
            Dim driven As List(Of DigitalData.Reports.DiskCollection.TiempoEfectivoItem) = days.Where(Function(d) d.BeginDate = "06:00").ToList()
            Assert.Equal(TachoFiles.Days, driven.Count)
            ' Worked: 4 h (06:30-10:30) plus 2 h 45 min (11:15-14:00) is 6 h 45 min.
            ' TotalMinutesDriveDay is a Date, so the sum is carried by its time of day.
            Assert.All(driven, Sub(d) Assert.Equal(New TimeSpan(6, 45, 0), d.TotalMinutesDriveDay.TimeOfDay))
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Plate, shown.Single().Rows)
            ' The end date emptied after the load, then printed.
            SetValue(frm, "iDataFinal", Nothing)
            ' With the end date emptied after the load, printing must still open exactly one
            ' preview.
            Assert.Single(Previews.Take(Sub() F.Raise(frm, "btnPrint_Click")))
            ' A driver's external code that matches nobody: the program's message.
            SetValue(frm, "iExternalCodeD", "NADIE-" & Card14)
            ' Open cleared Dialogs and the prints above added nothing, so Single isolates the text
            ' shown for the unknown code.
            F.Raise(frm, "btnOk_Click")
            Assert.Equal(R.mensajesValidacion.ExternalCodeC_Incorrecte, Dialogs.Texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub HorasTrabajoPrintsTheDriverOfTheTypedExternalCodeAlone()
        ' The second driver's card is integrated first so that a report of all drivers would
        ' contain that driver's surname. The DoesNotContain below only has meaning because that
        ' driver exists. The returned id is not needed here.
        ContinuousCard()
        ' Gives this module's driver an external code through SQL. The change stays in the shared
        ' database for the tests that run after this one.
        Scalar("UPDATE DTXOF SET ExternalCode=@p0 WHERE Id=@p1", "HORAS-TRABAJO", IdXof)
        Using frm As Obrator.viewHorasTrabajo = Open(New Obrator.viewHorasTrabajo)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last)
            ' The code resets the driver combo to all drivers; the report is of the coded one alone.
            SetValue(frm, "iExternalCodeD", "HORAS-TRABAJO")
            ' Exactly one preview must open. Its CSV rows must contain this module's driver's
            ' surname and not the second driver's.
            Dim rows As String = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click")).Single().Rows
            Assert.Contains(Surname, rows)
            Assert.DoesNotContain("GIL PRIETO", rows)
        End Using
    End Sub

    <Fact>
    Public Sub ProximasDescargasColoursTheDueDownloadsByTheSettingsFiltersAndPrintsThem()
        Dim s As Obrator.My.MySettings = Obrator.My.MySettings.Default
        ' Both settings are kept here and written back in the Finally, because this test changes
        ' the shared settings object that other forms also read.
        Dim keepVeh As Integer = s.Option_ShowInfoVEH, keepXof As Integer = s.Option_ShowInfoXOF
        ' Both were downloaded on the 13th: the vehicle falls due "middle" days from today, the card a day past "low".
        Dim since As Integer = CInt(DateDiff(DateInterval.Day, TachoFiles.Day(TachoFiles.Days), Today))
        ' Worked: if since is 300 and Middle is 15, the vehicle setting becomes 315 and falls due
        ' 15 days from today. With Low at 7, the card setting becomes 308, one day beyond Low.
        s.Option_ShowInfoVEH = since + s.Option_ShowInfoMiddle
        s.Option_ShowInfoXOF = since + s.Option_ShowInfoLow + 1
        Try
            ' The form is opened only after the settings change, so its due dates come from the
            ' altered values.
            Using frm As Obrator.frmProximasDescargas = Open(New Obrator.frmProximasDescargas)
                Dim view As DevExpress.XtraGrid.Views.Grid.GridView = F.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridViewDescargas")
                ' FindRow matches the vehicle row by a Description equal to the plate, and the
                ' driver row by a Description containing the surname. A result of -1 would mean
                ' the row is not listed.
                Dim vehicle As Integer = FindRow(view, Function(d) d = Plate)
                Dim driver As Integer = FindRow(view, Function(d) d.Contains(Surname))
                ' The row's Days property is read late-bound through CallByName and must equal
                ' Middle, as worked out above.
                Assert.Equal(s.Option_ShowInfoMiddle, CInt(CallByName(view.GetRow(vehicle), "Days", CallType.Get)))
                ' The focus is moved to the other row before each colour is read, so neither
                ' colour is taken from the focused row.
                view.FocusedRowHandle = driver
                Assert.Equal(Obrator.Common.ColorMedium, CellColour(frm, view, vehicle))
                view.FocusedRowHandle = vehicle
                ' The card, due one day beyond Low, gets the low colour. The vehicle, due in
                ' exactly Middle days, got the medium one.
                Assert.Equal(Obrator.Common.ColorLow, CellColour(frm, view, driver))
                Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnImprimir_Click"))
                Assert.Contains(Plate, shown.Single().Rows)
                ' A single print lists both the vehicle and the card's driver.
                Assert.Contains(Surname, shown.Single().Rows)
                ' Only those due within "low" days, as its caption says: the vehicle stays, the card goes.
                Assert.Contains(s.Option_ShowInfoLow.ToString, F.Field(Of DevExpress.XtraEditors.CheckEdit)(frm, "CheckFilter").Text)
                ' Checking the box filters the view at once. The vehicle stays, while the card,
                ' due in Low + 1 days, drops out.
                F.Field(Of DevExpress.XtraEditors.CheckEdit)(frm, "CheckFilter").Checked = True
                Assert.True(FindRow(view, Function(d) d = Plate) >= 0)
                Assert.Equal(-1, FindRow(view, Function(d) d.Contains(Surname)))
            End Using
        Finally
            ' Restored even when an assertion fails, so later tests see the settings as they were.
            s.Option_ShowInfoVEH = keepVeh
            s.Option_ShowInfoXOF = keepXof
        End Try
    End Sub

    ''' <summary>
    ''' Scans row handles 0 to RowCount - 1 and returns the first row whose Description, read
    ''' late-bound, satisfies match. Rows the view gives as Nothing are skipped, and the result is
    ''' -1 when nothing matches.
    ''' </summary>
    Private Shared Function FindRow(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal match As Func(Of String, Boolean)) As Integer
        For h As Integer = 0 To view.RowCount - 1
            Dim row As Object = view.GetRow(h)
            If row IsNot Nothing AndAlso match(CStr(CallByName(row, "Description", CallType.Get))) Then Return h
        Next
        Return -1
    End Function

    <Fact>
    Public Sub DiarioShowsTheDriversMonthAndMovesBetweenMonths()
        Using frm As Obrator.frmDiario = Open(New Obrator.frmDiario)
            SetValue(frm, "cboConductores", IdXof)
            ' The calendar opens on this month: back to the month of the data.
            For i As Integer = 1 To (Today.Year - First.Year) * 12 + Today.Month - First.Month
                F.Raise(frm, "btnPrevius_Click")
            Next
            Dim storage As DevExpress.XtraScheduler.SchedulerStorage = F.Field(Of DevExpress.XtraScheduler.SchedulerStorage)(frm, "schedulerStorage")
            ' The storage holds the appointments of the month shown. The cast requires every one
            ' of them to be a CustomAppointment.
            Dim month As List(Of Obrator.frmDiario.CustomAppointment) = storage.Appointments.Cast(Of Obrator.frmDiario.CustomAppointment).ToList()
            ' Only driving appointments whose disc has driving minutes are kept.
            Dim driving As List(Of Obrator.frmDiario.CustomAppointment) = month.Where(Function(a) a.Kind = Obrator.frmDiario.CustomAppointment.Kinds.Driving AndAlso a.Disk.TotalMinutesDrive > 0).ToList()
            ' The distinct dates of those appointments, in order, must be exactly the data's days.
            Assert.Equal(Enumerable.Range(0, TachoFiles.Days).Select(Function(d) TachoFiles.Day(d)), driving.Select(Function(a) a.Start.Date).Distinct().OrderBy(Function(d) d))
            ' Every subject carries 6:45, the day's driving.
            Assert.All(driving, Sub(a) Assert.Contains("6:45", a.Subject))
            F.Raise(frm, "btnNext_Click")
            ' The next month has no data, so the storage is emptied. Going back must reload the
            ' same number of appointments.
            Assert.Empty(storage.Appointments)
            F.Raise(frm, "btnPrevius_Click")
            Assert.Equal(month.Count, storage.Appointments.Count)
            ' The year and month fields follow the buttons: changing the year keeps the month shown.
            SetValue(frm, "year", First.Year + 1)
            SetValue(frm, "year", First.Year)
            ' After the year moves away and back, the month shown is still the data's month with
            ' all of its appointments.
            Assert.Equal(month.Count, storage.Appointments.Count)
            ' Choosing the data's month from the next one loads it again.
            F.Raise(frm, "btnNext_Click")
            SetValue(frm, "year", First.Year)
            SetValue(frm, "month", First.Month)
            ' The month field set from the following month brings back the same count.
            Assert.Equal(month.Count, storage.Appointments.Count)
            ' No driver chosen and an external code nobody has: the program's message.
            F.Field(Of DevExpress.XtraEditors.ImageComboBoxEdit)(frm, "cboConductores").SelectedIndex = 0
            SetValue(frm, "iExternalCodeD", "NADIE-" & Card14)
            ' Cleared here so that Single counts only what the lost-focus handler shows.
            Dialogs.Clear()
            F.Raise(frm, "iExternalCodeD_LostFocus")
            Assert.Equal(R.mensajesValidacion.ExternalCodeC_Incorrecte, Dialogs.Texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub DatosDescargadosChartsTheDownloadsPagesAndPrintsThem()
        Using frm As Obrator.frmDatosDescargados = Open(New Obrator.frmDatosDescargados)
            ' The second choice of the type group is the one whose chart points are matched by
            ' vehicle plate below.
            F.Field(Of DevExpress.XtraEditors.RadioGroup)(frm, "iTipo").SelectedIndex = 1
            SetValue(frm, "iFechaFinal", Last.AddDays(10))
            ' Worked: with First in June, the expected start date is the first of December of the
            ' year before. It is checked after the end date has been set.
            Assert.Equal(New Date(First.Year, First.Month, 1).AddMonths(-6), CDate(F.Field(Of DevExpress.XtraEditors.BaseEdit)(frm, "iFechaInicial").EditValue))
            F.Raise(frm, "btnOk_Click")
            Dim chart As DevExpress.XtraCharts.ChartControl = F.Field(Of DevExpress.XtraCharts.ChartControl)(frm, "grafico")
            ' The vehicle unit's days with data, and its download day as a two-day bar.
            Dim withData As DevExpress.XtraCharts.SeriesPoint = chart.Series(0).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint).Single(Function(p) CStr(p.Argument) = Plate)
            Assert.Equal(First, withData.DateTimeValues(0).Date)
            ' In series 2, the download point's first value is the last day of data.
            Dim download As DevExpress.XtraCharts.SeriesPoint = chart.Series(2).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint).Single(Function(p) CStr(p.Argument) = Plate)
            Assert.Equal(TachoFiles.Day(TachoFiles.Days - 1), download.DateTimeValues(0))
            ' One page of vehicles: down and up keep it.
            F.Raise(frm, "btnDown_Click")
            F.Raise(frm, "btnUp_Click")
            ' With a single page of vehicles, pressing down then up must leave the vehicle listed
            ' exactly once.
            Assert.Single(chart.Series(0).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint).Where(Function(p) CStr(p.Argument) = Plate))
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Plate, shown.Single().Rows)
            ' A period before any download: the vehicle's row has no days with data.
            SetValue(frm, "iFechaFinal", First.AddMonths(-2))
            F.Raise(frm, "btnOk_Click")
            ' With the period ending two months before First, series 0 has no point for the
            ' vehicle.
            Assert.DoesNotContain(chart.Series(0).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint), Function(p) CStr(p.Argument) = Plate)
        End Using

        ' A fleet of its own with 27 vehicles and no downloads: pages of 25 rows, by plate.
        Dim plates As String() = NewFleetOfVehicles("FLOTA PAGINAS", "ZZ11P", 27)
        Using frm As Obrator.frmDatosDescargados = Open(New Obrator.frmDatosDescargados)
            F.Field(Of DevExpress.XtraEditors.RadioGroup)(frm, "iTipo").SelectedIndex = 1
            ' The fleet's Id, read back by its name, limits the chart to the 27 new vehicles.
            SetValue(frm, "iFlota", CInt(Scalar("SELECT Id FROM DTFLOTA WHERE Name=@p0", "FLOTA PAGINAS")))
            SetValue(frm, "iFechaFinal", Last.AddDays(10))
            Dim chart As DevExpress.XtraCharts.ChartControl = F.Field(Of DevExpress.XtraCharts.ChartControl)(frm, "grafico")
            ' Series 1 has one point per listed vehicle, so its arguments are the plates on the
            ' current page.
            Dim shownRows As Func(Of String()) = Function() chart.Series(1).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint).Select(Function(p) CStr(p.Argument)).ToArray()
            F.Raise(frm, "btnOk_Click")
            ' Worked: 27 plates at 25 per page make a first page of 25 and a second page of 2.
            Assert.Equal(plates.Take(25), shownRows())
            F.Raise(frm, "btnDown_Click")
            Assert.Equal(plates.Skip(25), shownRows())
            F.Raise(frm, "btnDown_Click")
            ' Pressing down on the last page stays on it.
            Assert.Equal(plates.Skip(25), shownRows())
            F.Raise(frm, "btnUp_Click")
            Assert.Equal(plates.Take(25), shownRows())
            ' None of the new vehicles has a download, so series 0 has no points.
            Assert.Empty(chart.Series(0).Points)
        End Using
    End Sub

    ''' <summary>A new fleet (as mantFlotas creates one) and its digital vehicles (as mantVehiculos saves them); their plates in order.</summary>
    Private Shared Function NewFleetOfVehicles(ByVal name As String, ByVal prefix As String, ByVal count As Integer) As String()
        Dim fleet As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.CreateNew(name, True, DigitalData.Dominio.Contacto.NINGUNO)
        ' The fleet cache is refreshed right after creation, before any vehicle references the new
        ' fleet.
        DigitalData.Dominio.Flota.Cache.Refresh()
        Dim plates As New List(Of String)
        For i As Integer = 1 To count
            Dim vehicle As New DigitalData.Dominio.Vehiculo
            ' Two-digit numbers keep the plates in text order for counts up to 99.
            vehicle.Matricula = prefix & i.ToString("00")
            vehicle.CountryCode = 14
            vehicle.IsDigital = True
            vehicle.Flota = fleet
            ' The company in and out dates enclose the whole period the chart is asked for.
            vehicle.CompanyInDate = New Date(2020, 1, 1)
            vehicle.CompanyOutDate = New Date(2099, 12, 31)
            ' Each vehicle is saved separately through VehiculoRepository under the program's
            ' current user.
            Call New DigitalData.Repository.VehiculoRepository(Obrator.App.GetInstance.User).Save(vehicle)
            plates.Add(vehicle.Matricula)
        Next
        Return plates.ToArray()
    End Function

    <Fact>
    Public Sub ActivitatsMensualsChartsTheDriversActivitiesAndPrintsThem()
        Using frm As Obrator.frmActivitatsMensuals = Open(New Obrator.frmActivitatsMensuals)
            ' No driver chosen: the program's message.
            F.Raise(frm, "btnAnalize_Click")
            ' Open cleared Dialogs, so Single proves that clicking with no driver showed exactly
            ' this message.
            Assert.Equal(R.infraccionesDetalladas.SinConductorSeleccionado, Dialogs.Texts.Single())
            SetValue(frm, "iConductor", IdXof)
            SetValue(frm, "iDesde", First)
            SetValue(frm, "iHasta", Last)
            F.Raise(frm, "btnAnalize_Click")
            Dim chart As DevExpress.XtraCharts.ChartControl = F.Field(Of DevExpress.XtraCharts.ChartControl)(frm, "grafico")
            ' Driving bars: 06:30-10:30 and 11:15-14:00 on each day.
            Dim drive As Double = chart.Series(3).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint).Sum(Function(p) p.Values(1) - p.Values(0))
            ' Worked: 4 h + 2.75 h = 6.75 h per day, multiplied by TachoFiles.Days and compared to
            ' two decimal places.
            Assert.Equal(TachoFiles.Days * 6.75, drive, 2)
            Assert.True(F.Field(Of Control)(frm, "btnImprimir").Enabled)
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            ' The monthly chart prints on a single page.
            Assert.Equal(1, shown.Single().Pages)
            ' Printing adds no message. The one text is still the one from the first click.
            Assert.Single(Dialogs.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' The second driver's card number, distinct from Card14 so that both drivers coexist in the
    ''' database.
    ''' </summary>
    Private Const ContinuousCard14 As String = "55500077788899"

    ''' <summary>
    ''' For the infringements analysis on a card of its own: TachoFiles' card with the card in from 00:00 to 23:59:59 each
    ''' day (rest before 06:00 and after 14:30), and on the second day out from 13:00 to 14:00 in
    ''' place of the 11:15 drive; the driver's id.
    ''' </summary>
    Private Shared Function ContinuousCard() As Integer
        ' Replace overwrites each match in place without shifting bytes, so each new value lands
        ' exactly where the old one was.
        Dim bytes As Byte() = TachoFiles.DriverCard(1)
        bytes = AnalysisData.Replace(bytes, TachoFiles.CardNumber14, ContinuousCard14)
        bytes = AnalysisData.Replace(bytes, TachoFiles.Surname, "GIL PRIETO")
        bytes = AnalysisData.Replace(bytes, TachoFiles.Plate, "7777JCC")
        ' For every day, the day's record header and its activity changes are written twice: "was"
        ' as TachoFiles writes them, and "is" with the changes altered. Both have the same length,
        ' which the in-place Replace requires.
        For d As Integer = 0 To TachoFiles.Days - 1
            Dim was As New TachoFiles.Writer(), [is] As New TachoFiles.Writer()
            ' The header holds the day's time, the counter d + 1 and TachoFiles.KmDay. It is
            ' identical in both writers, so only the change words differ.
            was.Time(TachoFiles.Day(d)).U16(d + 1).U16(TachoFiles.KmDay)
            [is].Time(TachoFiles.Day(d)).U16(d + 1).U16(TachoFiles.KmDay)
            For k As Integer = 0 To TachoFiles.DayChanges.GetLength(0) - 1
                was.U16(TachoFiles.ActivityChange(k))
                ' Bit 13 is the card out: cleared, but for the change at 13:00 (780 minutes).
                [is].U16(If(d = 1 AndAlso k = 4, &H2000 Or 780, TachoFiles.ActivityChange(k) And Not &H2000))
            Next
            ' Every occurrence of the day's old block is overwritten by the new one.
            bytes = AnalysisData.Replace(bytes, was.ToArray(), [is].ToArray())
            ' The vehicle record running from BeginMinute to EndMinute of the day is widened to
            ' 00:00 through 23:59:59, the second before Day(d + 1).
            Dim begin As Date = TachoFiles.Day(d).AddMinutes(TachoFiles.BeginMinute), [end] As Date = TachoFiles.Day(d).AddMinutes(TachoFiles.EndMinute)
            bytes = AnalysisData.Replace(bytes, New TachoFiles.Writer().Time(begin).Time([end]).ToArray(), New TachoFiles.Writer().Time(TachoFiles.Day(d)).Time(TachoFiles.Day(d + 1).AddSeconds(-1)).ToArray())
        Next
        ' The file name carries the new card number, in the same pattern as AnalysisData's names.
        AnalysisData.Integrate("C_" & ContinuousCard14 & "01_E_20240613_0800.TGD", bytes)
        Return CInt(Scalar("SELECT Id FROM DTXOF WHERE CardNumber14=@p0", ContinuousCard14))
    End Function

    <Fact>
    Public Sub InfraccionesGivesTheHourTheCardWasOutAndNoUnknownMinuteAtMidnight()
        ' ContinuousCard integrates the card and returns its driver's id.
        Dim idXof As Integer = ContinuousCard()
        Using frm As Obrator.frmInfracciones = Open(New Obrator.frmInfracciones)
            SetValue(frm, "iConductor", idXof)
            ' Starting at Day(-1) with TachoFiles.Days + 1 days on the slider covers every data
            ' day plus the day before.
            SetValue(frm, "iDataInicial", TachoFiles.Day(-1))
            SetValue(frm, "iTrackBar", TachoFiles.Days + 1)
            F.Raise(frm, "btnAnalize_Click")
            Dim found As IEnumerable(Of DigitalRules.Infraccion) = Rows(frm, "gridInfracciones").Cast(Of DigitalRules.Infraccion)()
            ' Assert.Single with a predicate fails on zero or on two unknown-activity
            ' infringements, so this also proves that the day boundaries add no unknown minute.
            Dim unknown As DigitalRules.Infraccion = Assert.Single(found, Function(i) i.Tipo = DigitalRules.Infraccion.TipoInfraccion.ActividadDesconocida)
            ' The only unknown period is the hour on Day(1) with the card out, 13:00 to 14:00.
            Assert.Equal({TachoFiles.Day(1).AddHours(13), TachoFiles.Day(1).AddHours(14)}, {unknown.FechaInicio, unknown.FechaFin})
        End Using
    End Sub

    ''' <summary>
    ''' The third driver's card number, distinct from the others.
    ''' </summary>
    Private Const SplitCard14 As String = "55500033344455"

    ''' <summary>
    ''' For the infringements analysis on a card of its own, from Mon 10/03/2025: a night shift to Tue 04:00 (two
    ''' vehicle records, split at midnight); on Wed 12/03 06:00-10:00 on one vehicle record, the card
    ''' out 10:00-11:00, 11:00-15:00 on a second record; no card until Fri 14/03 06:00-10:00. The
    ''' driver's id.
    ''' </summary>
    Private Shared Function SplitCard() As Integer
        Dim monday As New Date(2025, 3, 10)
        ' Each day: its number from monday, then minute and activity (0 rest .. 3 drive) of each
        ' change; a rest is the card out.
        Dim days As Integer()() = {New Integer() {0, 0, 0, 1200, 3}, New Integer() {1, 0, 3, 240, 0},
                                   New Integer() {2, 0, 0, 360, 3, 600, 0, 660, 3, 720, 2, 780, 1, 840, 3, 900, 0}, New Integer() {4, 0, 0, 360, 2, 420, 3, 600, 0}}
        ' buffer collects one record per day. previous holds the last record's length, which is
        ' written first in the next record.
        Dim buffer As New TachoFiles.Writer(), previous As Integer = 0
        For Each d As Integer() In days
            ' Worked: each record has 12 header bytes plus 2 bytes per change. A day row holds its
            ' day and two values per change, so d.Length - 1 is the change bytes. Day 0 has 5
            ' values, so two changes and 12 + 4 = 16 bytes.
            Dim length As Integer = 12 + (d.Length - 1)
            ' The header holds the previous length, this record's length, the day's time, the
            ' counter d(0) + 1 and the value 300.
            buffer.U16(previous).U16(length).Time(monday.AddDays(d(0))).U16(d(0) + 1).U16(300)
            For k As Integer = 1 To d.Length - 1 Step 2
                ' Worked: the minute goes in the low bits, the activity is shifted 11 bits, and
                ' &H2000 is added when the activity is 0. The pair (360, 3) gives 3 << 11 Or 360 =
                ' 6144 + 360 = 6504. The pair (0, 0) gives &H2000 = 8192.
                buffer.U16(If(d(k + 1) = 0, &H2000, 0) Or (d(k + 1) << 11) Or d(k))
            Next
            previous = length
        Next
        Dim activity As New TachoFiles.Writer()
        ' A zero U16 comes first, then the last record's offset. Worked: the records take 16 + 16
        ' + 28 + 20 = 80 bytes and the last is 20, so the offset is 60. Zeros follow so that
        ' records and padding fill 5544 bytes.
        activity.U16(0).U16(buffer.Length - previous).Bytes(buffer.ToArray()).Zero(5544 - buffer.Length)
        ' The vehicle records: from and to, in minutes from monday.
        Dim uses As Integer(,) = {{1200, 1440}, {1440, 1680}, {3240, 3480}, {3540, 3780}, {6120, 6360}}
        ' The block starts with uses.GetLength(0) - 1, which is 4, ahead of the records.
        Dim vehicles As TachoFiles.Writer = New TachoFiles.Writer().U16(uses.GetLength(0) - 1)
        For u As Integer = 0 To uses.GetLength(0) - 1
            ' Each record holds odometer values 1000 + 300 * u and 1300 + 300 * u, so 300 km per
            ' use. Then come the start and end times, the plate (7777JST for u = 3 only) and u.
            vehicles.U24(1000 + 300 * u).U24(1300 + 300 * u).Time(monday.AddMinutes(uses(u, 0))).Time(monday.AddMinutes(uses(u, 1))).Vehicle(If(u = 3, "7777JST", "7777JSS")).U16(u)
        Next
        Dim bytes As Byte() = TachoFiles.DriverCard(1)
        bytes = AnalysisData.Replace(bytes, TachoFiles.CardNumber14, SplitCard14)
        bytes = AnalysisData.Replace(bytes, TachoFiles.Surname, "RUIZ SOTO   ")
        ' The time TachoFiles writes at Day(Days) 08:00, the hour in its card file names, becomes
        ' Friday 12:00, the hour in this file's name.
        bytes = AnalysisData.Replace(bytes, New TachoFiles.Writer().Time(TachoFiles.Day(TachoFiles.Days).AddHours(8)).ToArray(), New TachoFiles.Writer().Time(monday.AddDays(4).AddHours(12)).ToArray())
        ' After each of the two five-byte markers, the built block is written over the bytes that
        ' follow. The marker itself is rewritten unchanged, and Replace shifts nothing.
        bytes = AnalysisData.Replace(bytes, New Byte() {5, 4, 0, &H15, &HAC}, New Byte() {5, 4, 0, &H15, &HAC}.Concat(activity.ToArray()).ToArray())
        bytes = AnalysisData.Replace(bytes, New Byte() {5, 5, 0, &HA, &H2E}, New Byte() {5, 5, 0, &HA, &H2E}.Concat(vehicles.ToArray()).ToArray())
        AnalysisData.Integrate("C_" & SplitCard14 & "01_E_20250314_1200.TGD", bytes)
        Return CInt(Scalar("SELECT Id FROM DTXOF WHERE CardNumber14=@p0", SplitCard14))
    End Function

    <Fact>
    Public Sub InfraccionesKeepsTheUnknownTimeBetweenTwoVehicleUsesApart()
        ' Each disc's closing N falls on the minute where the next disc, known or unknown, starts.
        Dim idXof As Integer = SplitCard()
        Using frm As Obrator.frmInfracciones = Open(New Obrator.frmInfracciones)
            SetValue(frm, "iConductor", idXof)
            SetValue(frm, "iDataInicial", New Date(2025, 3, 10))
            ' Six days from Monday reach Saturday, covering Friday's record.
            SetValue(frm, "iTrackBar", 6)
            F.Raise(frm, "btnAnalize_Click")
            Dim unknown As IEnumerable(Of String) = From i In Rows(frm, "gridInfracciones").Cast(Of DigitalRules.Infraccion)()
                                                    Where i.Tipo = DigitalRules.Infraccion.TipoInfraccion.ActividadDesconocida
                                                    Select i.FechaInicio.ToString("dd HH:mm") & "-" & i.FechaFin.ToString("dd HH:mm")
            ' Worked: the unknown periods are Tuesday 04:00 to Wednesday 06:00, the card-out hour
            ' 10:00 to 11:00 between Wednesday's two vehicle records, and Wednesday 15:00 to
            ' Friday 06:00. They are listed as three separate periods.
            Assert.Equal({"11 04:00-12 06:00", "12 10:00-12 11:00", "12 15:00-14 06:00"}, unknown)
            ' The day chart draws the night shift's drive across midnight: 20:00-24 on the Monday, 0-04:00 on the Tuesday.
            Dim drive As IEnumerable(Of DevExpress.XtraCharts.SeriesPoint) = F.Field(Of DevExpress.XtraCharts.ChartControl)(frm, "GraficHores").Series(3).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint)()
            ' Sums end minus start, in hours, over the series 3 points whose argument is the given
            ' day of March.
            Dim driven As Func(Of Integer, Double) = Function(day) drive.Where(Function(p) CDate(p.Argument) = New Date(2025, 3, day)).Sum(Function(p) p.Values(1) - p.Values(0))
            ' 20:00 to 24:00 and 00:00 to 04:00 give 4 h each.
            Assert.Equal({4.0, 4.0}, {driven(10), driven(11)})
        End Using
    End Sub

    <Fact>
    Public Sub InfraccionesDrawsThePartAfterMidnightInTheCrossingActivitysSeries()
        Using frm As Obrator.frmInfracciones = Open(New Obrator.frmInfracciones)
            ' DisplayActivity is private, so it is reached by reflection. It is given an activity
            ' and the activity after it.
            Dim display As Reflection.MethodInfo = frm.GetType().GetMethod("DisplayActivity", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            ' Builds a driver-slot TimeActivity at a given time and activity, with the remaining
            ' arguments fixed.
            Dim at As Func(Of Date, DigitalTacho.FileTGD.Dictionary.eActivitatInfo, DigitalTacho.Dictionary.TimeActivity) = Function(d, a) New DigitalTacho.Dictionary.TimeActivity(d, a, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Driver, 0, False)
            ' A drive from 23:15 to a work at 00:30, then an unknown night from 15:01 to a work at 06:00.
            display.Invoke(frm, {at(New Date(2025, 3, 10, 23, 15, 0), DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccio), at(New Date(2025, 3, 11, 0, 30, 0), DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Treball)})
            display.Invoke(frm, {at(New Date(2025, 3, 11, 15, 1, 0), DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Desconeguda), at(New Date(2025, 3, 12, 6, 0, 0), DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Treball)})
            Dim series As DevExpress.XtraCharts.SeriesCollection = F.Field(Of DevExpress.XtraCharts.ChartControl)(frm, "GraficHores").Series
            ' Worked: 23:15 is 23.25 h and 00:30 is 0.5 h, so the drive is drawn as 23.25 to 24 on
            ' the 10th and 0 to 0.5 on the 11th. The invariant culture keeps the decimal point a
            ' dot.
            Assert.Equal({"10 23.25-24", "11 0-0.5"}, From p In series(3).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint)() Select CDate(p.Argument).ToString("dd") & " " & p.Values(0).ToString(Globalization.CultureInfo.InvariantCulture) & "-" & p.Values(1).ToString(Globalization.CultureInfo.InvariantCulture))
            ' Neither call adds a point to series 2.
            Assert.Empty(series(2).Points)
            ' A query that gives one activity only: it is drawn, at its start.
            Dim one As New DigitalTacho.Dictionary.TimeActivityCollection
            one.Add(at(New Date(2025, 3, 13, 8, 0, 0), DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Treball))
            ' DrawActivities, also private, receives a collection holding one activity with
            ' nothing after it.
            frm.GetType().GetMethod("DrawActivities", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {one})
            ' That lone work activity still gets a single point in series 2, whose argument is its
            ' day.
            Assert.Equal(New Date(2025, 3, 13), CDate(series(2).Points.Cast(Of DevExpress.XtraCharts.SeriesPoint)().Single().Argument))
        End Using
    End Sub

    <Fact>
    Public Sub InfraccionesAnalysesTheDriversDaysShowsTheDetailAndPrints()
        ' It opens without a message: nothing is analysed before a driver is chosen.
        Dialogs.Clear()
        ' The form is constructed with Dialogs already cleared, so the Empty check below covers
        ' its constructor.
        Using frm As Obrator.frmInfracciones = New Obrator.frmInfracciones
            Assert.Empty(Dialogs.Texts)
            ' Open clears Dialogs again before it shows the form.
            Open(frm)
            ' No driver chosen: the program's message.
            F.Raise(frm, "btnAnalize_Click")
            Assert.Equal(R.infraccionesDetalladas.SinConductorSeleccionado, Dialogs.Texts.Single())
            SetValue(frm, "iConductor", IdXof)
            SetValue(frm, "iDataInicial", First)
            ' The slider counts days from the start date, so TachoFiles.Days of them cover the
            ' data.
            SetValue(frm, "iTrackBar", TachoFiles.Days)
            F.Raise(frm, "btnAnalize_Click")
            ' The slider gives the number of days from the start.
            Assert.Equal(TachoFiles.Days & R.frmInfraccionesLocal.MesDies, F.Field(Of DevExpress.XtraLayout.LayoutControlItem)(frm, "iDiasSeleccion").Text)
            Dim found As List(Of DigitalRules.Infraccion) = Rows(frm, "gridInfracciones").Cast(Of DigitalRules.Infraccion).ToList()
            ' The card's unknown periods (no card from 14:30 to 06:00), each one drawn on the chart at its level.
            Assert.Equal({TachoFiles.Day(1).AddHours(6), TachoFiles.Day(2).AddHours(6)}, found.Select(Function(i) i.FechaFin))
            Dim chart As DevExpress.XtraCharts.ChartControl = F.Field(Of DevExpress.XtraCharts.ChartControl)(frm, "GraficHores")
            ' The chart's series for a level is Nivel plus 3. The first infringement's level must
            ' hold as many points as there are infringements.
            Assert.Equal(found.Count, chart.Series(CInt(found(0).Nivel) + 3).Points.Count)
            ' The detail of the focused one.
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = F.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "gvInfracciones")
            ' Row handle 1 is found(1), because the grid keeps the list's order.
            view.FocusedRowHandle = 1
            Dim name As String = Nothing, amount As String = Nothing
            ' Modal.Take raises the double-click handler, and its timer catches the detail dialog,
            ' reads its end date and fine, then closes it. True means the dialog was shown.
            Assert.True(Modal.Take(Of Obrator.frmInfraccionesDetail)(Sub() F.Raise(frm, "gvInfracciones_DoubleClick"),
                                                                     Sub(d)
                                                                         name = F.Field(Of Control)(d, "xFechaFin").Text
                                                                         amount = F.Field(Of Control)(d, "xImporte").Text
                                                                     End Sub))
            ' The dialog shows the end date in the short date format.
            Assert.Equal(found(1).FechaFin.ToString("d"), name)
            ' The fine as the printed report gives it.
            Assert.Equal(found(1).ImporteSancion, amount)
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Surname, shown.Single().Rows)
            Assert.Contains(amount, shown.Single().Rows)
            ' The print added no message, so only the first click's text remains.
            Assert.Single(Dialogs.Texts)
            ' One day on the slider: only the night after the first day.
            SetValue(frm, "iTrackBar", 1)
            ' With one day selected, the label switches to its singular text.
            Assert.Equal(R.frmInfraccionesLocal.UnDia, F.Field(Of DevExpress.XtraLayout.LayoutControlItem)(frm, "iDiasSeleccion").Text)
            F.Raise(frm, "btnAnalize_Click")
            ' Worked: one day from First covers only the night that ends at 06:00 on Day(1).
            Assert.Equal(TachoFiles.Day(1).AddHours(6), Rows(frm, "gridInfracciones").Cast(Of DigitalRules.Infraccion).Single().FechaFin)
        End Using
    End Sub

    ''' <summary>Calls a handler with the given control as its sender (grid views hand themselves).</summary>
    Private Shared Sub RaiseFrom(ByVal frm As Form, ByVal handler As String, ByVal sender As Object)
        ' The handler is looked up among non-public instance methods only. Invoke wraps anything
        ' the handler throws in a TargetInvocationException, which is unwrapped here so a failure
        ' shows the handler's own message.
        Dim m As Reflection.MethodInfo = frm.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Try
            m.Invoke(frm, New Object() {sender, EventArgs.Empty})
        Catch ex As Reflection.TargetInvocationException
            Throw New InvalidOperationException(ex.InnerException.Message, ex.InnerException)
        End Try
    End Sub

    ''' <summary>Focuses the row of a disc list whose disc matches, and clicks it.</summary>
    Private Shared Function Pick(ByVal frm As Form, ByVal match As Func(Of DigitalData.Reports.Disk, Boolean)) As DigitalData.Reports.Disk
        ' Works on the disc list named GridViewDies. Rows that are not Disk objects are skipped.
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = F.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridViewDies")
        For h As Integer = 0 To view.RowCount - 1
            Dim d As DigitalData.Reports.Disk = TryCast(view.GetRow(h), DigitalData.Reports.Disk)
            If d Is Nothing OrElse Not match(d) Then Continue For
            ' The row is focused first, then the click handler is invoked directly with the view
            ' as sender.
            view.FocusedRowHandle = h
            RaiseFrom(frm, "GridView1_Click", view)
            Return d
        Next
        ' Throws when no row matches, so a test never continues with nothing picked.
        Throw New InvalidOperationException("No such disc in the list")
    End Function

    ''' <summary>
    ''' An analogue disc of this module's driver and vehicle, 06:00-11:00, saved as the program's disc
    ''' import does: work at 6 and driving at 7, or the activities given as hour, activity, hour...
    ''' </summary>
    Private Shared Function AnalogDisc(ByVal day As Date, ParamArray hourAndActivity() As Integer) As Integer
        ' With no pairs given, the disc has work at 06:00 and driving from 07:00. Pairs are read
        ' two at a time, so the array needs an even length.
        If hourAndActivity.Length = 0 Then hourAndActivity = {6, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Trabajo, 7, DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccion}
        Dim acts As New DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecordCollection
        For i As Integer = 0 To hourAndActivity.Length - 1 Step 2
            ' Each pair becomes an activity record at day plus the hour, in the driver slot with
            ' the card inserted.
            acts.Add(New DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecord(day.AddHours(hourAndActivity(i)), CType(hourAndActivity(i + 1), DigitalTacho.FileTGD.Dictionary.eActivitatInfo), DigitalTacho.FileTGD.Dictionary.eDrivingMode.Solitario, DigitalTacho.FileTGD.Dictionary.eCardState.Insertada, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Driver, False))
        Next
        Dim user As DigitalData.UserInfo = Obrator.App.GetInstance.User
        ' The disc runs from 6 * 3600 s to 11 * 3600 s, that is 06:00 to 11:00, with kilometres
        ' from 200000 to 200300.
        DigitalData.ImportFileTGD.ImportAnalogDisc(user, user.IdOrg, day, IdVeh, IdXof, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Driver,
                                                   6 * 3600, 11 * 3600, 200000, 200300, 14, 0, 14, 0, 0, 60, 0, 240, acts)
        ' Read back as the highest Id among the driver's discs with IdFileC -1. That is the disc
        ' just imported, as long as no other such disc is added in between.
        Return CInt(Scalar("SELECT MAX(Id) FROM DTDSK WHERE IdFileC=-1 AND IdXOF=@p0", IdXof))
    End Function

    <Fact>
    Public Sub MantDiscosDrawsTheDriversDaySumsItPrintsItAndEditsAndDeletesAnAnalogueDisc()
        ' This day falls before the cutoff of the count at the end, so that count sees only this
        ' disc.
        Dim analogDay As New Date(2024, 3, 4)
        Dim analog As Integer = AnalogDisc(analogDay)
        Using frm As Obrator.mantDiscos = Open(New Obrator.mantDiscos)
            ' Nothing searched yet: printing the day asks for a day with data.
            F.Raise(frm, "SimpleButton1_Click")
            ' Open cleared Dialogs, so this single text is the message for printing with no day
            ' chosen.
            Assert.Equal(R.Mensajes.SeleccionarDiasConDatosPanelIzquierda, Dialogs.Texts.Single())
            SetValue(frm, "iConductor", IdXof)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last)
            F.Raise(frm, "btnOk_Click")
            Dim days As List(Of DigitalData.Reports.Disk) = Rows(frm, "gridDies").Cast(Of DigitalData.Reports.Disk).ToList()
            ' 405 minutes is 6 h 45 min of driving, and there is one such disc per data day.
            Assert.Equal(TachoFiles.Days, days.Where(Function(d) d.TotalMinutesDrive = 405).Count)
            ' Pick focuses the Day(1) disc that has driving and runs the list's click handler,
            ' which must draw the disc image.
            Pick(frm, Function(d) d.DateDisk = TachoFiles.Day(1) AndAlso d.TotalMinutesDrive > 0)
            Assert.NotNull(F.Field(Of PictureBox)(frm, "imgDisc").Image)
            ' The edit button stays hidden for this disc read from the card.
            Assert.False(F.Field(Of Control)(frm, "btnEditDisk").Visible)
            ' The day report: its title, a caption row over a value row for the day and for the day's
            ' sums, then the heading of its activities.
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "SimpleButton1_Click"))
            ' The CSV export is split into its non-empty lines, with both CR and LF counting as
            ' breaks.
            Dim day As String() = shown.Single().Rows.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Contains(Surname, day(0))
            Assert.Equal({"Fecha;Inicio;Fin;Km", "Conducción;Trabajo;Disponibilidad;Descanso", "Duración;Hora;Actividad"}, {day(1), day(3), day(5)})
            Assert.StartsWith("06:45;", day(4))
            Dim acts As List(Of Obrator.Activitat) = Rows(frm, "gridActividades").Cast(Of Obrator.Activitat).ToList()
            ' The two driving activities last 04:00 (06:30-10:30) and 02:45 (11:15-14:00).
            Assert.Equal({"04:00", "02:45"}, acts.Where(Function(a) a.IdActivitat = DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccion).Select(Function(a) a.Temps))
            Dim pie As DevExpress.XtraCharts.Series = F.Field(Of DevExpress.XtraCharts.ChartControl)(frm, "mChartControl").Series(0)
            ' The pie's first point is driving, at 405 minutes.
            Assert.Equal(405.0, pie.Points(0).Values(0))
            ' 1440 minutes is a whole day, so the pie's points share out every minute of it.
            Assert.Equal(1440.0, pie.Points.Cast(Of DevExpress.XtraCharts.SeriesPoint).Sum(Function(p) p.Values(0)))
            ' A second print, of the list, must carry the plate.
            Assert.Contains(Plate, Previews.Take(Sub() F.Raise(frm, "btnPrint_Click")).Single().Rows)

            ' The analogue disc: edited (its final km) and then deleted.
            SetValue(frm, "iDataInicial", analogDay)
            SetValue(frm, "iDataFinal", analogDay)
            F.Raise(frm, "btnOk_Click")
            Pick(frm, Function(d) d.Id = analog)
            ' Picking the analogue disc by its Id shows the edit button, unlike the card's disc.
            Assert.True(F.Field(Of Control)(frm, "btnEditDisk").Visible)
            Dialogs.Clear()
            ' Modal.Take catches the analogue disc dialog opened by the edit button. The dialog
            ' must show 200300, the final km saved by AnalogDisc, and it saves 200350 through its
            ' save handler.
            Assert.True(Modal.Take(Of Obrator.mantDiscosAnalogicos)(Sub() F.Raise(frm, "btnEditDisk_Click"),
                Sub(d)
                    Assert.Equal(200300, CInt(F.Field(Of DevExpress.XtraEditors.BaseEdit)(d, "iKmsFinales").EditValue))
                    F.Field(Of DevExpress.XtraEditors.BaseEdit)(d, "iKmsFinales").EditValue = 200350
                    F.Raise(d, "btnGrabarClick")
                End Sub))
            ' The disc is picked again by its day after the edit, and the list row now carries the
            ' new km.
            Dim edited As DigitalData.Reports.Disk = Pick(frm, Function(d) d.DateDisk = analogDay)
            ' Worked: 200350 - 200000 = 350.
            Assert.Equal(350, edited.EndKms - edited.BeginKms)
            ' Cleared so that the delete messages below are read without texts left over from the
            ' edit.
            Dialogs.Clear()
            F.Raise(frm, "btnDeleteDisk_Click")
            ' The last two texts must be the question before the deletion and the message after
            ' it. They are taken from the end, so any earlier texts don't matter.
            Assert.Equal({R.resDiscosAnalogicos.Question_EliminarDisco, R.resDiscosAnalogicos.Message_DiscoEliminado}, Dialogs.Texts.Skip(Dialogs.Texts.Count - 2))
            ' No disc of the driver dated before the cutoff remains, so the analogue disc is gone
            ' from DTDSK.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM DTDSK WHERE IdXOF=@p0 AND DateDisk < '2024-06-01'", IdXof)))
        End Using
    End Sub

    <Fact>
    Public Sub MantDiscosVehDrawsTheVehiclesDaySumsAndPrintsIt()
        Using frm As Obrator.mantDiscosVeh = Open(New Obrator.mantDiscosVeh)
            ' A vehicle's external code that matches nobody: the program's message.
            SetValue(frm, "iExternalCodeV", "NADIE-" & Plate)
            F.Raise(frm, "btnOk_Click")
            ' Open cleared Dialogs, so Single isolates the text shown for the unknown vehicle
            ' code.
            Assert.Equal(R.mensajesValidacion.ExternalCodeC_Incorrecte, Dialogs.Texts.Single())
            SetValue(frm, "iExternalCodeV", "")
            SetValue(frm, "iVehiculo", IdVeh)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last)
            F.Raise(frm, "btnOk_Click")
            Dim days As List(Of DigitalData.Reports.Disk) = Rows(frm, "gridDies").Cast(Of DigitalData.Reports.Disk).ToList()
            ' There must be one row of this vehicle with 405 minutes of driving per data day.
            Assert.Equal(TachoFiles.Days, days.Where(Function(d) d.IdVEH = IdVeh AndAlso d.TotalMinutesDrive = 405).Count)
            Pick(frm, Function(d) d.DateDisk = TachoFiles.Day(1) AndAlso d.TotalMinutesDrive > 0)
            Assert.NotNull(F.Field(Of PictureBox)(frm, "imgDisc").Image)
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "SimpleButton1_Click"))
            ' The day print of the vehicle's disc shows its 06:45 of driving.
            Assert.Contains("06:45", shown.Single().Rows)
            Dim pie As DevExpress.XtraCharts.Series = F.Field(Of DevExpress.XtraCharts.ChartControl)(frm, "mChartControl").Series(0)
            Assert.Equal(405.0, pie.Points(0).Values(0))
            shown = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Plate, shown.Single().Rows)

            ' A vehicle whose first day has no end on the driver's card: that day's end is
            ' simulated, and its preview line lists the driver's incidents of the day.
            Dim other As Integer = IncidentCard()
            SetValue(frm, "iVehiculo", other)
            F.Raise(frm, "btnOk_Click")
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = F.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridViewDies")
            Dim lines As New List(Of String)
            For h As Integer = 0 To view.RowCount - 1
                Dim d As DigitalData.Reports.Disk = TryCast(view.GetRow(h), DigitalData.Reports.Disk)
                If d Is Nothing Then Continue For
                ' Each data row's preview text is produced by invoking the private handler
                ' directly with fresh event args, then read back from those args.
                Dim e As New DevExpress.XtraGrid.Views.Grid.CalcPreviewTextEventArgs(h, d, "")
                frm.GetType().GetMethod("GridView1_CalcPreviewText", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, New Object() {view, e})
                ' Each line holds the disc's day of the month, the word simulated when its end
                ' date is simulated, and then the preview text.
                lines.Add(d.DateDisk.ToString("dd") & If(d.IsSimulateEndDate, " simulated ", " ") & e.PreviewText)
            Next
            ' The card's event of the first day (5: card inserted while driving, 10:00-10:05).
            Dim insertedWhileDriving As String = DigitalData.Reports.Incidencia.GetTextosIncidencia()(5)
            ' There are three rows. Only the first is simulated, and it lists the card event with
            ' its times and a line break. The other two have empty preview text.
            Assert.Equal({"10 simulated " & insertedWhileDriving & "(10:00-10:05)" & vbCrLf, "11 ", "12 "}, lines)
        End Using
    End Sub

    ''' <summary>
    ''' A driver card of another driver and vehicle whose first vehicle record has no end (nor an end
    ''' place), integrated as the program integrates a download; the vehicle's id.
    ''' </summary>
    Private Shared Function IncidentCard() As Integer
        Dim bytes As Byte() = TachoFiles.DriverCard(1)
        bytes = AnalysisData.Replace(bytes, TachoFiles.CardNumber14, "55500044455566")
        bytes = AnalysisData.Replace(bytes, TachoFiles.Surname, "RUIZ SANCHEZ")
        bytes = AnalysisData.Replace(bytes, TachoFiles.Plate, "5555JSM")
        Dim begin As Date = TachoFiles.Day(0).AddMinutes(TachoFiles.BeginMinute), [end] As Date = TachoFiles.Day(0).AddMinutes(TachoFiles.EndMinute)
        ' The first vehicle record keeps its begin time, while its end time is overwritten with
        ' four zero bytes.
        bytes = AnalysisData.Replace(bytes, New TachoFiles.Writer().Time(begin).Time([end]).ToArray(), New TachoFiles.Writer().Time(begin).Zero(4).ToArray())
        ' In the bytes made of the end time, a byte of 1 and the Spain code, the 1 becomes 0.
        bytes = AnalysisData.Replace(bytes, New TachoFiles.Writer().Time([end]).U8(1).U8(TachoFiles.Spain).ToArray(), New TachoFiles.Writer().Time([end]).U8(0).U8(TachoFiles.Spain).ToArray())
        AnalysisData.Integrate("C_5550004445556601_E_20240613_0800.TGD", bytes)
        ' The vehicle row is found by the plate written into the card above.
        Return CInt(Scalar("SELECT Id FROM DTVEH WHERE Matricula=@p0", "5555JSM"))
    End Function

    Private Shared Function CellColour(ByVal frm As Form, ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal handle As Integer) As Color
        ' The due-date column of the downloads grid.
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = F.Field(Of DevExpress.XtraGrid.Columns.GridColumn)(frm, "colDataProximaDescarga")
        ' Fresh style args for the given row and column, with a new appearance object, so only the
        ' handler can set the colour.
        Dim e As New DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs(handle, column, DevExpress.XtraGrid.Views.Base.GridRowCellState.Dirty, New DevExpress.Utils.AppearanceObject)
        Dim m As Reflection.MethodInfo = frm.GetType().GetMethod("GridView1_RowCellStyle", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' The private style handler is called directly with the view as sender. Its choice lands
        ' in e.Appearance and is read back as the fore colour without any painting.
        m.Invoke(frm, New Object() {view, e})
        Return e.Appearance.ForeColor
    End Function

End Class
