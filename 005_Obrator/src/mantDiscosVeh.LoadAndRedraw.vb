' Lists the driver-activity disks that match the chosen responsible person, fleet, vehicle and
' date range, and shows the focused one as a disc image, a table of activities or a 3D pie chart
' of the day. The OK button runs getParametersFromUser to copy the filters into the m_ fields, and
' then ReloadData reads the disks, sorts them and calls SelectRowAndDraw. SelectRowAndDraw stores
' the focused row's Id in m_IdDisk, which RedrawDisc and RefillTable then read, and it draws only
' the tab that is showing unless showAll is passed. The constructor that takes a DiskSummary locks
' the filters and runs the search straight away. Option Compare Text makes string comparisons in
' this file case-insensitive, such as the check against "24:00".
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DigitalData

Imports Ixtavex.Common.Idioma
Imports Ixtavex.Security

Partial Public Class mantDiscosVeh
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared application instance; its User is passed to every data read and disk load below.
    ''' </summary>
    Private myApp As App = App.GetInstance
  ''' <summary>
  ''' Stays Other for the plain constructor; the DiskSummary constructor switches it to Diary.
  ''' </summary>
  Private mode As Modes = Modes.Other

    ''' <summary>
    ''' Filter defaults (all fleets, all contacts, vehicle 0); getParametersFromUser overwrites all
    ''' three before each ReloadData.
    ''' </summary>
    Private m_Flota As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.TODAS
    Private m_Responsable As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.TODOS
    Private m_Vehicle As Integer = 0

    ''' <summary>
    ''' DefineScreen reads this flag to pick the last FillCombo argument, so it must be set before
    ''' DefineScreen runs.
    ''' </summary>
    Private m_OrigenCalendari As Boolean = False

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        DefineScreen()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
    ''' <summary>
    ''' Opens on a single disk day: both dates become the disk date and the filter controls are
    ''' disabled. The vehicle combo item whose value equals IdXof is selected, and then the search
    ''' runs. If no item matches, the vehicle combo keeps whatever selection DefineScreen left.
    ''' </summary>
    Public Sub New(ByVal diskSummary As DigitalData.Reports.DiskSummary)
        Dim m_IdXOF As Integer
        Dim m_DataDisc As DateTime
        mode = Modes.Diary
        m_OrigenCalendari = True
        InitializeComponent()
        DefineScreen()
        Me.iFlota.Enabled = False
        Me.iVehiculo.Enabled = False
        Me.iDataInicial.Enabled = False
        Me.iDataFinal.Enabled = False
        Me.btnOk.Enabled = False

        Me.LayoutControlGroup4.Enabled = False
        Me.iResponsable.Enabled = False

        m_IdXOF = diskSummary.IdXof
        m_DataDisc = diskSummary.DiskDate

        Me.iDataInicial.EditValue = m_DataDisc
        Me.iDataFinal.EditValue = m_DataDisc

        Dim item As DevExpress.XtraEditors.Controls.ImageComboBoxItem


        ' Runs after DefineScreen because DefineScreen is what fills the vehicle combo.
        For Each item In iVehiculo.Properties.Items
            If CInt(item.Value) = m_IdXOF Then
                Me.iVehiculo.SelectedItem = item
                Exit For
            End If
        Next
        ' Calls the handler directly, so the search still runs even though btnOk was disabled
        ' above.
        Me.btnOk_Click(Me, System.EventArgs.Empty)


    End Sub

    ''' <summary>
    ''' Applies the styles, sets the start date to one month back, fills the responsible, fleet and
    ''' vehicle combos, labels the interval radio buttons and hides the fourth tab. Any exception
    ''' ends the setup at that step without a message.
    ''' </summary>
    Private Sub DefineScreen()
        Dim _iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit

        Try
            Estil.FormObsolete(Me, True)
            Estil.Look(mDefaultLookAndFeel)
            Estil.GridObsolete(Me.gridDies, Me.GridViewDies)
            Estil.GridObsolete(Me.gridActividades, Me.GridViewActividades)
            Estil.DateEdit(Me.iDataInicial)
            Estil.DateEdit(Me.iDataFinal)
            GridViewDies.OptionsView.AutoCalcPreviewLineCount = True
            GridViewDies.OptionsView.ShowPreview = True
            GridViewDies.OptionsView.ShowVertLines = False

            Me.iDataInicial.EditValue = Today.AddMonths(-1)
            Me.GridViewActividades.OptionsView.ShowIndicator = False

            '--- segueix les recomanacions anant cap a iResponsable 
            _iResponsable = Me.iResponsable
            ' The control is passed through a local and then written back, so the field holds
            ' whatever the local refers to after Fill.
            UI.Contacto.Fill(_iResponsable, True, True)
            Me.iResponsable = _iResponsable


            FillComboFlota()

            ' The last FillCombo argument is True only when the form was opened from a
            ' DiskSummary.
            If m_OrigenCalendari Then
                Vehiculo.FillCombo(Me.iVehiculo, DigitalData.Dominio.Flota.TODAS, DigitalData.Dominio.Vehiculo.eVehicleType.Null, True)
            Else
                Vehiculo.FillCombo(Me.iVehiculo, DigitalData.Dominio.Flota.TODAS, DigitalData.Dominio.Vehiculo.eVehicleType.Null, False)
            End If

            Me.LayoutControlGroup4.Expanded = False

            ' Indexes 0 to 4 here are the same SelectedIndex values that
            ' RadioGroup_EditValueChanged passes to SetGroupInterval.
            RadioGroup.Properties.Items.Item(0).Description = My.Resources.ObratorLocal.Nada
            RadioGroup.Properties.Items.Item(1).Description = My.Resources.ReportsLocal.week
            RadioGroup.Properties.Items.Item(2).Description = My.Resources.ReportsLocal.month
            RadioGroup.Properties.Items.Item(3).Description = My.Resources.ObratorLocal.XOF
            RadioGroup.Properties.Items.Item(4).Description = My.Resources.ObratorLocal.VEH


            ' Tab index 3 is hidden, so only the first three tabs can be focused by
            ' SelectRowAndDraw.
            Me.TabControl.TabPages.Item(3).Hide()

            Me.WebBrowserMap.ScrollBarsEnabled = False
            Me.WebBrowserMap.ScriptErrorsSuppressed = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ckMergeCells_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckMergeCells.CheckStateChanged

        ' Cell merging in the disk grid follows the checkbox.
        If Me.ckMergeCells.Checked = True Then
            Me.GridViewDies.OptionsView.AllowCellMerge = True
        Else
            Me.GridViewDies.OptionsView.AllowCellMerge = False
        End If

    End Sub

    ''' <summary>
    ''' Resets m_IdDisk to -1 before the read, so no disk id from the previous result stays
    ''' selected. Rows are read with the current m_ filters and sorted by DateDisk and then
    ''' BeginSeconds, ascending, and the focused row is then drawn.
    ''' </summary>
    Private Sub ReloadData()

        m_IdDisk = -1

        Dim tmp As DigitalData.Reports.DiskCollection
        tmp = DigitalData.Reports.DiskCollection.DoRead(myApp.User, True, Me.m_DataInicial, Me.m_DataFinal, Me.m_Responsable, DigitalData.Dominio.Flota.TODAS, -1, Me.m_Flota, Me.m_Vehicle)

        Me.gridDies.DataSource = tmp

        Dim v As DevExpress.XtraGrid.Views.Grid.GridView
        ' Columns are looked up by name through the focused view, while the sort is applied to
        ' GridViewDies.
        v = Me.gridDies.FocusedView

        Me.GridViewDies.SortInfo.ClearAndAddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() { _
             New DevExpress.XtraGrid.Columns.GridColumnSortInfo(v.Columns("DateDisk"), DevExpress.Data.ColumnSortOrder.Ascending), _
         New DevExpress.XtraGrid.Columns.GridColumnSortInfo(v.Columns("BeginSeconds"), DevExpress.Data.ColumnSortOrder.Ascending)})


        SelectRowAndDraw(Me.GridViewDies)

    End Sub

    ''' <summary>
    ''' Shows a wait cursor while loading. If getParametersFromUser returns False, the cursor is
    ''' restored and the grid keeps its old rows.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        If Not Me.getParametersFromUser() Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        ReloadData()

        ' ReloadData has already drawn the focused row, so this call draws it a second time.
        SelectRowAndDraw(Me.GridViewDies)


        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the filters into the m_ fields ReloadData uses. A typed external code stands for the
    ''' vehicle combo; when it matches no vehicle the message is shown here and False returned.
    ''' </summary>
    Private Function getParametersFromUser() As Boolean
        ' CInt needs each combo's EditValue to be numeric; the cached lookups then turn the ids
        ' into domain objects.
        m_Responsable = Dominio.Contacto.Cache.All.FindById(CInt(Me.iResponsable.EditValue))
        m_Flota = Dominio.Flota.Cache.All.FindById(CInt(Me.iFlota.EditValue))
        m_Vehicle = CInt(Me.iVehiculo.EditValue)
        ' A non-empty external code takes the place of the vehicle combo value.
        If Not String.IsNullOrEmpty(Me.iExternalCodeV.Text) Then
            Dim oVehiculo As DigitalData.Dominio.Vehiculo = DigitalData.Dominio.Vehiculo.FindByExternalCodeV(Me.iExternalCodeV.Text)
            If oVehiculo Is Nothing Then
                MsgBox(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte, MsgBoxStyle.Exclamation)
                Return False
            End If
            m_Vehicle = oVehiculo.Id
        End If
        Me.m_DataInicial = CDate(Me.iDataInicial.EditValue)
        Me.m_DataFinal = CDate(Me.iDataFinal.EditValue)
        Return True
    End Function

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim objEstil As New EstilReportsGrid
        Dim strTitle As String

        ' Nothing is printed if a date box is empty or does not hold a date.
        Dim dIni, dFin As Date
        If Not Date.TryParse(Me.iDataInicial.Text, dIni) OrElse Not Date.TryParse(Me.iDataFinal.Text, dFin) Then Exit Sub
        ' The title shows both dates in the short date format of the current culture.
        strTitle = String.Format(My.Resources.FormsLocal.resumDiscs, dIni.ToShortDateString, dFin.ToShortDateString)

        ' The title and style are applied first, then the document is built and handed to the
        ' preview.
        Call objEstil.EstandardFormat(strTitle, Me.PrintableComponentLink1)
        Call Me.PrintableComponentLink1.CreateDocument()
        DigitalReports.Util.PreviewReport(Me.PrintingSystem1)
    End Sub
    ''' <summary>
    ''' Changing the fleet refills the vehicle combo, so it only offers vehicles of that fleet and
    ''' responsible person.
    ''' </summary>
    Private Sub iFlota_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged
        FillComboVehiculo()
    End Sub
    ''' <summary>
    ''' The last FillCombo argument is the inverse of the VerSoloConductoresEmpresa setting. If
    ''' filling throws for any reason, the fleet-without-vehicles message is shown.
    ''' </summary>
    Private Sub FillComboVehiculo()
        Try
            Vehiculo.FillCombo(Me.iVehiculo, Dominio.Contacto.Cache.All.FindById(Me.iResponsable.EditValue), Dominio.Flota.Cache.All.FindById(CType(Me.iFlota.EditValue, Integer)), DigitalData.Dominio.Vehiculo.eVehicleType.Null, Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Switching tabs changes mouse capture, and the newly visible tab is then drawn, because
    ''' SelectRowAndDraw draws only the tab that can take focus.
    ''' </summary>
    Private Sub XtraTabControl1_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl.MouseCaptureChanged
        SelectRowAndDraw(Me.GridViewDies)
    End Sub
    ''' <summary>
    ''' Shows the Conductor column only when the box is fully checked; the indeterminate state hides
    ''' it.
    ''' </summary>
    Private Sub ckShowDriver_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckShowDriver.CheckedChanged
        If Me.ckShowDriver.CheckState = CheckState.Checked Then
            Me.Conductor.Visible = True
        Else
            Me.Conductor.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The same rule applies to the Matricula column.
    ''' </summary>
    Private Sub ckShowVehicle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckShowVehicle.CheckedChanged
        If Me.ckShowVehicle.CheckState = CheckState.Checked Then
            Me.Matricula.Visible = True
        Else
            Me.Matricula.Visible = False
        End If

    End Sub

    Private Sub RadioGroup_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioGroup.EditValueChanged
        SetGroupInterval(Me.RadioGroup.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Draws only the visible tab. Width 0 and Black are ignored because that branch uses the image
    ''' size and the form's BackColor.
    ''' </summary>
    Private Sub SelectRowAndDraw(ByVal sender As Object)
        SelectRowAndDraw(sender, False, 0, Color.Black)
    End Sub

    ''' <summary>
    ''' The image path is built from the XOF folder setting, the disk date, the plate and the card
    ''' number. A scanned image saved at that path is preferred; otherwise the disk is drawn for
    ''' m_IdDisk. Both images are zoomed to fit the picture box.
    ''' </summary>
    Private Sub RedrawDisc(ByVal dsk As DigitalTacho.DrawDisk.Disco, ByVal width As Integer, ByVal height As Integer, ByVal graphicColor As Color)

        m_imgAnalogDisk = GestorPaths.GetDestinationImageDisc(My.Settings.path_XOF, dsk.FechaDisco, dsk.Matricula, dsk.CardNumber14)

        If File.Exists(m_imgAnalogDisk) Then
            Me.imgDisc.Image = Util.GetImage(m_imgAnalogDisk)
            Me.imgDisc.SizeMode = PictureBoxSizeMode.Zoom
        Else
            Me.imgDisc.Image = GetDrawnDisk(width, height, m_IdDisk, dsk.FechaDisco, dsk.IdConductor, graphicColor)
            Me.imgDisc.SizeMode = PictureBoxSizeMode.Zoom
        End If
    End Sub

    ''' <summary>
    ''' Reads HoraFinal from the focused row and fills the table up to that moment of the disk's
    ''' day.
    ''' </summary>
    Private Sub RefillTable(ByVal view As DevExpress.XtraGrid.Views.Base.ColumnView, ByVal dsk As DigitalTacho.DrawDisk.Disco)
        Dim hour As String
        Dim dt1 As DateTime

        ' Setting FocusedColumn moves the grid's focused cell, so the user's focused column
        ' changes too.
        view.FocusedColumn = view.Columns("HoraFinal")
        hour = CStr(view.FocusedValue)
        ' CDate cannot parse 24:00 as a time of day, so the end of the day is clamped to one
        ' second before midnight.
        If hour = "24:00" Then hour = "23:59:59"
        ' The time of day is added to the disk's date, whatever the current culture. For example,
        ' a disk with end time 24:00 becomes that same day at 23:59:59.
        dt1 = dsk.FechaDisco.Date.Add(CDate(hour).TimeOfDay)

        FillTable(m_IdDisk, dt1)
    End Sub
    ''' <summary>
    ''' Uses the driver (IdXOF) and the date of the focused row, so the chart sums every disk of
    ''' that driver on that day, not only the focused disk.
    ''' </summary>
    Private Sub RedrawGraphic(ByVal view As DevExpress.XtraGrid.Views.Base.ColumnView)

        Dim dateDisk As DateTime
        Dim idXOF As Integer
        Dim acts As New sumActivities

        view.FocusedColumn = view.Columns("IdXOF")
        idXOF = CType(view.FocusedValue, Integer)
        view.FocusedColumn = view.Columns("DateDisk")
        dateDisk = CType(view.FocusedValue, DateTime)

        acts = getTotalActivitiesDay(idXOF, dateDisk)
        DrawGraphic(acts)

    End Sub

    ''' <summary>
    ''' Clears the image and stops when the grid is empty or has no focused row. Otherwise it stores
    ''' the row Id in m_IdDisk, loads the disk and shows edit and delete only for analog disks. It
    ''' then draws either all three views or only the visible tab. An InvalidCastException, such as
    ''' Convert.ToInt32 on a DBNull Id, ends the method without a message.
    ''' </summary>
    Private Sub SelectRowAndDraw(ByVal sender As Object, ByVal showAll As Boolean, ByVal width As Integer, ByVal graphicColor As Color)
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView

        If TypeOf sender Is DevExpress.XtraGrid.Views.Grid.GridView Then
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView
            gv = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            If gv Is Nothing OrElse gv.RowCount = 0 OrElse gv.FocusedRowHandle = -1 Then
                Me.imgDisc.Image = Nothing
                Exit Sub
            End If
        End If


        Try

            view = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

            view.FocusedColumn = view.Columns("Id")
            m_IdDisk = Convert.ToInt32(view.FocusedValue)

            ' Returns before the button visibility below, so edit and delete keep their previous
            ' state for a row with no disk.
            If m_IdDisk <= 0 Then Exit Sub

            Dim dsk As DigitalTacho.DrawDisk.Disco = DigitalData.CreateCommon.LoadDrawDisk(myApp.User, m_IdDisk)

            If DigitalData.ImportFileTGD.IsDiskAnalogic(App.GetInstance.User, m_IdDisk) Then
                Me.btnEditDisk.Visible = True
                Me.btnDeleteDisk.Visible = True

            Else
                Me.btnEditDisk.Visible = False
                Me.btnDeleteDisk.Visible = False
            End If

            If showAll Then
                ' The height here is the form's height, not the picture box's height.
                Call RedrawDisc(dsk, width, Me.Height, graphicColor)
                Call RefillTable(view, dsk)
                Call RedrawGraphic(view)

            Else
                ' CanFocus is True only for the tab page that is showing, so exactly one branch
                ' draws.
                If Me.tabDisc.CanFocus Then
                    Call RedrawDisc(dsk, Me.imgDisc.Width, Me.imgDisc.Height, Me.BackColor)

                ElseIf Me.tabDades.CanFocus Then
                    Call RefillTable(view, dsk)

                ElseIf Me.tabGrafic.CanFocus Then
                    Call RedrawGraphic(view)

                End If
            End If
        Catch ex As InvalidCastException

        End Try
    End Sub


    ''' <summary>
    ''' Reads all disks of one driver for one day (start date = end date) and adds up their four
    ''' minute totals. For example, two disks with 120 and 60 driving minutes give 180.
    ''' </summary>
    Private Function getTotalActivitiesDay(ByVal IdXOF As Integer, ByVal DateDisk As DateTime) As sumActivities
        Dim item As DigitalData.Reports.Disk
        Dim discs As DigitalData.Reports.DiskCollection
        Dim acts As New sumActivities

        discs = DigitalData.Reports.DiskCollection.DoRead(myApp.User, False, DateDisk, DateDisk, _
              Dominio.Flota.TODAS, IdXOF, Dominio.Flota.TODAS, -1)

        Dim iter As Integer
        For iter = 0 To discs.Count - 1
            item = DirectCast(discs(iter), DigitalData.Reports.Disk)
            acts.addMinutes(item.TotalMinutesDrive, item.TotalMinutesPause, item.TotalMinutesWork, item.TotalMinutesAvailable)
        Next

        Return acts
    End Function
    ''' <summary>
    ''' Draws the disk of pIdDisk into a square bitmap whose side is the smaller of width and
    ''' height, so 300 by 200 gives 200 by 200. If drawing fails, the bitmap is disposed and Nothing
    ''' is returned.
    ''' </summary>
    Private Function GetDrawnDisk(ByVal width As Integer, ByVal height As Integer, ByVal pIdDisk As Integer, ByVal dDate As Date, ByVal nIdXOF As Integer, ByVal graphicColor As Color) As Image
        Dim Grafico As Graphics
        Dim bmpDisco As Bitmap

        ' IIf returns Object, so the result has to be converted back to Integer.
        Dim g As Integer = CType(IIf(width < height, width, height), Integer)

        bmpDisco = New Bitmap(g, g, Imaging.PixelFormat.Format24bppRgb)

        Grafico = Graphics.FromImage(bmpDisco)

        Dim DibDisco As New DigitalTacho.DrawDisk.DrawObject(eLanguage.Spanish, Grafico)

        Dim disco As New DigitalTacho.DrawDisk.Disco

        disco = DigitalData.CreateCommon.LoadDrawDisk(myApp.User, pIdDisk)


        ' The outer and inner backgrounds use one color; SelectRowAndDraw passes the form's
        ' BackColor so the disc blends into the form.
        DibDisco.ColorBackground = graphicColor
        DibDisco.ColorBackgroundCercleInt = graphicColor

        DibDisco.ViewDetailedHours = False
        DibDisco.ViewSumatoryHours = False
        DibDisco.Disco = disco
        ' Activity colors come from user settings, so the disc matches the colors used elsewhere.
        DibDisco.ColorActivityDriver = My.Settings.Color_Drive
        DibDisco.ColorActivityDispone = My.Settings.Color_Available
        DibDisco.ColorActivityPause = My.Settings.Color_Pause
        DibDisco.ColorActivityWork = My.Settings.Color_Work
        DibDisco.ColorActivityUnknown = My.Settings.Color_Unknown

        Try
            DibDisco.Draw(0, 0, g, g)
        Catch ex As Exception

            ' es fa que piri quan no puede dibujar el disco.
            bmpDisco.Dispose()
            GetDrawnDisk = Nothing
            Exit Function
        Finally
            ' Runs on success and on failure, so the Graphics object is always released while the
            ' bitmap is either returned or disposed.
            Grafico.Dispose()
        End Try

        Return bmpDisco
    End Function

    ''' <summary>
    ''' Draws one day of 1440 minutes as a pie: the four activity totals plus the rest of the day as
    ''' a no-card slice. Each point's argument carries the activity name and its time from getHour.
    ''' </summary>
    Private Sub DrawGraphic(ByVal acts As sumActivities)

        'Create a diagram.
        Dim DiagramTyped As DevExpress.XtraCharts.SimpleDiagram3D
        Dim fill As DevExpress.XtraCharts.RectangleGradientFillOptions
        Dim label As DevExpress.XtraCharts.Pie3DSeriesLabel
        Dim pointOptions As DevExpress.XtraCharts.PiePointOptions
        Dim p1, p2, p3, p5 As DevExpress.XtraCharts.SeriesPoint
        Dim solid As DevExpress.XtraCharts.Series

        '--- Calculation of values to draw in the graph.
        Dim totDrive As Integer = acts.totalDrive
        Dim totDispo As Integer = acts.totalDispo
        Dim totPause As Integer = acts.totalPause
        Dim totWork As Integer = acts.totalWorks

        ' Example: drive 480, available 60, pause 90 and work 120 leave 1440 - 750 = 690 no-card
        ' minutes. When the totals reach or pass 1440, the value is zero or negative.
        Dim noCard As Integer = (24 * 60) - totDrive - totDispo - totPause - totWork

        '------------------------------------------------------

        With mChartControl.Series
            ' BeginUpdate and EndUpdate batch the series changes into a single repaint.
            .BeginUpdate()

            'Create a series, add points to it and specify its view type.
            solid = New DevExpress.XtraCharts.Series

            solid.ChangeView(DevExpress.XtraCharts.ViewType.Pie3D)
            solid.Name = "Horas"


            pointOptions = CType(solid.PointOptions, DevExpress.XtraCharts.PiePointOptions)
            pointOptions.PercentOptions.ValueAsPercent = False
            pointOptions.Pattern = " "
            pointOptions.PointView = DevExpress.XtraCharts.PointView.Values

            solid.ShowInLegend = False
            solid.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative

            label = CType(solid.Label, DevExpress.XtraCharts.Pie3DSeriesLabel)
            label.Visible = True
            label.Antialiasing = True
            label.Position = DevExpress.XtraCharts.PieSeriesLabelPosition.Outside
            label.LineVisible = False
            label.BackColor = Color.DimGray
            label.TextColor = Color.White
            label.Font = New System.Drawing.Font(label.Font, FontStyle.Bold)


            Dim labelDrive As String = My.Resources.ObratorLocal.Activity_Drive & " " & getHour(totDrive)

            p1 = New DevExpress.XtraCharts.SeriesPoint(labelDrive, totDrive)

            Dim labelDispo As String = My.Resources.ObratorLocal.Activity_Available & " " & getHour(totDispo)
            p2 = New DevExpress.XtraCharts.SeriesPoint(labelDispo, totDispo)

            Dim labelWork As String = My.Resources.ObratorLocal.Activity_Work & " " & getHour(totWork)
            p5 = New DevExpress.XtraCharts.SeriesPoint(labelWork, totWork)

            Dim labelNoCard As String = My.Resources.ObratorLocal.Activity_NoCard & " " & getHour(noCard)
            p3 = New DevExpress.XtraCharts.SeriesPoint(labelNoCard, noCard)

            Dim labelPause As String = My.Resources.ObratorLocal.Activity_Pause & " " & getHour(totPause)
            Dim p4 As DevExpress.XtraCharts.SeriesPoint
            p4 = New DevExpress.XtraCharts.SeriesPoint(labelPause, totPause)

            ' The slice order is driving, available, work, no card, then pause.
            solid.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {p1, p2, p5, p3, p4})


            ' The no-card slice is pulled out by 16 percent only when there are uncovered minutes.
            If noCard > 0 Then
                Dim lview As DevExpress.XtraCharts.Pie3DSeriesView = CType(solid.View, DevExpress.XtraCharts.Pie3DSeriesView)
                lview.ExplodeMode = DevExpress.XtraCharts.PieExplodeMode.UsePoints
                lview.ExplodedDistancePercentage = 16
                lview.ExplodedPoints.Add(p3)

            End If

            'Apply a gradient to the chart background.
            mChartControl.BackColor = Color.SteelBlue
            mChartControl.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
            fill = CType(mChartControl.FillStyle.Options, DevExpress.XtraCharts.RectangleGradientFillOptions)
            fill.Color2 = Me.BackColor
            fill.GradientMode = DevExpress.XtraCharts.RectangleGradientMode.BottomLeftToTopRight


            'Add the series to the chart.
            .Clear()
            .AddRange(New DevExpress.XtraCharts.Series() {solid})

            .EndUpdate()
        End With

        'Access the diagram's property to make it rotatable.
        DiagramTyped = CType(mChartControl.Diagram, DevExpress.XtraCharts.SimpleDiagram3D)

        ' The last RotationType assignment wins, so the chart opens at the fixed angles -15 and
        ' 20.
        DiagramTyped.RotationType = DevExpress.XtraCharts.RotationType.UseMouseAdvanced
        DiagramTyped.RotationAngleX = -15
        DiagramTyped.RotationAngleY = 20
        DiagramTyped.RuntimeRotation = True
        DiagramTyped.RotationType = DevExpress.XtraCharts.RotationType.UseAngles

    End Sub
End Class
