' Drives the vehicle disc screen's two grids and its chart. GridViewDies lists discs per day with
' unbound week, month, time and distance columns, plus custom grouping, sorting, styling and
' summaries. GridViewActividades shows one disc's activities, built by FillTable, which pairs each
' activity with the next start so darFormatoFila can work out its duration. Clicking a day row,
' releasing the up or down arrow key, or loading the form calls SelectRowAndDraw on GridViewDies.
' The summary handlers share the SummaryMinutes* fields, which each pass resets on Start, fills on
' Calculate and formats on Finalize; the edit and delete buttons act on m_IdDisk and then reload.
' Option Compare Text makes the string tests on column names and cell text ignore case.
Option Compare Text

Partial Public Class mantDiscosVeh
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Colours each chart point by its SeriesPointID property, read by reflection from the point's
    ''' runtime type. IDs 0 to 4 map to the drive, available, work, no-card and pause colours in
    ''' My.Settings, and any other ID is drawn white.
    ''' </summary>
    Private Sub mChartControl_CustomDrawSeriesPoint(ByVal sender As System.Object, ByVal e As DevExpress.XtraCharts.CustomDrawSeriesPointEventArgs) Handles mChartControl.CustomDrawSeriesPoint
        Dim col As Color = Color.White
        Dim properyinfo As Reflection.PropertyInfo = e.SeriesPoint.GetType.GetProperty("SeriesPointID")
        Dim myID As Integer = properyinfo.GetValue(e.SeriesPoint, Nothing)

        Select Case myID
            Case 0
                col = My.Settings.Color_Drive
            Case 1
                col = My.Settings.Color_Available
            Case 2
                col = My.Settings.Color_Work
            Case 3
                col = My.Settings.Color_NoCard
            Case 4
                col = My.Settings.Color_Pause
        End Select
        e.SeriesDrawOptions.Color = col

    End Sub

    ''' <summary>
    ''' Builds the activity grid for one disc. Each activity runs until the next one starts, and the
    ''' last one runs until dHoraFinal. Rows that darFormatoFila returns as Nothing are skipped. If
    ''' the read returns Nothing, the sub exits and the grid keeps whatever data source it already
    ''' had.
    ''' </summary>
    Private Sub FillTable(ByVal myIdDisk As Integer, ByVal dHoraFinal As DateTime)
        Dim arr As New ArrayList
        Dim ActivitatCollection As DigitalData.Reports.ActivitatCollection
        Dim fecha As DateTime
        Dim firstActivity As Boolean

        ActivitatCollection = DigitalData.Reports.ActivitatCollection.DoRead(myApp.User, myIdDisk)
        If ActivitatCollection Is Nothing Then
            Exit Sub
        End If

        firstActivity = False

        For i As Integer = 0 To ActivitatCollection.Count - 1

            fecha = Nothing
            ' For every activity except the last, its end is the start of the following activity.
            If i <> ActivitatCollection.Count - 1 Then
                fecha = CType(ActivitatCollection.Item(i + 1), DigitalData.Reports.Activitat).HoraInici
            Else
                Dim hora1 As DateTime = CType(ActivitatCollection.Item(i), DigitalData.Reports.Activitat).HoraInici
                ' The last activity ends at dHoraFinal only when the two differ at minute level,
                ' and only then is a closing row flagged. If both show the same HH:mm, fecha stays
                ' Nothing and that row is added without a duration.
                If hora1.ToString("HH:mm") <> dHoraFinal.ToString("HH:mm") Then
                    fecha = dHoraFinal
                    firstActivity = True
                End If
            End If

            Dim tmp As Activitat = darFormatoFila(ActivitatCollection.Item(i), fecha)

            If Not tmp Is Nothing Then
                arr.Add(tmp)
            End If
        Next

        ' The closing row carries only the Final text and dHoraFinal as its start; its Temps and
        ' IdActivitat are never set here.
        If firstActivity = True Then
            Dim tmp As New Activitat
            tmp.DescripcioActivitat = My.Resources.ObratorLocal.Final
            ' This gives the disc's final time.
            tmp.HoraInici = dHoraFinal
            arr.Add(tmp)
        End If

        ' Binding the new ArrayList replaces every row the grid showed before.
        gridActividades.DataSource = arr

    End Sub

    ''' <summary>
    ''' Turns a stored activity into a display row. The start is rounded to the nearest minute, the
    ''' description comes from the activity type, and the duration is added as hh:mm when a next
    ''' start is given. A zero-minute duration returns Nothing, so FillTable drops the row.
    ''' </summary>
    Private Function darFormatoFila(ByVal _Ds As DigitalData.Reports.Activitat, ByVal _dProxHora As Date) As Activitat
        Dim tmp As New Activitat
        Dim fecha As DateTime

        ' Rounds to the nearest minute by adding 30 seconds and then removing the seconds:
        ' 10:14:29 becomes 10:14, while 10:14:30 becomes 10:15.
        fecha = _Ds.HoraInici.AddSeconds(30)
        fecha = fecha.AddSeconds(-fecha.Second())


        ' Only the four activity types below get a description; any other IdActivitat leaves
        ' DescripcioActivitat unset.
        Select Case CType(_Ds.IdActivitat, DigitalTacho.FileTGD.Dictionary.eActivitatInfo)
            Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccio
                tmp.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Drive
            Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponibilitat
                tmp.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Available
            Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Descans
                tmp.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Pause
            Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Treball
                tmp.DescripcioActivitat = My.Resources.ObratorLocal.Activity_Work
        End Select

        tmp.HoraInici = fecha
        tmp.IdActivitat = _Ds.IdActivitat
        tmp.IdDisk = _Ds.IdDisk
        tmp.IdActivitat = _Ds.IdActivitat

        Dim minut As Integer
        ' A Date equal to Nothing means there is no next start, and Temps is then left unset.
        If _dProxHora <> Nothing Then
            ' Both values are reduced to their time of day before the difference is taken, so
            ' their dates play no part. For example, a rounded start of 10:15:00 and a next start
            ' of 10:45:00 give 30.
            minut = DateDiff(DateInterval.Minute, CDate(tmp.HoraInici.ToString("HH:mm:ss")), CDate(_dProxHora.ToString("HH:mm:ss")))
            If minut = 0 Then
                Return Nothing
            End If
            ' A next start at second 59 counts one extra minute. An end of 23:59:59 therefore
            ' reaches the full minute, and from a 00:00 start the total becomes 1440.
            If _dProxHora.Second = 59 Then
                minut += 1
            End If
            ' 1440 minutes is a whole day and is written directly as 24:00 instead of going
            ' through GethhmmFromMinutes.
            If minut = 1440 Then
                tmp.Temps = "24:00"
            Else
                tmp.Temps = DigitalTacho.Util.GethhmmFromMinutes(minut)
            End If
        End If

        Return tmp

    End Function

    ''' <summary>
    ''' Colours the Activitat cell by the row's IdActivitat and turns Tiempo text royal blue.
    ''' </summary>
    Private Sub GridView2_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridViewActividades.RowCellStyle
        Dim colText As System.Drawing.Color
        Dim colBack As System.Drawing.Color

        Select Case e.Column.Name
            Case "Activitat"
                ' The last row gets a white background, and colText keeps its default empty value
                ' because no text colour is assigned. When FillTable appends its closing row, this
                ' is the row it catches.
                If e.RowHandle >= GridViewActividades.RowCount - 1 Then
                    colBack = Color.White
                Else
                    ' The cell value passes through CByte before the enum cast, so it has to fit
                    ' the range 0 to 255.
                    Dim activitatId As DigitalTacho.FileTGD.Dictionary.eActivitatInfo = CType(CByte(GridViewActividades.GetRowCellValue(e.RowHandle, IdActivitat)), DigitalTacho.FileTGD.Dictionary.eActivitatInfo)
                    Select Case activitatId
                        Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccio
                            colBack = My.Settings.Color_Drive
                            colText = My.Settings.Color_DriveText
                        Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponibilitat
                            colBack = My.Settings.Color_Available
                            colText = My.Settings.Color_AvailableText

                        Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Descans
                            colBack = My.Settings.Color_Pause
                            colText = My.Settings.Color_PauseText

                        Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Treball
                            colBack = My.Settings.Color_Work
                            colText = My.Settings.Color_WorkText

                        Case Else
                            colBack = Color.White
                            colText = Color.Black
                    End Select
                End If

                e.Appearance.ForeColor = colText
                e.Appearance.BackColor = colBack

            Case "Tiempo"
                e.Appearance.ForeColor = Color.RoyalBlue
        End Select


    End Sub

    ''' <summary>
    ''' Totals the Temps column of the activity grid. Start clears SummaryMinutesActivitat,
    ''' Calculate adds each row's hh:mm text as minutes, and Finalize writes the sum back as hh:mm.
    ''' </summary>
    Private Sub GridView2_CustomSummaryCalculate(ByVal sender As System.Object, ByVal e As DevExpress.Data.CustomSummaryEventArgs) Handles GridViewActividades.CustomSummaryCalculate
        Dim FieldName As String = CType(e.Item, DevExpress.XtraGrid.GridSummaryItem).FieldName
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Start Then
            SummaryMinutesActivitat = 0
        End If

        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Calculate Then
            Select Case FieldName
                Case "Temps"
                    ' Any row whose Temps cannot be read or parsed adds nothing, because the
                    ' exception is swallowed.
                    Try
                        SummaryMinutesActivitat += Common.getMinutesFromHHMM(e.FieldValue.ToString)
                    Catch ex As Exception
                    End Try
            End Select
        End If

        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Finalize Then
            Select Case FieldName
                Case "Temps"
                    e.TotalValue = Common.Format_hhmm(SummaryMinutesActivitat)
            End Select
        End If
    End Sub

#Region "***** GridView1 *****"

    ''' <summary>
    ''' Formats minutes as hh:mm by keeping the first five characters of the TimeSpan text, so 75
    ''' gives 01:15:00 and then 01:15. 1440 is handled first because TimeSpan would print 1.00:00:00
    ''' and the cut would leave 1.00:.
    ''' </summary>
    Private Function getHour(ByVal pMinuts As Integer) As String
        If pMinuts = 1440 Then ' disco que acaba a la media nit
            Return "24:00"
        End If
        Return TimeSpan.FromMinutes(pMinuts).ToString().Substring(0, 5)
    End Function

    ''' <summary>
    ''' Checks whether the time of day equals 23:59:59, to the second. A DateTime built from
    ''' 863990000000 ticks is 86399 seconds past its zero point, which is 23:59:59. Both the date
    ''' and the milliseconds are ignored.
    ''' </summary>
    Private Function IsMidnight(ByVal fecha As DateTime) As Boolean
        Dim newTs As New TimeSpan(New DateTime(863990000000).Hour, New DateTime(863990000000).Minute, New DateTime(863990000000).Second)
        Dim tsFecha As New TimeSpan(fecha.Hour, fecha.Minute, fecha.Second)

        If newTs.TotalSeconds = tsFecha.TotalSeconds Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Regroups the day grid by the column chosen by index: 1 for week, 2 for DateDisk by month, 3
    ''' for Conductor and 4 for Matricula. Any other index, including 0, leaves the grid ungrouped.
    ''' </summary>
    Private Sub SetGroupInterval(ByVal index As Integer)
        Dim column As DevExpress.XtraGrid.Columns.GridColumn

        ' BeginSort batches the changes so the view sorts only once, at EndSort in the Finally
        ' block.
        GridViewDies.BeginSort()

        Try
            GridViewDies.ClearGrouping()

            ' Every column's group interval and sort mode go back to default, so an earlier choice
            ' does not stay on a column that is no longer grouped.
            For Each column In GridViewDies.Columns
                column.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Default
                column.SortMode = DevExpress.XtraGrid.ColumnSortMode.Default
            Next

            Select Case index
                Case -1
                    ' Exiting here still runs the Finally block, so EndSort and CollapseAllGroups
                    ' also happen for -1.
                    Exit Sub
                Case 1
                    SetInterval(Semana, DevExpress.XtraGrid.ColumnGroupInterval.Value)
                Case 2
                    SetInterval(DateDisk, DevExpress.XtraGrid.ColumnGroupInterval.DateMonth)
                Case 3
                    SetInterval(Conductor, DevExpress.XtraGrid.ColumnGroupInterval.Value)
                Case 4
                    SetInterval(Matricula, DevExpress.XtraGrid.ColumnGroupInterval.Value)
            End Select

        Finally
            GridViewDies.EndSort()
            ' After every regrouping, the groups start collapsed.
            GridViewDies.CollapseAllGroups()
        End Try

    End Sub

    ''' <summary>
    ''' Makes the column the only top grouping level; ClearGrouping has already run, so no other
    ''' column is grouped.
    ''' </summary>
    Private Sub SetInterval(ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal interval As DevExpress.XtraGrid.ColumnGroupInterval)
        column.GroupInterval = interval
        column.GroupIndex = 0
    End Sub

    ''' <summary>
    ''' Orders values by text length first and only then by the text itself, so numeric strings sort
    ''' by value. For example, "9" comes before "10" because it is shorter, while "12" against "10"
    ''' falls back to Comparer.Default.
    ''' </summary>
    Private Sub GridView1_CustomColumnSort(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnSortEventArgs) Handles GridViewDies.CustomColumnSort
        e.Handled = True
        Dim s1 As String = e.Value1.ToString
        Dim s2 As String = e.Value2.ToString
        If s1.Length > s2.Length Then
            e.Result = 1
        Else
            If s1.Length = s2.Length Then
                e.Result = Comparer.Default.Compare(s1, s2)
            Else
                e.Result = -1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Day-grid totals of drive, work, pause and available minutes. The summary item's Tag picks
    ''' the set of counters: Tag 2 uses the *Group fields, and any other Tag uses the plain ones.
    ''' That includes a missing Tag, because Convert.ToInt32 gives 0 for Nothing.
    ''' </summary>
    Private Sub GridView1_CustomSummaryCalculate(ByVal sender As System.Object, ByVal e As DevExpress.Data.CustomSummaryEventArgs) Handles GridViewDies.CustomSummaryCalculate
        Dim id As Integer = Convert.ToInt32(CType(e.Item, DevExpress.XtraGrid.GridSummaryItem).Tag)
        Dim FieldName As String = CType(e.Item, DevExpress.XtraGrid.GridSummaryItem).FieldName
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
        ' Start resets all eight counters whichever item is beginning. Each item's Start,
        ' Calculate and Finalize therefore have to finish before the next item starts.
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

        ' Each row adds its minute count from the TotalMinutes* field named by the summary item.
        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Calculate Then

            If id = 2 Then
                Select Case FieldName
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
                Select Case FieldName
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

        ' Finalize turns the collected minutes into hh:mm text for display.
        If e.SummaryProcess = DevExpress.Data.CustomSummaryProcess.Finalize Then


            If id = 2 Then
                Select Case FieldName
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
                Select Case FieldName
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
    ''' Fills the unbound day-grid columns from bound row values: Semana and Mes from DateDisk,
    ''' HoraInicial and HoraFinal from seconds of the day, and TotalKms from the odometer readings.
    ''' Each block runs only when the grid asks for data, not when it stores data.
    ''' </summary>
    Private Sub GridView1_CustomUnboundColumnData(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles GridViewDies.CustomUnboundColumnData
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

        If e.Column.FieldName = CType("Semana", String) AndAlso e.IsGetData Then
            Dim dataValue As Date = view.GetRowCellValue(e.RowHandle, CType("DateDisk", String))
            ' The week is padded to two digits, so within one year "ano-semana" sorts in week
            ' order. The year is the one the week belongs to, which near New Year can differ from
            ' the calendar year of DateDisk.
            Dim semana As String = Format(DatePart(DateInterval.WeekOfYear, dataValue, My.Settings.FirsDayofWeek, My.Settings.FirsWeekofYear), "00")
            Dim anoNum As Integer = dataValue.Year
            ' For example, a DateDisk in late December that falls in week 01 gets the next year,
            ' and one in early January still in week 52 or 53 gets the previous year.
            If dataValue.Month = 12 AndAlso CInt(semana) = 1 Then anoNum += 1
            If dataValue.Month = 1 AndAlso CInt(semana) >= 52 Then anoNum -= 1
            Dim ano As String = anoNum.ToString()
            e.Value = ano + "-" + semana
        End If

        If e.Column.FieldName = CType("Mes", String) AndAlso e.IsGetData Then
            Dim dataValue As Date = view.GetRowCellValue(e.RowHandle, CType("DateDisk", String))
            ' Unlike Semana, the month is not zero-padded, so March yields year-3 and October
            ' yields year-10.
            Dim mes As String = DatePart(DateInterval.Month, dataValue)
            Dim ano As String = DatePart(DateInterval.Year, dataValue)
            e.Value = ano + "-" + mes
        End If

        If e.Column.FieldName = "HoraInicial" AndAlso e.IsGetData Then
            Dim hora As String
            hora = DigitalTacho.Util.GethhmmFromSeconds(view.GetRowCellValue(e.RowHandle, "BeginSeconds"))
            e.Value = hora
        End If

        If e.Column.FieldName = "HoraFinal" AndAlso e.IsGetData Then
            Dim endSeconds As Integer = Convert.ToInt32(view.GetRowCellValue(e.RowHandle, "EndSeconds"))
            Dim hora As String
            ' 86399 seconds is 23:59:59, the last second of the day, and is shown as 24:00.
            If endSeconds = 86399 Then
                hora = "24:00"
            Else
                hora = DigitalTacho.Util.GethhmmFromSeconds(view.GetRowCellValue(e.RowHandle, "EndSeconds"))
            End If
            e.Value = hora
        End If

        If e.Column.FieldName = CType("TotalKms", String) AndAlso e.IsGetData Then
            Dim kmsBegin As Integer = Convert.ToInt32(view.GetRowCellValue(e.RowHandle, CType("BeginKms", String)))
            Dim kmsEnd As Integer = Convert.ToInt32(view.GetRowCellValue(e.RowHandle, CType("EndKms", String)))
            ' For example, BeginKms 120350 and EndKms 120610 give 260.
            e.Value = kmsEnd - kmsBegin
        End If

    End Sub

    ''' <summary>
    ''' Tints TotalKms when either odometer reading is flagged as simulated, and HoraFinal when the
    ''' end date is flagged. Any time total equal to 0:00 is shown in light grey.
    ''' </summary>
    Private Sub GridView1_RowCellStyle(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridViewDies.RowCellStyle

        ' The three flags are read for every styled cell, whichever column it belongs to.
        Dim IsSimulateKmsBegin As Boolean = GridViewDies.GetRowCellValue(e.RowHandle, "IsSimulateKmsBegin")
        Dim IsSimulateKmsEnd As Boolean = GridViewDies.GetRowCellValue(e.RowHandle, "IsSimulateKmsEnd")
        Dim IsSimulateEndDate As Boolean = GridViewDies.GetRowCellValue(e.RowHandle, "IsSimulateEndDate")

        Select Case e.Column.Name

            Case "TotalKms"
                If IsSimulateKmsBegin OrElse IsSimulateKmsEnd Then
                    e.Appearance.BackColor = Color.PaleGoldenrod
                End If

            Case "HoraFinal"
                If IsSimulateEndDate Then
                    e.Appearance.BackColor = Color.PaleGoldenrod
                End If

            Case "TotalTempsDrive"
                If GridViewDies.GetRowCellValue(e.RowHandle, "TotalTempsDrive").ToString = "0:00" Then
                    e.Appearance.ForeColor = Color.LightGray
                End If

            Case "TotalTempsPause"
                If GridViewDies.GetRowCellValue(e.RowHandle, "TotalTempsPause").ToString = "0:00" Then
                    e.Appearance.ForeColor = Color.LightGray
                End If

            Case "TotalTempsWork"
                If GridViewDies.GetRowCellValue(e.RowHandle, "TotalTempsWork").ToString = "0:00" Then
                    e.Appearance.ForeColor = Color.LightGray
                End If

            Case "TotalTempsAvailable"
                If GridViewDies.GetRowCellValue(e.RowHandle, "TotalTempsAvailable").ToString = "0:00" Then
                    e.Appearance.ForeColor = Color.LightGray
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Arrow keys move the focused row, so the detail is redrawn on key release, after the move has
    ''' happened.
    ''' </summary>
    Private Sub GridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridViewDies.KeyUp
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
            SelectRowAndDraw(GridViewDies)
        End If

    End Sub

    Private Sub GridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewDies.Click
        SelectRowAndDraw(sender)
    End Sub

    ''' <summary>
    ''' Builds the preview text under a day row, listing that day's incidences one per line as
    ''' description(HH:mm-HH:mm). The lookup runs only when a kilometre or end-date value is
    ''' simulated, and if it returns Nothing the preview text is left unchanged.
    ''' </summary>
    Private Sub GridView1_CalcPreviewText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CalcPreviewTextEventArgs) Handles GridViewDies.CalcPreviewText

        Dim dDesde As Date
        Dim dHasta As Date
        Dim IsSimulateKmsBegin As Boolean = GridViewDies.GetRowCellValue(e.RowHandle, "IsSimulateKmsBegin")
        Dim IsSimulateKmsEnd As Boolean = GridViewDies.GetRowCellValue(e.RowHandle, "IsSimulateKmsEnd")
        Dim IsSimulateEndDate As Boolean = GridViewDies.GetRowCellValue(e.RowHandle, "IsSimulateEndDate")
        Dim IdXOF As Integer = GridViewDies.GetRowCellValue(e.RowHandle, "IdXOF")

        dDesde = CDate(GridViewDies.GetRowCellValue(e.RowHandle, "DateDisk")).Date
        ' The range runs from 00:00 to 23:59 on the DateDisk day, computed as the next midnight
        ' minus one minute.
        dHasta = CDate(GridViewDies.GetRowCellValue(e.RowHandle, "DateDisk")).Date.AddDays(1).AddMinutes(-1)

        If IsSimulateEndDate Or IsSimulateKmsBegin Or IsSimulateKmsEnd Then
            Dim tmpIncidenceList As DigitalData.Reports.IncidenciaCollection
            tmpIncidenceList = DigitalData.Reports.IncidenciaCollection.DoRead(myApp.User, DigitalData.Dominio.Flota.TODAS, IdXOF, -1, -1, dDesde, dHasta)
            If tmpIncidenceList Is Nothing Then
                Exit Sub
            End If

            For i As Integer = 0 To tmpIncidenceList.Count - 1
                Dim tmp As DigitalData.Reports.Incidencia = CType(tmpIncidenceList.Item(i), DigitalData.Reports.Incidencia)
                e.PreviewText &= tmp.Descripcio & "(" & Format(tmp.HoraInici, "HH:mm") & "-" & Format(tmp.HoraFi, "HH:mm") & ")" & vbCrLf
            Next
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Opens the analog-disc editor for the current disc as a modal dialog; a negative m_IdDisk
    ''' means no disc is selected. The data is reloaded after the dialog closes, whatever its
    ''' result.
    ''' </summary>
    Private Sub btnEditDisk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditDisk.Click
        If m_IdDisk < 0 Then
            Exit Sub
        End If
        With New mantDiscosAnalogicos(m_IdDisk)
            .ShowDialog()
            .Dispose()
        End With
        ReloadData()
    End Sub

    Private Sub btnDeleteDisk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteDisk.Click
        If m_IdDisk < 0 Then
            Exit Sub
        End If

        ' Nothing is deleted unless the user answers Yes. The record is removed first, then the
        ' image file at m_imgAnalogDisk if it exists, and only after that does ReloadData run, so
        ' the path is read before any reload.
        If MsgBox(My.Resources.resDiscosAnalogicos.Question_EliminarDisco, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DigitalData.ImportFileTGD.DeleteAnalogDisc(App.GetInstance().User, m_IdDisk)
            ' Borra img asociada
            If IO.File.Exists(m_imgAnalogDisk) Then
                IO.File.Delete(m_imgAnalogDisk)
            End If

            ReloadData()
            MsgBox(My.Resources.resDiscosAnalogicos.Message_DiscoEliminado, MsgBoxStyle.Information)
        End If


    End Sub

    ''' <summary>
    ''' The base OnLoad runs first so the Load handlers finish before SelectRowAndDraw draws the
    ''' initial day row, without waiting for a click.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        SelectRowAndDraw(GridViewDies)

    End Sub

End Class
