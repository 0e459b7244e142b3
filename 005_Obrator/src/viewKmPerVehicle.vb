' A report form that collects a responsible contact, fleet, vehicle or external vehicle code, a
' date range and grouping options. It reads per-vehicle usage records and turns each one into a
' flat row object. It then shows a report with km totals, grouped by year, month, week or day.
' Control flows from the Print button through getParametersFromUser, PreparaReport,
' GetDadesFormatades and PrintReport, with the shared Dades list as the report's data source. The
' combos cascade from responsible contact to fleet to vehicle. Option Compare Text makes every
' string comparison here, including the grouping Select Case, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DigitalData.Dominio
Imports DigitalData.Common
Imports DigitalData.Reports
Imports DigitalReports
Imports DevExpress.XtraReports.UI


Public Class viewKmPerVehicle
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Variables"

#Region " Clases"

    ''' <summary>
    ''' Shared application instance; only its User is used, passed to the data read in
    ''' PreparaReport.
    ''' </summary>
    Private myApp As App = App.GetInstance

#End Region

    'Options for the report
    Private m_Vehicle As Integer = 0
    ''' <summary>
    ''' Set from the date editors in getParametersFromUser before each print. It is used both to
    ''' query the data and to build the report title.
    ''' </summary>
    Private m_DataInicial As DateTime = DateTime.MinValue
    Private m_DataFinal As DateTime = DateTime.MinValue

    'Local Classes
    Private Class dadesFormatades
        ''' <summary>
        ''' One flattened report row. PrintReport binds report controls to these properties by name
        ''' as strings, so renaming a property silently breaks its binding.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Property Conductor() As String = String.Empty
        Private m_ExternalCodeD As String = String.Empty
        Public Property Matricula() As String = String.Empty
        Private m_ExternalCodeV As String = String.Empty
        Public Property Flota() As String = String.Empty
        Public Property Dia() As DateTime
        Public Property BeginDate() As DateTime
        Public Property KmsDriver() As Integer = 0
        Public Property KmsCodriver() As Integer = 0

        ''' <summary>
        ''' Sort key built from Dia to the minute in yyMMddHHmm form, followed by BeginKms as plain
        ''' unpadded digits.
        ''' </summary>
        Public ReadOnly Property OrderDiaAndBeginKms() As String
            Get
                Return String.Format("{0:yyMMddHHmm}{1}", Me.Dia, Me.BeginKms)
            End Get
        End Property
        Public Property BeginKms() As Integer = 0
        Public Property BeginNation() As String = String.Empty
        Public Property EndKms() As Integer = 0
        Public Property EndNation() As String = String.Empty
        ''' <summary>
        ''' Holds a "year-week" text such as "(year)-07", built in GetDadesFormatades and used as a
        ''' grouping field.
        ''' </summary>
        Public Property Week() As String = String.Empty
        Public Property Year() As String
            Get
                Return _Year
            End Get
            Set(ByVal Value As String)
                ' Assigning the same value again is skipped.
                If _Year = Value Then Exit Property
                _Year = Value
            End Set
        End Property
        Private _Year As String = String.Empty
        Public Property Month() As String = String.Empty
        ''' <summary>
        ''' Display text for the month group. Month holds the sortable "year-month" key instead.
        ''' </summary>
        Public Property VisualMonth() As String = String.Empty
    End Class

    'Variables
    Dim Dades As New ArrayList
    ''' <summary>
    ''' Indices into the Options checklist. They must match the order of its items, since both are
    ''' read and written by position.
    ''' </summary>
    Private Const ItemPageBreak As Integer = 0
    Private Const ItemFlotas As Integer = 1

#End Region

#Region " Constructor "

    ''' <summary>
    ''' DefineScreen runs here and again on Load, so styling and combo filling happen twice when the
    ''' form opens.
    ''' </summary>
    Public Sub New()

        'Aquesta crida és requerida pel Windows.Forms Form Designer
        InitializeComponent()

        'Fer qualsevol inicialització després de la crida a InitializeComponent()
        DefineScreen()
    End Sub

#End Region

#Region " Private Event Methods "

    ''' <summary>
    ''' Handles this form's own Load event despite its name.
    ''' </summary>
    Private Sub viewHoresConductor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
    End Sub

#End Region

#Region " Private methods "

    Private Sub DefineScreen()
        ' Any failure while styling or filling controls is caught and discarded, so the form still
        ' opens.
        Try

            Estil.FormObsolete(Me, False, True)
            Estil.Look(DefaultLookAndFeel)

            Estil.DateEdit(Me.iDataInicial)
            Estil.DateEdit(Me.iDataFinal)

            Estil.Combo(Me.iVehiculo)
            Estil.Combo(Me.iFlota)
            ' The responsible combo is filled first because FillComboFlota and FillComboVehiculo
            ' both look up its EditValue.
            UI.Contacto.Fill(Me.iResponsable, True, True)

            Me.FillComboFlota()
            Me.FillComboVehiculo()


            ' Items 0 to 3 get localized captions. PrintReport matches the group's EditValue
            ' against "Anyo", "Mes", "Sem" and "Dia".
            Me.grupoTiempos.Properties.Items(0).Description = My.Resources.ReportsLocal.year
            Me.grupoTiempos.Properties.Items(1).Description = My.Resources.ReportsLocal.month
            Me.grupoTiempos.Properties.Items(2).Description = My.Resources.ReportsLocal.week
            Me.grupoTiempos.Properties.Items(3).Description = My.Resources.ReportsLocal.day

            Me.Options.Items(ItemPageBreak).Value = My.Resources.ReportsLocal.optNewPageVEH
            Me.Options.Items(ItemFlotas).Value = My.Resources.ReportsLocal.optGroupFlotas


            ' The start date defaults to one month before today. The end date is left as the
            ' designer sets it.
            Me.iDataInicial.EditValue = Today.AddMonths(-1)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Errors from reading parameters, such as an unknown external code, or from building the
        ' report are shown as a message box titled "Obrator".
        Try
            Me.getParametersFromUser()
            Me.PreparaReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the vehicle and the dates. A typed external code stands for the vehicle combo; a
    ''' code that matches no vehicle throws.
    ''' </summary>
    Private Sub getParametersFromUser()
        ' Convert.ToInt32 turns a Nothing EditValue into 0. A typed external code, when present,
        ' overrides this value below.
        Me.m_Vehicle = Convert.ToInt32(Me.iVehiculo.EditValue)
        If Not String.IsNullOrEmpty(Me.iExternalCodeV.Text) Then
            Dim v As DigitalData.Dominio.Vehiculo = DigitalData.Dominio.Vehiculo.FindByExternalCodeV(Me.iExternalCodeV.Text)
            If v Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            Me.m_Vehicle = v.Id
        End If
        Me.m_DataInicial = CDate(Me.iDataInicial.EditValue)
        Me.m_DataFinal = CDate(Me.iDataFinal.EditValue)
    End Sub

    ''' <summary>
    ''' iFlota_SelectedIndexChanged also handles this event, so a responsible change fills the
    ''' vehicle combo from both handlers.
    ''' </summary>
    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        Me.FillComboFlota()
        Me.FillComboVehiculo()
    End Sub

    Private Sub FillComboFlota()
        Dim c As Contacto
        Dim mostrarTodas As Boolean

        ' The lookup result is dereferenced at once, so the responsible combo must hold an id that
        ' exists in the contact cache.
        c = Contacto.Cache.All.FindById(iResponsable.EditValue)
        mostrarTodas = c.IsTodos
        ' IsTodos on the chosen contact decides whether all fleets are offered. The fleet list is
        ' restricted to that contact.
        UI.Flota.Fill(Me.iFlota, mostrarTodas, , c)
    End Sub

    Private Sub FillComboVehiculo()
        Try
            ' Filters vehicles by both the responsible contact and the selected fleet. The last
            ' argument is the negated VerSoloConductoresEmpresa setting, and a failure shows the
            ' no-vehicles-for-fleet message.
            Vehiculo.FillCombo(Me.iVehiculo, _
                               Contacto.Cache.All.FindById(iResponsable.EditValue), _
                               DigitalData.Dominio.Flota.Cache.All.FindById(iFlota.EditValue), , _
                               Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike FillComboVehiculo, this refills vehicles by fleet alone and negates the
    ''' VerSoloVehiculosEmpresa setting.
    ''' </summary>
    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged, iResponsable.SelectedIndexChanged
        Try
            Vehiculo.FillCombo(Me.iVehiculo, _
                               mParse.CFlota(CInt(Me.iFlota.EditValue)), , _
                               Not My.Settings.VerSoloVehiculosEmpresa)
        Catch ex As Exception
            MsgBox(My.Resources.ObratorLocal.FlotaSenseVEH, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    'Genera el Informe en función del tipo de datos que se han seleccionado
    Private Sub PreparaReport()
        'Obtiene los datos en el formato más adecuado

        Dim selectedFlota As DigitalData.Dominio.Flota = UI.Flota.SelectedItem(Me.iFlota)
        Dim report As UsedVehByXOFCollection

        ' Reads usage records for the current user, selected fleet, chosen vehicle id and date
        ' range.
        report = UsedVehByXOFCollection.DoRead_FromVeh(Me.myApp.User, selectedFlota, m_Vehicle, m_DataInicial, m_DataFinal)

        ' Only a Nothing result shows the no-data message. An empty collection still produces an
        ' empty report.
        If report Is Nothing Then
            MsgBox(My.Resources.ObratorLocal.msgNoData, MsgBoxStyle.Exclamation)
            Return
        End If

        ' Cleared so that repeated prints from the same form do not pile up rows from earlier
        ' runs.
        Dades.Clear()

        Dim dato As dadesFormatades
        Dim j As Integer
        ' Each record becomes one row in read order. The report groups and sorts the rows later.
        For j = 0 To report.Count - 1
            dato = Me.GetDadesFormatades(report.Item(j))
            Dades.Add(dato)
        Next

        PrintReport(Dades)
    End Sub

    ''' <summary>
    ''' Binds the rows to the report controls, sets summaries, page breaks and the time grouping,
    ''' then opens the preview.
    ''' </summary>
    Private Sub PrintReport(ByVal ds As ArrayList)
        Dim groupFlotes As DevExpress.XtraReports.UI.GroupField

        'Generate Reports
        Dim RepKms As New repKmsPerVehicle

        RepKms.DataSource = ds


        'assigns DataBinding to Groups and Properties
        RepKms.TotalKms.DataBindings.Add("Text", ds, "KmsDriver")
        ' The summary sums KmsDriver over its band. VEHKms below does the same on the same field.
        RepKms.TotalKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        RepKms.TotalKms.Summary.FormatString = "{0:n0}"

        RepKms.TotalKmsCodriver.DataBindings.Add("Text", ds, "KmsCodriver")
        RepKms.TotalKmsCodriver.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        RepKms.TotalKmsCodriver.Summary.FormatString = "{0:n0}"

        RepKms.VEHKms.DataBindings.Add("Text", ds, "KmsDriver")
        RepKms.VEHKms.Summary.Func = DevExpress.XtraReports.UI.SummaryFunc.Sum
        RepKms.VEHKms.Summary.FormatString = "{0:n0}"

        RepKms.lblFlotaGrup.DataBindings.Add("Text", ds, "Flota")
        RepKms.lblFlota.DataBindings.Add("Text", ds, "Flota")
        RepKms.lblConductor.DataBindings.Add("Text", ds, "Conductor")
        RepKms.lblDia.DataBindings.Add("Text", ds, "Dia", " {0:ddd, dd/MM/yy}")
        RepKms.lblMatricula.DataBindings.Add("Text", ds, "Matricula")
        RepKms.lblKmsDriver.DataBindings.Add("Text", ds, "KmsDriver")
        RepKms.lblKmsCodriver.DataBindings.Add("Text", ds, "KmsCodriver")

        RepKms.xBKms.DataBindings.Add("Text", ds, "BeginKms")
        RepKms.xBNation.DataBindings.Add("Text", ds, "BeginNation")
        RepKms.xEKms.DataBindings.Add("Text", ds, "EndKms")
        RepKms.xENation.DataBindings.Add("Text", ds, "EndNation")

        ' These bind to the Dades field rather than the ds parameter. They are the same list when
        ' called from PreparaReport.
        RepKms.lblDay.DataBindings.Add("Text", Dades, "Dia", " {0:ddd, dd/MM/yy}")

        RepKms.lblMonth.DataBindings.Add("Text", Dades, "VisualMonth")
        RepKms.lblSetmana.DataBindings.Add("Text", Dades, "Week")
        RepKms.lblYear.DataBindings.Add("Text", Dades, "Year")

        'actualiza el titulo con las fechas seleccionadas
        RepKms.lblTitulo.Text = RepKms.lblTitulo.Text & " " & _
            String.Format(My.Resources.ReportsLocal.fromTo, _
                m_DataInicial.Date.ToString("d"), m_DataFinal.Date.ToString("d"))

        ' A page break before each vehicle group applies only when the per-vehicle option is
        ' checked and fleet grouping is off. With fleet grouping on, the break comes before each
        ' fleet instead.
        If Me.Options.Items(ItemPageBreak).CheckState = CheckState.Checked Then
            If Me.Options.Items(ItemFlotas).CheckState = CheckState.Unchecked Then
                RepKms.GroupMatricula.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
            Else
                RepKms.GroupMatricula.PageBreak = DevExpress.XtraReports.UI.PageBreak.None
            End If
        Else
            RepKms.GroupMatricula.PageBreak = DevExpress.XtraReports.UI.PageBreak.None
        End If

        If Me.Options.Items(ItemFlotas).CheckState = CheckState.Checked Then
            RepKms.GroupFlota.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
            RepKms.GroupFlota.Visible = True
        Else
            RepKms.GroupFlota.Visible = False
            ' Clearing GroupFields removes fleet grouping entirely, so rows are no longer grouped
            ' by fleet at all.
            RepKms.GroupFlota.GroupFields.Clear()
        End If
        groupFlotes = New DevExpress.XtraReports.UI.GroupField

        RepKms.GroupHeader.GroupFields.Clear()
        ' Because of Option Compare Text, the matching ignores case. If no case matches, FieldName
        ' stays unset and the labels keep their designer visibility.
        Select Case CStr(Me.grupoTiempos.EditValue)
            Case "Anyo"
                groupFlotes.FieldName = "Year"
                RepKms.lblYear.Visible = True
                RepKms.lblMonth.Visible = False
                RepKms.lblSetmana.Visible = False
                RepKms.lblDay.Visible = False
                RepKms.txtSetmana.Visible = False
            Case "Mes"
                groupFlotes.FieldName = "Month"
                RepKms.lblYear.Visible = False
                RepKms.lblMonth.Visible = True
                RepKms.lblSetmana.Visible = False
                RepKms.lblDay.Visible = False
                RepKms.txtSetmana.Visible = False
            Case "Sem"
                RepKms.lblYear.Visible = False
                groupFlotes.FieldName = "Week"
                RepKms.lblMonth.Visible = False
                RepKms.lblSetmana.Visible = True
                RepKms.lblDay.Visible = False
                RepKms.txtSetmana.Visible = True
            Case "Dia"
                RepKms.lblYear.Visible = False
                groupFlotes.FieldName = "Dia"
                RepKms.lblMonth.Visible = False
                RepKms.lblSetmana.Visible = False
                RepKms.lblDay.Visible = True
                RepKms.txtSetmana.Visible = False
        End Select

        ' Ascending text order follows time order because Month and Week carry a zero-padded
        ' two-digit part after the year, for example "(year)-03" before "(year)-11".
        groupFlotes.SortOrder = DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending

        RepKms.GroupHeader.GroupFields.Add(groupFlotes)

        RepKms.ShowPreviewRibbon()
    End Sub

    ''' <summary>
    ''' Copies one usage record into a row and derives the year, month and week grouping keys from
    ''' its Day.
    ''' </summary>
    Private Function GetDadesFormatades(ByVal usedVehicle As UsedVehByXOF) As dadesFormatades
        Dim reportFormatat As New dadesFormatades
        Dim visualDay As String
        Dim visualWeek As String
        Dim visualMonth As String
        Dim visualYear As String

        ' The week number depends on the FirsDayofWeek and FirsWeekofYear settings, and is padded
        ' to two digits.
        visualWeek = Format(DatePart(DateInterval.WeekOfYear, usedVehicle.Day, My.Settings.FirsDayofWeek, My.Settings.FirsWeekofYear), "00")
        visualMonth = Format(DatePart(DateInterval.Month, usedVehicle.Day), "00")
        ' The "y" format gives the culture's year-month pattern, used only for display.
        visualDay = Format(usedVehicle.Day, "y")
        visualYear = DatePart(DateInterval.Year, usedVehicle.Day)

        reportFormatat.Year() = visualYear
        ' A January day numbered week 52 or 53 belongs to the previous year's last week, so its
        ' prefix is the year minus one. With year Y, month 01 and week 53, the key becomes
        ' "(Y-1)-53" instead of "Y-53".
        reportFormatat.Week() = If(CInt(visualMonth) = 1 AndAlso CInt(visualWeek) >= 52, CStr(CInt(visualYear) - 1), visualYear) & "-" & visualWeek
        reportFormatat.Month() = visualYear & "-" & visualMonth
        reportFormatat.VisualMonth() = visualDay

        reportFormatat.Conductor() = usedVehicle.NomConductorAndExternalCodeD
        reportFormatat.Matricula() = usedVehicle.MatriculaAndExternalCodeV
        reportFormatat.Flota() = usedVehicle.Flota
        reportFormatat.KmsDriver() = usedVehicle.TotalKmsDriver
        reportFormatat.KmsCodriver() = usedVehicle.TotalKmsCodriver
        reportFormatat.Dia() = usedVehicle.Day
        reportFormatat.BeginDate() = usedVehicle.BeginDate

        reportFormatat.BeginKms = usedVehicle.BeginKms
        reportFormatat.EndKms = usedVehicle.EndKms
        reportFormatat.BeginNation = usedVehicle.BeginVisualNation
        reportFormatat.EndNation = usedVehicle.EndVisualNation
        Return reportFormatat
    End Function


    Private Sub iExternalCodeV_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iExternalCodeV.EditValueChanged
        ' Typing an external code disables the vehicle and fleet combos and resets both to their
        ' first item, so the code alone picks the vehicle.
        Me.iVehiculo.Enabled = String.IsNullOrEmpty(Me.iExternalCodeV.Text)
        Me.iFlota.Enabled = Me.iVehiculo.Enabled
        If Me.iVehiculo.Enabled = False Then
            Me.iVehiculo.SelectedIndex = 0
            Me.iFlota.SelectedIndex = 0
        End If

    End Sub

    Private Sub iVehicle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iVehiculo.SelectedIndexChanged
        ' The external code box is editable only while the vehicle combo is at index 0.
        Me.iExternalCodeV.Enabled = (Me.iVehiculo.SelectedIndex = 0)
    End Sub

#End Region

#Region " Variables and Constants"

    Private Const SHOW_NINGUNA As Boolean = True
    Private Const SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True

#End Region

End Class
