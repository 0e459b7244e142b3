' Shows one driver's tachograph activities over a date range as a Gantt chart, with one row per
' day and one bar per activity span. The user picks a responsible contact, then a fleet, then a
' driver, or types an external code, and Search validates that choice before reading the discs.
' Each disc's sub-discs are flattened into one time-ordered activity list, and consecutive pairs
' become bars in four series kept at fixed indices. Hovering a bar shows its start and end time as
' a hint. Print copies the chart image into a report.
Imports System.IO
Imports DevExpress.XtraCharts
Imports DigitalData
Imports DigitalTacho
Imports DevExpress.Utils

Public Class frmActivitatsMensuals
    Inherits DevExpress.XtraEditors.XtraForm

    Const SHOW_NINGUNA As Boolean = True
    ''' <summary>
    ''' Inside FillComboFlota a local variable of the same name hides this constant.
    ''' </summary>
    Const SHOW_TODAS As Boolean = True
    Const ONLY_ENABLE As Boolean = True

    ''' <summary>
    ''' Driver id for the next read. getParametersFromUser sets it and refuses anything below 1.
    ''' </summary>
    Dim m_Conductor As Integer = 0
    Dim m_ExternalCode As String = String.Empty
    ''' <summary>
    ''' Discs from the last successful read. It is Nothing until Search first succeeds, and
    ''' GetIdDisk and DrawActivities both read it.
    ''' </summary>
    Private ds As Reports.DiskCollection
    Private WithEvents mToolTipController As New ToolTipController
    ''' <summary>
    ''' Supplies the current user that is passed to every data lookup.
    ''' </summary>
    Private myApp As App = App.GetInstance()

#Region "Form Load"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        DefineScreen()
        InitializeToolTipController()
    End Sub

    Private Sub frmActivitatsMensuals_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        DefineScreen()
    End Sub

#End Region

    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        ' The fleet must be filled before the driver, because FillComboConductor reads iFlota's
        ' value. iFlota_SelectedIndexChanged also handles this event, so the driver combo is
        ' filled twice.
        FillComboFlota()
        FillComboConductor()
    End Sub

    Private Sub FillComboFlota()
        Dim myContact As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All.FindById(iResponsable.EditValue)
        ' The contact's IsTodos flag is passed as the second argument of UI.Flota.Fill.
        Dim SHOW_TODAS As Boolean = myContact.IsTodos
        UI.Flota.Fill(iFlota, SHOW_TODAS, True, myContact, True)
    End Sub

    Private Sub FillComboConductor()
        Try
            ' Drivers are filtered by the selected contact and fleet. The last argument is the
            ' negation of the VerSoloConductoresEmpresa setting. Any failure only shows the
            ' FlotaSenseXOF warning.
            Xofer.FillComboName(iConductor, DigitalData.Dominio.Contacto.Cache.All.FindById(iResponsable.EditValue), DigitalData.Dominio.Flota.Cache.All.FindById(iFlota.EditValue), Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub DefineScreen()
        ' Every step sits in one Try that swallows errors, so a failure silently skips the setup
        ' steps after it.
        Try
            Estil.FormObsolete(Me, True)
            Estil.DateEdit(iDesde)
            ' The default range ends now and starts one month back plus a day. For example, 15
            ' March gives 16 February to 15 March.
            iDesde.EditValue = Now.AddMonths(-1).AddDays(1)
            iHasta.EditValue = Now

            ' Print is enabled only after refreshData finds discs. Search is enabled by the driver
            ' and external-code handlers.
            btnImprimir.Enabled = False
            btnBuscar.Enabled = False
            grafico.BackColor = Me.BackColor

            Estil.Combo(iFlota)
            ' Each combo depends on the one filled before it: responsible, then fleet, then
            ' driver.
            UI.Contacto.Fill(iResponsable, True, True)
            FillComboFlota()
            FillComboConductor()

            canviaColors()

            ' Index mapping is 0 Pause, 1 Available, 2 Work, 3 Drive. DisplayPoint,
            ' ClearGraficData and canviaColors all use the same indices.
            grafico.Series(0).Name = My.Resources.ObratorLocal.Activity_Pause
            grafico.Series(1).Name = My.Resources.ObratorLocal.Activity_Available
            grafico.Series(2).Name = My.Resources.ObratorLocal.Activity_Work
            grafico.Series(3).Name = My.Resources.ObratorLocal.Activity_Drive

            Dim diagram As GanttDiagram = DirectCast(grafico.Diagram, GanttDiagram)
            diagram.AxisX.Title.Text = My.Resources.frmInfraccionesLocal.AxisX_Tittle
            diagram.AxisY.Title.Text = My.Resources.frmInfraccionesLocal.AxisY_Tittle
        Catch ex As Exception

        End Try
    End Sub

    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged, iResponsable.SelectedIndexChanged
        FillComboConductor()
    End Sub

    ''' <summary>
    ''' ClearScreen has an empty body. getParametersFromUser throws when no driver can be resolved,
    ''' which stops the search before any read, and the message is shown to the user.
    ''' </summary>
    Private Sub btnAnalize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Try
            ClearScreen()
            getParametersFromUser()
            refreshData()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator Professional")
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Using rep As New repActivitatsMensuals
                rep.labTitulo.Text = My.Resources.resActivitatsMensuals.ActividadesMensuales

                Using ms As New MemoryStream
                    'si volem impimir imatge
                    grafico.ExportToImage(ms, Imaging.ImageFormat.Bmp)

                    Using img As Image = Image.FromStream(ms)
                        rep.imgMes.Image = New Bitmap(img)
                    End Using

                    ' The caption joins the driver name with both dates in dd/MM/yyyy format.
                    rep.lblCondData.Text = String.Format("{0} ({1:dd/MM/yyyy} - {2:dd/MM/yyyy})", iConductor.Text, iDesde.EditValue, iHasta.EditValue)

                End Using
                ' The preview runs while the report is still alive. Using disposes it after
                ' PreviewReport returns.
                DigitalReports.Util.PreviewReport(rep, True)
            End Using

        Catch ex As Exception
            MessageBox.Show(My.Resources.resActivitatsMensuals.ErrorInesperado, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally puts the cursor back whether the print succeeded or failed.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#Region "Mostrar TooltTip"

    Private Sub grafico_ObjectHotTracked(ByVal sender As Object, ByVal e As DevExpress.XtraCharts.HotTrackEventArgs) Handles grafico.ObjectHotTracked
        SerieHotTracked(e.HitInfo)
    End Sub

    Private Sub InitializeToolTipController()
        mToolTipController.Appearance.BackColor = Color.LightYellow
        mToolTipController.Appearance.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mToolTipController.Appearance.Options.UseBackColor = True
        mToolTipController.Appearance.Options.UseFont = True
        ' A 1 ms initial delay makes the hint appear almost at once when a bar is hovered.
        mToolTipController.InitialDelay = 1
        mToolTipController.ReshowDelay = 5000
        mToolTipController.Rounded = True
    End Sub

    Public Sub SerieHotTracked(ByVal hitInfo As DevExpress.XtraCharts.ChartHitInfo)
        Try
            ' Values hold the bar's start and end as fractional hours. Off a point SeriesPoint is
            ' Nothing, so the exception path hides any open hint.
            Dim start As Double = hitInfo.SeriesPoint.Values(0)
            Dim Final As Double = hitInfo.SeriesPoint.Values(1)
            ShowToolTip(start, Final)
        Catch ex As Exception
            mToolTipController.HideHint()
        End Try
    End Sub

    Private Sub ShowToolTip(ByVal _HoraInicial As Double, ByVal _HoraFinal As Double)
        Dim ToolTipInfo As ToolTipControllerShowEventArgs = mToolTipController.CreateShowArgs()

        ToolTipInfo.SelectedControl = grafico
        ToolTipInfo.ToolTipType = ToolTipType.Default
        ToolTipInfo.Title = String.Empty

        mToolTipController.Appearance.BackColor = Color.LightYellow
        mToolTipController.Appearance.ForeColor = System.Drawing.Color.Black

        ToolTipInfo.IconType = ToolTipIconType.Hand

        ' The whole part gives the hour and the rounded fraction times 60 gives the minutes. For
        ' example, 13.75 shows as 13:45, and the first pair comes from the start value.
        Dim horaFinal As Integer = CInt(Fix(_HoraInicial))
        Dim minutFinal As Integer = CInt((_HoraInicial - horaFinal) * 60)

        Dim horaInferior As Integer = CInt(Fix(_HoraFinal))
        Dim minutInferior As Integer = CInt((_HoraFinal - horaInferior) * 60)

        ' A bar that DisplayActivity cut at midnight ends at 24, which shows as 24:00.
        ToolTipInfo.ToolTip = String.Format("{0:00}:{1:00} - {2:00}:{3:00}", horaFinal, minutFinal, horaInferior, minutInferior)
        mToolTipController.ShowHint(ToolTipInfo)
    End Sub

#End Region

#Region "Get/Fill Data"

    Private Sub getParametersFromUser()

        ' The combo's driver is the default choice. A non-empty external code can replace it.
        m_Conductor = Convert.ToInt32(iConductor.EditValue)
        If Not String.IsNullOrEmpty(iExternalCodi.Text) Then
            ' The code is looked up for the current user. If nothing is found the search is
            ' refused. If a match is found but missing from the combo, the combo's driver is kept.
            Dim openChart As DigitalData.Dictionary.DataXOF = DigitalData.Dictionary.DataXOF.Find(myApp.User, iExternalCodi.Text)
            If Not openChart Is Nothing Then
                For index As Integer = 0 To iConductor.Properties.Items.Count - 1
                    ' Combo item values are compared as integers against the found record's Id.
                    If CInt(CType(iConductor.Properties.Items(index), DevExpress.XtraEditors.Controls.ComboBoxItem).Value) = openChart.Id Then
                        m_Conductor = openChart.Id
                        iConductor.SelectedIndex = index
                        Exit For
                    End If
                Next
            Else
                Throw New ApplicationException(My.Resources.infraccionesDetalladas.SinConductorSeleccionado)
            End If
        End If

        ' This check also catches the case where no driver is selected and no code is typed.
        If m_Conductor < 1 Then Throw New ApplicationException(My.Resources.infraccionesDetalladas.SinConductorSeleccionado)
    End Sub

    Private Sub ClearScreen()

    End Sub

    Private Sub refreshData()

        ' Only series 0 to 3 are cleared, so earlier bars are removed before the new read.
        ClearGraficData()

        ' The read covers the selected dates for one driver across every fleet.
        ds = DigitalData.Reports.DiskCollection.DoRead(myApp.User, _
                                                     False, _
                                                     CDate(iDesde.EditValue), _
                                                     CDate(iHasta.EditValue), _
                                                     Dominio.Flota.TODAS, _
                                                     CInt(m_Conductor), _
                                                     Dominio.Flota.TODAS, _
                                                     -1)

        If ds Is Nothing Then Throw New ApplicationException(My.Resources.resActivitatsMensuals.SinInformacionConductorFechasIndicadas)

        ' Print is enabled only when at least one disc came back. An empty collection still
        ' reaches DrawActivities, which draws nothing.
        btnImprimir.Enabled = (Not ds Is Nothing AndAlso ds.Count > 0)

        DrawActivities()


    End Sub

    Private Function GetIdDisk(ByVal _Index As Integer) As Integer
        ' Returns -1 when there is no collection or the index is past its end.
        If ds Is Nothing Then Return -1
        If ds.Count > 0 AndAlso ds.Count > _Index Then
            Dim r As Reports.Disk = CType(ds.Item(_Index), Reports.Disk)
            Return r.Id
        End If
        Return -1
    End Function

    Private Sub DrawActivities()
        If Not ds Is Nothing Then
            If ds.Count > 0 Then
                'Recollim les activitats
                Dim activitats As New List(Of DrawDisk.Activity)
                Dim ultimDisc As DrawDisk.Disco = Nothing


                For i As Integer = 0 To ds.Count - 1
                    ' ultimDisc is overwritten on each pass, so after the loop it holds only the
                    ' last disc's load result.
                    ultimDisc = DigitalData.CreateCommon.LoadDrawDisk(myApp.User, GetIdDisk(i))
                    If Not ultimDisc Is Nothing Then
                        For x As Integer = 0 To ultimDisc.Subdiscos.Count - 1
                            For y As Integer = 0 To ultimDisc.Subdiscos(x).Activities.Count - 1
                                activitats.Add(ultimDisc.Subdiscos(x).Activities(y))
                            Next
                            ' If the last collected activity starts before the sub-disc's end, a
                            ' Pause is appended at the end time. For example, Drive at 17:00 with
                            ' the sub-disc ending at 18:00 becomes a 17:00 to 18:00 bar closed by
                            ' a Pause at 18:00.
                            If activitats.Count > 0 AndAlso activitats(activitats.Count - 1).DateHour < ultimDisc.Subdiscos(x).EndDate Then
                                activitats.Add(DrawDisk.Activity.GetNew(FileTGD.Dictionary.eActivitatInfo.Pause, ultimDisc.Subdiscos(x).EndDate, FileTGD.Dictionary.eCardSlotNumber.NotDefined, FileTGD.Dictionary.eDrivingMode.NotDefined, False))
                            End If
                        Next
                    End If


                Next

                Dim myPrevActivity As DrawDisk.Activity = If(activitats.Count > 0, activitats(0), Nothing)
                Dim ultim As DrawDisk.Activity = myPrevActivity
                ' Each activity is drawn from its own time up to the next activity's time, so the
                ' list must already be in time order.
                For x As Integer = 1 To activitats.Count - 1
                    ultim = activitats(x)
                    DisplayActivity(myPrevActivity, ultim)
                    myPrevActivity = ultim
                Next

                ' If the last disc failed to load, the final segment is skipped even when earlier
                ' discs produced activities.
                If Not ultimDisc Is Nothing AndAlso Not ultim Is Nothing Then
                    'Dibuixem l'últim punt
                    Dim hores(1) As Double
                    hores(0) = 0
                    hores(1) = 0
                    ' When ultim is the Pause appended at the sub-disc end, both values are equal
                    ' and DisplayPoint draws nothing.
                    hores(0) = ultim.DateHour.Hour + ultim.DateHour.Minute / 60
                    hores(1) = ultimDisc.Subdiscos(ultimDisc.Subdiscos.Count - 1).EndDate.Hour + ultimDisc.Subdiscos(ultimDisc.Subdiscos.Count - 1).EndDate.Minute / 60

                    DisplayPoint(ultim, hores)
                End If

            End If
        End If
    End Sub

#End Region

    Private Sub DisplayInfractionFromInci(ByVal myInfraction As Reports.Incidencia)
        ' Always uses level 7, which pDisplayinfraction maps to series 10.
        pDisplayinfraction(myInfraction.HoraFi, 7)
    End Sub

    Private Sub pDisplayinfraction(ByVal _FinishTime As Date, ByVal _Level As Integer)
        ' definimos un punto
        Dim p2 As DevExpress.XtraCharts.SeriesPoint = Nothing
        Dim horesPetita(1) As Double
        horesPetita(0) = 0
        horesPetita(1) = 0
        ' The bar is half an hour long and ends at the finish time. For example, 14:20 gives 13.83
        ' to 14.33.
        horesPetita(1) = _FinishTime.Hour + _FinishTime.Minute / 60

        If horesPetita(1) > 0.5 Then
            horesPetita(0) = horesPetita(1) - 0.5
        Else
            ' Near midnight the values flip. For example, 00:15 gives 0.75 and 0.25.
            horesPetita(0) = horesPetita(1) + 0.5
        End If

        p2 = New DevExpress.XtraCharts.SeriesPoint(_FinishTime.Date, horesPetita)

        ' Level 0 goes to series 7 and any other level to level plus 3. For example, level 2 goes
        ' to series 5.
        If _Level = 0 Then
            _Level = 7
        Else
            _Level += 3
        End If

        'Finalment l'afegim.
        grafico.Series(_Level).Points.Add(p2)

    End Sub

    Private Sub DisplayActivity(ByVal previous As DrawDisk.Activity, ByVal actual As DrawDisk.Activity)
        Dim myPoint As DevExpress.XtraCharts.SeriesPoint = Nothing
        Dim hores(1) As Double
        hores(0) = 0
        hores(1) = 0
        ' Same-day pairs become one bar from the previous time to the actual time, in the previous
        ' activity's series.
        If previous.DateHour.Date = actual.DateHour.Date Then
            hores(0) = previous.DateHour.Hour + previous.DateHour.Minute / 60
            hores(1) = actual.DateHour.Hour + actual.DateHour.Minute / 60

            DisplayPoint(previous, hores)


        ElseIf actual.DateHour.Date = previous.DateHour.Date.AddDays(1) Then
            'Aqui pot haver canvi de dia. Com que només pintem un dia a la vegada, li hem de donar falsa informació, perque s'ha de pintar amb l'horari correcte.
            hores(0) = previous.DateHour.Hour + previous.DateHour.Minute / 60
            hores(1) = 24
            DisplayPoint(previous, hores)
            hores(0) = 0
            hores(1) = actual.DateHour.Hour + actual.DateHour.Minute / 60
            DisplayPoint(actual, hores)

        End If
    End Sub

    Private Sub DisplayPoint(ByVal myActivity As DrawDisk.Activity, ByVal horesInterval() As Double)
        Dim myPoint As DevExpress.XtraCharts.SeriesPoint

        Try
            ' Empty or reversed intervals are dropped. Activity types outside the four cases are
            ' ignored, and any exception is swallowed.
            If horesInterval(0) < horesInterval(1) Then
                ' The argument is the day, which gives the chart row, and the values are the hour
                ' range.
                myPoint = New DevExpress.XtraCharts.SeriesPoint(myActivity.DateHour.Date, horesInterval)

                Select Case myActivity.Activity
                    Case FileTGD.Dictionary.eActivitatInfo.Drive
                        grafico.Series(3).Points.Add(myPoint)
                    Case FileTGD.Dictionary.eActivitatInfo.Available
                        grafico.Series(1).Points.Add(myPoint)
                    Case FileTGD.Dictionary.eActivitatInfo.Pause
                        grafico.Series(0).Points.Add(myPoint)
                    Case FileTGD.Dictionary.eActivitatInfo.Work
                        grafico.Series(2).Points.Add(myPoint)
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ClearGraficData()
        grafico.Series(0).Points.Clear()
        grafico.Series(1).Points.Clear()
        grafico.Series(2).Points.Clear()
        grafico.Series(3).Points.Clear()
    End Sub

    Private Sub canviaColors()
        Dim temp1 As Color
        Dim temp2 As Color
        Dim temp3 As Color

        Dim temp1LOW As Color
        Dim temp2LOW As Color
        Dim temp3LOW As Color

        ' For every activity, getLowColor's index-0 result becomes the main colour and its index-1
        ' result becomes the second colour.
        temp1LOW = Common.getLowColor(0, My.Settings.Color_Pause)
        temp2LOW = Common.getLowColor(1, My.Settings.Color_Pause)
        temp1 = Common.getLowColor(0, My.Settings.Color_Available)
        temp2 = Common.getLowColor(1, My.Settings.Color_Available)
        temp3LOW = Common.getLowColor(0, My.Settings.Color_Work)
        temp3 = Common.getLowColor(1, My.Settings.Color_Work)
        Dim temp4LOW As Color = Common.getLowColor(0, My.Settings.Color_Drive)
        Dim temp4 As Color = Common.getLowColor(1, My.Settings.Color_Drive)

        pAssignaColors(0, temp1LOW, temp2LOW)
        pAssignaColors(1, temp1, temp2)
        pAssignaColors(2, temp3LOW, temp3)
        pAssignaColors(3, temp4LOW, temp4)
    End Sub

    Private Sub pAssignaColorsInci(ByVal _Index As Integer, ByVal _Color1 As Color)
        Dim serie1 As Series = grafico.Series(_Index)
        ' magia!
        Dim v As OverlappedGanttSeriesView = CType(serie1.View, OverlappedGanttSeriesView)

        v.Color = _Color1
        v.Border.Color = _Color1
    End Sub

    Private Sub pAssignaColors(ByVal _Index As Integer, ByVal _Color1 As Color, ByVal _Color2 As Color)
        Dim serie1 As Series = grafico.Series(_Index)
        Dim v As OverlappedGanttSeriesView = CType(serie1.View, OverlappedGanttSeriesView)

        ' Colours change only for series whose fill mode is already Gradient. Otherwise the
        ' existing appearance is kept.
        If v.FillStyle.FillMode = FillMode.Gradient Then
            Dim GradientOptions1 As RectangleGradientFillOptions = Nothing
            v.Color = _Color1
            ' obtenemos las opciones de relleno
            GradientOptions1 = CType(v.FillStyle.Options, RectangleGradientFillOptions)
            ' asignamos el color2 que corresponde al valor bajo
            GradientOptions1.Color2 = _Color2
            GradientOptions1.GradientMode = RectangleGradientMode.LeftToRight
        End If

    End Sub

    Private Sub iHasta_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iHasta.EditValueChanged
        Dim myDate As Date = CDate(iHasta.EditValue)

        ' Changing the end date moves the start to one month back plus a day. This is skipped when
        ' the value is the default Date.
        If myDate <> Nothing Then iDesde.EditValue = myDate.Date.AddMonths(-1).AddDays(1)
    End Sub

    Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        ' Search is enabled when a positive driver id is selected or an external code is typed.
        ' iExternalCodi_EditValueChanged applies the same rule.
        btnBuscar.Enabled = (CInt(iConductor.EditValue) > 0 OrElse iExternalCodi.Text.Length > 0)
    End Sub

    Private Sub iExternalCodi_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iExternalCodi.EditValueChanged
        btnBuscar.Enabled = (iExternalCodi.Text.Length > 0 OrElse CInt(iConductor.EditValue) > 0)
    End Sub

End Class
