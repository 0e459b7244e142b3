' Lets the user pick a fleet, a driver (or type a driver's external code) and a date range, then
' loads the matching tachograph disks with their activities and shows them in a grid with day,
' night and overall time totals. Pressing OK copies the inputs into the m_ fields and then calls
' ReloadData, which builds the night-hour table, reads the disks and activities, and binds the
' manager's DiskList to the grid. Printing reuses the m_ dates from that load. The grid's custom
' summary handler shares the fourteen Summary_ fields across its Start, Calculate and Finalize
' calls.
Imports DevExpress.Data
Imports DevExpress.Utils
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DigitalData.Dominio
Imports DigitalTacho


''' <summary>
''' Hores Efectives
''' </summary>
''' <remarks></remarks>
Partial Public Class TiemposEfectivos
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Shared application instance; its User is passed to every data read on this form.
    ''' </summary>
    Private myApp As App = App.GetInstance
    ''' <summary>
    ''' Driver id used by ReloadData; 0 until OK is pressed, then taken from the combo or from the
    ''' external code.
    ''' </summary>
    Private m_Conductor As Integer = 0
    Private m_Vehiculo As Integer = 0
    ''' <summary>
    ''' Both dates are set only when OK is pressed, so the print title shows the range last loaded.
    ''' </summary>
    Private m_DataInicial As Date
    Private m_DataFinal As Date
    ''' <summary>
    ''' The accumulators hold sums of DateTime.Ticks, not minutes, whatever their names say; summary
    ''' item Tags 1 to 6 feed this day group.
    ''' </summary>
    Private Summary_TotalTempsDriveDay As Int64 = 0
    Private Summary_TotalMinutesPauseDay As Int64 = 0
    Private Summary_TotalTempsWorkDay As Int64 = 0
    Private Summary_TotalMinutesDispDay As Int64 = 0
    Private Summary_TotalMinutesTEDay As Int64 = 0
    Private Summary_TotalMinutesTPDay As Int64 = 0

    ''' <summary>
    ''' Night group, fed by summary item Tags 7 to 12.
    ''' </summary>
    Private Summary_TotalMinutesDriveNight As Int64 = 0
    Private Summary_TotalMinutesPauseNight As Int64 = 0
    Private Summary_TotalTempsWorkNight As Int64 = 0
    Private Summary_TotalMinutesDispNight As Int64 = 0
    Private Summary_TotalMinutesTENight As Int64 = 0
    Private Summary_TotalMinutesTPNight As Int64 = 0

    ''' <summary>
    ''' Fed by summary item Tags 13 and 14.
    ''' </summary>
    Private Summary_TotalMinutesTE As Int64 = 0
    Private Summary_TotalMinutesTP As Int64 = 0

    ''' <summary>
    ''' DefineScreen runs here after InitializeComponent and again from the Load handler, so the
    ''' styles and combo fills are applied twice.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        DefineScreen()
    End Sub
    Private Sub myForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DefineScreen()
    End Sub
    ''' <summary>
    ''' Errors are shown in a message box instead of being thrown, so the form still opens with
    ''' whatever was filled. Only the start date gets a default value. The driver combo lists every
    ''' driver or only company drivers, depending on the VerSoloConductoresEmpresa setting.
    ''' </summary>
    Private Sub DefineScreen()
        Try
            Estil.FormObsolete(Me, True)
            Estil.Look(mDefaultLookAndFeel)

            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)
            Estil.Combo(iFlota)
            Estil.Combo(iConductor)
            ' AddMonths keeps the day when it can and clamps it otherwise: 15 March gives 15
            ' February, and 31 March gives the last day of February.
            iDataInicial.EditValue = Today.AddMonths(-1)
            Obrator.UI.Flota.Fill(iFlota, True, True, True)
            Xofer.FillComboName(iConductor, Not My.Settings.VerSoloConductoresEmpresa)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' If reading the parameters throws, for example on an unknown external code, ReloadData is
    ''' skipped and the grid keeps the previous results.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            getParametersFromUser()
            Call ReloadData()
        Catch exc As Exception
            MessageBox.Show(exc.Message, "Obrator")

        End Try
    End Sub

    ''' <summary>
    ''' Reads the driver and the dates into the m_ fields. A typed external code stands for the
    ''' driver combo; a code that matches no driver throws.
    ''' </summary>
    Private Sub getParametersFromUser()
        ' Convert.ToInt32 turns an empty EditValue (Nothing) into 0.
        m_Conductor = Convert.ToInt32(iConductor.EditValue)
        ' A non-empty external code overrides the combo choice, so that driver's Id is used even
        ' if a combo entry is still selected.
        If Not String.IsNullOrEmpty(iExternalCodeD.Text) Then
            Dim myXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, iExternalCodeD.Text)
            If myXofer Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Conductor = myXofer.Id
        End If
        m_DataInicial = CDate(iDataInicial.EditValue)
        m_DataFinal = CDate(iDataFinal.EditValue)
    End Sub


    ''' <summary>
    ''' Also wired to iResponsable, but it always reads the fleet from iFlota and refills the driver
    ''' combo with that fleet's drivers.
    ''' </summary>
    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged, iResponsable.SelectedIndexChanged
        Dim selectedFlota As Flota
        selectedFlota = UI.Flota.SelectedItem(iFlota)
        Try
            Xofer.FillComboName(Me.iConductor, selectedFlota, Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try
    End Sub
    ''' <summary>
    ''' CreateDocument must run after EstandardFormat so the preview picks up the title and format.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim st As New EstilReportsGrid
        ' The title is built from the dates last loaded, not from the editors' current text.
        Dim mTitle As String = String.Format(My.Resources.FormsLocal.totalVehicle, m_DataInicial.ToShortDateString, m_DataFinal.ToShortDateString)
        st.EstandardFormat(mTitle, localPrintableComponentLink)
        localPrintableComponentLink.CreateDocument()
        DigitalReports.Util.PreviewReport(localPrintingSystem, True)
    End Sub
    Private Sub ckMergeCells_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Copies each night-hour definition (country code, start and end in seconds) into the
    ''' collection passed in. It only adds entries and never replaces the collection.
    ''' </summary>
    Private Sub carregaTimeNights(ByRef nightTime As DigitalTacho.Dictionary.NightTimeCollection)
        Dim llista As New ArrayList
        Dim tnhor As New TractarHorariNocturn
        Dim hnoc As HorarioNocturno
        llista = tnhor.getLlista
        For Each hnoc In llista
            nightTime.Add(hnoc.CodiPais, hnoc.SegonsHoraInicial, hnoc.SegonsHoraFinal)
        Next
    End Sub
    ''' <summary>
    ''' Issues one activity query per disk, so the cost grows with the number of disks. The disk
    ''' read passes Flota.TODAS and -1 as fixed arguments alongside the user's fleet and driver.
    ''' </summary>
    Private Sub ReloadData()

        'Obtener datos de discos
        Dim Disks As DigitalData.Reports.DiskCollection
        Dim Activitats As DigitalData.Reports.ActivitatCollection
        Dim usedVehicle As DigitalData.Reports.UsedVehByXOFCollection = Nothing 'no fa servir aquest valor
        Dim mFlota As DigitalData.Dominio.Flota = UI.Flota.SelectedItem(iFlota)

        Dim mManager As DigitalData.Reports.DiskCollection.TiempoEfectivosManager
        Dim nightTime As New DigitalTacho.Dictionary.NightTimeCollection

        ' This has to come before DiskCollection.DoRead, which takes the filled night-hour table.
        carregaTimeNights(nightTime)

        mManager = New DigitalData.Reports.DiskCollection.TiempoEfectivosManager
        Disks = DigitalData.Reports.DiskCollection.DoRead(Me.myApp.User, False, Me.m_DataInicial, Me.m_DataFinal, mFlota, Me.m_Conductor, _
            DigitalData.Dominio.Flota.TODAS, -1, nightTime)

        Dim activities As List(Of DigitalData.Reports.Activitat)

        For f As Integer = 0 To Disks.Count - 1
            ' Each disk gets a fresh list, so one disk's activities never end up in another's.
            activities = New List(Of DigitalData.Reports.Activitat)
            Activitats = DigitalData.Reports.ActivitatCollection.DoRead(Me.myApp.User, DirectCast(Disks(f), DigitalData.Reports.Disk).Id)

            For a As Integer = 0 To Activitats.Count - 1
                activities.Add(DirectCast(Activitats(a), DigitalData.Reports.Activitat))
            Next
            mManager.AddDisk(DirectCast(Disks(f), DigitalData.Reports.Disk), activities)

        Next
        ' Print is disabled only when DiskList is Nothing; an empty list still enables it.
        If mManager.DiskList Is Nothing Then
            btnPrint.Enabled = False

        Else
            btnPrint.Enabled = True
        End If
        gridForm.DataSource = mManager.DiskList

    End Sub
    ''' <summary>
    ''' Typing a code disables the driver and fleet combos and resets both to their first entry.
    ''' Clearing it enables them again. Changing the index fires their change handlers, which can
    ''' refill the driver list.
    ''' </summary>
    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        iFlota.Enabled = iConductor.Enabled
        If Not iConductor.Enabled Then
            iConductor.SelectedIndex = 0
            iFlota.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The external code box is usable only while the first driver entry is selected, so the two
    ''' ways of choosing a driver exclude each other.
    ''' </summary>
    Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        iExternalCodeD.Enabled = iConductor.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The grid calls this for each custom summary item: Start once, Calculate for each row, then
    ''' Finalize. The item's Tag picks the accumulator. Each cell's full Ticks are added, so the sum
    ''' equals a duration only when the values carry no date part.
    ''' </summary>
    Private Sub GridView1_CustomSummaryCalculate(ByVal sender As Object, ByVal e As DevExpress.Data.CustomSummaryEventArgs) Handles GridView1.CustomSummaryCalculate
        Dim view As GridView = CType(sender, GridView)
        ' A Tag of Nothing converts to 0, which matches no case, so that item gets no total.
        Dim id As Integer = Convert.ToInt32(DirectCast(e.Item, DevExpress.XtraGrid.GridSummaryItem).Tag)
        'Inizializza
        If e.SummaryProcess = CustomSummaryProcess.Start Then
            Summary_TotalTempsDriveDay = 0
            Summary_TotalMinutesPauseDay = 0
            Summary_TotalTempsWorkDay = 0
            Summary_TotalMinutesDispDay = 0
            Summary_TotalMinutesTEDay = 0
            Summary_TotalMinutesTPDay = 0

            Summary_TotalMinutesDriveNight = 0
            Summary_TotalMinutesPauseNight = 0
            Summary_TotalTempsWorkNight = 0
            Summary_TotalMinutesDispNight = 0
            Summary_TotalMinutesTENight = 0
            Summary_TotalMinutesTPNight = 0

            Summary_TotalMinutesTE = 0
            Summary_TotalMinutesTP = 0

        End If

        ' For example, rows holding 01:30 and 02:45 (on the base date) add ticks worth 90 and 165
        ' minutes, so 255 minutes in total.
        If e.SummaryProcess = CustomSummaryProcess.Calculate Then


            Select Case id
                Case 1
                    Summary_TotalTempsDriveDay += CDate(e.FieldValue).Ticks

                Case 2
                    Summary_TotalMinutesPauseDay += CDate(e.FieldValue).Ticks
                Case 3
                    Summary_TotalTempsWorkDay += CDate(e.FieldValue).Ticks
                Case 4
                    Summary_TotalMinutesDispDay += CDate(e.FieldValue).Ticks
                Case 5
                    Summary_TotalMinutesTEDay += CDate(e.FieldValue).Ticks
                Case 6
                    Summary_TotalMinutesTPDay += CDate(e.FieldValue).Ticks

                Case 7
                    Summary_TotalMinutesDriveNight += CDate(e.FieldValue).Ticks

                Case 8
                    Summary_TotalMinutesPauseNight += CDate(e.FieldValue).Ticks
                Case 9
                    Summary_TotalTempsWorkNight += CDate(e.FieldValue).Ticks
                Case 10
                    Summary_TotalMinutesDispNight += CDate(e.FieldValue).Ticks
                Case 11
                    Summary_TotalMinutesTENight += CDate(e.FieldValue).Ticks
                Case 12
                    Summary_TotalMinutesTPNight += CDate(e.FieldValue).Ticks
                Case 13
                    Summary_TotalMinutesTE += CDate(e.FieldValue).Ticks
                Case 14
                    Summary_TotalMinutesTP += CDate(e.FieldValue).Ticks

            End Select

        End If
      
        ' Ticks become a TimeSpan, then whole minutes through CInt (banker's rounding, so 255.5
        ' gives 256), then GethhmmFromMinutes formats them. Tags outside 1 to 14 leave TotalValue
        ' unset.
        If e.SummaryProcess = CustomSummaryProcess.Finalize Then
            Select Case id
                Case 1
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalTempsDriveDay).TotalMinutes))
                Case 2
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesPauseDay).TotalMinutes))
                Case 3
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalTempsWorkDay).TotalMinutes))
                Case 4
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesDispDay).TotalMinutes))
                Case 5
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesTEDay).TotalMinutes))
                Case 6
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesTPDay).TotalMinutes))

                Case 7
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesDriveNight).TotalMinutes))
                Case 8
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesPauseNight).TotalMinutes))
                Case 9
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalTempsWorkNight).TotalMinutes))
                Case 10
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesDispNight).TotalMinutes))
                Case 11
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesTENight).TotalMinutes))
                Case 12
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesTPNight).TotalMinutes))
                Case 13
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesTE).TotalMinutes))
                Case 14

                    ' CInt throws OverflowException if the total in minutes goes beyond the Int32
                    ' range.
                    e.TotalValue = DigitalTacho.Util.GethhmmFromMinutes(CInt(New TimeSpan(Summary_TotalMinutesTP).TotalMinutes))
            End Select
        End If

    End Sub
End Class
