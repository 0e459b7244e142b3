' Builds and previews a report of drivers' effective times over a date range. The form cascades
' its combos (responsible contact, then fleet, then driver), and an external code typed by the
' user can stand in for the driver. On print, getParametersFromUser copies the inputs into the m_
' fields, and PrintReport reads disk records for them. Each record becomes a DadesFormatades row
' in the shared Dades list, with day and night minutes split apart. Report controls are bound to
' row fields and summed, grouped by a week or month key, then shown in a ribbon preview. Option
' Compare Text makes this file's string comparisons case-insensitive, including the grouping
' Select Case.
Option Compare Text

Imports System.ComponentModel
Imports DigitalReports
Imports DigitalTacho
Imports DigitalData
Imports DigitalTacho.Dictionary
Imports DigitalData.Dominio
Imports DevExpress.XtraReports.UI

''' <summary>
''' The m_ fields are written only by getParametersFromUser and read by PrintReport, so the two must
''' run in that order, as btnPrint_Click runs them.
''' </summary>
Public Class viewResumenTiemposEfectivos
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Its User is passed to both data reads, the external-code lookup and the disk collection
    ''' read.
    ''' </summary>
    Private myApp As App = App.GetInstance
    ''' <summary>
    ''' Holds Flota.TODAS until the first print, then whatever FindById returns, which may be
    ''' Nothing; PrintReport checks for Nothing before reading the fleet's flags.
    ''' </summary>
    Private m_Flota As Flota = Flota.TODAS
    Private m_ExternalCodeD As String = String.Empty
    Private m_Conductor As Integer = 0
    ''' <summary>
    ''' Both dates start as the default Date value and are overwritten by getParametersFromUser
    ''' before PrintReport uses them.
    ''' </summary>
    Private m_DataInicial As Date = CDate(Nothing)
    Private m_DataFinal As Date = CDate(Nothing)

    ''' <summary>
    ''' These indexes into the Options check list follow the item order DefineScreen labels: 0 is
    ''' page break per driver, 1 is night time, 2 is counting manual pauses. Reordering the items
    ''' means changing these too.
    ''' </summary>
    Const ItemNIght As Integer = 1
    Const ItemPageBreak As Integer = 0
    Const ItemCountPauseManual As Integer = 2

    ''' <summary>
    ''' One list per form, cleared and refilled on each print. The new report's data source and
    ''' every binding point at this same object, and so does any report built earlier from this
    ''' form.
    ''' </summary>
    Dim Dades As New ArrayList

    ''' <summary>
    ''' The first two flags are passed to UI.Contacto.Fill when the responsible combo is filled.
    ''' </summary>
    Private Const SHOW_NINGUNA As Boolean = True, SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        DefineScreen()
    End Sub

    ''' <summary>
    ''' Running DefineScreen again here sets the dates and the option checks back to their defaults
    ''' from settings.
    ''' </summary>
    Private Sub viewHoresConductor_Load(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
    End Sub

    ''' <summary>
    ''' The responsible combo must be filled before FillComboFlota, which reads its EditValue, and
    ''' the fleet combo before FillComboConductor, which reads both. The empty Catch means a failure
    ''' at any step skips every later step with no message.
    ''' </summary>
    Private Sub DefineScreen()
        Try
            Estil.FormObsolete(Me, False, True)
            Estil.Look(Me.DefaultLookAndFeel)
            Estil.DateEdit(Me.iDataInicial)
            Estil.DateEdit(Me.iDataFinal)
            UI.Contacto.Fill(Me.iResponsable, SHOW_NINGUNA, SHOW_TODAS)
            FillComboFlota()
            FillComboConductor()

            ' Only the captions and descriptions are localized here. The Agrupar item values stay
            ' as designed, and those values are what PrintReport's grouping switch compares.
            Agrupar.Properties.Items.Item(0).Description = My.Resources.ReportsLocal.week
            Agrupar.Properties.Items.Item(1).Description = My.Resources.ReportsLocal.month
            Options.Items.Item(0).Value = My.Resources.ReportsLocal.optNewPageXOF
            Options.Items.Item(1).Value = My.Resources.ReportsLocal.optNightTime
            Options.Items.Item(2).Value = My.Resources.ReportsLocal.optCountPausesManuals

            ' The default range runs from one month before today up to today.
            Me.iDataInicial.EditValue = Today.AddMonths(-1)
            Me.iDataFinal.EditValue = Today
            ' With the night-time setting off, the night option is unchecked and disabled, so
            ' PrintReport hides the night panels and sends an empty night table to the disk read.
            If My.Settings.option_NightTime = True Then
                Me.Options.Items.Item(1).CheckState = CheckState.Checked
                Me.Options.Items.Item(1).Enabled = True
            Else
                Me.Options.Items.Item(1).CheckState = CheckState.Unchecked
                Me.Options.Items.Item(1).Enabled = False

            End If
            ' Sets the starting state of the manual-pause option from settings; unlike the night
            ' option, it stays enabled either way.
            If My.Settings.OmplirDiesDeDescansManual = True Then
                Me.Options.Items.Item(2).CheckState = CheckState.Checked
            Else
                Me.Options.Items.Item(2).CheckState = CheckState.Unchecked

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the fleet combo for the selected responsible contact. An empty entry is added only
    ''' when that contact IsTodos. The result depends on iResponsable already holding a value.
    ''' </summary>
    Private Sub FillComboFlota()
        Dim c As Contacto = Contacto.Cache.All.FindById(Me.iResponsable.EditValue)
        Dim AddEmpty As Boolean = c.IsTodos
        UI.Flota.Fill(Me.iFlota, AddEmpty, True, c, True)
    End Sub

    ''' <summary>
    ''' Fills the driver combo for the selected responsible contact and fleet. The last argument
    ''' widens the list when the VerSoloConductoresEmpresa setting is off. Any exception from the
    ''' fill is reported with the FlotaSenseXOF message rather than passed up.
    ''' </summary>
    Private Sub FillComboConductor()
        Try
            Xofer.FillComboName(Me.iConductor, _
                                Contacto.Cache.All.FindById(Me.iResponsable.EditValue), _
                                Flota.Cache.All.FindById(Me.iFlota.EditValue), _
                                Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' A fleet change refills only the drivers; the responsible contact stays as it is.
    ''' </summary>
    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged
        FillComboConductor()
    End Sub

    ''' <summary>
    ''' The fleets must be refilled first so that FillComboConductor reads the new fleet selection.
    ''' </summary>
    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
        FillComboConductor()
    End Sub

    ''' <summary>
    ''' Any exception from reading the inputs or building the report, including the one for an
    ''' unknown external code, ends here as a message box showing its text.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            getParametersFromUser()
            PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the fleet, the driver and the dates into the m_ fields PrintReport uses. A typed
    ''' external code stands for the driver combo; a code that matches no driver throws.
    ''' </summary>
    Private Sub getParametersFromUser()
        ' Convert.ToInt32 turns an empty EditValue into 0, so an empty fleet combo looks up id 0
        ' and an empty driver combo gives driver 0.
        Me.m_Flota = Flota.Cache.All.FindById(Convert.ToInt32(Me.iFlota.EditValue))
        Me.m_Conductor = Convert.ToInt32(Me.iConductor.EditValue)
        Me.m_ExternalCodeD = Me.iExternalCodeD.Text
        If Not String.IsNullOrEmpty(Me.m_ExternalCodeD) Then
            Dim x As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(Me.myApp.User, Me.m_ExternalCodeD)
            If x Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            Me.m_Conductor = x.Id
        End If
        ' CDate applied to an empty EditValue yields the default Date, which is then passed on to
        ' the disk read as is.
        Me.m_DataInicial = CDate(Me.iDataInicial.EditValue)
        Me.m_DataFinal = CDate(Me.iDataFinal.EditValue)
    End Sub

    ''' <summary>
    ''' Fills the given collection with one night window per entry from TractarHorariNocturn:
    ''' country code, start second and end second. It runs only when the night option is checked, so
    ''' otherwise DoRead gets an empty collection.
    ''' </summary>
    Private Sub carregaTimeNights(ByRef nightTime As NightTimeCollection)
        Dim lNight As New ArrayList
        Dim l As New TractarHorariNocturn
        lNight = l.getLlista

        For Each nig As HorarioNocturno In lNight
            nightTime.Add(nig.CodiPais, nig.SegonsHoraInicial, nig.SegonsHoraFinal)
        Next
    End Sub

    ''' <summary>
    ''' Sets up the report layout from the options, reads the disks, and converts each into a row of
    ''' Dades. All controls are bound to row fields (summed for group and footer labels), grouping
    ''' is by week or month, and the preview opens. When DoRead returns Nothing, only a message
    ''' appears and no report is shown.
    ''' </summary>
    Private Sub PrintReport()

        Dim nightTime As New NightTimeCollection
        Dim disks As DigitalData.Reports.DiskCollection
        Dim gfWeek As DevExpress.XtraReports.UI.GroupField
        Dim oReport As DigitalReports.repResumenTiemposEfectivos

        ' The constructor taking the fleet name is used only when the application flag is on and
        ' m_Flota is one specific fleet: not Nothing, not all, not none, and IsAlguna.
        If App.GetInstance.Report_Internal_Galrivio = True AndAlso Not Me.m_Flota Is Nothing AndAlso Not Me.m_Flota.IsTodas AndAlso Not Me.m_Flota.IsNinguna AndAlso Me.m_Flota.IsAlguna Then
            oReport = New DigitalReports.repResumenTiemposEfectivos(Me.m_Flota.Name)
        Else
            oReport = New DigitalReports.repResumenTiemposEfectivos
        End If
        ' True when the count-manual-pauses option is unchecked. Every pause binding below then
        ' uses the WithoutManual fields, so manual pauses are left out of pause totals only in
        ' that case.
        Dim ShowPauseManual As Boolean = Not (Options.Items.Item(ItemCountPauseManual).CheckState = CheckState.Checked)

        ' With the page-break option checked, each driver group starts on a new page.
        If Me.Options.Items.Item(ItemPageBreak).CheckState = CheckState.Checked Then
            oReport.GroupConductor.PageBreak = PageBreak.BeforeBand
        Else
            oReport.GroupConductor.PageBreak = PageBreak.None
        End If
        ' The night windows must be loaded before DoRead, because DoRead receives nightTime and
        ' the night columns depend on it. The four night panels are shown or hidden together.
        If Me.Options.Items.Item(ItemNIght).CheckState = CheckState.Checked Then
            carregaTimeNights(nightTime)
            showNight(True, oReport)
        Else
            showNight(False, oReport)

        End If
        ' The Detail band is hidden, so the printed figures come from the group and footer bands.
        oReport.Detail.Visible = False

        disks = DigitalData.Reports.DiskCollection.DoRead(myApp.User, _
                                                False, _
                                                Me.m_DataInicial, _
                                                Me.m_DataFinal, _
                                                Me.m_Flota, _
                                                Me.m_Conductor, _
                                                DigitalData.Dominio.Flota.TODAS, _
                                                -1, _
                                                nightTime)
        ' A disk collection with no items does not enter this branch; it produces a report with no
        ' rows.
        If disks Is Nothing Then
            MsgBox(My.Resources.ObratorLocal.msgNoData, MsgBoxStyle.Exclamation)
        Else

            ' Clearing first matters because the same list is reused across prints; otherwise rows
            ' from an earlier run would be summed again.
            Dades.Clear()
            Dim DadesFormat As DadesFormatades
            Dim i As Integer

            For i = 0 To disks.Count - 1
                DadesFormat = GetDadesFormatades(disks(i))
                Dades.Add(DadesFormat)
            Next

            ' The data source is set before the bindings below, and each binding names Dades and a
            ' DadesFormatades property by its string name. Renaming a property breaks the matching
            ' binding without a compile error.
            oReport.DataSource = Dades

            '-----------------------------------------------------------------------------
            ' ** Adding databindings to the Report's footer 
            '-----------------------------------------------------------------------------
            oReport.TotalDrive.DataBindings.Add("Text", Dades, "TotalMinutesDrive")
            ' The footer Total controls use SummaryFunc.Sum, so each label shows the sum of its
            ' field over the rows in its summary range rather than one row's value.
            oReport.TotalDrive.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            ' The footer pause total follows the same WithoutManual choice as the week and driver
            ' pause totals below, so all three levels agree.
            If ShowPauseManual Then
                oReport.TotalPause.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManual")
            Else
                oReport.TotalPause.DataBindings.Add("Text", Dades, "TotalMinutesPause")
            End If

            oReport.TotalPause.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            oReport.TotalWork.DataBindings.Add("Text", Dades, "TotalMinutesWork")
            oReport.TotalWork.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            oReport.TotalAvailable.DataBindings.Add("Text", Dades, "TotalMinutesAvailable")
            oReport.TotalAvailable.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            oReport.TotalCT.DataBindings.Add("Text", Dades, "TotalMinutesCT")
            oReport.TotalCT.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            ' The CTSum and DisSum controls bind read-only properties that add the day and night
            ' parts. For example, 320 day CT minutes plus 80 night CT minutes give 400.
            oReport.TotalCTSum.DataBindings.Add("Text", Dades, "TotalMinutesCTSum")
            oReport.TotalCTSum.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            ' TotalDis is bound to the same field as TotalAvailable, TotalMinutesAvailable, so
            ' both show the same day sum.
            oReport.TotalDis.DataBindings.Add("Text", Dades, "TotalMinutesAvailable")
            oReport.TotalDis.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            oReport.TotalDSum.DataBindings.Add("Text", Dades, "TotalMinutesAvailableSum")
            oReport.TotalDSum.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            '----------- NIGHT
            oReport.TotalDriveNight.DataBindings.Add("Text", Dades, "TotalMinutesDriveNight")
            ' The night totals are bound even when the night option is off; the panels are only
            ' hidden, and without night windows the night minutes come back as whatever DoRead
            ' computes for an empty table.
            oReport.TotalDriveNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            If ShowPauseManual Then
                oReport.TotalPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManualNight")
            Else
                oReport.TotalPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseNight")
            End If
            oReport.TotalPauseNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            oReport.TotalWorkNight.DataBindings.Add("Text", Dades, "TotalMinutesWorkNight")
            oReport.TotalWorkNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            oReport.TotalAvailableNight.DataBindings.Add("Text", Dades, "TotalMinutesAvailableNight")
            oReport.TotalAvailableNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            oReport.TotalCTNight.DataBindings.Add("Text", Dades, "TotalMinutesCTNight")
            oReport.TotalCTNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            oReport.TotalDNight.DataBindings.Add("Text", Dades, "TotalMinutesAvailableNight")
            oReport.TotalDNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary KMS
            oReport.lblTotalKms.DataBindings.Add("Text", Dades, "TotalKms")
            oReport.lblTotalKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            '-----------------------------------------------------------------------------
            ' ** End Adding databindings to the Report's footer 
            '-----------------------------------------------------------------------------

            '-----------------------------------------------------------------------------
            ' ** Front-End Design 
            '-----------------------------------------------------------------------------
            'Definim sumaries
            'summary Kms

            oReport.lblWeekKms.DataBindings.Add("Text", Dades, "TotalKms")
            ' The "{0:n0}" format prints the kilometre sum with digit grouping and no decimals in
            ' the current culture.
            oReport.lblWeekKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            oReport.lblWeekKms.Summary.FormatString = "{0:n0}"

            'summary Kms
            oReport.XOFKms.DataBindings.Add("Text", Dades, "TotalKms")
            oReport.XOFKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            oReport.XOFKms.Summary.FormatString = "{0:n0}"

            'summary Minutes Drive
            oReport.WeekDrive.DataBindings.Add("Text", Dades, "TotalMinutesDrive")
            ' The Week controls carry the same sums as the footer, so a maintainer adding a column
            ' must add it at all three levels: footer Total, Week and XOF.
            oReport.WeekDrive.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            'summary Minutes PAUSE
            If ShowPauseManual Then
                oReport.WeekPause.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManual")
            Else
                oReport.WeekPause.DataBindings.Add("Text", Dades, "TotalMinutesPause")
            End If
            oReport.WeekPause.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            'summary Minutes Work
            oReport.WeekWork.DataBindings.Add("Text", Dades, "TotalMinutesWork")
            oReport.WeekWork.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            'summary Minutes Available
            oReport.WeekAvailable.DataBindings.Add("Text", Dades, "TotalMinutesAvailable")
            oReport.WeekAvailable.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            'summary Minutes CT
            oReport.WeekCT.DataBindings.Add("Text", Dades, "TotalMinutesCT")
            oReport.WeekCT.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes CT+Pauses Dis
            oReport.WeekCTSum.DataBindings.Add("Text", Dades, "TotalMinutesCTSum")
            oReport.WeekCTSum.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes DIS
            oReport.WeekDis.DataBindings.Add("Text", Dades, "TotalMinutesAvailable")
            oReport.WeekDis.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes DIS + pauses
            oReport.WeekDisSum.DataBindings.Add("Text", Dades, "TotalMinutesAvailableSum")
            oReport.WeekDisSum.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            '----- NIGHT

            'summary Minutes Drive
            oReport.WeekDriveNight.DataBindings.Add("Text", Dades, "TotalMinutesDriveNight")
            oReport.WeekDriveNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes PAUSE
            If ShowPauseManual Then
                oReport.WeekPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManualNight")
            Else
                oReport.WeekPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseNight")
            End If
            oReport.WeekPauseNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes Work
            oReport.WeekWorkNight.DataBindings.Add("Text", Dades, "TotalMinutesWorkNight")
            oReport.WeekWorkNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes Available
            oReport.WeekAvailableNight.DataBindings.Add("Text", Dades, "TotalMinutesAvailableNight")
            oReport.WeekAvailableNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes CT
            oReport.WeekCTNight.DataBindings.Add("Text", Dades, "TotalMinutesCTNight")
            oReport.WeekCTNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes dIS
            oReport.WeekDisNight.DataBindings.Add("Text", Dades, "TotalMinutesAvailableNight")
            oReport.WeekDisNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes Drive
            oReport.XOFDrive.DataBindings.Add("Text", Dades, "TotalMinutesDrive")
            ' The XOF controls repeat the week sums, with the same pause choice and the same night
            ' split.
            oReport.XOFDrive.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            'summary Minutes PAUSE
            If ShowPauseManual Then
                oReport.XOFPause.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManual")
            Else
                oReport.XOFPause.DataBindings.Add("Text", Dades, "TotalMinutesPause")
            End If

            oReport.XOFPause.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes Work
            oReport.XOFWork.DataBindings.Add("Text", Dades, "TotalMinutesWork")
            oReport.XOFWork.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            'summary Minutes Available
            oReport.XOFAvailable.DataBindings.Add("Text", Dades, "TotalMinutesAvailable")
            oReport.XOFAvailable.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes CT
            oReport.XOFCT.DataBindings.Add("Text", Dades, "TotalMinutesCT")
            oReport.XOFCT.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'CT+Pauses dis
            oReport.XOFCTSum.DataBindings.Add("Text", Dades, "TotalMinutesCTSum")
            oReport.XOFCTSum.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes dis
            oReport.XOFDis.DataBindings.Add("Text", Dades, "TotalMinutesAvailable")
            oReport.XOFDis.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes dis+pauses
            oReport.XOFDisSum.DataBindings.Add("Text", Dades, "TotalMinutesAvailableSum")
            oReport.XOFDisSum.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            '------------ NIGHT
            'summary Minutes Drive
            oReport.XOFDriveNight.DataBindings.Add("Text", Dades, "TotalMinutesDriveNight")
            oReport.XOFDriveNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes PAUSE
            If ShowPauseManual Then
                oReport.XOFPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseWithoutManualNight")
            Else
                oReport.XOFPauseNight.DataBindings.Add("Text", Dades, "TotalMinutesPauseNight")
            End If

            oReport.XOFPauseNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes Work
            oReport.XOFWorkNight.DataBindings.Add("Text", Dades, "TotalMinutesWorkNight")
            oReport.XOFWorkNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes Available
            oReport.XOFAvailableNight.DataBindings.Add("Text", Dades, "TotalMinutesAvailableNight")
            oReport.XOFAvailableNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes CT
            oReport.XOFCTNight.DataBindings.Add("Text", Dades, "TotalMinutesCTNight")
            oReport.XOFCTNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum

            'summary Minutes dis
            oReport.XOFDisNight.DataBindings.Add("Text", Dades, "TotalMinutesAvailableNight")
            oReport.XOFDisNight.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
            'End Night

            'summary Begin time
            oReport.lblBeginTime.DataBindings.Add("Text", Dades, "BeginSeconds")
            ' Min over BeginSeconds and Max over EndSeconds give the earliest start and the latest
            ' end among the rows in the summary range, as seconds from midnight.
            oReport.lblBeginTime.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Min
            'summary End time
            oReport.lblEndTime.DataBindings.Add("Text", Dades, "EndSeconds")
            oReport.lblEndTime.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Max

            'Countries
            oReport.lblPaisIni.DataBindings.Add("Text", Dades, "BeginNation")
            ' Country labels have no summary function, so each shows the bound row's value: the
            ' Detail ones per row, the others whichever row their band evaluates.
            oReport.lblPaisFi.DataBindings.Add("Text", Dades, "EndNation")
            oReport.lblPaisIniDetail.DataBindings.Add("Text", Dades, "BeginNation")
            oReport.lblPaisFiDetail.DataBindings.Add("Text", Dades, "EndNation")

            'times
            oReport.dBeginTime.DataBindings.Add("Text", Dades, "BeginTime")
            oReport.dEndTime.DataBindings.Add("Text", Dades, "EndTime")

            oReport.dTotalKms.DataBindings.Add("Text", Dades, "TotalKms")
            ' These detail fields are strings already formatted in GetDadesFormatades, so they are
            ' bound without a summary function or format.
            oReport.dTotalDrive.DataBindings.Add("Text", Dades, "TotalTempsDrive")
            oReport.dTotalWork.DataBindings.Add("Text", Dades, "TotalTempsWork")
            oReport.dTotalAvailable.DataBindings.Add("Text", Dades, "TotalTempsAvailable")

            ' The per-row pause strings follow the same WithoutManual choice as the summed pause
            ' totals above.
            If ShowPauseManual Then
                oReport.dTotalPause.DataBindings.Add("Text", Dades, "TotalTempsPauseWithoutManual")
            Else
                oReport.dTotalPause.DataBindings.Add("Text", Dades, "TotalTempsPause")
            End If
            oReport.dTotalCT.DataBindings.Add("Text", Dades, "TotalTempsCT")

            oReport.dTotalCT.DataBindings.Add("Text", Dades, "TotalTempsCT")

            oReport.dTotalDriveNight.DataBindings.Add("Text", Dades, "TotalTempsDriveNight")
            oReport.dTotalWorkNight.DataBindings.Add("Text", Dades, "TotalTempsWorkNight")
            oReport.dTotalAvailableNight.DataBindings.Add("Text", Dades, "TotalTempsAvailableNight")
            If ShowPauseManual Then
                oReport.dTotalPauseNight.DataBindings.Add("Text", Dades, "TotalTempsPauseWithoutManualNight")
            Else
                oReport.dTotalPauseNight.DataBindings.Add("Text", Dades, "TotalTempsPauseNight")
            End If
            oReport.dTotalCTNight.DataBindings.Add("Text", Dades, "TotalTempsCTNight")

            'Data de Carregos
            oReport.lblConductor.DataBindings.Add("Text", Dades, "VisualNameXOFAndExternalCode")
            oReport.lblCountryXof.DataBindings.Add("Text", Dades, "CountryXof")
            oReport.lblCardNumber.DataBindings.Add("Text", Dades, "CardNumber")

            'Composició del Títul
            oReport.lblTitulo.Text = oReport.lblTitulo.Text + " [" + Me.m_DataInicial.Date.ToString("d") + " - " + Me.m_DataFinal.Date.ToString("d") + "]"

            '-----------------------------------------------------------------------------
            ' ** End Front-End Design 
            '-----------------------------------------------------------------------------

            oReport.lblData.DataBindings.Add("Text", Dades, "DateDisk", " {0:ddd, dd/MM/yy}")
            ' lblData shows each row's date with an abbreviated weekday and two-digit year.
            ' lblMonth and lblSetmana show the row's display month and its year-week key, and only
            ' one of the two is made visible below.
            oReport.lblMonth.DataBindings.Add("Text", Dades, "VisualMonth")
            oReport.lblSetmana.DataBindings.Add("Text", Dades, "Week")

            ' The three simulation flags and the disk id are bound as text, so each shows the
            ' row's Boolean or number as a string.
            oReport.dIsSimulateEndDate.DataBindings.Add("Text", Dades, "IsSimulateEndDate")
            oReport.dIsSimulateKmsBegin.DataBindings.Add("Text", Dades, "IsSimulateKmsBegin")
            oReport.dIsSimulateKmsEnd.DataBindings.Add("Text", Dades, "IsSimulateKmsEnd")
            oReport.dIdDisk.DataBindings.Add("Text", Dades, "IdDisk")

            ' Any existing group fields are cleared, and one new field is added so that grouping
            ' follows the Agrupar choice.
            gfWeek = New DevExpress.XtraReports.UI.GroupField
            oReport.GroupHeader.GroupFields.Clear()
            ' Option Compare Text makes "Sem" and "Mes" match in any letter case. Any other value
            ' leaves FieldName empty and the labels as designed, and the field is still added.
            Select Case CStr(Agrupar.EditValue)
                Case "Sem"
                    gfWeek.FieldName = "Week"
                    oReport.lblMonth.Visible = False
                    oReport.lblSetmana.Visible = True
                    oReport.txtSetmana.Visible = True
                Case "Mes"
                    gfWeek.FieldName = "Month"
                    oReport.lblMonth.Visible = True
                    oReport.lblSetmana.Visible = False
                    oReport.txtSetmana.Visible = False
            End Select

            ' Ascending order on the string keys is chronological because both parts are
            ' zero-padded. For example, "Y-09" sorts before "Y-10", where unpadded "Y-9" would
            ' sort after it.
            gfWeek.SortOrder = DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending
            oReport.GroupHeader.GroupFields.Add(gfWeek)
            oReport.ReportFooter.Visible = True

            ' The report opens in a ribbon preview window from which the user prints or exports.
            oReport.ShowPreviewRibbon()
        End If
    End Sub

    ''' <summary>
    ''' One row per disk record, used as the report's data source. The minute fields hold numbers
    ''' for the summaries, the Temps fields hold preformatted strings for display, and day and night
    ''' values are kept apart.
    ''' </summary>
    Private Class DadesFormatades
        Private m_ExternalCodeD As String
        Private m_BeginNation As String
        Private m_EndNation As String
        Private _IsSimulateKmsEnd As Boolean

        Public Property DateDisk As Date
        Public Property IdDisk As Integer
        Public Property VisualNameXof As String

        Public Property ExternalCodeD() As String
            Get
                Return m_ExternalCodeD
            End Get
            Set(ByVal value As String)
                m_ExternalCodeD = value
            End Set
        End Property

        Friend ReadOnly Property HasExternalCode() As Boolean
            Get
                Return Not String.IsNullOrEmpty(Me.ExternalCodeD)
            End Get
        End Property
        ''' <summary>
        ''' Adds the external code in parentheses after the name when one is present. For example, a
        ''' name with code 17 gives "name (17)", and without a code only the name.
        ''' </summary>
        Public ReadOnly Property VisualNameXofAndExternalCode() As String
            Get
                If Me.HasExternalCode Then Return Me.VisualNameXof & " (" & Me.ExternalCodeD & ")"
                Return Me.VisualNameXof
            End Get
        End Property

        Public Property CardNumber As String
        Public Property BeginTime As String
        Public Property EndTime As String
        Public Property BeginSeconds As Integer
        Public Property EndSeconds As Integer

        Public Property BeginNation() As String
            Get
                Return m_BeginNation
            End Get
            Set(ByVal value As String)
                m_BeginNation = value
            End Set
        End Property
        Public Property EndNation() As String
            Get
                Return m_EndNation
            End Get
            Set(ByVal value As String)
                m_EndNation = value
            End Set
        End Property

        Public Property TotalKms As Integer

        Public Property TotalMinutesDrive As Integer
        Public Property TotalMinutesPause As Integer
        Public Property TotalMinutesPauseManual As Integer
        Public Property TotalMinutesPauseWithoutManual As Integer
        Public Property TotalMinutesWork As Integer
        Public Property TotalMinutesAvailable As Integer
        ''' <summary>
        ''' Computed on each read, so it always matches the current day and night values. For
        ''' example, 90 day plus 30 night minutes give 120.
        ''' </summary>
        Public ReadOnly Property TotalMinutesAvailableSum() As Integer
            Get
                Return Me.TotalMinutesAvailable + Me.TotalMinutesAvailableNight
            End Get
        End Property
        Public Property TotalMinutesCT As Integer
        ''' <summary>
        ''' Also computed on read: day CT plus night CT, where each CT is drive plus work for its
        ''' part of the day.
        ''' </summary>
        Public ReadOnly Property TotalMinutesCTSum() As Integer
            Get
                Return Me.TotalMinutesCT + Me.TotalMinutesCTNight
            End Get
        End Property

        Public Property TotalMinutesDriveNight As Integer
        Public Property TotalMinutesPauseNight As Integer
        Public Property TotalMinutesPauseWithoutManualNight As Integer
        Public Property TotalMinutesPauseManualNight As Integer
        Public Property TotalMinutesWorkNight As Integer
        Public Property TotalMinutesAvailableNight As Integer
        Public Property TotalMinutesCTNight As Integer

        Public Property TotalTempsDriveNight As String
        Public Property TotalTempsPauseManualNight As String
        Public Property TotalTempsPauseWithoutManualNight As String
        Public Property TotalTempsPauseNight As String
        Public Property TotalTempsWorkNight As String
        Public Property TotalTempsAvailableNight As String

        Public Property TotalTempsDrive As String
        Public Property TotalTempsPauseManual As String
        Public Property TotalTempsPause As String
        Public Property TotalTempsPauseWithoutManual As String
        Public Property TotalTempsWork As String
        Public Property TotalTempsAvailable As String
        Public Property TotalTempsAvailableSum As String

        Public Property Week As String
        Public Property Month As String
        Public Property VisualMonth As String
        Public Property CountryXof As String

        Public Property IsSimulateEndDate As Boolean
        Public Property IsSimulateKmsBegin As Boolean
        Public Property IsSimulateKmsend() As Boolean
            Get
                Return _IsSimulateKmsEnd
            End Get
            Set(ByVal value As Boolean)
                _IsSimulateKmsEnd = value
            End Set
        End Property

        ''' <summary>
        ''' Sets every field to zero or an empty string so that a field GetDadesFormatades does not
        ''' fill still binds to a usable value.
        ''' </summary>
        Public Sub New()
            Me.DateDisk = Nothing
            Me.IdDisk = 0
            Me.VisualNameXof = ""
            Me.m_ExternalCodeD = String.Empty
            Me.CardNumber = ""
            Me.BeginTime = ""
            Me.EndTime = ""
            Me.BeginSeconds = 0
            Me.EndSeconds = 0
            Me.BeginNation = String.Empty
            Me.EndNation = String.Empty
            Me.TotalKms = 0

            Me.TotalMinutesDrive = 0
            Me.TotalMinutesPause = 0
            Me.TotalMinutesPauseManual = 0
            Me.TotalMinutesPauseWithoutManual = 0
            Me.TotalMinutesWork = 0
            Me.TotalMinutesAvailable = 0
            Me.TotalMinutesCT = 0

            Me.TotalMinutesDriveNight = 0
            Me.TotalMinutesPauseNight = 0
            Me.TotalMinutesPauseManualNight = 0
            Me.TotalMinutesPauseWithoutManualNight = 0
            Me.TotalMinutesWorkNight = 0
            Me.TotalMinutesAvailableNight = 0
            Me.TotalMinutesCTNight = 0

            Me.TotalTempsDrive = ""
            Me.TotalTempsPause = ""
            Me.TotalTempsPauseManual = ""
            Me.TotalTempsPauseWithoutManual = ""
            Me.TotalTempsWork = ""
            Me.TotalTempsAvailable = ""
            Me.TotalTempsAvailableSum = ""

            Me.TotalTempsDriveNight = ""
            Me.TotalTempsPauseNight = ""
            Me.TotalTempsPauseManualNight = ""
            Me.TotalTempsPauseWithoutManualNight = ""
            Me.TotalTempsWorkNight = ""
            Me.TotalTempsAvailableNight = ""

            Me.Week = ""
            Me.Month = ""
            Me.VisualMonth = ""
            Me.CountryXof = ""
        End Sub
    End Class

    ''' <summary>
    ''' Converts one disk record into a report row. It builds the week and month grouping keys,
    ''' copies the identity, place and time fields, and splits each total into a day part and a
    ''' night part, the day part being the total minus the night part. It then adds the CT sums and
    ''' formats each minute value as hh:mm text.
    ''' </summary>
    Private Function GetDadesFormatades(ByVal myDisk As DigitalData.Reports.Disk) As DadesFormatades

        Dim Month, VisualMonth, Week, Years As String
        Dim DadesFormatades As New viewResumenTiemposEfectivos.DadesFormatades
        ' The week number comes from the first day of the week and first week of the year in
        ' settings, padded to two digits, so week 7 becomes "07".
        Week = Format(DatePart(DateInterval.WeekOfYear, myDisk.DateDisk, My.Settings.FirsDayofWeek, My.Settings.FirsWeekofYear), "00")
        Month = Format(DatePart(DateInterval.Month, myDisk.DateDisk), "00")
        ' Format "y" gives the culture's year-month pattern, used only for display; the grouping
        ' key is Month.
        VisualMonth = Format(myDisk.DateDisk, "y")

        ' The year comes from the disk's calendar date. For the week key it is moved to the year
        ' that owns the WeekOfYear value from the settings' first day and first week.
        Years = DatePart(DateInterval.Year, myDisk.DateDisk)
        ' A week counted as 52 or 53 in January belongs to the previous year, and week 1 in
        ' December belongs to the next one. For example, an early-January disk in week 53 gets the
        ' key (year - 1)-53, so it groups with the late-December days of that week.
        Dim WeekYears As String = Years
        If CInt(Week) >= 52 AndAlso CInt(Month) = 1 Then WeekYears = CStr(CInt(Years) - 1)
        If CInt(Week) = 1 AndAlso CInt(Month) = 12 Then WeekYears = CStr(CInt(Years) + 1)

        ' The Month key always uses the calendar year and has no adjustment, so it matches the
        ' disk's date.
        DadesFormatades.Week = WeekYears + "-" + Week
        DadesFormatades.Month = Years + "-" + Month
        DadesFormatades.VisualMonth = VisualMonth
        DadesFormatades.CardNumber = myDisk.VisualCardNumberXOF
        DadesFormatades.DateDisk = myDisk.DateDisk
        DadesFormatades.VisualNameXof = myDisk.VisualNameXOF
        DadesFormatades.ExternalCodeD = myDisk.ExternalCodeD

        DadesFormatades.IdDisk = myDisk.Id

        DadesFormatades.BeginNation = DigitalTacho.Util.GetVisualNation(myDisk.BeginNation, myDisk.BeginRegion)
        DadesFormatades.EndNation = DigitalTacho.Util.GetVisualNation(myDisk.EndNation, myDisk.EndRegion)

        Dim EndSeconds As Integer = myDisk.EndSeconds
        DadesFormatades.BeginTime = DigitalTacho.Util.GethhmmFromSeconds(myDisk.BeginSeconds)
        ' The last second of the day, 86399, is shown as "24:00" so that a record running to the
        ' end of the day does not read 23:59.
        DadesFormatades.EndTime = CStr(IIf(EndSeconds = 86399, "24:00", DigitalTacho.Util.GethhmmFromSeconds(myDisk.EndSeconds)))

        DadesFormatades.BeginSeconds = myDisk.BeginSeconds
        DadesFormatades.EndSeconds = myDisk.EndSeconds

        DadesFormatades.TotalKms = myDisk.TotalKmsDriver
        DadesFormatades.IsSimulateEndDate = myDisk.IsSimulateEndDate
        DadesFormatades.IsSimulateKmsBegin = myDisk.IsSimulateKmsBegin
        DadesFormatades.IsSimulateKmsend = myDisk.IsSimulateKmsEnd

        ' The day part is the total minus the night part. For example, 300 drive minutes with 60
        ' at night leave 240 day minutes. RemoveNegative maps a difference of exactly -1 to 0.
        DadesFormatades.TotalMinutesDrive = RemoveNegative(myDisk.TotalMinutesDrive - myDisk.TotalMinutesDriveNight)
        DadesFormatades.TotalMinutesPause = RemoveNegative(myDisk.TotalMinutesPause - myDisk.TotalMinutesPauseNight)
        DadesFormatades.TotalMinutesPauseWithoutManual = RemoveNegative(myDisk.TotalMinutesPauseWithoutManual - myDisk.TotalMinutesPauseWithoutManualNight)
        ' RemoveNegative absorbs only -1, so this line sets any larger negative day value for
        ' pauses without manual to zero; the other day fields keep such values.
        If DadesFormatades.TotalMinutesPauseWithoutManual < 0 Then DadesFormatades.TotalMinutesPauseWithoutManual = 0

        DadesFormatades.TotalMinutesWork = RemoveNegative(myDisk.TotalMinutesWork - myDisk.TotalMinutesWorkNight)
        DadesFormatades.TotalMinutesAvailable = RemoveNegative(myDisk.TotalMinutesAvailable - myDisk.TotalMinutesAvailableNight)
        ' Day CT is day drive plus day work. For example, 240 drive and 80 work minutes give 320,
        ' and the night CT is computed the same way from the night parts.
        DadesFormatades.TotalMinutesCT = RemoveNegative(DadesFormatades.TotalMinutesDrive + DadesFormatades.TotalMinutesWork)

        DadesFormatades.TotalMinutesDriveNight = myDisk.TotalMinutesDriveNight
        DadesFormatades.TotalMinutesPauseNight = myDisk.TotalMinutesPauseNight
        DadesFormatades.TotalMinutesPauseManualNight = myDisk.TotalMinutesPauseManualNight
        DadesFormatades.TotalMinutesPauseWithoutManualNight = myDisk.TotalMinutesPauseWithoutManualNight

        DadesFormatades.TotalMinutesWorkNight = myDisk.TotalMinutesWorkNight
        DadesFormatades.TotalMinutesAvailableNight = myDisk.TotalMinutesAvailableNight
        DadesFormatades.TotalMinutesCTNight = DadesFormatades.TotalMinutesDriveNight + DadesFormatades.TotalMinutesWorkNight

        ' Each display string is made from the day or night minute value already set above, so the
        ' strings and the sums agree. TotalTempsAvailableSum reads the night available minutes,
        ' which must be set before this line.
        DadesFormatades.TotalTempsDrive = Common.Format_hhmm(DadesFormatades.TotalMinutesDrive)
        DadesFormatades.TotalTempsPause = Common.Format_hhmm(DadesFormatades.TotalMinutesPause)
        DadesFormatades.TotalTempsPauseWithoutManual = Common.Format_hhmm(DadesFormatades.TotalMinutesPauseWithoutManual)

        DadesFormatades.TotalTempsWork = Common.Format_hhmm(DadesFormatades.TotalMinutesWork)
        DadesFormatades.TotalTempsAvailable = Common.Format_hhmm(DadesFormatades.TotalMinutesAvailable)
        DadesFormatades.TotalTempsAvailableSum = Common.Format_hhmm(DadesFormatades.TotalMinutesAvailableSum)

        DadesFormatades.TotalTempsDriveNight = Common.Format_hhmm(DadesFormatades.TotalMinutesDriveNight)
        DadesFormatades.TotalTempsPauseNight = Common.Format_hhmm(DadesFormatades.TotalMinutesPauseNight)
        DadesFormatades.TotalTempsPauseManualNight = Common.Format_hhmm(DadesFormatades.TotalMinutesPauseManualNight)
        DadesFormatades.TotalTempsPauseWithoutManualNight = Common.Format_hhmm(DadesFormatades.TotalMinutesPauseWithoutManualNight)
        DadesFormatades.TotalTempsWorkNight = Common.Format_hhmm(DadesFormatades.TotalMinutesWorkNight)
        DadesFormatades.TotalTempsAvailableNight = Common.Format_hhmm(DadesFormatades.TotalMinutesAvailableNight)

        ' The driver's country name is looked up from the numeric code on the disk.
        DadesFormatades.CountryXof = Pais.GetNameCountryNum(myDisk.CountryCodeXOF)

        Return DadesFormatades

    End Function
    ''' <summary>
    ''' Only -1 becomes 0. For example, -1 returns 0, while -5 and 12 are returned unchanged.
    ''' </summary>
    Private Function RemoveNegative(ByVal minuts As Integer) As Integer

        If minuts < 0 AndAlso minuts > -2 Then
            Return 0
        Else
            Return minuts
        End If

    End Function
    ''' <summary>
    ''' All four night panels take the same visibility, so the night title, the row columns, the
    ''' week totals and the grand totals appear or disappear together.
    ''' </summary>
    Private Sub showNight(ByVal show As Boolean, ByRef report As repResumenTiemposEfectivos)
        report.PanNightTit.Visible = show
        report.PanNight.Visible = show
        report.PanWeekNightTot.Visible = show
        report.PanTotNightTot.Visible = show
    End Sub

    ''' <summary>
    ''' Typing an external code disables the fleet and driver combos and resets both to their first
    ''' entry. Clearing the code enables them again. Resetting the fleet index raises
    ''' iFlota_SelectedIndexChanged when the index actually changes, which refills the driver list.
    ''' </summary>
    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        Me.iConductor.Enabled = String.IsNullOrEmpty(Me.iExternalCodeD.Text)
        Me.iFlota.Enabled = Me.iConductor.Enabled
        If Not Me.iConductor.Enabled Then
            Me.iConductor.SelectedIndex = 0
            Me.iFlota.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The code box is enabled only while the first driver entry is selected, so picking a specific
    ''' driver locks it. getParametersFromUser still gives a typed code priority over the combo.
    ''' </summary>
    Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        Me.iExternalCodeD.Enabled = (Me.iConductor.SelectedIndex = 0)
    End Sub

End Class
