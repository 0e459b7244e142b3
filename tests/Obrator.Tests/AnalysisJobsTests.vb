Imports F = Obrator.Tests.ProgramHarness
Imports R = Obrator.My.Resources

''' <summary>
''' The analysis, query and chart jobs, each from the form its menu handler opens, on the card and
''' vehicle unit of AnalysisData; each print ends in the preview, read and closed by Previews.
''' </summary>
Public Class AnalysisJobsTests

    Public Sub New()
        AnalysisData.Ensure()
    End Sub

    Private Shared Sub SetValue(ByVal frm As Form, ByVal control As String, ByVal value As Object)
        F.Field(Of DevExpress.XtraEditors.BaseEdit)(frm, control).EditValue = value
    End Sub

    Private Shared Function Grid(ByVal frm As Form, ByVal control As String) As DevExpress.XtraGrid.GridControl
        Return F.Field(Of DevExpress.XtraGrid.GridControl)(frm, control)
    End Function

    Private Shared Function Rows(ByVal frm As Form, ByVal control As String) As IList
        Return CType(Grid(frm, control).DataSource, IList)
    End Function

    <Fact>
    Public Sub J14_OutFerryListsTheDriversFerryCrossingAndPrintsIt()
        Using frm As Obrator.OutFerry = Open(New Obrator.OutFerry)
            SetValue(frm, "iConductor", IdXof)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last.AddDays(1))
            F.Raise(frm, "btnOk_Click")
            Dim ferry As DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod = CType(Rows(frm, "gridForm").Cast(Of Object).Single(), DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)
            Assert.Equal(TachoFiles.Day(1).AddHours(15), ferry.BeginDate)
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Card14, shown.Single().Rows)
            ' An external code nobody has: no rows, printing off, no message.
            SetValue(frm, "iExternalCodeD", "NADIE-" & Card14)
            F.Raise(frm, "btnOk_Click")
            Assert.Null(Grid(frm, "gridForm").DataSource)
            Assert.False(F.Field(Of Control)(frm, "btnPrint").Enabled)
            Assert.Empty(Dialogs.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub J16_KmsPorVehiculoListsTheVehicleAndItsDriverAndPrintsThem()
        Using frm As Obrator.KmsPorVehiculo = Open(New Obrator.KmsPorVehiculo)
            SetValue(frm, "iVehiculo", IdVeh)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last)
            F.Raise(frm, "btnOk_Click")
            Dim used As List(Of DigitalData.Reports.UsedVehByXOF) = Rows(frm, "gridForm").Cast(Of DigitalData.Reports.UsedVehByXOF).ToList()
            Assert.Contains(used, Function(u) u.IdXof = IdXof AndAlso u.EndKms - u.BeginKms = TachoFiles.KmDay)
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Plate, shown.Single().Rows)
            ' A driver's external code that matches nobody: the program's message.
            SetValue(frm, "iExternalCodeD", "NADIE-" & Card14)
            F.Raise(frm, "btnOk_Click")
            Assert.Equal(R.mensajesValidacion.ExternalCodeC_Incorrecte, Dialogs.Texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub J15_ActividadesDesconocidasListsTheDriversUnknownPeriodsAndPrintsThem()
        Using frm As Obrator.frmActividadesDesconocidas = Open(New Obrator.frmActividadesDesconocidas)
            SetValue(frm, "iConductor", IdXof)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last)
            F.Raise(frm, "btnOk_Click")
            Dim unknown As List(Of Obrator.ActividadConDisco) = Rows(frm, "GridActividadesDesconocidas").Cast(Of Obrator.ActividadConDisco).ToList()
            Assert.NotEmpty(unknown)
            Assert.All(unknown, Sub(u) Assert.Equal(IdXof, u.DiscoDesconocido.IdXof))
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Surname, shown.Single().Rows)
            ' A range that ends before it starts: nothing to show, printing off.
            SetValue(frm, "iDataInicial", Last)
            SetValue(frm, "iDataFinal", First.AddDays(-30))
            F.Raise(frm, "btnOk_Click")
            Assert.Null(Grid(frm, "GridActividadesDesconocidas").DataSource)
            Assert.False(F.Field(Of Control)(frm, "btnPrint").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub J17_TiemposEfectivosSumsTheDriversDaysAndPrintsThem()
        Using frm As Obrator.TiemposEfectivos = Open(New Obrator.TiemposEfectivos)
            SetValue(frm, "iConductor", IdXof)
            SetValue(frm, "iDataInicial", First)
            SetValue(frm, "iDataFinal", Last)
            F.Raise(frm, "btnOk_Click")
            Dim days As List(Of DigitalData.Reports.DiskCollection.TiempoEfectivoItem) = Rows(frm, "gridForm").Cast(Of DigitalData.Reports.DiskCollection.TiempoEfectivoItem).ToList()
            Assert.All(days, Sub(d) Assert.Contains(Card14, d.CardDriver))
            ' Driving 06:30-10:30 and 11:15-14:00 each day: 6 h 45 min, all of it by day.
            Dim driven As List(Of DigitalData.Reports.DiskCollection.TiempoEfectivoItem) = days.Where(Function(d) d.BeginDate = "06:00").ToList()
            Assert.Equal(TachoFiles.Days, driven.Count)
            Assert.All(driven, Sub(d) Assert.Equal(New TimeSpan(6, 45, 0), d.TotalMinutesDriveDay.TimeOfDay))
            Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click"))
            Assert.Contains(Plate, shown.Single().Rows)
            ' A driver's external code that matches nobody: the program's message.
            SetValue(frm, "iExternalCodeD", "NADIE-" & Card14)
            F.Raise(frm, "btnOk_Click")
            Assert.Equal(R.mensajesValidacion.ExternalCodeC_Incorrecte, Dialogs.Texts.Single())
        End Using
    End Sub

    <Fact>
    Public Sub J29_ProximasDescargasColoursTheDueDownloadsByTheSettingsAndPrintsThem()
        Dim s As Obrator.My.MySettings = Obrator.My.MySettings.Default
        Dim keep As Integer = s.Option_ShowInfoVEH
        ' The vehicle unit was downloaded on the 13th: its next download falls due "middle" days from today.
        s.Option_ShowInfoVEH = CInt(DateDiff(DateInterval.Day, TachoFiles.Day(TachoFiles.Days), Today)) + s.Option_ShowInfoMiddle
        Try
            Using frm As Obrator.frmProximasDescargas = Open(New Obrator.frmProximasDescargas)
                Dim view As DevExpress.XtraGrid.Views.Grid.GridView = F.Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(frm, "GridViewDescargas")
                Dim handle As Integer = -1, driver As Integer = -1
                For h As Integer = 0 To view.RowCount - 1
                    Dim d As String = CStr(CallByName(view.GetRow(h), "Description", CallType.Get))
                    If d = Plate Then handle = h
                    If d.Contains(Surname) Then driver = h
                Next
                Assert.True(handle >= 0 AndAlso driver >= 0)
                Assert.Equal(s.Option_ShowInfoMiddle, CInt(CallByName(view.GetRow(handle), "Days", CallType.Get)))
                view.FocusedRowHandle = driver
                Assert.Equal(Obrator.Common.ColorMedium, CellColour(frm, view, handle))
                ' The driver card, overdue for years: the highest colour.
                view.FocusedRowHandle = handle
                Assert.Equal(Obrator.Common.ColorHigh, CellColour(frm, view, driver))
                Dim shown As List(Of Previews.Page) = Previews.Take(Sub() F.Raise(frm, "btnImprimir_Click"))
                Assert.Contains(Plate, shown.Single().Rows)
            End Using
        Finally
            s.Option_ShowInfoVEH = keep
        End Try
    End Sub

    Private Shared Function CellColour(ByVal frm As Form, ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal handle As Integer) As Color
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = F.Field(Of DevExpress.XtraGrid.Columns.GridColumn)(frm, "colDataProximaDescarga")
        Dim e As New DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs(handle, column, DevExpress.XtraGrid.Views.Base.GridRowCellState.Dirty, New DevExpress.Utils.AppearanceObject)
        Dim m As Reflection.MethodInfo = frm.GetType().GetMethod("GridView1_RowCellStyle", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        m.Invoke(frm, New Object() {view, e})
        Return e.Appearance.ForeColor
    End Function

End Class
