' This screen takes a responsible contact, a fleet, a driver or a driver's external code, a date
' range and a set of activity types, and prints an effective-working-hours report grouped by fleet
' and driver. Both construction and Load run DefineScreen. DefineScreen styles the form, fills the
' responsible, fleet and driver combos in that order, because each later combo is filtered by the
' earlier selections, and defaults the range to the current month. On print, getParametersFromUser
' copies the controls into the m_ filter fields. PrintReport then loads per-driver data, asks
' wCtlViewInfraccionesDetalladas for working periods, wraps each period with its driver in a
' DadesHores row in the shared Dades list, binds report fields to those rows by property name and
' opens a preview. GetDadesFormatades, carregaTimeNights and showNight build per-disk summaries,
' night-hour ranges and night panel visibility.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DigitalData.Reports
Imports DigitalTacho
Imports DigitalTacho.FileTGD
Imports DigitalRules
Imports DigitalTacho.Dictionary
Imports DigitalData
Imports DigitalReports
Imports DigitalData.Dictionary
Imports DigitalData.Dominio

Public Class viewHorasTrabajo
    ''' <summary>
    ''' Shared application instance; its User is passed to every data read in this form.
    ''' </summary>
    Private myApp As App = App.GetInstance()
    Public Sub New()
        InitializeComponent()
        ' Runs here so the combos and default dates exist right after construction; the Load
        ' handler runs DefineScreen again, which refills every combo and resets the dates.
        DefineScreen()
    End Sub

    Private Sub viewHorasTrabajo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
    End Sub

    Private Sub DefineScreen()
        Try

            Estil.FormObsolete(Me, False, True)

            ' Carga Skin Normas.
            Estil.Look(DefaultLookAndFeel)


            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)

            ' Must be filled first, because FillComboFlota and FillComboConductor read
            ' iResponsable.EditValue to filter their lists.
            UI.Contacto.Fill(iResponsable, True, True)

            ' Fleets come before drivers because FillComboConductor reads the fleet selected here.
            FillComboFlota()
            FillComboConductor()

            ' The default range is the whole current month: the first day, and the first day plus
            ' one month minus one day, so a 31-day month gives day 1 to day 31.
            iDataInicial.EditValue = New DateTime(Today.Year, Today.Month, 1)
            iDataFinal.EditValue = New DateTime(Today.Year, Today.Month, 1).AddMonths(1).AddDays(-1)

        Catch ex As Exception
            ' Any setup failure is shown in a message and the form stays open with whatever was
            ' filled so far.
            MessageBox.Show(ex.Message, "Obrator")
        End Try
    End Sub

    Private Sub FillComboFlota()
        ' DirectCast needs EditValue to be a boxed Integer contact id; the contact found is used
        ' without a null check.
        Dim c As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All.FindById(DirectCast(iResponsable.EditValue, Integer))
        ' A responsible contact flagged IsTodos gets the all-fleets entry in the fleet combo.
        Dim incluyeTodos As Boolean = c.IsTodos
        UI.Flota.Fill(iFlota, incluyeTodos, True, c, True)
    End Sub

    Private Sub FillComboConductor()
        Try
            ' Drivers are filtered by both the responsible contact and the selected fleet; the
            ' last argument is the inverse of the VerSoloConductoresEmpresa setting.
            Xofer.FillComboName(iConductor, DigitalData.Dominio.Contacto.Cache.All.FindById(DirectCast(iResponsable.EditValue, Integer)), DigitalData.Dominio.Flota.Cache.All.FindById(DirectCast(iFlota.EditValue, Integer)), Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            ' Any exception while filling, including a failed id cast, becomes a warning message
            ' instead of propagating.
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub iFlota_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles iFlota.SelectedIndexChanged
        ' The driver list depends on the fleet, so it is rebuilt on every fleet change, including
        ' the reset done by iExternalCodeD_EditValueChanged.
        FillComboConductor()
    End Sub

    Private Sub iResponsable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles iResponsable.SelectedIndexChanged
        ' Order matters: the fleet list is rebuilt for the new contact first, so the driver list
        ' is then built from the new fleet selection.
        FillComboFlota()
        FillComboConductor()
    End Sub

#Region "Filtro"

    ''' <summary>
    ''' Filter state copied from the controls by getParametersFromUser and read by PrintReport;
    ''' TODAS is the all-fleets value.
    ''' </summary>
    Dim m_Flota As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.TODAS
    Dim m_ExternalCodeD As String = String.Empty
    ''' <summary>
    ''' A value of 0 means no particular driver; PrintReport then reports every driver of the fleet.
    ''' </summary>
    Dim m_Conductor As Integer = 0
    Dim m_DataInicial As DateTime = DateTime.MinValue
    Dim m_DataFinal As DateTime = DateTime.MinValue
    ''' <summary>
    ''' m_UnificarDiesIguals is passed to GetHorasTrabajoEfectivo, and m_VisualitzarHoraLocal picks
    ''' local or non-local time bindings; getParametersFromUser sets neither, so both keep False.
    ''' </summary>
    Dim m_UnificarDiesIguals As Boolean = False
    Dim m_VisualitzarHoraLocal As Boolean = False
    ''' <summary>
    ''' These flags choose which activity types count toward working time; all default to True until
    ''' read from chkActivities.
    ''' </summary>
    Dim m_SumarConduccion As Boolean = True
    Dim m_SumarTreball As Boolean = True
    Dim m_SumarDisponibilitat As Boolean = True
    Dim m_SumarPausa As Boolean = True

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Parameters must be read before PrintReport, which uses the m_ fields; an unknown
            ' external code throws here and the message box shows it, so no report is built.
            getParametersFromUser()
            PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the filters into the m_ fields. A typed external code stands for the driver combo;
    ''' a code that matches no driver throws. The activity list gives the Sumar flags in its
    ''' order: driving, availability, work, rest.
    ''' </summary>
    Private Sub getParametersFromUser()
        ' Convert.ToInt32 turns an empty EditValue (Nothing) into 0, so an empty driver combo
        ' means all drivers.
        m_Flota = DigitalData.Dominio.Flota.Cache.All.FindById(Convert.ToInt32(iFlota.EditValue))
        m_Conductor = Convert.ToInt32(iConductor.EditValue)
        m_ExternalCodeD = iExternalCodeD.Text
        If Not String.IsNullOrEmpty(m_ExternalCodeD) Then
            Dim oXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, m_ExternalCodeD)
            If oXofer Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Conductor = oXofer.Id
        End If
        m_DataInicial = iDataInicial.DateTime
        m_DataFinal = iDataFinal.DateTime

        ' Indexes 0 to 3 must match the order of the items in chkActivities; reordering that list
        ' swaps the flags without any error.
        m_SumarConduccion = chkActivities.Items(0).CheckState = CheckState.Checked
        m_SumarDisponibilitat = chkActivities.Items(1).CheckState = CheckState.Checked
        m_SumarTreball = chkActivities.Items(2).CheckState = CheckState.Checked
        m_SumarPausa = chkActivities.Items(3).CheckState = CheckState.Checked
    End Sub

    ''' <summary>
    ''' Adds one entry per night-hour definition from TractarHorariNocturn: the country code plus
    ''' the start and end as seconds of the day.
    ''' </summary>
    Private Sub carregaTimeNights(ByRef nightTime As NightTimeCollection)
        Dim th As New TractarHorariNocturn
        Dim ncp As HorarioNocturno
        Dim llistaNight As New ArrayList
        llistaNight = th.getLlista
        For Each ncp In llistaNight
            nightTime.Add(ncp.CodiPais, ncp.SegonsHoraInicial, ncp.SegonsHoraFinal)
        Next
    End Sub

    Const ItemNIght As Integer = 1
    Const ItemPageBreak As Integer = 0
    Const ItemShowDetail As Integer = 2

    Private Sub PrintReport()
        Dim nightTime As New NightTimeCollection
        Dim repOp As DigitalReports.repHoresTreballEfectives
        repOp = New DigitalReports.repHoresTreballEfectives
        ' Each driver group starts on a new page.
        repOp.GroupConductor.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand


        ' Reads the disks for the chosen range, fleet and driver (0 for all); this result only
        ' decides whether a report is built, and the report rows come from the per-driver loads
        ' further down.
        Dim Discos As DigitalData.Reports.DiskCollection = _
                        DigitalData.Reports.DiskCollection.DoRead(myApp.User, False, _
                                                            m_DataInicial, _
                                                            m_DataFinal, _
                                                            m_Flota, _
                                                            m_Conductor, _
                                                            DigitalData.Dominio.Flota.TODAS, -1, nightTime)

        ' No disks in the range means no report: the user is warned and nothing is built.
        If Discos Is Nothing OrElse Discos.Count = 0 Then
            MsgBox(My.Resources.ObratorLocal.msgNoData, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        '---------------------------------------------------------------------
        'Serveix per obtenir la informació dels desplaçaments i de les activitats
        Dim v As New wCtlViewInfraccionesDetalladas(App.GetInstance.User)

        Dim llconductor As DigitalData.Reports.XoferCollection
        ' Candidate drivers come from the fleet combo's current value; when an external code was
        ' typed, iExternalCodeD_EditValueChanged has reset that combo to its first entry.
        llconductor = Xofer.getXofers(mParse.CFlota(iFlota.EditValue))
        Dim llxofers As New List(Of DigitalData.Reports.Xofer)

        ' Four lists filled in step with llxofers: index i of each holds the data of llxofers(i),
        ' the layout GetHorasTrabajoEfectivo receives.
        Dim llistaDisks As New List(Of DigitalTacho.Dictionary.DiscCollection)
        Dim llistaPlaces As New List(Of PlaceCollection)
        Dim LlistaTimeActivities As New List(Of TimeActivityCollection)
        Dim llSpecificcondition As New List(Of List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod))

        ' The driver getParametersFromUser took, from a typed external code or else the combo; with
        ' no driver selected it is 0 and every driver is reported.
        Dim conductor As Integer = m_Conductor


        Dim RangeBegin As Integer = 0
        ' A driver is kept when no driver was chosen (0 or less) or when its Id matches. For
        ' example, conductor 0 keeps every fleet driver, and conductor 7 keeps only Id 7, or
        ' nobody if 7 is not in this fleet.
        For Recorrerllista As Integer = RangeBegin To llconductor.Count - 1
            If conductor <= 0 OrElse conductor = DirectCast(llconductor(Recorrerllista), DigitalData.Reports.Xofer).Id Then
                llxofers.Add(llconductor(Recorrerllista))
                Dim Idcon As Integer = llxofers(llxofers.Count - 1).Id
                ' Each of the four loads covers iDataInicial to one month after iDataFinal, wider
                ' than the exact m_ range passed to GetHorasTrabajoEfectivo below.
                LlistaTimeActivities.Add(DigitalData.CreateCommon.LoadTimeActivities(App.GetInstance.User, iDataInicial.DateTime, iDataFinal.DateTime.AddMonths(1), Idcon))
                llistaDisks.Add(DigitalData.CreateCommon.LoadDiscos(App.GetInstance.User, iDataInicial.DateTime, iDataFinal.DateTime.AddMonths(1), Idcon))
                llSpecificcondition.Add(DigitalData.Reports.Ferry.DoRead(App.GetInstance.User, Idcon, iDataInicial.DateTime, iDataFinal.DateTime.AddMonths(1)))
                llistaPlaces.Add(DigitalData.CreateCommon.LoadPlaces(App.GetInstance.User, iDataInicial.DateTime, iDataFinal.DateTime.AddMonths(1), Idcon))
            End If
        Next

        ' Returns one list of periods per driver; the loop below pairs outer index i with
        ' llxofers(i), so the result must keep the driver order.
        Dim llistamyPeriodosTrabajoConductor As List(Of List(Of Periodo)) = v.GetHorasTrabajoEfectivo(m_DataInicial, m_DataFinal, llxofers, LlistaTimeActivities, llistaDisks, llSpecificcondition, llistaPlaces, m_UnificarDiesIguals, m_SumarConduccion, m_SumarTreball, m_SumarDisponibilitat, m_SumarPausa)

        If llistamyPeriodosTrabajoConductor Is Nothing OrElse llistamyPeriodosTrabajoConductor.Count = 0 Then
            MsgBox(My.Resources.ObratorLocal.msgNoData, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Dades is a form field reused across prints, so the old rows are removed before new ones
        ' are added.
        Dades.Clear()

        ' Flattens the per-driver lists into one row per period, each row carrying its driver for
        ' the group headers.
        For Recorrerllista As Integer = 0 To llistamyPeriodosTrabajoConductor.Count - 1
            For linea As Integer = 0 To llistamyPeriodosTrabajoConductor(Recorrerllista).Count - 1
                If llistamyPeriodosTrabajoConductor(Recorrerllista).Count = 0 Then
                Else
                    Dades.Add(GetDadesHores(llxofers(Recorrerllista), llistamyPeriodosTrabajoConductor(Recorrerllista)(linea)))
                End If
            Next
        Next

        ' The bindings below name DadesHores properties as strings, so renaming a property breaks
        ' its binding only at run time.
        repOp.DataSource = Dades

        '---------------------------------------------------------------------

        If m_VisualitzarHoraLocal Then
            ' Times show as hours and minutes, for example 07:05, taken from the local-time
            ' properties when m_VisualitzarHoraLocal is set.
            repOp.dBeginTime.DataBindings.Add("Text", Dades, "InicioLocal", "{0:HH}:{0:mm}")
            repOp.dEndTime.DataBindings.Add("Text", Dades, "FinLocal", "{0:HH}:{0:mm}")
            repOp.lblAnyMes.DataBindings.Add("Text", Dades, "AnyMesLocal")
            ' The date format gives the abbreviated weekday plus dd/MM/yy, with a leading space.
            repOp.lblData.DataBindings.Add("Text", Dades, "InicioLocal", " {0:ddd, dd/MM/yy}")
        Else
            repOp.dBeginTime.DataBindings.Add("Text", Dades, "Inicio", "{0:HH}:{0:mm}")
            repOp.dEndTime.DataBindings.Add("Text", Dades, "Fin", "{0:HH}:{0:mm}")
            repOp.lblAnyMes.DataBindings.Add("Text", Dades, "AnyMes")
            repOp.lblData.DataBindings.Add("Text", Dades, "Inicio", " {0:ddd, dd/MM/yy}")
        End If

        repOp.dTotal.DataBindings.Add("Text", Dades, "TotalTempsDiaStr")
        ' Bound to the period total as a number of minutes (a Double), not to the formatted day
        ' string used by dTotal.
        repOp.lblTotalMes.DataBindings.Add("Text", Dades, "TotalTempsDiaTotalMinutes")

        repOp.lblConductor.DataBindings.Add("Text", Dades, "Conductor")
        repOp.lblAfiliacio.DataBindings.Add("Text", Dades, "Pais")
        repOp.lblNIFXof.DataBindings.Add("Text", Dades, "Targeta")
        repOp.lblAfiliacio.DataBindings.Add("Text", Dades, "AffiliationNumber")
        repOp.lblNIFXof.DataBindings.Add("Text", Dades, "NIF")
        repOp.lblCCC.DataBindings.Add("Text", Dades, "CCC")
        repOp.lblWorkplace.DataBindings.Add("Text", Dades, "Workplace")
        repOp.lblCIF.DataBindings.Add("Text", Dades, "CIF")
        repOp.lblFlota.DataBindings.Add("Text", Dades, "FlotaNom")

        ' Appends the range in short date format, as in "Title [start - end]"; each print builds a
        ' new report, so the suffix is not stacked.
        repOp.lblTitulo.Text = repOp.lblTitulo.Text & " [" & m_DataInicial.Date.ToString("d") & " - " & m_DataFinal.Date.ToString("d") & "]"

        Dim G2 As New DevExpress.XtraReports.UI.GroupField
        ' Group and sort fields from the report design are cleared and replaced, so rows group by
        ' fleet name and then by driver name, both ascending.
        repOp.GroupHeader.GroupFields.Clear()
        repOp.Detail.SortFields.Clear()
        repOp.GroupHeader.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("FlotaNom", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
        repOp.GroupHeader.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Conductor", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
        repOp.Detail.SortFields.Add(G2)

        ' Opens the report in a ribbon preview window.
        repOp.ShowPreviewRibbon()

    End Sub

    ''' <summary>
    ''' Row type for a per-disk summary: identity, start and end, kilometres, and minutes plus hh:mm
    ''' strings per activity, split into day and night parts.
    ''' </summary>
    Private Class DadesFormatades
        Public Property DateDisk As DateTime = Nothing
        Public Property IdDisk As Integer = 0
        Public Property VisualNameXof As String = ""
        Public Property ExternalCodeD As String = String.Empty
        Friend ReadOnly Property HasExternalCode() As Boolean
            Get
                Return Not String.IsNullOrEmpty(ExternalCodeD)
            End Get
        End Property
        ''' <summary>
        ''' Shows the external code in brackets when present, so name X with code 12 gives "X (12)";
        ''' otherwise it returns just the name.
        ''' </summary>
        Public ReadOnly Property VisualNameXofAndExternalCode() As String
            Get
                If HasExternalCode Then
                    Return VisualNameXof & " (" & ExternalCodeD & ")"
                End If
                Return VisualNameXof
            End Get
        End Property
        Public Property CardNumber As String = ""
        Public Property BeginTime As String = ""
        Public Property EndTime As String = ""
        Public Property BeginSeconds As Integer = 0
        Public Property EndSeconds As Integer = 0
        Public Property TotalKms As Integer = 0

        Public Property TotalMinutesDrive As Integer = 0
        Public Property TotalMinutesPause As Integer = 0
        Public Property TotalMinutesWork As Integer = 0
        Public Property TotalMinutesAvailable As Integer = 0
        Public Property TotalMinutesCTD As Integer = 0

        Public Property TotalMinutesDriveNight As Integer = 0
        Public Property TotalMinutesPauseNight As Integer = 0
        Public Property TotalMinutesWorkNight As Integer = 0
        Public Property TotalMinutesAvailableNight As Integer = 0
        Public Property TotalMinutesCTDNight As Integer = 0

        Public Property TotalTempsDrive As String = ""
        Public Property TotalTempsPause As String = ""
        Public Property TotalTempsWork As String = ""
        Public Property TotalTempsAvailable As String = ""

        Public Property TotalTempsDriveNight As String = ""
        Public Property TotalTempsPauseNight As String = ""
        Public Property TotalTempsWorkNight As String = ""
        Public Property TotalTempsAvailableNight As String = ""

        Public Property Week As String = ""
        Public Property Month As String = ""
        Public Property VisualMonth As String = ""

        Public Property CountryXof As String = ""

        Public Property IsSimulateEndDate As Boolean
        Public Property IsSimulateKmsBegin As Boolean
        Public Property IsSimulateKmsend As Boolean
    End Class

    ''' <summary>
    ''' Maps one Disk to a DadesFormatades row: period keys, times, kilometres, and day minutes
    ''' computed as totals minus night minutes.
    ''' </summary>
    Private Function GetDadesFormatades(ByVal myDisk As Disk) As DadesFormatades
        Dim d As New DadesFormatades
        Dim m As String
        Dim y As String
        Dim Week As String
        Dim vMonth As String

        ' Week keys look like "year-week". The year is the one the week belongs to, so an
        ' early-January day counted in the previous year's last week takes that year.
        Week = Format(DatePart(DateInterval.WeekOfYear, myDisk.DateDisk, My.Settings.FirsDayofWeek, My.Settings.FirsWeekofYear), "00")
        ' Month and year use fixed Sunday/Jan1 rules, which do not change those parts; only the
        ' week number follows the FirsDayofWeek and FirsWeekofYear settings.
        m = Format(DatePart(DateInterval.Month, myDisk.DateDisk, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), "00")
        vMonth = Format(myDisk.DateDisk, "y")
        y = DatePart(DateInterval.Year, myDisk.DateDisk, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        ' For a January day numbered week 53 in year Y the key becomes (Y-1)-53, while a January
        ' day in week 02 stays Y-02.
        d.Week = If(CInt(m) = 1 AndAlso CInt(Week) >= 52, CStr(CInt(y) - 1), y) & "-" & Week
        ' The month key is year-month, so March of year Y gives "Y-03" and the keys sort in time
        ' order as text.
        d.Month = y & "-" & m
        d.VisualMonth = vMonth
        d.CardNumber = myDisk.VisualCardNumberXOF
        d.DateDisk = myDisk.DateDisk
        d.VisualNameXof = myDisk.VisualNameXOF
        Dim eh As Integer = myDisk.EndSeconds
        d.ExternalCodeD = myDisk.ExternalCodeD
        d.IdDisk = myDisk.Id
        d.BeginTime = DigitalTacho.Util.GethhmmFromSeconds(myDisk.BeginSeconds)
        ' 86399 is 24×3600−1, the last second of the day, and it is shown as 24:00 rather than
        ' 23:59.
        d.EndTime = IIf(eh = 86399, "24:00", DigitalTacho.Util.GethhmmFromSeconds(myDisk.EndSeconds))
        d.BeginSeconds = myDisk.BeginSeconds
        d.EndSeconds = myDisk.EndSeconds
        d.TotalKms = myDisk.TotalKmsDriver

        d.IsSimulateEndDate = myDisk.IsSimulateEndDate
        d.IsSimulateKmsBegin = myDisk.IsSimulateKmsBegin
        d.IsSimulateKmsend = myDisk.IsSimulateKmsEnd

        ' Day minutes are total minus night minutes, and RemoveNegative turns a difference of -1
        ' into 0. For example, 120 total and 121 night give 0, while 120 and 90 give 30.
        d.TotalMinutesDrive = RemoveNegative(myDisk.TotalMinutesDrive - myDisk.TotalMinutesDriveNight)
        d.TotalMinutesPause = RemoveNegative(myDisk.TotalMinutesPause - myDisk.TotalMinutesPauseNight)
        d.TotalMinutesWork = RemoveNegative(myDisk.TotalMinutesWork - myDisk.TotalMinutesWorkNight)
        d.TotalMinutesAvailable = RemoveNegative(myDisk.TotalMinutesAvailable - myDisk.TotalMinutesAvailableNight)
        ' CTD counts drive, work and available day minutes and leaves pause out; the night CTD
        ' below is summed the same way from the night figures.
        d.TotalMinutesCTD = RemoveNegative(d.TotalMinutesDrive + d.TotalMinutesWork + d.TotalMinutesAvailable)

        d.TotalMinutesDriveNight = myDisk.TotalMinutesDriveNight
        d.TotalMinutesPauseNight = myDisk.TotalMinutesPauseNight
        d.TotalMinutesWorkNight = myDisk.TotalMinutesWorkNight
        d.TotalMinutesAvailableNight = myDisk.TotalMinutesAvailableNight
        d.TotalMinutesCTDNight = d.TotalMinutesDriveNight + d.TotalMinutesWorkNight + d.TotalMinutesAvailableNight

        d.TotalTempsDrive = Common.Format_hhmm(d.TotalMinutesDrive)
        d.TotalTempsPause = Common.Format_hhmm(d.TotalMinutesPause)
        d.TotalTempsWork = Common.Format_hhmm(d.TotalMinutesWork)
        d.TotalTempsAvailable = Common.Format_hhmm(d.TotalMinutesAvailable)

        d.TotalTempsDriveNight = Common.Format_hhmm(d.TotalMinutesDriveNight)
        d.TotalTempsPauseNight = Common.Format_hhmm(d.TotalMinutesPauseNight)
        d.TotalTempsWorkNight = Common.Format_hhmm(d.TotalMinutesWorkNight)
        d.TotalTempsAvailableNight = Common.Format_hhmm(d.TotalMinutesAvailableNight)

        ' The country name is looked up from the disk's country code.
        d.CountryXof = Pais.GetNameCountryNum(myDisk.CountryCodeXOF)

        Return d

    End Function

    ''' <summary>
    ''' Report row wrapping one Periodo with its driver. It exposes, by property name, the values
    ''' PrintReport binds, and each getter reads from the wrapped objects on every call.
    ''' </summary>
    Public Class DadesHores
        Private m_Periodo As Periodo = Nothing
        Private m_Conductor As Reports.Xofer = Nothing
        Public Sub New(ByVal _Xofer As Reports.Xofer, ByVal _Periodo As Periodo)
            m_Periodo = _Periodo
            m_Conductor = _Xofer
        End Sub

        Public ReadOnly Property Inicio As DateTime
            Get
                Return m_Periodo.Inicio
            End Get
        End Property

        Public ReadOnly Property InicioLocal As DateTime
            Get
                Return m_Periodo.InicioLocal
            End Get
        End Property

        Public ReadOnly Property Fin As DateTime
            Get
                Return m_Periodo.Fin
            End Get
        End Property

        Public ReadOnly Property FinLocal As DateTime
            Get
                Return m_Periodo.FinLocal
            End Get
        End Property

        Public ReadOnly Property AnyMes As String
            Get
                ' Month and year of the period start, so month 3 of year Y gives "03/Y".
                Return String.Format("{0:MM}/{0:yyyy}", Inicio)
            End Get
        End Property

        Public ReadOnly Property AnyMesLocal As String
            Get
                Return String.Format("{0:MM}/{0:yyyy}", InicioLocal)
            End Get
        End Property

        Public ReadOnly Property TotalTempsDiaStr As String
            Get
                Return m_Periodo.TotalTempsDiaStr
            End Get
        End Property

        Public ReadOnly Property TotalTempsMesStr As String
            Get
                Return m_Periodo.TotalTempsMesStr
            End Get
        End Property
        Public ReadOnly Property TotalTempsDia As TimeSpan
            Get
                Return m_Periodo.TotalTempsDia
            End Get
        End Property
        Public ReadOnly Property TotalTempsDiaTotalMinutes As Double
            Get
                ' TotalMinutes keeps fractions, so 7 h 30 min gives 450.0.
                Return m_Periodo.TotalTempsDia.TotalMinutes
            End Get
        End Property

        Public ReadOnly Property Conductor As String
            Get
                Return m_Conductor.LargeName
            End Get
        End Property

        Public ReadOnly Property AffiliationNumber As String
            Get
                Return m_Conductor.AffiliationNumber
            End Get
        End Property

        Public ReadOnly Property NIF As String
            Get
                Return m_Conductor.NIF
            End Get
        End Property

        Public ReadOnly Property FlotaNom As String
            Get
                ' The fleet-based fields return an empty string when the driver has no fleet or
                ' the fleet is flagged IsNinguna, so such drivers get blank fleet values.
                If m_Conductor.Flota Is Nothing OrElse m_Conductor.Flota.IsNinguna Then Return String.Empty
                Return m_Conductor.Flota.Name
            End Get
        End Property

        Public ReadOnly Property Workplace As String
            Get
                If m_Conductor.Flota Is Nothing OrElse m_Conductor.Flota.IsNinguna Then Return String.Empty
                Return m_Conductor.Flota.Workplace
            End Get
        End Property

        Public ReadOnly Property CCC As String
            Get
                If m_Conductor.Flota Is Nothing OrElse m_Conductor.Flota.IsNinguna Then Return String.Empty
                Return m_Conductor.Flota.CCC
            End Get
        End Property

        Public ReadOnly Property CIF As String
            Get
                If m_Conductor.Flota Is Nothing OrElse m_Conductor.Flota.IsNinguna Then Return String.Empty
                Return m_Conductor.Flota.CIF
            End Get
        End Property

        Public ReadOnly Property FlotaConductorAndAnyMes As String
            Get
                ' The parts are joined with no separator, so fleet "F", driver "D" and "03/Y" give
                ' "FD03/Y".
                Return FlotaNom & Conductor & AnyMes
            End Get
        End Property

        Public ReadOnly Property FlotaConductorAndAnyMesLocal As String
            Get
                Return FlotaNom & Conductor & AnyMesLocal
            End Get
        End Property

        Public ReadOnly Property ConductorAndAnyMes As String
            Get
                Return Conductor & AnyMes
            End Get
        End Property

        Public ReadOnly Property ConductorAndAnyMesLocal As String
            Get
                Return Conductor & AnyMesLocal
            End Get
        End Property

        Public ReadOnly Property Targeta As String
            Get
                Return m_Conductor.CardNumber14
            End Get
        End Property

        Public ReadOnly Property Pais As String
            Get
                ' Returns an empty string when the driver's country code has no match.
                Dim paisConductor As DigitalData.Dictionary.Country = DigitalData.Dictionary.Country.FindByCode(m_Conductor.CountryCode)
                If paisConductor Is Nothing Then Return String.Empty
                Return paisConductor.Name
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Shared factory that PrintReport uses to build one row per period.
    ''' </summary>
    Public Shared Function GetDadesHores(ByVal _Xofer As Reports.Xofer, ByVal _Periodo As Periodo) As DadesHores
        Return New DadesHores(_Xofer, _Periodo)
    End Function

    Private Function RemoveNegative(ByVal minuts As Integer) As Integer
        ' Only -1 maps to 0, and every other value is returned unchanged: -1 gives 0, -5 gives -5
        ' and 30 gives 30.
        If ((minuts < 0) And (minuts > -2)) Then Return 0
        Return minuts
    End Function

    ''' <summary>
    ''' Shows or hides the four night panels of a repResumenTiempos report together.
    ''' </summary>
    Private Sub showNight(ByVal show As Boolean, ByRef report As DigitalReports.repResumenTiempos)
        report.PanNightTit.Visible = show
        report.panNight.Visible = show
        report.panWeekNightTot.Visible = show
        report.panTotNightTot.Visible = show
    End Sub


    Private Sub iExternalCodeD_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        ' A typed external code replaces the combos: both are disabled while the text is non-empty
        ' and enabled again when it is cleared.
        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        iFlota.Enabled = iConductor.Enabled
        If Not iConductor.Enabled Then
            ' The driver is reset before the fleet. The driver change re-enables this text box
            ' through iConductor_SelectedIndexChanged, and the fleet change refills the driver
            ' list through iFlota_SelectedIndexChanged.
            iConductor.SelectedIndex = 0
            iFlota.SelectedIndex = 0
        End If

    End Sub

    Private Sub iConductor_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        ' The external code box is editable only while the first driver entry is selected, so a
        ' picked driver and a typed code are not combined.
        iExternalCodeD.Enabled = iConductor.SelectedIndex = 0
    End Sub

#End Region

    ''' <summary>
    ''' Row list shared by PrintReport and the report's DataSource and bindings; it is rebuilt on
    ''' each print.
    ''' </summary>
    Dim Dades As New ArrayList

    Private Const SHOW_NINGUNA As Boolean = True
    Private Const SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True

End Class
