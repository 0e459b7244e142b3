' Shows one tachograph disc for the form in three views: a 3D pie chart of how a day's minutes
' split across activities, a table of the disc's activity rows with their durations, and a grid of
' days that can be grouped, custom-sorted and summarised. DrawGraphic builds the chart, and a
' custom-draw handler then colours each slice by its position. FillTable passes each raw activity
' through darFormatoFila to get display rows, and the grid handlers style those rows and total
' their durations. The summary handlers share form-level counters: they reset them at Start, add
' to them during Calculate and format them at Finalize. With Option Compare Text, string "=", "<>"
' and string Select Case comparisons ignore case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports Obrator.AutoSuggestControls
Imports Obrator.AppGlobals
Imports System.Data.SqlClient
Imports System.Data
Imports System.Deployment.Application
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Security.Permissions
Imports System.Collections
Imports DigitalData
Imports DigitalData.CapaNegocio
Imports DigitalData.Reports
Imports DigitalData.Utils
Imports DevExpress.XtraGrid.Columns.GridColumn
Imports DevExpress.XtraCharts
Imports DevExpress.XtraScheduler
Imports DigitalTacho.FileTGD.Dictionary
Imports DevExpress.XtraScheduler.Demos


Partial Public Class mantDiscos
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Replaces the chart's content with a single Pie3D series built from the minute totals in
    ''' acts, one slice per activity plus a slice for time with no card.
    ''' </summary>
    Private Sub DrawGraphic(ByVal acts As sumActivities)


        Dim _drive As Integer = acts.totalDrive
        Dim _available As Integer = acts.totalDispo
        Dim _pause As Integer = acts.totalPause
        Dim _work As Integer = acts.totalWorks

        ' The minutes left over from a 1440-minute day become the no-card slice, e.g. drive 300,
        ' available 60, pause 600 and work 120 leave 1440 - 1080 = 360. If the totals reach or
        ' pass a full day this is zero or below.
        Dim _noCard As Integer = 24 * 60 - _drive - _available - _pause - _work

        ' Series changes between here and EndUpdate are applied as one batch.
        mChartControl.Series.BeginUpdate()

        Dim sePie As New Series
        sePie.ChangeView(DevExpress.XtraCharts.ViewType.Pie3D)

        sePie.Name = "Horas"

        Dim options2_ As PiePointOptions = CType(sePie.PointOptions, PiePointOptions)
        options2_.PercentOptions.ValueAsPercent = False
        ' With a blank pattern the slice labels print no value, so the readable text comes from
        ' each point's argument.
        options2_.Pattern = " "
        options2_.PointView = DevExpress.XtraCharts.PointView.Values
        sePie.ShowInLegend = False

        sePie.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative

        Dim label As Pie3DSeriesLabel = CType(sePie.Label, Pie3DSeriesLabel)
        label.Visible = True
        label.Antialiasing = True
        label.Position = DevExpress.XtraCharts.PieSeriesLabelPosition.Inside
        label.LineVisible = False
        label.BackColor = Color.DimGray
        label.TextColor = Color.White
        label.Font = New Font(label.Font, FontStyle.Bold)


        ' Each point's argument is the localized activity name plus getHour's hh:mm, e.g. 135
        ' minutes gives "02:15", and its value is the raw minute count.
        Dim dDrive As New SeriesPoint(My.Resources.ObratorLocal.Activity_Drive + " " + getHour(_drive), New Object() {_drive})
        Dim dAvailable As New SeriesPoint(My.Resources.ObratorLocal.Activity_Available + " " + getHour(_available), New Object() {_available})
        Dim dWork As New SeriesPoint(My.Resources.ObratorLocal.Activity_Work + " " + getHour(_work), New Object() {_work})
        Dim dNoCard As New SeriesPoint(My.Resources.ObratorLocal.Activity_NoCard + " " + getHour(_noCard), New Object() {_noCard})
        Dim dPause As New SeriesPoint(My.Resources.ObratorLocal.Activity_Pause + " " + getHour(_pause), New Object() {_pause})


        ' mChartControl_CustomDrawSeriesPoint maps ids 0 to 4 to drive, available, work, no card
        ' and pause, which is this same order, so both places must change together.
        sePie.Points.AddRange(New SeriesPoint() {dDrive, dAvailable, dWork, dNoCard, dPause})

        ' The no-card slice is pulled out from the pie only when it holds a positive number of
        ' minutes.
        If _noCard > 0 Then
            Dim pie3dViewn As Pie3DSeriesView = CType(sePie.View, Pie3DSeriesView)
            pie3dViewn.ExplodeMode = PieExplodeMode.UsePoints
            pie3dViewn.ExplodedDistancePercentage = 16
            pie3dViewn.ExplodedPoints.Add(dNoCard)
        End If

        mChartControl.BackColor = Color.SteelBlue

        mChartControl.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        Dim rectGradientOptions As DevExpress.XtraCharts.RectangleGradientFillOptions = CType(mChartControl.FillStyle.Options,  _
                DevExpress.XtraCharts.RectangleGradientFillOptions)
        ' The background fades from SteelBlue to the form's own back colour.
        rectGradientOptions.Color2 = Me.BackColor
        rectGradientOptions.GradientMode = DevExpress.XtraCharts.RectangleGradientMode.BottomLeftToTopRight

        ' Clearing first means repeated calls show only the newest series and never stack old
        ' ones.
        mChartControl.Series.Clear()
        mChartControl.Series.AddRange(New Series() {sePie})

        mChartControl.Series.EndUpdate()


        ' The diagram is read only after the Pie3D series is added, when it is cast as a 3D
        ' diagram. Its starting angles are set first, and then it switches to mouse rotation so
        ' the user can turn it.
        Dim dia3D As DevExpress.XtraCharts.SimpleDiagram3D = CType(mChartControl.Diagram, DevExpress.XtraCharts.SimpleDiagram3D)
        dia3D.RotationType = DevExpress.XtraCharts.RotationType.UseAngles
        dia3D.RotationAngleX = -15
        dia3D.RotationAngleY = 20
        dia3D.RuntimeRotation = True
        dia3D.RotationType = DevExpress.XtraCharts.RotationType.UseMouseStandard

    End Sub


    ''' <summary>
    ''' Colours each slice from the user settings, using the point's SeriesPointID read by
    ''' reflection. An id outside 0 to 4 leaves the slice white.
    ''' </summary>
    Private Sub mChartControl_CustomDrawSeriesPoint(ByVal sender As Object, ByVal e As DevExpress.XtraCharts.CustomDrawSeriesPointEventArgs) Handles mChartControl.CustomDrawSeriesPoint
        Dim c As Color = Color.White
        'PropertyInfo  
        Dim _prop As System.Reflection.PropertyInfo
        'refer property info to SeriesPoint ID  
        _prop = e.SeriesPoint.GetType.GetProperty("SeriesPointID")
        ' Use a switch statement to set appropriate backgroundcolor  
        Select Case CInt(_prop.GetValue(e.SeriesPoint, Nothing))
            Case 0
                c = My.Settings.Color_Drive
            Case 1
                c = My.Settings.Color_Available
            Case 2
                c = My.Settings.Color_Work
            Case 3
                c = My.Settings.Color_NoCard
            Case 4
                c = My.Settings.Color_Pause
        End Select
        e.SeriesDrawOptions.Color = c
    End Sub


    ''' <summary>
    ''' Binds the activity table for disc myIdDisk. Each row's duration runs to the start of the
    ''' next row, and the last row runs to dHoraFinal. If the read returns Nothing, the method exits
    ''' and the grid keeps its previous data.
    ''' </summary>
    Private Sub FillTable(ByVal myIdDisk As Integer, ByVal dHoraFinal As Date)
        Dim mArr As New System.Collections.ArrayList


        Dim myActivitatColl As ActivitatCollection = DigitalData.Reports.ActivitatCollection.DoRead(myApp.User, myIdDisk)

        If myActivitatColl Is Nothing Then
            Exit Sub
        End If

        Dim hayFinal = False
        For i As Integer = 0 To myActivitatColl.Count - 1
            ' Nothing for a Date is its minimum value, which darFormatoFila takes as "no end". The
            ' row then gets no Temps, as happens when the last activity already starts at the
            ' final time.
            Dim dProxHora As Date = Nothing
            If i <> myActivitatColl.Count - 1 Then
                dProxHora = CType(myActivitatColl(i + 1), Reports.Activitat).HoraInici
            Else
                ' Only hours and minutes are compared, so a last start of 23:59:10 against a final
                ' time of 23:59:59 counts as equal, and no closing row is added.
                If CType(myActivitatColl(i), Reports.Activitat).HoraInici.ToString("HH:mm") <> dHoraFinal.ToString("HH:mm") Then
                    dProxHora = dHoraFinal
                    hayFinal = True
                End If
            End If

            Dim _actFile As Activitat = darFormatoFila(CType(myActivitatColl(i), Reports.Activitat), dProxHora)
            ' darFormatoFila returns Nothing for rows that last zero minutes, so those rows are
            ' dropped from the table.
            If Not (_actFile Is Nothing) Then mArr.Add(_actFile)
        Next
        If hayFinal Then
            Dim filaFinal As New Activitat
            filaFinal.DescripcioActivitat = My.Resources.ObratorLocal.Final
            ' The closing marker row shows the disc's final time.
            filaFinal.HoraInici = dHoraFinal
            mArr.Add(filaFinal)
        End If

        Me.gridActividades.DataSource = mArr

    End Sub

    ''' <summary>
    ''' Turns a raw activity into a display row. It sets a localized description, rounds the start
    ''' to the minute and sets the duration in hh:mm up to _dProxHora.
    ''' </summary>
    Private Function darFormatoFila(ByVal _Ds As Reports.Activitat, ByVal _dProxHora As Date) As Activitat
        Dim Row As New Activitat
        ' Adding 30 seconds and then dropping the seconds rounds to the nearest minute: 10:14:30
        ' becomes 10:15:00, while 10:14:29 becomes 10:14:59 and then 10:14:00.
        Dim d As Date = _Ds.HoraInici.AddSeconds(30)
        d = d.AddSeconds(-d.Second)
        ' An id outside these five cases leaves DescripcioActivitat unset.
        Select Case _Ds.IdActivitat
            Case eActivitatInfo.Conduccio
                Row.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Drive
            Case eActivitatInfo.Disponibilitat
                Row.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Available
            Case eActivitatInfo.Descans
                Row.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Pause
            Case eActivitatInfo.Treball
                Row.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Work
            Case eActivitatInfo.Desconegut
                Row.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Unknown
        End Select
        Row.HoraInici = d
        Row.IdActivitat = _Ds.IdActivitat
        Row.IdDisk = _Ds.IdDisk
        Row.IdActivitat = _Ds.IdActivitat

        If _dProxHora <> Nothing Then
            ' Only the time of day takes part, because of the round trip through "HH:mm:ss" text.
            ' The rounded start is compared with the unrounded next time, e.g. from 10:15:00 to
            ' 12:30:40 gives 135.
            Dim minDif As Integer = DateDiff(DateInterval.Minute, CDate(Row.HoraInici.ToString("HH:mm:ss")), CDate(_dProxHora.ToString("HH:mm:ss")))
            If minDif = 0 Then Return Nothing
            ' A next time ending in :59 counts one more minute, so a row from 00:00 to 23:59:59
            ' gives 1439 + 1 = 1440.
            If _dProxHora.Second = 59 Then minDif += 1
            'Mirar que no haya ninguna a las 00
            If minDif = 1440 Then
                Row.Temps = "24:00"
            Else
                Row.Temps = DigitalTacho.Util.GethhmmFromMinutes(minDif)
            End If

        End If

        Return Row
    End Function


    ''' <summary>
    ''' Colours the Activitat cells with each activity's background and text colours from settings,
    ''' and paints Tiempo text RoyalBlue.
    ''' </summary>
    Private Sub GridView2_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridViewActividades.RowCellStyle

        Select Case e.Column.Name
            Case "Activitat"

                Dim _color As Color
                Dim _colorText As Color

                ' Whichever row is last, closing marker or not, gets a white background. Its text
                ' colour stays at its default empty value because _colorText is never set here.
                If e.RowHandle >= GridViewActividades.RowCount - 1 Then
                    _color = Color.White
                Else
                    ' The IdActivitat grid column's cell value is converted to Byte and then to
                    ' the enum before the cases are matched.
                    Select Case CType(CType(GridViewActividades.GetRowCellValue(e.RowHandle, IdActivitat), Byte), eActivitatInfo)

                        Case Is = eActivitatInfo.Conduccio
                            _color = My.Settings.Color_Drive
                            _colorText = My.Settings.Color_DriveText
                        Case Is = eActivitatInfo.Disponibilitat
                            _color = My.Settings.Color_Available
                            _colorText = My.Settings.Color_AvailableText
                        Case Is = eActivitatInfo.Descans
                            _color = My.Settings.Color_Pause
                            _colorText = My.Settings.Color_PauseText
                        Case Is = eActivitatInfo.Treball
                            _color = My.Settings.Color_Work
                            _colorText = My.Settings.Color_WorkText
                        Case Is = eActivitatInfo.Desconegut
                            _color = My.Settings.Color_Unknown
                            _colorText = My.Settings.Color_UnknownText
                        Case Else
                            _color = Color.White
                            _colorText = Color.Black
                    End Select
                End If

                e.Appearance.ForeColor = _colorText
                e.Appearance.BackColor = _color

            Case "Tiempo"
                e.Appearance.ForeColor = Color.RoyalBlue
        End Select
    End Sub

    ''' <summary>
    ''' Totals the Temps strings of the activity table into SummaryMinutesActivitat, then shows the
    ''' total through Common.Format_hhmm.
    ''' </summary>
    Private Sub GridView2_CustomSummaryCalculate(ByVal sender As Object, ByVal e As DevExpress.Data.CustomSummaryEventArgs) Handles GridViewActividades.CustomSummaryCalculate
        Dim _FieldName As String = DirectCast(e.Item, DevExpress.XtraGrid.GridSummaryItem).FieldName
        Dim view As GridView = CType(sender, GridView)



        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Start Then
            SummaryMinutesActivitat = 0
        End If

        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Calculate Then
            Select Case _FieldName
                Case "Temps"
                    ' Any Temps that fails to parse adds nothing, because the exception is
                    ' swallowed. This covers the closing row and rows without a duration.
                    Try
                        SummaryMinutesActivitat += Common.getMinutesFromHHMM(e.FieldValue.ToString())
                    Catch ex As Exception

                    End Try
            End Select
        End If
        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Finalize Then
            Select Case _FieldName
                Case "Temps"
                    e.TotalValue = Common.Format_hhmm(SummaryMinutesActivitat)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Formats minutes as hh:mm by cutting a TimeSpan's "hh:mm:ss" text to its first five
    ''' characters, e.g. 135 becomes "02:15:00" and then "02:15". 1440 is handled first because a
    ''' whole day prints as "1.00:00:00".
    ''' </summary>
    Private Function getHour(ByVal pMinuts As Integer) As String
        If pMinuts = 1440 Then Return "24:00"
        Return System.TimeSpan.FromMinutes(pMinuts).ToString.Substring(0, 5)
    End Function

    ''' <summary>
    ''' True only when the time of day is exactly 23:59:59. The date part is ignored.
    ''' </summary>
    Private Function IsMidnight(ByVal fecha As DateTime) As Boolean
        Dim hora As New System.DateTime(1, 1, 1, 23, 59, 59)
        Dim ts1 As System.TimeSpan = New System.TimeSpan(hora.Hour, hora.Minute, hora.Second)
        Dim ts2 As System.TimeSpan = New System.TimeSpan(fecha.Hour, fecha.Minute, fecha.Second)
        If ts1.TotalSeconds = ts2.TotalSeconds Then Return True
        Return False
    End Function

#Region "Agrupaciones"


    ''' <summary>
    ''' Clears every grouping and resets all columns, then groups GridViewDies by one column. Index
    ''' 1 groups by week, 2 by the month of DateDisk, 3 by driver and 4 by plate, and any other
    ''' index leaves it ungrouped.
    ''' </summary>
    Private Sub SetGroupInterval(ByVal index As Integer)
        Me.GridViewDies.BeginSort()
        Try
            Me.GridViewDies.ClearGrouping()


            Dim col As GridColumn
            For Each col In Me.GridViewDies.Columns
                col.GroupInterval = ColumnGroupInterval.Default
                col.SortMode = ColumnSortMode.Default
            Next

            Select Case index
                Case Is = 1
                    SetInterval(Semana, DevExpress.XtraGrid.ColumnGroupInterval.Value)
                Case Is = 2
                    SetInterval(DateDisk, DevExpress.XtraGrid.ColumnGroupInterval.DateMonth)
                Case Is = 3
                    SetInterval(Conductor, DevExpress.XtraGrid.ColumnGroupInterval.Value)
                Case Is = 4
                    SetInterval(Matricula, DevExpress.XtraGrid.ColumnGroupInterval.Value)
            End Select

        Finally
            ' EndSort runs in Finally, so the sort batch always closes even if regrouping throws.
            ' The new groups start collapsed.
            Me.GridViewDies.EndSort()
            Me.GridViewDies.CollapseAllGroups()
        End Try

    End Sub
    ''' <summary>
    ''' GroupIndex 0 puts this column at the top grouping level, using the given interval.
    ''' </summary>
    Private Sub SetInterval(ByVal column As GridColumn, ByVal interval As ColumnGroupInterval)
        column.GroupInterval = interval
        column.GroupIndex = 0
    End Sub



    ''' <summary>
    ''' Orders values by text length first and by comparer only when the lengths are equal, so digit
    ''' strings sort by number, e.g. "9" before "10". The result replaces the grid's own comparison.
    ''' </summary>
    Private Sub GridView1_CustomColumnSort(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnSortEventArgs) Handles GridViewDies.CustomColumnSort
        e.Handled = True
        Dim value1 As String = e.Value1.ToString()
        Dim value2 As String = e.Value2.ToString()
        If (value1.Length > value2.Length) Then
            e.Result = 1
        ElseIf (value1.Length = value2.Length) Then
            e.Result = Comparer.[Default].Compare(value1, value2)
        Else
            e.Result = -1
        End If

    End Sub

#End Region




    ''' <summary>
    ''' Runs the day grid's summaries. A summary item whose Tag is 2 fills the group counters, and
    ''' any other Tag, including none, fills the total counters. Each result is shown through
    ''' GethhmmFromMinutes.
    ''' </summary>
    Private Sub GridView1_CustomSummaryCalculate(ByVal sender As Object, ByVal e As DevExpress.Data.CustomSummaryEventArgs) Handles GridViewDies.CustomSummaryCalculate
        Dim isDetail As Integer = Convert.ToInt32(DirectCast(e.Item, DevExpress.XtraGrid.GridSummaryItem).Tag)
        Dim _FieldName As String = DirectCast(e.Item, DevExpress.XtraGrid.GridSummaryItem).FieldName

        Dim view As GridView = CType(sender, GridView)


        ' Start resets all eight counters, whichever summary item is starting.
        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Start Then
            SummaryMinutesWork = 0
            SummaryMinutesPause = 0
            SummaryMinutesDrive = 0
            SummaryMinutesAvailable = 0
            SummaryMinutesWorkGroup = 0
            SummaryMinutesPauseGroup = 0
            SummaryMinutesDriveGroup = 0
            SummaryMinutesAvailableGroup = 0
        End If

        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Calculate Then

            ' Values in each field's column are added as whole minutes. A field name outside the
            ' four cases is ignored.
            If isDetail = 2 Then
                Select Case _FieldName
                    Case "TotalMinutesDrive"
                        SummaryMinutesDriveGroup += Convert.ToInt32(e.FieldValue)
                    Case "TotalMinutesWork"
                        SummaryMinutesWorkGroup += Convert.ToInt32(e.FieldValue)
                    Case "TotalMinutesPause"
                        SummaryMinutesPauseGroup += Convert.ToInt32(e.FieldValue)
                    Case "TotalMinutesAvailable"
                        SummaryMinutesAvailableGroup += Convert.ToInt32(e.FieldValue)
                End Select

            Else
                Select Case _FieldName
                    Case "TotalMinutesDrive"
                        SummaryMinutesDrive += Convert.ToInt32(e.FieldValue)
                    Case "TotalMinutesWork"
                        SummaryMinutesWork += Convert.ToInt32(e.FieldValue)
                    Case "TotalMinutesPause"
                        SummaryMinutesPause += Convert.ToInt32(e.FieldValue)
                    Case "TotalMinutesAvailable"
                        SummaryMinutesAvailable += Convert.ToInt32(e.FieldValue)
                End Select
            End If

        End If

        ' Finalize turns the matching counter's minutes into hh:mm text for display.
        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Finalize Then

            If isDetail = 2 Then
                Select Case _FieldName
                    Case "TotalMinutesDrive"
                        e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(SummaryMinutesDriveGroup)
                    Case "TotalMinutesWork"
                        e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(SummaryMinutesWorkGroup)
                    Case "TotalMinutesPause"
                        e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(SummaryMinutesPauseGroup)
                    Case "TotalMinutesAvailable"
                        e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(SummaryMinutesAvailableGroup)
                End Select
            Else
                Select Case _FieldName
                    Case "TotalMinutesDrive"
                        e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(SummaryMinutesDrive)
                    Case "TotalMinutesWork"
                        e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(SummaryMinutesWork)
                    Case "TotalMinutesPause"
                        e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(SummaryMinutesPause)
                    Case "TotalMinutesAvailable"
                        e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(SummaryMinutesAvailable)
                End Select
            End If

        End If

    End Sub


    ''' <summary>
    ''' Supplies the unbound columns of the day grid, derived from the row's bound fields DateDisk,
    ''' BeginSeconds, EndSeconds, BeginKms and EndKms.
    ''' </summary>
    Private Sub GridView1_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles GridViewDies.CustomUnboundColumnData
        Dim view As ColumnView = CType(sender, ColumnView)
        If e.Column.FieldName = "Semana" AndAlso e.IsGetData Then
            Dim _date As Date = view.GetRowCellValue(e.RowHandle, "DateDisk")
            ' The week number follows the first-day and first-week rules in settings, and it is
            ' zero-padded to two digits so that "year-week" text sorts in order.
            Dim Semana As String = Format(DatePart(DateInterval.WeekOfYear, _date, My.Settings.FirsDayofWeek, My.Settings.FirsWeekofYear), "00")
            ' The year is the one the week belongs to, which in early January can be the year
            ' before the calendar year of the date.
            Dim Anyo As String = DatePart(DateInterval.Year, _date)
            If _date.Month = 1 AndAlso CInt(Semana) >= 52 Then Anyo = CStr(_date.Year - 1)
            e.Value = Anyo & "-" & Semana
        End If
        If e.Column.FieldName = "Mes" AndAlso e.IsGetData Then
            Dim _date As Date = view.GetRowCellValue(e.RowHandle, "DateDisk")
            ' The month is not padded, giving values like "yyyy-9" and "yyyy-10". The length-first
            ' custom sort would still order these correctly.
            Dim Mes As String = DatePart(DateInterval.Month, _date)
            Dim Anyo As String = DatePart(DateInterval.Year, _date)
            e.Value = Anyo & "-" & Mes
        End If
        If e.Column.FieldName = "HoraInicial" AndAlso e.IsGetData Then
            e.Value = DigitalTacho.Util.GethhmmFromSeconds(CInt(view.GetRowCellValue(e.RowHandle, "BeginSeconds")))
        End If
        If e.Column.FieldName = "HoraFinal" AndAlso e.IsGetData Then
            Dim seconds As Integer = Convert.ToInt32(view.GetRowCellValue(e.RowHandle, "EndSeconds"))
            ' 86399 seconds is 23:59:59, and it is shown as "24:00" so a day that runs to its end
            ' reads as a full day.
            If seconds = 86399 Then e.Value = "24:00" Else e.Value = DigitalTacho.Util.GethhmmFromSeconds(CInt(view.GetRowCellValue(e.RowHandle, "EndSeconds")))
        End If
        If e.Column.FieldName = "TotalKms" AndAlso e.IsGetData Then
            Dim Begin_Kms As Integer = Convert.ToInt32(view.GetRowCellValue(e.RowHandle, "BeginKms"))
            Dim End_Kms As Integer = Convert.ToInt32(view.GetRowCellValue(e.RowHandle, "EndKms"))
            ' Distance is the end odometer minus the start odometer, e.g. 10500 - 10230 = 270.
            e.Value = End_Kms - Begin_Kms
        End If

    End Sub


End Class
