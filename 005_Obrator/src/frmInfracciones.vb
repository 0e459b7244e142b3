' Loads one driver's tachograph activities and infractions for a date span and shows them two
' ways: as a Gantt chart with one row per day and hours on the value axis, and as a grid of
' infractions. The Analyze button and the vertical scroll bar both run ClearScreen,
' getParametersFromUser and refreshData in that order. getParametersFromUser fills the m_ fields,
' and refreshData and the scroll bar then read them. refreshData redraws the chart's eight series
' and rebinds the grid, while hovering on the chart and double-clicking the grid link chart points
' back to rows. Option Compare Text makes the = and <> string tests below, such as the column name
' checks, ignore case.
Option Compare Text

Imports DigitalTacho.Dictionary
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalData.Dominio
Imports DigitalRules
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts


Public Class frmInfracciones
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Driver id from the last parameter read, where 0 means none. It is passed to the detail form
    ''' on double-click, so that form gets the analysed driver even if the combo has changed since.
    ''' </summary>
    Private m_Conductor As Int32 = 0
    Private m_DataInicial As Date
    Private m_DataFinal As Date
    ''' <summary>
    ''' Text typed in iExternalCodeD. When it is not empty it replaces the combo's driver in
    ''' getParametersFromUser and is also handed to the Infracciones query.
    ''' </summary>
    Private m_ExternalCode As String = String.Empty

    Private a As Int32
    ''' <summary>
    ''' Result of the last refreshData; the grid is bound to its infractions list, so grid rows and
    ''' chart markers come from the same load.
    ''' </summary>
    Private ds As Infracciones
    Private myApp As App = App.GetInstance()

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        DefineScreen()
    End Sub
    ''' <summary>
    ''' DefineScreen runs again here after the constructor already ran it, so every step in it has
    ''' to tolerate being repeated on the same controls.
    ''' </summary>
    Private Sub frmInfracciones_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        DefineScreen()
    End Sub
    ''' <summary>
    ''' Any exception is swallowed, so a failure partway leaves the later steps, such as series
    ''' names and axis titles, undone with no message.
    ''' </summary>
    Private Sub DefineScreen()
        Try

            Estil.FormObsolete(Me, True)
            Estil.Look(mDefaultLookAndFeel)
            Estil.GridObsolete(gridInfracciones, gvInfracciones)

            Estil.DateEdit(iDataInicial)

            ' GridView
            gvInfracciones.OptionsView.ShowGroupPanel = False
            gvInfracciones.OptionsView.ShowVertLines = False

            ' The default window starts 11 days before today and spans the track bar's day count
            ' from there.
            iDataInicial.EditValue = Today.AddDays(-11)
            ' Print stays off until refreshData finds at least one infraction.
            btnPrint.Enabled = False

            Me.GraficHores.BackColor = Me.BackColor

            ' Loads every fleet's drivers; the third argument is the inverse of the
            ' VerSoloConductoresEmpresa setting.
            Xofer.FillComboName(iConductor, Flota.TODAS, Not My.Settings.VerSoloConductoresEmpresa, Xofer.Xofer_Tag.Ninguno)

            CanviaColors()

            ' Series indexes are fixed: 0 pause, 1 available, 2 work, 3 drive, 4 to 7 the
            ' infraction levels and incidences. DisplayPoint, pDisplayinfraction, CanviaColors and
            ' ClearGraficData all depend on this order.
            GraficHores.Series(0).Name = My.Resources.ObratorLocal.Activity_Pause
            GraficHores.Series(1).Name = My.Resources.ObratorLocal.Activity_Available
            GraficHores.Series(2).Name = My.Resources.ObratorLocal.Activity_Work
            GraficHores.Series(3).Name = My.Resources.ObratorLocal.Activity_Drive

            GraficHores.Series(4).Name = My.Resources.frmInfraccionesLocal.Infraccion_Leve
            GraficHores.Series(5).Name = My.Resources.frmInfraccionesLocal.Infraccion_Grave
            GraficHores.Series(6).Name = My.Resources.frmInfraccionesLocal.Infraccion_Muy_Grave
            GraficHores.Series(7).Name = My.Resources.frmInfraccionesLocal.Infraccion_Incidencia

            Dim myDiagram As GanttDiagram = GraficHores.Diagram
            myDiagram.AxisX.Title.Text = My.Resources.frmInfraccionesLocal.AxisX_Tittle
            myDiagram.AxisY.Title.Text = My.Resources.frmInfraccionesLocal.AxisY_Tittle

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The grid is cleared first, so when getParametersFromUser throws its no-driver
    ''' ApplicationException the grid stays empty and the message box shows the text.
    ''' </summary>
    Private Sub btnAnalize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnalize.Click
        Try

            ClearScreen()
            getParametersFromUser()
            refreshData()

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.infraccionesDetalladas.Caption)
        End Try


    End Sub
    ''' <summary>
    ''' Builds the report filter from the controls as they are now, not from the m_ fields, so it
    ''' reflects edits made after the last analysis.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        Try
            Dim ctlReport As New wCtlViewInfraccionesDetalladas(App.GetInstance().User)

            ctlReport.DataObject = New Filtros.InfraccionesDetalladas
            ctlReport.DataObject.IdXofer = iConductor.EditValue
            ' With no driver chosen in the combo (id below 1), the external code is sent instead.
            If ctlReport.DataObject.IdXofer < 1 Then
                ctlReport.DataObject.ExternalCodeD = iExternalCodeD.EditValue.ToString
            End If

            ctlReport.DataObject.FechaInicio = iDataInicial.EditValue
            ' End date is the start plus the track bar's days; a start of 1 March with 10 gives 11
            ' March.
            ctlReport.DataObject.FechaFinal = CDate(iDataInicial.EditValue).AddDays(CDbl(iTrackBar.EditValue))
            ctlReport.DataObject.DetalleActividades = True

            ctlReport.ValidateAndShow()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.infraccionesDetalladas.Caption)
        End Try

    End Sub
    Private Sub gvInfracciones_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles gvInfracciones.DoubleClick
        Dim myInfraccion As Infraccion = gvInfracciones.GetRow(gvInfracciones.FocusedRowHandle)
        Dim frmNew As New frmInfraccionesDetail(myInfraccion, m_Conductor)
        frmNew.ShowDialog()
    End Sub
    Private Sub ClearScreen()
        gridInfracciones.DataSource = Nothing
    End Sub
    ''' <summary>
    ''' The span runs from the start date for the track bar days, as in btnPrint_Click. A driver
    ''' is required, from the combo or from the external code typed in its place.
    ''' </summary>
    Private Sub getParametersFromUser()
        ' The combo's value is read first and is then overwritten when an external code has been
        ' typed.
        m_Conductor = Convert.ToInt32(iConductor.EditValue)
        m_ExternalCode = iExternalCodeD.Text
        If Not String.IsNullOrEmpty(m_ExternalCode) Then
            Dim myXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, m_ExternalCode)
            ' An external code that finds no driver raises the same no-driver message as an empty
            ' selection.
            If myXofer Is Nothing Then Throw New ApplicationException(My.Resources.infraccionesDetalladas.SinConductorSeleccionado)
            m_Conductor = myXofer.Id
        End If
        If m_Conductor < 1 Then Throw New ApplicationException(My.Resources.infraccionesDetalladas.SinConductorSeleccionado)

        m_DataInicial = CDate(iDataInicial.EditValue)
        m_DataFinal = m_DataInicial.AddDays(CDbl(iTrackBar.EditValue))
    End Sub
    ''' <summary>
    ''' A value of 1 shows the singular text; any other value shows the number followed by the
    ''' plural text, so 7 becomes "7" joined to MesDies.
    ''' </summary>
    Private Sub TrackBarControl1_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iTrackBar.EditValueChanged
        If CInt(iTrackBar.EditValue) = 1 Then
            Me.iDiasSeleccion.Text = My.Resources.frmInfraccionesLocal.UnDia
        Else
            Me.iDiasSeleccion.Text = iTrackBar.EditValue.ToString & My.Resources.frmInfraccionesLocal.MesDies
        End If

    End Sub
    ''' <summary>
    ''' Series are emptied first so points from the previous analysis do not mix with the new ones;
    ''' the grid is bound last.
    ''' </summary>
    Private Sub refreshData()
        ClearGraficData()

        ds = New Infracciones(myApp.User, m_DataInicial, m_DataFinal, m_Conductor, m_ExternalCode, Flota.TODAS)
        btnPrint.Enabled = ds.infractions.Count > 0
        DrawActivities(ds.Activitats)

        For Each myInfraction As Infraccion In ds.infractions
            ' Each infraction is placed at its end time, and its Nivel selects the series.
            pDisplayinfraction(myInfraction.FechaFin, CInt(myInfraction.Nivel))
        Next
        gridInfracciones.DataSource = Me.ds.infractions
    End Sub
    ''' <summary>
    ''' Only the colDescripcionNivel cell of rows other than the focused one is tinted, so the
    ''' focused row keeps the grid's own selection look.
    ''' </summary>
    Private Sub gvInfracciones_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvInfracciones.CustomDrawCell

        If e.RowHandle = gvInfracciones.FocusedRowHandle Then
            Return
        End If
        If e.Column.Name <> "colDescripcionNivel" Then
            Return
        End If

        Dim myBrush As Brush = Nothing
        Dim myColor As Color
        Dim r As Rectangle = e.Bounds

        ' Colour follows the row's colNivel value, and any level outside the three named ones is
        ' painted white.
        Select Case CInt(gvInfracciones.GetRowCellValue(e.RowHandle, colNivel))
            Case CType(Infraccion.NivelInfraccion.Leve, Infraccion.NivelInfraccion)
                myColor = Common.getLowColor(1, My.Settings.Color_InfraLeve)
            Case CType(Infraccion.NivelInfraccion.Grave, Infraccion.NivelInfraccion)
                myColor = Common.getLowColor(1, My.Settings.Color_InfraGrave)
            Case CType(Infraccion.NivelInfraccion.MuyGrave, Infraccion.NivelInfraccion)
                myColor = Common.getLowColor(1, My.Settings.Color_InfraMGrave)
            Case Else
                myColor = Color.White
        End Select

        e.Appearance.BackColor = myColor
        e.Appearance.BackColor2 = Color.White

    End Sub
    ''' <summary>
    ''' Fills the unbound "Resum" column on reads only. With both values zero it shows the
    ''' Descripcion text. Driving and rest rows show the actual and limit values as hh:mm joined by
    ''' " // ", and speed rows show the value and the vehicle plate. Any other row is left as an
    ''' empty string.
    ''' </summary>
    Private Sub gvInfraccions_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles gvInfracciones.CustomUnboundColumnData
        Dim theView As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

        Dim myResum As String = String.Empty

        If e.Column.FieldName <> "Resum" Then
            Return
        End If

        If e.IsGetData = False Then
            Return
        End If

        Dim Matricula As String = theView.GetRowCellValue(e.RowHandle, "Matricula").ToString
        Dim valorActual As Double = CDbl(theView.GetRowCellValue(e.RowHandle, "ValorActual"))
        Dim valorLimite As Double = CDbl(theView.GetRowCellValue(e.RowHandle, "ValorLimite"))
        Dim paramCategoria As Infraccion.CategoriaInfraccion = CByte(theView.GetRowCellValue(e.RowHandle, "Categoria"))
        Dim paramTipo As Infraccion.TipoInfraccion = CInt(theView.GetRowCellValue(e.RowHandle, "Tipo"))

        If (valorActual = 0.0F) And (valorLimite = 0.0F) Then
            myResum = theView.GetRowCellValue(e.RowHandle, "Descripcion").ToString
        Else
            If paramCategoria = Infraccion.CategoriaInfraccion.Conduccion Then
                myResum = My.Resources.frmInfraccionesLocal.sancioConduccioLinia1 & " " & String.Format(My.Resources.frmInfraccionesLocal.sancioHores, Common.Format_hhmm(valorActual)) & " // "
                myResum = myResum & My.Resources.frmInfraccionesLocal.sancioConduccioLinia2 & " " & String.Format(My.Resources.frmInfraccionesLocal.sancioHores, Common.Format_hhmm(valorLimite))
            ElseIf paramCategoria = Infraccion.CategoriaInfraccion.Descansos Then
                myResum = My.Resources.frmInfraccionesLocal.sancioDescansLinia1 & " " & String.Format(My.Resources.frmInfraccionesLocal.sancioHores, Common.Format_hhmm(valorActual)) & " // "
                myResum = myResum & My.Resources.frmInfraccionesLocal.sancioDescansLinia2 & " " & String.Format(My.Resources.frmInfraccionesLocal.sancioHores, Common.Format_hhmm(valorLimite))
            Else
                paramCategoria = Infraccion.CategoriaInfraccion.Velocidad
                If paramTipo = Infraccion.TipoInfraccion.Velocidad Then
                    myResum = My.Resources.frmInfraccionesLocal.sancioVelocitatLinia1 & " " & String.Format(My.Resources.frmInfraccionesLocal.sancioKms, valorActual) & " // "
                    myResum = myResum & My.Resources.ObratorLocal.VEH & ": " & Matricula
                End If
            End If
        End If

        e.Value = myResum


    End Sub

    ''' <summary>
    ''' Each activity is drawn from its own start to the next activity's start, so drive at 08:00
    ''' followed by a break at 10:30 gives a drive bar from 8.0 to 10.5. An empty collection draws
    ''' nothing. With a single item the loop does not run and that item is the last one.
    ''' </summary>
    Private Sub DrawActivities(ByVal timeCol As DigitalTacho.Dictionary.TimeActivityCollection)

        If timeCol.Count <= 0 Then Return

        Dim activityIni As DigitalTacho.Dictionary.TimeActivity = timeCol.Item(0)
        Dim activitytFi As DigitalTacho.Dictionary.TimeActivity = activityIni
        Dim horesInterval() As Double

        For index As Int32 = 1 To timeCol.Count - 1
            activitytFi = timeCol.Item(index)
            DisplayActivity(activityIni, activitytFi)
            activityIni = activitytFi
        Next

        ReDim horesInterval(1)
        horesInterval(0) = 0.0F : horesInterval(1) = 0.0F
        ' The last activity runs from its start hour to the hour of the collection's ToDate. It is
        ' drawn on its own date with no split at midnight.
        horesInterval(0) = activitytFi.DateHour.Hour + activitytFi.DateHour.Minute / 60
        horesInterval(1) = timeCol.ToDate.Hour + timeCol.ToDate.Minute / 60
        DisplayPoint(activitytFi, horesInterval)
    End Sub

    Private Sub DisplayInfractionFromInci(ByVal myInfraction As DigitalData.Reports.Incidencia)
        pDisplayinfraction(myInfraction.HoraFi, 7)
    End Sub

    ''' <summary>
    ''' Draws a half-hour marker that ends at the finish time, for example 14:45 gives 14.25 to
    ''' 14.75. When the finish is at or before 00:30 the bar extends after it instead, so 00:20
    ''' gives 0.83 to 0.33. Values(1) always holds the finish, and OnObjectHotTracked relies on
    ''' that.
    ''' </summary>
    Private Sub pDisplayinfraction(ByVal _FinishTime As DateTime, ByVal _Level As Integer)
        Dim myIntervalPoint As DevExpress.XtraCharts.SeriesPoint = Nothing
        Dim horesInterval(1) As Double
        horesInterval(0) = 0.0F : horesInterval(1) = 0.0F

        ' el calcular el tmaño del punt lo fem en notació 24h.
        horesInterval(1) = _FinishTime.Hour + _FinishTime.Minute / 60
        If horesInterval(1) > 0.5 Then
            horesInterval(0) = horesInterval(1) - 0.5
        Else
            horesInterval(0) = horesInterval(1) + 0.5
        End If
        myIntervalPoint = New SeriesPoint(_FinishTime.Date, horesInterval)

        ' Level 0 goes to the incidence series; any other level n goes to series n plus 3, so 1
        ' maps to 4.
        If _Level = 0 Then
            _Level = 7 ' La sèrie de la incidència
        Else
            _Level += 3
        End If

        Me.GraficHores.Series(_Level).Points.Add(myIntervalPoint)
    End Sub
    ''' <summary>
    ''' Activities on the same date give one bar, and a change exactly one day later is split at
    ''' midnight. When the two starts are further apart, nothing is drawn for that activity.
    ''' </summary>
    Private Sub DisplayActivity(ByVal previous As TimeActivity, ByVal actual As TimeActivity)
        Dim myIntervalPoint As SeriesPoint = Nothing
        Dim horesInterval() As Double

        horesInterval = New Double() {(0.0F), (0.0F)}


        ' Example: 22:30 to 01:15 the next day gives 22.5 to 24 on the first date and 0 to 1.25 on
        ' the second.
        If System.DateTime.Compare(previous.DateHour.Date, actual.DateHour.Date) = 0 Then
            horesInterval(0) = previous.DateHour.Hour + previous.DateHour.Minute / 60
            horesInterval(1) = actual.DateHour.Hour + actual.DateHour.Minute / 60
            DisplayPoint(previous, horesInterval)
        ElseIf System.DateTime.Compare(previous.DateHour.Date.AddDays(1), actual.DateHour.Date) = 0 Then
            ' La activitat comença el dia 1 a una hora concreta i acaba el dia 2 a altra hora.
            horesInterval(0) = previous.DateHour.Hour + previous.DateHour.Minute / 60
            horesInterval(1) = 24
            DisplayPoint(previous, horesInterval)
            horesInterval(0) = 0.0F
            horesInterval(1) = actual.DateHour.Hour + actual.DateHour.Minute / 60
            ' The second part keeps the crossing activity's kind, drawn on the next day.
            DisplayPoint(New TimeActivity(actual.DateHour, previous.Activity, previous.CardSlotNumber, previous.IdVEH, previous.IsManual), horesInterval)
        End If
    End Sub
    ''' <summary>
    ''' The point's argument is the day, which selects the chart row, and its two values are the
    ''' hour range. Activities outside the four kinds listed are dropped, and any error is
    ''' swallowed.
    ''' </summary>
    Private Sub DisplayPoint(ByVal myActivity As TimeActivity, ByVal horesInterval() As Double)
        Dim myIntervalPoint As SeriesPoint

        Try
            myIntervalPoint = New SeriesPoint(myActivity.DateHour.Date, horesInterval)


            Select Case myActivity.Activity
                Case eActivitatInfo.Drive
                    Me.GraficHores.Series(3).Points.Add(myIntervalPoint)

                Case eActivitatInfo.Available
                    Me.GraficHores.Series(1).Points.Add(myIntervalPoint)

                Case eActivitatInfo.Break
                    Me.GraficHores.Series(0).Points.Add(myIntervalPoint)

                Case eActivitatInfo.Work
                    Me.GraficHores.Series(2).Points.Add(myIntervalPoint)
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hovering a point whose text starts with the first five characters of the very-serious or
    ''' incidence series name cancels the normal hot-track. The handler then rebuilds the end time
    ''' as the point's date plus Values(1) hours and focuses the grid row whose FechaFin, with
    ''' seconds dropped, matches it.
    ''' </summary>
    Private Sub OnObjectHotTracked(ByVal sender As Object, ByVal e As DevExpress.XtraCharts.HotTrackEventArgs) Handles GraficHores.ObjectHotTracked
        Dim myObject As String
        Dim mySubObject As String

        myObject = My.Resources.frmInfraccionesLocal.Infraccion_Muy_Grave.Substring(0, 5)
        mySubObject = My.Resources.frmInfraccionesLocal.Infraccion_Incidencia.Substring(0, 5)

        If (CType(e.HitInfo.HitObject, Object).ToString().StartsWith(myObject) Or CType(e.HitInfo.HitObject, Object).ToString().StartsWith(mySubObject)) = True Then
            e.Cancel = True

            Dim pointDate As Date
            Dim dataHora As Decimal

            Dim filInfraccio As Integer
            Dim infractionRow As DigitalRules.Infraccion
            Dim horaFin As Date
            Try
                ' Example: 14.75 becomes 14 hours plus 0.75 × 60 = 45 minutes.
                dataHora = CType(e.HitInfo.SeriesPoint.Values(1), Decimal)
                pointDate = CDate(e.HitInfo.SeriesPoint.Argument)
                pointDate = pointDate.AddHours(Math.Floor(dataHora))
                pointDate = pointDate.AddMinutes(((dataHora - Math.Floor(dataHora)) * 60))

                ' Every row is checked and the loop does not stop at a match, so the last matching
                ' row ends up focused.
                For filInfraccio = 0 To gvInfracciones.RowCount - 1
                    infractionRow = CType(gvInfracciones.GetRow(filInfraccio), DigitalRules.Infraccion)
                    If Not infractionRow Is Nothing Then
                        horaFin = infractionRow.FechaFin.AddSeconds(0 - infractionRow.FechaFin.Second)
                        If horaFin = pointDate Then
                            gvInfracciones.FocusedRowHandle = filInfraccio
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' All eight series are cleared, matching the fixed layout set in DefineScreen.
    ''' </summary>
    Private Sub ClearGraficData()
        Me.GraficHores.Series(0).Points.Clear()
        Me.GraficHores.Series(1).Points.Clear()
        Me.GraficHores.Series(2).Points.Clear()
        Me.GraficHores.Series(3).Points.Clear()
        Me.GraficHores.Series(4).Points.Clear()
        Me.GraficHores.Series(5).Points.Clear()
        Me.GraficHores.Series(6).Points.Clear()
        Me.GraficHores.Series(7).Points.Clear()
    End Sub
    ''' <summary>
    ''' Each activity series gets two shades of its setting colour through getLowColor with 0 and 1.
    ''' Each infraction series gets its setting colour flat, for both fill and border.
    ''' </summary>
    Private Sub CanviaColors()
        Dim Color1Pause As Color = Common.getLowColor(0, My.Settings.Color_Pause)
        Dim Color2Pause As Color = Common.getLowColor(1, My.Settings.Color_Pause)

        Dim Color1Available As Color = Common.getLowColor(0, My.Settings.Color_Available)
        Dim Color2Available As Color = Common.getLowColor(1, My.Settings.Color_Available)

        Dim Color1Work As Color = Common.getLowColor(0, My.Settings.Color_Work)
        Dim Color2Work As Color = Common.getLowColor(1, My.Settings.Color_Work)

        Dim Color1Drive As Color = Common.getLowColor(0, My.Settings.Color_Drive)
        Dim Color2Drive As Color = Common.getLowColor(1, My.Settings.Color_Drive)

        pAssignaColors(0, Color1Pause, Color2Pause)
        pAssignaColors(1, Color1Available, Color2Available)
        pAssignaColors(2, Color1Work, Color2Work)
        pAssignaColors(3, Color1Drive, Color2Drive)

        pAssignaColorsInci(4, My.Settings.Color_InfraLeve)
        pAssignaColorsInci(5, My.Settings.Color_InfraGrave)
        pAssignaColorsInci(6, My.Settings.Color_InfraMGrave)
        pAssignaColorsInci(7, My.Settings.Color_InfraIncidencia)
    End Sub
    Private Sub pAssignaColorsInci(ByVal _Index As Integer, ByVal _Color1 As Color)

        Dim mySeries As DevExpress.XtraCharts.Series = Me.GraficHores.Series(_Index)
        Dim myView As DevExpress.XtraCharts.OverlappedGanttSeriesView = mySeries.View
        myView.Color = _Color1
        myView.Border.Color = _Color1
    End Sub
    ''' <summary>
    ''' Nothing changes unless the series view already uses a gradient fill; in that case the fill
    ''' runs left to right from the first shade to the second.
    ''' </summary>
    Private Sub pAssignaColors(ByVal _Index As Integer, ByVal _Color1 As Color, ByVal _Color2 As Color)
        Dim mySeries As DevExpress.XtraCharts.Series = Me.GraficHores.Series(_Index)
        Dim myView As DevExpress.XtraCharts.OverlappedGanttSeriesView = mySeries.View

        If myView.FillStyle.FillMode = FillMode.Gradient Then
            Dim rectangleGradientFill As DevExpress.XtraCharts.RectangleGradientFillOptions = New DevExpress.XtraCharts.RectangleGradientFillOptions()
            myView.Color = _Color1
            rectangleGradientFill = myView.FillStyle.Options
            rectangleGradientFill.Color2 = _Color2
            rectangleGradientFill.GradientMode = RectangleGradientMode.LeftToRight
        End If

    End Sub



    ''' <summary>
    ''' Tooltip text is formatted with the track bar's current day count.
    ''' </summary>
    Private Sub ToolTipController1_BeforeShow(ByVal sender As Object, ByVal e As DevExpress.Utils.ToolTipControllerShowEventArgs) Handles ToolTipController1.BeforeShow
        e.ToolTip = String.Format(My.Resources.frmInfraccionesLocal.ToolTip, iTrackBar.EditValue)
    End Sub

    ''' <summary>
    ''' The scroll bar works as two step buttons with 2 as its resting value. Pressing 1 moves the
    ''' start back by the span, and pressing 3 moves it to the day after the last analysed end. With
    ''' a start of 1 March and 10 days, 1 gives 19 February and 3 gives 12 March. Setting the value
    ''' back to 2 re-enters this handler, which then exits at the first check.
    ''' </summary>
    Private Sub VScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VScrollBar1.ValueChanged
        Dim ctrl As DevExpress.XtraEditors.VScrollBar = sender

        If ctrl.Value = 2 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Try
            If ctrl.Value = 1 Then

                iDataInicial.EditValue = CDate(iDataInicial.EditValue).AddDays(0 - CInt(iTrackBar.EditValue))

            ElseIf ctrl.Value = 3 Then

                iDataInicial.EditValue = m_DataFinal.AddDays(1)

            End If

            ClearScreen()
            getParametersFromUser()
            refreshData()
            ' Lets the chart and grid repaint before the bar is reset and the cursor restored.
            Application.DoEvents()
            ctrl.Value = 2
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.infraccionesDetalladas.Caption)
        End Try


    End Sub

    ''' <summary>
    ''' Typing an external code disables the combo and moves it to index 0, and clearing the code
    ''' enables the combo again.
    ''' </summary>
    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iExternalCodeD.EditValueChanged
        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        If Not iConductor.Enabled Then
            iConductor.SelectedIndex = 0
        End If
    End Sub

    Private Sub iConductor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iConductor.SelectedIndexChanged
        ' The external code field is enabled only while the combo sits at index 0. Together with
        ' the handler above, this lets only one of the two driver sources be in use at a time.
        iExternalCodeD.Enabled = iConductor.SelectedIndex = 0
    End Sub
End Class
