' Drives the day grid of the disc maintenance form. It colours cells whose values were simulated
' and fades zero time totals, and it fills row previews with that day's incidents. The focused day
' is redrawn through SelectRowAndDraw after a click, an arrow key, the form loading or the join
' checkbox changing. The edit and delete buttons act on the disc held in m_IdDisk and its image
' path m_imgAnalogDisk. Printing redraws with print arguments, captures the chart, then redraws
' for screen, and the external-code box and the driver, fleet and manager combos exclude each
' other. Option Compare Text makes every string comparison here, including the column-name Select
' Case and the "0:00" checks, case-insensitive.
Option Compare Text

Imports System.IO
Imports Calendar = DevExpress.XtraScheduler.CalendarSystem
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Preview
Imports DigitalData
Imports DigitalData.Dominio

Partial Public Class mantDiscos
    Inherits DevExpress.XtraEditors.XtraForm

    Private Enum Modes
        Other
        Diary
    End Enum

    ''' <summary>
    ''' Runs once per painted cell, so the three simulation flags are read again for every cell of
    ''' the row. TotalKms is highlighted when either kilometre endpoint was simulated, and HoraFinal
    ''' only when the end time was.
    ''' </summary>
    Private Sub GridView1_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridViewDies.RowCellStyle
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
                ' The check compares the displayed text, so only a value that formats exactly as
                ' "0:00" is greyed; something like "00:00" would keep its normal colour.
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
    ''' Other keys are ignored. KeyUp fires after the grid has already moved focus on key down, so
    ''' the redraw uses the newly focused row.
    ''' </summary>
    Private Sub GridView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridViewDies.KeyUp
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then
            SelectRowAndDraw(GridViewDies)
        End If
    End Sub

    Private Sub GridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewDies.Click
        ' The sender here is the GridViewDies view itself, so this is the same call the other
        ' handlers make.
        SelectRowAndDraw(sender)
    End Sub

    ''' <summary>
    ''' Incidents are only looked up when at least one value of the row was simulated; otherwise the
    ''' preview text is left untouched.
    ''' </summary>
    Private Sub GridView1_CalcPreviewText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CalcPreviewTextEventArgs) Handles GridViewDies.CalcPreviewText
        Dim IsSimulateKmsBegin As Boolean = GridViewDies.GetRowCellValue(e.RowHandle, "IsSimulateKmsBegin")
        Dim IsSimulateKmsEnd As Boolean = GridViewDies.GetRowCellValue(e.RowHandle, "IsSimulateKmsEnd")
        Dim IsSimulateEndDate As Boolean = GridViewDies.GetRowCellValue(e.RowHandle, "IsSimulateEndDate")
        Dim IdXOF As Integer = GridViewDies.GetRowCellValue(e.RowHandle, "IdXOF")

        Dim d1 = CDate(GridViewDies.GetRowCellValue(e.RowHandle, "DateDisk")).Date
        ' The range covers the whole calendar day to the minute: a DateDisk of 14:30 on a given
        ' day gives d1 at 00:00 and d2 at 23:59 of that same day.
        Dim d2 = CDate(GridViewDies.GetRowCellValue(e.RowHandle, "DateDisk")).Date.AddDays(1).AddMinutes(-1)

        If (IsSimulateEndDate Or IsSimulateKmsBegin Or IsSimulateKmsEnd) Then
            'look incidencia
            Dim listAct As Reports.IncidenciaCollection = _
                Reports.IncidenciaCollection.DoRead(myApp.User, Dominio.Flota.TODAS, IdXOF, -1, -1, d1, d2)
            ' A Nothing result leaves the preview as it was; an empty collection simply skips the
            ' loop.
            If (listAct Is Nothing) Then Exit Sub
            For i = 0 To listAct.Count - 1
                Dim incident As Reports.Incidencia = listAct(i)
                ' Each incident adds a line such as "Descripcio(08:15-09:00)" ending in CRLF, so
                ' the preview text ends with a line break.
                e.PreviewText &= (incident.Descripcio & "(" & Format(incident.HoraInici, "HH:mm") & "-" & Format(incident.HoraFi, "HH:mm") & ")" & vbCrLf)
            Next
        End If
    End Sub

    Private Sub btnEditDisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditDisk.Click
        ' A negative id means no disc is selected, so there is nothing to open.
        If m_IdDisk < 0 Then Exit Sub

        Dim frmDisc As New mantDiscosAnalogicos(m_IdDisk)
        frmDisc.ShowDialog()
        ' The data is reloaded however the dialog was closed, so the grid reflects any saved
        ' change.
        ReloadData()
    End Sub

    Private Sub btnDeleteDisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDisk.Click
        If m_IdDisk < 0 Then Exit Sub
        ' The database row is deleted before the image file, and the grid is reloaded before the
        ' confirmation message is shown.
        If MsgBox(My.Resources.resDiscosAnalogicos.Question_EliminarDisco, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            'remove row
            DigitalData.ImportFileTGD.DeleteAnalogDisc(App.GetInstance.User, m_IdDisk)
            'remove image
            If System.IO.File.Exists(m_imgAnalogDisk) Then
                System.IO.File.Delete(m_imgAnalogDisk)
            End If
            ReloadData()
            MsgBox(My.Resources.resDiscosAnalogicos.Message_DiscoEliminado, MsgBoxStyle.Information)
        End If
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)


        ' The base load runs first, so the grid is populated before the focused day is drawn into
        ' the detail panels.
        SelectRowAndDraw(GridViewDies)
    End Sub


    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDay.Click
        Dim printDrawn As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim report As New repAnalisisDisco()

            ' With no focused row, disk is Nothing and the first member access below throws into
            ' the Catch.
            Dim disk As Reports.Disk = GridViewDies.GetFocusedRow

            Dim etiquetaTitulo As String
            etiquetaTitulo = String.Format(My.Resources.FormsLocal.resumDiscDetallActivitat, disk.VisualNameXOF, disk.VisualCardNumberXOF.Trim.ToUpper)
            report.labTitulo.Text = etiquetaTitulo

            report.labFecha.Text = disk.DateDisk.ToString("d")
            ' Start and end times are the disc's date plus a second count: a BeginSeconds of 27000
            ' gives 07:30.
            Dim hora As Date = disk.DateDisk.Date.AddSeconds(disk.BeginSeconds)
            report.labInicio.Text = hora.ToShortTimeString
            hora = disk.DateDisk.Date.AddSeconds(disk.EndSeconds)
            report.labFin.Text = hora.ToShortTimeString

            report.labKms.Text = (disk.EndKms - disk.BeginKms).ToString

            report.labConduccion.Text = DigitalTacho.Util.GethhmmFromMinutes(disk.TotalMinutesDrive)
            report.labDescanso.Text = DigitalTacho.Util.GethhmmFromMinutes(disk.TotalMinutesPause)
            report.labTrabajo.Text = DigitalTacho.Util.GethhmmFromMinutes(disk.TotalMinutesWork)
            report.labDisponibilidad.Text = DigitalTacho.Util.GethhmmFromMinutes(disk.TotalMinutesAvailable)

            ' The flag is raised before the print-style redraw, so if anything fails before the
            ' normal redraw, Finally restores the screen view.
            printDrawn = True
            SelectRowAndDraw(GridViewDies, True, 420, Color.LightSteelBlue)
            report.DataSource = gridActividades.DataSource

            report.imageDisco.Image = imgDisc.Image

            Dim mstream As New MemoryStream()
            Me.mChartControl.ExportToImage(mstream, System.Drawing.Imaging.ImageFormat.Bmp)
            ' The stream must be rewound after the export, or Image.FromStream would start reading
            ' at its end.
            mstream.Position = 0
            report.imageGrafica.Image = Image.FromStream(mstream)

            ' The flag is cleared once the screen view is restored, so Finally does not redraw a
            ' second time.
            printDrawn = False
            SelectRowAndDraw(GridViewDies)

            DigitalReports.Util.PreviewReport(report)

        Catch ex As Exception
            ' A null focused row when nothing is selected shows the selection warning; any other
            ' failure shows its own message.
            If GridViewDies.GetFocusedRow Is Nothing Then
                MessageBox.Show(My.Resources.Mensajes.SeleccionarDiasConDatosPanelIzquierda, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Finally
            If printDrawn Then SelectRowAndDraw(GridViewDies)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps running minute totals for four activity kinds, starting at zero and only ever added to
    ''' through addMinutes.
    ''' </summary>
    Private Class sumActivities
        Private _totalDrive As Integer = 0
        Private _totalPause As Integer = 0
        Private _totalWorks As Integer = 0
        Private _totalDispo As Integer = 0

        Public ReadOnly Property totalDrive() As Integer
            Get
                Return _totalDrive
            End Get
        End Property

        Public ReadOnly Property totalPause() As Integer
            Get
                Return _totalPause
            End Get
        End Property

        Public ReadOnly Property totalWorks() As Integer
            Get
                Return _totalWorks
            End Get
        End Property

        Public ReadOnly Property totalDispo() As Integer
            Get
                Return _totalDispo
            End Get
        End Property


        ''' <summary>
        ''' Adds each argument to its own total, so a negative argument lowers that total.
        ''' </summary>
        Public Sub addMinutes(ByVal minutesDrive As Integer, _
                              ByVal minutesPause As Integer, _
                              ByVal minutesWorks As Integer, _
                              ByVal minutesDispo As Integer)

            _totalDrive += minutesDrive
            _totalPause += minutesPause
            _totalWorks += minutesWorks
            _totalDispo += minutesDispo

        End Sub

    End Class

    Private Sub ckJoinDisk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckJoinDisk.CheckedChanged
        ' Redraws the focused day so the chart and activity list follow the new join setting.
        SelectRowAndDraw(GridViewDies)
    End Sub

    Private Sub iExternalCodeDV_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged

        ' An empty external code re-enables the three combos and leaves their current selections
        ' as they were.
        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        iFlota.Enabled = iConductor.Enabled
        iResponsable.Enabled = iConductor.Enabled

        If iConductor.Enabled Then Exit Sub

        ' Resetting the driver combo to index 0 also raises its SelectedIndexChanged, which keeps
        ' the external-code box enabled.
        iConductor.SelectedIndex = 0
        iFlota.SelectedIndex = 0
        iResponsable.SelectedIndex = 0
    End Sub

    Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        ' The external-code box is usable only while the driver combo is at index 0, so the two
        ' filters cannot both be set.
        iExternalCodeD.Enabled = (iConductor.SelectedIndex = 0)
    End Sub
End Class
