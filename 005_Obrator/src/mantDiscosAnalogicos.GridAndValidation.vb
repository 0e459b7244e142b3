' Lets a user enter the activities of a single analog tachograph disk in a grid, check the header
' fields, and preview the disk as a drawn image. Editing a grid row re-sorts the shared activity
' list ds, recomputes each row's duration from the next row's start, and redraws the disk, which
' reads ds again through getActividades and the start and end offset helpers. The validation
' functions only set or clear marks on myErrorProvider. The country handlers keep each region
' field enabled only for SPAIN, and that matches the rule the country validators enforce. Option
' Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraScheduler
Imports Obrator.MenuAntiguo
Imports DigitalData.Elementos
Imports DigitalData.Dominio
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing
Imports Obrator.AnalogDisk

Partial Public Class mantDiscosAnalogicos
    Inherits DevExpress.XtraEditors.XtraForm

    Private Delegate Sub OurDelegate(ByVal e As AnalogReader.ActivityReceivedEventArgs)

    ''' <summary>
    ''' Builds the activity collection the disk drawer needs for the date fechaDisco. DiskStart and
    ''' DiskEnd markers are skipped. An activity that starts on that date is kept at its own start
    ''' time. One that starts earlier is kept only if its end falls on that date, and it is moved to
    ''' the midnight after its start day. For example, with fechaDisco on the 10th, an activity from
    ''' the 9th at 23:00 lasting 2 h ends at 01:00 on the 10th and is added at 00:00 on the 10th.
    ''' Activities that start after the date are dropped.
    ''' </summary>
    Private Function getActividades(ByVal ds As Generic.List(Of AnalogReader.ActivityReceivedEventArgs), ByVal fechaDisco As Date) As DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecordCollection
        Dim oActivities As New DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecordCollection
        For Each ar As AnalogReader.ActivityReceivedEventArgs In ds
            If ar.ActivityType <> Disk.Activity.eActivity.DiskStart AndAlso ar.ActivityType <> Disk.Activity.eActivity.DiskEnd Then
                ' fechaDisco is compared with date-only values, so it matches only when its own
                ' time part is midnight.
                If ar.StartTime.Date = fechaDisco Then
                    ' Every record gets an unknown driving mode, an inserted card state and an
                    ' unknown slot; only the time and the converted activity type come from the
                    ' row.
                    oActivities.Add(New DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecord(ar.StartTime, convertirActAnalogica(ar.ActivityType), DigitalTacho.FileTGD.Dictionary.eDrivingMode.Desconocido, DigitalTacho.FileTGD.Dictionary.eCardState.Insertada, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Desconocido, False))
                ElseIf ar.StartTime.Date < fechaDisco Then
                    If (ar.StartTime + ar.Duration).Date = fechaDisco Then
                        oActivities.Add(New DigitalTacho.FileTGD.Dictionary.Analize_ActivityRecord(ar.StartTime.Date.AddDays(1), convertirActAnalogica(ar.ActivityType), DigitalTacho.FileTGD.Dictionary.eDrivingMode.Desconocido, DigitalTacho.FileTGD.Dictionary.eCardState.Insertada, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Desconocido, False))
                    End If
                End If
            End If

        Next
        Return oActivities
    End Function
    ''' <summary>
    ''' Maps a digital activity to its analog counterpart. Any value outside the four handled cases
    ''' becomes DiskStart, which getActividades skips and RowCellStyle paints grey.
    ''' </summary>
    Private Function convertirActDigital(ByVal activityType As DigitalTacho.FileTGD.Dictionary.eActivitatInfo) As Disk.Activity.eActivity
        Select Case activityType
            Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Pausa
                Return Disk.Activity.eActivity.Pause
            Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponible
                Return Disk.Activity.eActivity.Availability
            Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Trabajo
                Return Disk.Activity.eActivity.Work
            Case DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccion
                Return Disk.Activity.eActivity.Drive
            Case Else
                Return Disk.Activity.eActivity.DiskStart
        End Select
    End Function
    ''' <summary>
    ''' Reverse mapping. Every unhandled value, including the DiskStart and DiskEnd markers, becomes
    ''' Pausa. Because of that the two converters do not round-trip: DiskStart goes to Pausa and
    ''' then back to Pause.
    ''' </summary>
    Private Function convertirActAnalogica(ByVal activityType As Disk.Activity.eActivity) As DigitalTacho.FileTGD.Dictionary.eActivitatInfo
        Select Case activityType
            Case Disk.Activity.eActivity.Drive
                Return DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Conduccion
            Case Disk.Activity.eActivity.Pause
                Return DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Pausa
            Case Disk.Activity.eActivity.Availability
                Return DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Disponible
            Case Disk.Activity.eActivity.Work
                Return DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Trabajo
            Case Else
                Return DigitalTacho.FileTGD.Dictionary.eActivitatInfo.Pausa
        End Select
    End Function

    ''' <summary>
    ''' A region is meaningful only for SPAIN. For any other country the region is forced to 0 and
    ''' locked, so Validate_PaisInicial's rule that a non-Spanish country must have region 0 holds
    ''' without user action.
    ''' </summary>
    Private Sub iPaisInicial_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iPaisInicial.EditValueChanged
        Dim idPais As Integer = iPaisInicial.EditValue
        If idPais = SPAIN Then
            iRegionInicial.Enabled = True
        Else
            iRegionInicial.EditValue = 0
            iRegionInicial.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the initial country handler, applied to the final country and region pair.
    ''' </summary>
    Private Sub iPaisFinal_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iPaisFinal.EditValueChanged
        Dim idPais As Integer = iPaisFinal.EditValue
        If idPais = SPAIN Then
            iRegionFinal.Enabled = True
        Else
            iRegionFinal.EditValue = 0
            iRegionFinal.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the disk image. It first loads the saved disk m_idDisco and, if an image file already
    ''' exists for its date, plate and card, displays that file. Otherwise it renders the disk from
    ''' the current form fields and ds. The rendering branch runs only when that first load
    ''' succeeds. Any exception ends the method with imgDisc left as it was, and the message goes
    ''' only to the debug output.
    ''' </summary>
    Private Sub DrawDisk()
        Try
            Dim oDiscoOriginal As DigitalTacho.DrawDisk.Disco = DigitalData.CreateCommon.LoadDrawDisk(App.GetInstance.User, m_idDisco)
            Dim ruta As String = DigitalData.GestorPaths.GetDestinationImageDisc(My.Settings.path_XOF, oDiscoOriginal.FechaDisco, oDiscoOriginal.Matricula, oDiscoOriginal.CardNumber14)
            If IO.File.Exists(ruta) Then
                imgDisc.Image = Util.GetImage(ruta)
                Return
            End If
            ' The bitmap is square and sized to the smaller side of the picture box, so the
            ' circular disk fits without distortion.
            Dim wh As Integer = Math.Min(imgDisc.Width, imgDisc.Height)
            Dim Bitmap1 As New Bitmap(wh, wh, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Using tempGraphic As Graphics = Graphics.FromImage(Bitmap1)
                Dim oDrawObject As New DigitalTacho.DrawDisk.DrawObject(Ixtavex.Common.Idioma.eLanguage.ES_ES, tempGraphic)
                ' The disk's start and end are the entered date plus second offsets computed from
                ' ds, and its activities are the rows of ds that touch that date.
                Dim Disco As DigitalTacho.DrawDisk.Disco = DigitalData.CreateCommon.LoadDrawDisk(App.GetInstance.User, iXofer.EditValue, iVehiculo.EditValue, CDate(iFechaDisco.EditValue).AddSeconds(getSegundosIniciales(ds)), CDate(iFechaDisco.EditValue).AddSeconds(getSegundosUltimaActividad(ds)), iKmsIniciales.EditValue, iKmsFinales.EditValue, iPaisInicial.EditValue, iRegionInicial.EditValue, iPaisFinal.EditValue, iRegionFinal.EditValue, DigitalTacho.FileTGD.Dictionary.eCardSlotNumber.Desconocido, getActividades(ds, CDate(iFechaDisco.EditValue)))
                oDrawObject.ColorBackground = Me.BackColor
                oDrawObject.ColorBackgroundCercleInt = Me.BackColor
                oDrawObject.ViewDetailedHours = False
                oDrawObject.ViewSumatoryHours = False
                oDrawObject.Disco = Disco
                oDrawObject.ColorActivityDriver = My.Settings.Color_Drive
                oDrawObject.ColorActivityDispone = My.Settings.Color_Available
                oDrawObject.ColorActivityPause = My.Settings.Color_Pause
                oDrawObject.ColorActivityWork = My.Settings.Color_Work
                oDrawObject.ColorActivityUnknown = My.Settings.Color_Unknown
                ' If Draw throws, the Return leaves the Using block, which disposes the Graphics,
                ' and the half-drawn bitmap is never shown.
                Try
                    oDrawObject.Draw(0, 0, wh, wh)
                Catch ex As Exception
                    Return
                End Try
            End Using
            ' The bitmap is assigned only after the Using block has disposed its Graphics, so the
            ' picture box receives a finished image.
            imgDisc.Image = Bitmap1

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    Private Sub btnCleanForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCleanForm.Click
        If MsgBox(My.Resources.resDiscosAnalogicos.Question_LimpiarFormulario, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ClearForm()
        End If
    End Sub

    ''' <summary>
    ''' Rolls the form forward to the next day's disk, after a warning when m_isDataSaved is False.
    ''' The final kilometres, region and country become the initial ones, and the finals reset to 0.
    ''' The region is copied before its country. Setting the country then raises the
    ''' EditValueChanged handler, which keeps the copied region for SPAIN and zeroes it for any
    ''' other country.
    ''' </summary>
    Private Sub btnContinueDisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinueDisk.Click
        If Not m_isDataSaved Then
            If MsgBox(My.Resources.resDiscosAnalogicos.QuestionDatosSinGrabar, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return
        End If

        If MsgBox(My.Resources.resDiscosAnalogicos.Question_ContinuarDisco, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            iFechaDisco.EditValue = Convert.ToDateTime(iFechaDisco.EditValue).AddDays(1)
            iKmsIniciales.EditValue = iKmsFinales.EditValue
            iKmsFinales.EditValue = 0
            iRegionInicial.EditValue = iRegionFinal.EditValue
            iRegionFinal.EditValue = 0
            iPaisInicial.EditValue = iPaisFinal.EditValue
            iPaisFinal.EditValue = 0
            'limpiamos la rejilla de actividades
            ds.Clear()
            ' The grid is refreshed explicitly after the underlying list is cleared, and the disk
            ' image is blanked instead of redrawn.
            GridViewActividades.RefreshData()
            imgDisc.Image = Nothing
        End If

    End Sub

    'Se quieren mostrar las actividades en hora local
    Private Sub GridView1_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles GridViewActividades.CustomUnboundColumnData
        ' Supplies the two computed columns. The duration shows as "HH:MM h." and is blank when
        ' TotalMinutes is exactly 0, which covers the rows RecalcularDuracion clears. For example,
        ' 1 h 30 min shows "01:30 h.", while 30 s shows "00:00 h." because its TotalMinutes is
        ' 0.5. Hours excludes whole days, so 25 h shows "01:00 h.". The local time column uses
        ' ToLocalTime, which treats a start time of Unspecified kind as UTC.
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = DirectCast(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        If e.IsGetData Then
            Select Case e.Column.Name
                Case colDuracion.Name
                    Dim ts As TimeSpan = view.GetRowCellValue(e.RowHandle, "Duration")
                    If ts.TotalMinutes = 0 Then
                        e.Value = ""
                    Else
                        e.Value = ts.Hours.ToString("00") & ":" & ts.Minutes.ToString("00") & " h."
                    End If
                Case colHoraLocal.Name
                    Dim date0 As Date = CDate(view.GetRowCellValue(e.RowHandle, "StartTime"))
                    e.Value = date0.ToLocalTime
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Pre-fills a new row's start with the StartTime read at row handle RowCount - 2. When that
    ''' lookup yields Nothing, the Date holds its default value and the disk date is used instead.
    ''' </summary>
    Private Sub GridView1_InitNewRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles GridViewActividades.InitNewRow
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = DirectCast(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        Dim dataInicio As Date = view.GetRowCellValue(view.RowCount - 2, view.Columns("StartTime"))
        If dataInicio = Nothing Then dataInicio = iFechaDisco.EditValue

        view.SetRowCellValue(e.RowHandle, view.Columns("StartTime"), dataInicio)
    End Sub


    ''' <summary>
    ''' Colours only the activity type and computed columns. Each of the four real activity types
    ''' takes its background and text colours from settings. A marker row gets a Gainsboro
    ''' background only when its start time is later than the default date. In that case fgColor
    ''' stays Color.Empty, and that is what replaces the Black set first.
    ''' </summary>
    Private Sub GridView1_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridViewActividades.RowCellStyle
        Select Case e.Column.Name
            Case colActivityType.Name
                Dim authorName As Disk.Activity.eActivity = GridViewActividades.GetRowCellValue(e.RowHandle, "ActivityType")
                Dim bgColor As Color
                Dim fgColor As Color
                e.Appearance.ForeColor = Color.Black
                Select Case authorName
                    Case Disk.Activity.eActivity.Drive
                        bgColor = My.Settings.Color_Drive
                        fgColor = My.Settings.Color_DriveText
                    Case Disk.Activity.eActivity.Pause
                        bgColor = My.Settings.Color_Pause
                        fgColor = My.Settings.Color_PauseText
                    Case Disk.Activity.eActivity.Availability
                        bgColor = My.Settings.Color_Available
                        fgColor = My.Settings.Color_AvailableText
                    Case Disk.Activity.eActivity.Work
                        bgColor = My.Settings.Color_Work
                        fgColor = My.Settings.Color_WorkText
                    Case Else
                        Dim startTime As Date = GridViewActividades.GetRowCellValue(e.RowHandle, "StartTime")
                        If startTime > Nothing Then
                            bgColor = Color.Gainsboro
                        End If
                End Select
                e.Appearance.ForeColor = fgColor
                e.Appearance.BackColor = bgColor

            ' Both computed columns are drawn in blue to set them apart from user-entered data.
            Case colDuracion.Name, colHoraLocal.Name
                e.Appearance.ForeColor = Color.RoyalBlue
        End Select
    End Sub

    ''' <summary>
    ''' The starting odometer must be positive. An empty editor converts to 0 and fails. On success
    ''' the error mark is cleared.
    ''' </summary>
    Private Function Validate_KmsIniciales() As Boolean
        If CInt(iKmsIniciales.EditValue) <= 0 Then
            myErrorProvider.SetError(iKmsIniciales, My.Resources.resDiscosAnalogicos.Error_iKmsIniciales)
            Return False
        End If
        myErrorProvider.SetError(iKmsIniciales, "")
        Return True
    End Function
    ''' <summary>
    ''' The final odometer must be positive and not below the initial one; equal values pass. For
    ''' example, initial 1000 and final 999 fails with Error_KmsMasGrandes, while 1000 and 1000
    ''' passes. The mark is cleared first so a stale message never survives a pass.
    ''' </summary>
    Private Function Validate_KmsFinales() As Boolean
        myErrorProvider.SetError(iKmsFinales, "")
        If CInt(iKmsFinales.EditValue) <= 0 Then
            myErrorProvider.SetError(iKmsFinales, My.Resources.resDiscosAnalogicos.Error_iKmsFinales)
            Return False
        ElseIf CInt(iKmsFinales.EditValue) < CInt(iKmsIniciales.EditValue) Then
            myErrorProvider.SetError(iKmsFinales, My.Resources.resDiscosAnalogicos.Error_KmsMasGrandes)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Checks the initial country and region together. The country must be above 0. SPAIN needs a
    ''' non-zero region, and any other country needs region 0. For example, SPAIN with region 0
    ''' marks the region field, not the country. Both marks are cleared first, so fixing either
    ''' field removes the old message.
    ''' </summary>
    Private Function Validate_PaisInicial() As Boolean

        myErrorProvider.SetError(iRegionInicial, "")
        myErrorProvider.SetError(iPaisInicial, "")

        Dim idPais As Integer = iPaisInicial.EditValue
        Dim idRegion As Integer = iRegionInicial.EditValue

        If idPais <= 0 Then
            myErrorProvider.SetError(iPaisInicial, My.Resources.resDiscosAnalogicos.Error_PaisVacio)
            Return False
        ElseIf idPais = SPAIN AndAlso idRegion = 0 Then
            myErrorProvider.SetError(iRegionInicial, My.Resources.resDiscosAnalogicos.Error_RegionVacia)
            Return False
        ElseIf idPais <> SPAIN AndAlso idRegion <> 0 Then
            myErrorProvider.SetError(iRegionInicial, My.Resources.resDiscosAnalogicos.Error_RegionIncorrecta)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Same country and region rule as Validate_PaisInicial, applied to the final pair.
    ''' </summary>
    Private Function Validate_PaisFinal() As Boolean

        myErrorProvider.SetError(iRegionFinal, "")
        myErrorProvider.SetError(iPaisFinal, "")

        Dim idPais As Integer = iPaisFinal.EditValue
        Dim idRegion As Integer = iRegionFinal.EditValue
        If idPais <= 0 Then
            myErrorProvider.SetError(iPaisFinal, My.Resources.resDiscosAnalogicos.Error_PaisVacio)
            Return False
        ElseIf idPais = SPAIN AndAlso idRegion = 0 Then
            myErrorProvider.SetError(iRegionFinal, My.Resources.resDiscosAnalogicos.Error_RegionVacia)
            Return False
        ElseIf idPais <> SPAIN AndAlso idRegion <> 0 Then
            myErrorProvider.SetError(iRegionFinal, My.Resources.resDiscosAnalogicos.Error_RegionIncorrecta)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' A date equal to the default Date fails, and an empty editor converts to that default as
    ''' well.
    ''' </summary>
    Private Function Validate_FechaDisco() As Boolean
        If CDate(iFechaDisco.EditValue) = Nothing Then
            myErrorProvider.SetError(iFechaDisco, My.Resources.resDiscosAnalogicos.Error_iFechaDisco)
            Return False
        End If
        myErrorProvider.SetError(iFechaDisco, "", DevExpress.XtraEditors.DXErrorProvider.ErrorType.Default)
        Return True
    End Function
    ''' <summary>
    ''' -1 is the value treated as no driver selected; any other value, 0 included, passes.
    ''' </summary>
    Private Function Validate_Xofer() As Boolean
        If CInt(iXofer.EditValue) = -1 Then
            myErrorProvider.SetError(iXofer, My.Resources.resDiscosAnalogicos.Error_iXofer)
            Return False
        End If
        myErrorProvider.SetError(iXofer, "")
        Return True
    End Function
    Private Function Validate_Vehiculo() As Boolean
        If CInt(iVehiculo.EditValue) = -1 Then
            myErrorProvider.SetError(iVehiculo, My.Resources.resDiscosAnalogicos.Error_iVehiculo)
            Return False
        End If
        myErrorProvider.SetError(iVehiculo, "")
        Return True
    End Function

    ''' <summary>
    ''' None of the Validating handlers sets e.Cancel, so focus may leave an invalid field. The only
    ''' feedback is the error provider mark.
    ''' </summary>
    Private Sub iKmsFinales_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iKmsFinales.Validating
        Validate_KmsFinales()
    End Sub

    Private Sub iKmsIniciales_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iKmsIniciales.Validating
        Validate_KmsIniciales()
    End Sub

    Private Sub iPaisFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iPaisFinal.Validating
        Validate_PaisFinal()
    End Sub

    Private Sub iPaisInicial_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iPaisInicial.Validating
        Validate_PaisInicial()
    End Sub

    Private Sub iFechaDisco_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iFechaDisco.Validating
        Validate_FechaDisco()
    End Sub

    Private Sub iXofer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iXofer.Validating
        Validate_Xofer()
    End Sub

    Private Sub iVehiculo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iVehiculo.Validating
        Validate_Vehiculo()
    End Sub

    ''' <summary>
    ''' Any committed row edit re-sorts ds, recomputes durations and redraws the disk.
    ''' </summary>
    Private Sub GridViewActividades_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridViewActividades.RowUpdated
        RecalcularDuracion()
    End Sub


    ''' <summary>
    ''' Sorts ds by the elements' own ordering, then gives each row the gap to the next row's start.
    ''' The last row has no successor, so its duration is cleared. For example, starts at 08:00,
    ''' 10:30 and 11:00 give 2:30, 0:30 and blank. The first row's clearing matters only with a
    ''' single row, because the loop overwrites it otherwise. With an empty ds, indexing throws and
    ''' the empty Catch skips both the refresh and the redraw.
    ''' </summary>
    Private Sub RecalcularDuracion()
        Try
            ds.Sort()
            ds(0).Duration = Nothing
            ds(ds.Count - 1).Duration = Nothing
            For i As Integer = 1 To ds.Count - 1
                ds(i - 1).Duration = ds(i).StartTime - ds(i - 1).StartTime
            Next
            GridViewActividades.RefreshData()
            DrawDisk()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Region fields reuse the country validators because the rule spans both fields.
    ''' </summary>
    Private Sub iRegionInicial_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iRegionInicial.Validating
        Validate_PaisInicial()
    End Sub

    Private Sub iRegionFinal_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles iRegionFinal.Validating
        Validate_PaisFinal()
    End Sub

    ''' <summary>
    ''' The driver combo is refilled after the modal driver form closes, so drivers added there
    ''' become selectable.
    ''' </summary>
    Private Sub btnXof_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXof.Click
        Dim frmX As New mantConductoresMaster
        frmX.StartPosition = FormStartPosition.CenterParent
        frmX.ShowDialog()
        Xofer.FillComboName(iXofer, False)
    End Sub
    Private Sub btnVeh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVeh.Click
        Dim frmV As New mantVehiculosMaster
        frmV.StartPosition = FormStartPosition.CenterParent
        frmV.ShowDialog()
        ' Refilled with analog vehicles from every fleet once the vehicle form closes.
        Vehiculo.FillCombo(iVehiculo, Flota.TODAS, DigitalData.Dominio.Vehiculo.eVehicleType.Analogico, False)
    End Sub

    ''' <summary>
    ''' When m_isDataSaved is False, the user is asked before closing, and answering No keeps the
    ''' form open.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        If Not m_isDataSaved Then
            If MsgBox(My.Resources.resDiscosAnalogicos.QuestionDatosSinGrabar, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Although named ResizeEnd, this handles Resize, so the disk is redrawn at every size change
    ''' to match the picture box's new smaller side.
    ''' </summary>
    Private Sub mantDiscosAnalogicos_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        DrawDisk()
    End Sub

End Class
