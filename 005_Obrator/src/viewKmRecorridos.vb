' Collects a fleet, a driver and a date range, reads the vehicle usage records for them, turns
' each record into a flat row with derived year, month and week keys, and shows the rows in a
' kilometre report grouped by the chosen period. The print button calls getParametersFromUser to
' fill the driver and date fields, then PreparaReport, which rebuilds the shared dades list
' through GetDadesFormatades and hands it to PrintReport. PrintReport binds that list and sets
' grouping and page breaks from the option checkboxes. The responsible, fleet and driver combos
' refill each other on selection, and typing an external driver code locks and resets them. Option
' Compare Text makes the string comparisons here case-insensitive, including the Select Case on
' the period value.
Option Compare Text

Imports DigitalReports
Imports DigitalData.Dominio
Imports DevExpress.XtraReports.UI

Partial Public Class viewKmRecorridos

    ''' <summary>
    ''' Its User is passed to every data read in this form.
    ''' </summary>
    Private myApp As App = App.GetInstance()
    ''' <summary>
    ''' Driver id taken from the driver combo, or replaced by the id found from a typed external
    ''' code.
    ''' </summary>
    Private m_Conductor As Integer = 0
    ''' <summary>
    ''' Both dates are set only by getParametersFromUser and feed the data read and the report
    ''' title.
    ''' </summary>
    Private m_DataInicial As DateTime = Date.MinValue
    Private m_dataFinal As DateTime = Date.MinValue

    ''' <summary>
    ''' Indexes into the Options checklist, used both to set item captions and to read their check
    ''' states.
    ''' </summary>
    Private Const ItemPageBreak As Integer = 0
    Private Const ItemFlotas As Integer = 1

    ''' <summary>
    ''' One report row per usage record; its property names are the field names that PrintReport
    ''' binds to.
    ''' </summary>
    Private Class dadesFormatades
        Property Conductor As String = String.Empty
        Property Matricula As String = String.Empty
        Property Flota As String = String.Empty
        Property Dia As Date
        Property BeginDate As Date
        Property KmsDriver As Integer = 0
        Property KmsCodriver As Integer = 0
        ''' <summary>
        ''' Sort key made of the day as yyMMddHHmm followed by BeginKms with no padding, e.g. 2
        ''' March 2024 08:05 with 1500 km gives "24030208051500".
        ''' </summary>
        ReadOnly Property OrderDiaAndBeginKms As String
            Get
                Return String.Format("{0:yyMMddHHmm}{1}", Dia, BeginKms)
            End Get
        End Property
        Property BeginKms As Integer = 0
        Property BeginNation As String = String.Empty
        Property EndKms As Integer = 0
        Property EndNation As String = String.Empty
        ''' <summary>
        ''' Week holds "year-week" and Month holds "year-month", both with two-digit parts;
        ''' VisualMonth is the display text for the month grouping.
        ''' </summary>
        Property Week As String = ""
        Property Year As String = String.Empty
        Property Month As String = ""
        Property VisualMonth As String = ""
    End Class
    ''' <summary>
    ''' Shared row list: PreparaReport clears and refills it, and PrintReport binds the period
    ''' labels to it directly.
    ''' </summary>
    Dim dades As New ArrayList()

    Private Const SHOW_NINGUNA As Boolean = True
    Private Const SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True


    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' DefineScreen runs here and again from myForm_Load, so the captions and combos are set
        ' twice.
        DefineScreen()
    End Sub
    Private Sub myForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DefineScreen()
    End Sub

    Private Sub DefineScreen()
        ' Any exception is swallowed, so a failing step silently skips the steps after it.
        Try
            Estil.FormObsolete(Me, False, True)
            Call Estil.Look(mDefaultLookAndFeel)
            grupoTiempos.Properties.Items.Item(0).Description = My.Resources.ReportsLocal.year
            grupoTiempos.Properties.Items.Item(1).Description = My.Resources.ReportsLocal.month
            grupoTiempos.Properties.Items.Item(2).Description = My.Resources.ReportsLocal.week
            grupoTiempos.Properties.Items.Item(3).Description = My.Resources.ReportsLocal.day

            Options.Items.Item(ItemPageBreak).Value = My.Resources.ReportsLocal.optNewPageXOF
            Options.Items.Item(ItemFlotas).Value = My.Resources.ReportsLocal.optGroupFlotas

            ' The responsible combo is filled first because FillComboFlota and FillComboConductor
            ' look up its EditValue.
            UI.Contacto.Fill(iResponsable, True, True)
            FillComboFlota()
            FillComboConductor()

            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)

            ' Only the start date gets a default, one month before today.
            iDataInicial.EditValue = Today.AddMonths(-1)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPrint_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Errors from either step, such as an unknown external code, end up in the message box.
        Try
            getParametersFromUser()
            PreparaReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the driver and the dates. A typed external code stands for the driver combo; a code
    ''' that matches no driver throws.
    ''' </summary>
    Private Sub getParametersFromUser()
        ' Convert.ToInt32 turns an empty EditValue (Nothing) into 0.
        m_Conductor = Convert.ToInt32(iConductor.EditValue)
        ' A typed external code takes precedence over the driver chosen in the combo.
        If Not String.IsNullOrEmpty(iExternalCodeD.Text) Then
            Dim myXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, iExternalCodeD.Text)
            If myXofer Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Conductor = myXofer.Id
        End If
        m_DataInicial = CDate(iDataInicial.EditValue)
        m_dataFinal = CDate(iDataFinal.EditValue)
    End Sub

    ''' <summary>
    ''' Refills the driver combo from the selected fleet; it also handles iResponsable, which has
    ''' its own handler refilling both combos.
    ''' </summary>
    Private Sub iFlota_SelectedIndexChanged( _
    ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged, iResponsable.SelectedIndexChanged
        Try
            Xofer.FillComboName(iConductor, UI.Flota.SelectedItem(iFlota), Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub PreparaReport()
        Dim myList As DigitalData.Reports.UsedVehByXOFCollection

        myList = DigitalData.Reports.UsedVehByXOFCollection.DoRead_FromXof(myApp.User, UI.Flota.SelectedItem(iFlota), m_Conductor, m_DataInicial, m_dataFinal)
        ' With no data the method exits before clearing dades, so the list keeps its earlier rows.
        If myList Is Nothing Then
            MsgBox(My.Resources.ObratorLocal.msgNoData, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Cleared first so that repeated prints do not pile rows onto earlier results.
        dades.Clear()
        For i As Integer = 0 To myList.Count - 1
            Dim dadesFormat As dadesFormatades
            ' Each item is cast to UsedVehByXOF; a failed cast raises an exception that
            ' btnPrint_Click shows.
            dadesFormat = GetDadesFormatades(CType(myList(i), DigitalData.Reports.UsedVehByXOF))
            dades.Add(dadesFormat)
        Next
        PrintReport(dades)
    End Sub

    Private Sub PrintReport(ByVal ds As ArrayList)
        ' A new report object is built on each call, so the settings below never carry over
        ' between prints.
        Dim myReport As New repKmsPerConductor
        Dim group As GroupField

        ' ********************
        ' bind the report to the data source
        myReport.DataSource = ds
        ' ********************

        ' ********************
        ' register the textboxes which are actually bound to the data source

        'Totalizadores por grupo, en las cabeceras y el pie
        myReport.TotalKms.DataBindings.Add("Text", ds, "KmsDriver")
        ' Setting the summary function to Sum makes the bound field show a total of KmsDriver
        ' instead of a row value.
        myReport.TotalKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        myReport.TotalKms.Summary.FormatString = "{0:n0}"
        myReport.TotalKmsCodriver.DataBindings.Add("Text", ds, "KmsCodriver")
        myReport.TotalKmsCodriver.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        myReport.TotalKmsCodriver.Summary.FormatString = "{0:n0}"

        'Totalizadores por XOF y Flota en las cabeceras y el pie
        myReport.XOFKms.DataBindings.Add("Text", ds, "KmsDriver")
        myReport.XOFKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        myReport.XOFKms.Summary.FormatString = "{0:n0}"
        myReport.XOFKmsCodriver.DataBindings.Add("Text", ds, "KmsCodriver")
        myReport.XOFKmsCodriver.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        myReport.XOFKmsCodriver.Summary.FormatString = "{0:n0}"

        myReport.lblFlotaGrup.DataBindings.Add("Text", ds, "Flota")
        myReport.lblFlota.DataBindings.Add("Text", ds, "Flota")
        myReport.lblConductor.DataBindings.Add("Text", ds, "Conductor")
        myReport.lblDia.DataBindings.Add("Text", ds, "Dia", " {0:ddd, dd/MM/yy}")
        myReport.lblMatricula.DataBindings.Add("Text", ds, "Matricula")

        myReport.lblKmsDriver.DataBindings.Add("Text", ds, "KmsDriver")
        myReport.lblKmsCodriver.DataBindings.Add("Text", ds, "KmsCodriver")

        myReport.xBKms.DataBindings.Add("Text", ds, "BeginKms")
        myReport.xBNation.DataBindings.Add("Text", ds, "BeginNation")
        myReport.xEKms.DataBindings.Add("Text", ds, "EndKms")
        myReport.xENation.DataBindings.Add("Text", ds, "EndNation")

        ' These bind to dades rather than ds; from PreparaReport both refer to the same list.
        myReport.lblDay.DataBindings.Add("Text", dades, "Dia", " {0:ddd, dd/MM/yy}")
        myReport.lblMonth.DataBindings.Add("Text", dades, "VisualMonth")
        myReport.lblSetmana.DataBindings.Add("Text", dades, "Week")
        myReport.lblYear.DataBindings.Add("Text", dades, "Year")

        ' Appends the range to the designed title, with both dates in the culture's short date
        ' format.
        myReport.lblTitulo.Text = myReport.lblTitulo.Text & " " & _
            String.Format(My.Resources.ReportsLocal.fromTo, _
            m_DataInicial.Date.ToString("d"), _
            m_dataFinal.Date.ToString("d"))

        ' A page break before each driver happens only when page breaks are checked and fleet
        ' grouping is unchecked; with fleets grouped, the fleet band breaks pages instead.
        If Options.Items.Item(ItemPageBreak).CheckState = CheckState.Checked Then
            If Options.Items.Item(ItemFlotas).CheckState = CheckState.Unchecked Then
                myReport.GroupConductor.PageBreak = PageBreak.BeforeBand
            Else
                myReport.GroupConductor.PageBreak = PageBreak.None
            End If
        Else
            myReport.GroupConductor.PageBreak = PageBreak.None
        End If

        ' With fleet grouping on, every fleet starts a new page whatever the page-break option
        ' says.
        If Options.Items.Item(ItemFlotas).CheckState = CheckState.Checked Then
            myReport.GroupFlota.PageBreak = PageBreak.BeforeBand
            myReport.GroupFlota.Visible = True
        Else
            myReport.GroupFlota.Visible = False
            ' The group fields are cleared so that rows are not still grouped by fleet while the
            ' band is hidden.
            myReport.GroupFlota.GroupFields.Clear()
        End If

        ' ********************

        group = New DevExpress.XtraReports.UI.GroupField()
        ' Cleared so that exactly one period field groups the header.
        myReport.GroupHeader.GroupFields.Clear()

        ' The case labels match case-insensitively; any other value leaves FieldName unset. For
        ' example "Sem" groups on Week values such as "2024-07".
        Select Case CStr(grupoTiempos.EditValue)
            Case "Anyo"
                group.FieldName = "Year"
                myReport.lblYear.Visible = True
                myReport.lblMonth.Visible = False
                myReport.lblSetmana.Visible = False
                myReport.txtSetmana.Visible = False
                myReport.lblDay.Visible = False
            Case "Mes"
                group.FieldName = "Month"
                myReport.lblYear.Visible = False
                myReport.lblMonth.Visible = True
                myReport.lblSetmana.Visible = False
                myReport.txtSetmana.Visible = False
                myReport.lblDay.Visible = False
            Case "Sem"
                group.FieldName = "Week"
                myReport.lblYear.Visible = False
                myReport.lblMonth.Visible = False
                myReport.lblSetmana.Visible = True
                myReport.txtSetmana.Visible = True
                myReport.lblDay.Visible = False
            Case "Dia"
                group.FieldName = "Dia"
                myReport.lblYear.Visible = False
                myReport.lblMonth.Visible = False
                myReport.lblSetmana.Visible = False
                myReport.txtSetmana.Visible = False
                myReport.lblDay.Visible = True
        End Select

        group.SortOrder = DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending

        myReport.GroupHeader.GroupFields.Add(group)

        ' show the report in preview
        myReport.ShowPreviewRibbon()

    End Sub

    ''' <summary>
    ''' Copies the record's fields and derives the period keys that PrintReport groups on.
    ''' </summary>
    Private Function GetDadesFormatades(ByVal usedVehicle As DigitalData.Reports.UsedVehByXOF) As dadesFormatades
        Dim myDadesFormatades As New dadesFormatades
        Dim visWeek As String
        Dim visYear As String
        Dim month As String
        Dim week As String
        Dim weekYear As Integer

        ' The week follows the first-day and first-week settings, and its year prefix is the
        ' year that week belongs to under those settings.
        week = Format(DatePart(DateInterval.WeekOfYear, usedVehicle.Day, My.Settings.FirsDayofWeek, My.Settings.FirsWeekofYear), "00")
        weekYear = usedVehicle.Day.Year
        ' In January, a week number equal to the week of 31 December of the previous year counts
        ' as part of that earlier year. For example, if 2 January is in week 53 and so is the
        ' previous 31 December, weekYear drops by one and Week reads "2020-53" instead of
        ' "2021-53".
        If usedVehicle.Day.Month = 1 AndAlso CInt(week) = DatePart(DateInterval.WeekOfYear, New Date(weekYear - 1, 12, 31), My.Settings.FirsDayofWeek, My.Settings.FirsWeekofYear) Then
            weekYear -= 1
        End If
        ' For the month part the week arguments have no effect; the month comes out as two digits,
        ' e.g. "03".
        month = Format(DatePart(DateInterval.Month, usedVehicle.Day, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), "00")
        ' The single-character "y" format gives the culture's year-month pattern; slashes are
        ' removed before it is stored as VisualMonth.
        visWeek = Format(usedVehicle.Day, "y")
        visYear = DatePart(DateInterval.Year, usedVehicle.Day, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

        myDadesFormatades.Year = visYear
        myDadesFormatades.Week = weekYear.ToString() & "-" & week
        ' Month uses the calendar year, not weekYear, so early-January rows may carry different
        ' years in Week and Month.
        myDadesFormatades.Month = visYear & "-" & month
        myDadesFormatades.VisualMonth = visWeek.Replace("/", "")

        myDadesFormatades.Conductor = usedVehicle.NomConductorAndExternalCodeD
        myDadesFormatades.Matricula = usedVehicle.MatriculaAndExternalCodeV
        myDadesFormatades.Flota = usedVehicle.Flota
        myDadesFormatades.KmsDriver = usedVehicle.TotalKmsDriver
        myDadesFormatades.KmsCodriver = usedVehicle.TotalKmsCodriver
        myDadesFormatades.Dia = usedVehicle.Day
        myDadesFormatades.BeginDate = usedVehicle.BeginDate
        myDadesFormatades.BeginKms = usedVehicle.BeginKms
        myDadesFormatades.EndKms = usedVehicle.EndKms
        myDadesFormatades.BeginNation = usedVehicle.BeginVisualNation
        myDadesFormatades.EndNation = usedVehicle.EndVisualNation

        Return myDadesFormatades
    End Function

    ''' <summary>
    ''' Typing an external code disables the driver and fleet combos and resets all three combos to
    ''' their first entry; clearing the code enables them again.
    ''' </summary>
    Private Sub iExternalCodeC_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        iFlota.Enabled = iConductor.Enabled
        If iConductor.Enabled Then
            Exit Sub
        Else
            ' Resetting the responsible combo also fires its selection handlers, which refill the
            ' fleet and driver lists.
            iResponsable.SelectedIndex = 0
            iConductor.SelectedIndex = 0
            iFlota.SelectedIndex = 0
        End If
    End Sub

    Private Sub iConductor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        ' The external code box stays usable only while the driver combo is on its first entry, so
        ' the two ways of choosing a driver lock each other out.
        iExternalCodeD.Enabled = iConductor.SelectedIndex = 0
    End Sub

    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
        FillComboConductor()
    End Sub

    Private Sub FillComboFlota()
        Dim myResponsable As Contacto
        Dim allContacts As Boolean
        ' The IsTodos result of the selected responsible is passed to UI.Flota.Fill as its second
        ' argument.
        myResponsable = Contacto.Cache.All.FindById(iResponsable.EditValue)

        allContacts = myResponsable.IsTodos()
        UI.Flota.Fill(iFlota, allContacts, True, myResponsable, True)
    End Sub
    Private Sub FillComboConductor()
        ' Fill errors are reported with the FlotaSenseXOF message rather than passed up.
        Try
            Xofer.FillComboName(iConductor, _
                Contacto.Cache.All.FindById(iResponsable.EditValue), _
                Flota.Cache.All.FindById(iFlota.EditValue), _
                Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub


End Class
