' Builds a printable daily activity report for the disk focused in the day grid, and keeps the
' vehicle filter controls consistent with each other. The print handler copies the focused disk's
' times, kilometres and activity totals into report labels. It calls SelectRowAndDraw with marking
' arguments before the chart is exported as a bitmap, and with defaults afterwards and on failure.
' The filter handlers refill the fleet and vehicle combos when the responsible contact changes,
' and make the external code box and the vehicle, fleet and responsible combos exclusive of each
' other.
Imports DigitalData
Imports DigitalTacho

Partial Public Class mantDiscosVeh
    Inherits DevExpress.XtraEditors.XtraForm

    Private Enum Modes
        Other
        Diary
    End Enum
    ''' <summary>
    ''' Accumulates minute totals per activity type, starting from zero; for example, calling
    ''' addMinutes(30, 15, 0, 5) twice leaves drive 60, pause 30, works 0 and dispo 10.
    ''' </summary>
    Private Class sumActivities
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

        Private _totalDrive As Integer = 0
        Private _totalPause As Integer = 0
        Private _totalWorks As Integer = 0
        Private _totalDispo As Integer = 0

        Public Sub addMinutes(ByVal minutesDrive As Integer, ByVal minutesPause As Integer, ByVal minutesWorks As Integer, ByVal minutesDispo As Integer)
            _totalDrive += minutesDrive
            _totalPause += minutesPause
            _totalWorks += minutesWorks
            _totalDispo += minutesDispo
        End Sub
    End Class


    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDay.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim dateInit As Date
            Dim dateEnd As Date
            Dim rep As New repAnalisisDisco
            ' Obtenemos el Discotacografo.
            Dim oDisk As Reports.Disk = CType(GridViewDies.GetFocusedRow, Reports.Disk)
            ' If no day row is focused, oDisk is Nothing and this line throws; the Catch block
            ' then shows the select-days message instead of the exception text.
            rep.labTitulo.Text = String.Format(My.Resources.FormsLocal.resumDiscDetallActivitat, oDisk.VisualNameXOF, oDisk.VisualCardNumberXOF.Trim.ToUpper)
            rep.labFecha.Text = oDisk.DateDisk.ToString("d")
            ' BeginSeconds and EndSeconds are offsets from midnight of the disk date, so a
            ' BeginSeconds of 28800 prints as 08:00.
            dateInit = oDisk.DateDisk.Date.AddSeconds(oDisk.BeginSeconds)
            rep.labInicio.Text = dateInit.ToShortTimeString
            dateEnd = oDisk.DateDisk.Date.AddSeconds(oDisk.EndSeconds)
            rep.labFin.Text = dateEnd.ToShortTimeString
            rep.labKms.Text = (oDisk.EndKms - oDisk.BeginKms).ToString
            rep.labConduccion.Text = DigitalTacho.Util.GethhmmFromMinutes(oDisk.TotalMinutesDrive)
            rep.labDescanso.Text = DigitalTacho.Util.GethhmmFromMinutes(oDisk.TotalMinutesPause)
            rep.labTrabajo.Text = DigitalTacho.Util.GethhmmFromMinutes(oDisk.TotalMinutesWork)
            rep.labDisponibilidad.Text = DigitalTacho.Util.GethhmmFromMinutes(oDisk.TotalMinutesAvailable)
            ' The chart is exported while this marked state is in effect, so the captured image
            ' reflects it.
            SelectRowAndDraw(GridViewDies, True, 420, Color.LightSteelBlue)

            rep.DataSource = gridActividades.DataSource
            rep.imageDisco.Image = imgDisc.Image
            Dim mPicStream As New IO.MemoryStream
            mChartControl.ExportToImage(mPicStream, System.Drawing.Imaging.ImageFormat.Bmp)
            ' ExportToImage leaves the stream positioned at its end, so it is rewound to let
            ' Image.FromStream read the bitmap from its first byte.
            mPicStream.Position = 0
            rep.imageGrafica.Image = Image.FromStream(mPicStream)

            SelectRowAndDraw(GridViewDies) 'Desmarcamos el dia.

            DigitalReports.Util.PreviewReport(rep)
        Catch ex As Exception
            ' Undoes the marking here too, so a failure part way through does not leave the grid
            ' drawn as selected.
            SelectRowAndDraw(GridViewDies) 'Desmarcamos el dia.
            If GridViewDies.GetFocusedRow Is Nothing Then
                MessageBox.Show(My.Resources.Mensajes.SeleccionarDiasConDatosPanelIzquierda, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub ckJoinDisk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectRowAndDraw(GridViewDies)
    End Sub

    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
        FillComboVehiculo()
    End Sub
    Private Sub FillComboFlota()
        ' The responsible's IsTodos flag decides whether the fleet combo is filled in admin mode.
        Dim oResp As Dominio.Contacto = _
          Dominio.Contacto.Cache.All(False).FindById(CInt(iResponsable.EditValue))
        Dim isAdmin As Boolean = oResp.IsTodos
        UI.Flota.Fill(iFlota, isAdmin, True, oResp, True)
    End Sub

    Private Sub iExternalCodeDV_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iExternalCodeV.EditValueChanged
        ' Any text in the external code box disables the three combos and resets them to their
        ' first entry; clearing the text enables them again.
        iVehiculo.Enabled = String.IsNullOrEmpty(iExternalCodeV.Text)
        iFlota.Enabled = iVehiculo.Enabled
        iResponsable.Enabled = iVehiculo.Enabled
        If iVehiculo.Enabled = False Then
            iVehiculo.SelectedIndex = 0
            iFlota.SelectedIndex = 0
            iResponsable.SelectedIndex = 0
        End If
    End Sub

    Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iVehiculo.SelectedIndexChanged
        ' The external code box is usable only while the first vehicle entry is selected, so
        ' picking a specific vehicle locks it.
        iExternalCodeV.Enabled = (iVehiculo.SelectedIndex = 0)
    End Sub
End Class
