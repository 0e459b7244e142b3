' Lets the user pick a responsible contact, a fleet limited to that contact and a period, then
' reads per-vehicle kilometre records and shows them in a report preview. Setup fills the
' responsible, fleet and year lists. The print button first stores the period in two form fields,
' then PreparaReport reads the records and turns each into a flat row. PrintReport binds those
' rows to the report and adds year and/or fleet grouping from the two option checkboxes. Text
' comparison mode makes string comparisons in this file case-insensitive.
Option Compare Text
Imports DevExpress.XtraReports.UI
Imports DigitalDataResources.Definition

Imports DigitalData.Classes.General
Imports DigitalData.Estils
Imports DigitalData.Dominio
Imports DigitalData.Reports
Imports DevExpress.XtraEditors
Imports System.Collections.Generic
Imports DigitalData.UI

Public Class viewKmAnuales

    ''' <summary>
    ''' Flat row bound to the report. Total is derived, not stored: BeginKms 1200 and EndKms 5300
    ''' give 4100, and a lower EndKms gives a negative total.
    ''' </summary>
    Private Class dadesFormatades
        Public Property Matricula() As String = String.Empty
        Public Property GrupFlotaAny() As String
        Public Property Flota() As String = String.Empty
        Public Property AlgunaIncoherencia As Boolean
        Public Property OnlyVehicle As Boolean
        Public Property BeginKms() As Int32 = 0
        Public ReadOnly Property DataIniStr() As String
            Get
                ' Shows only the date part, as day/month/two-digit year.
                Return String.Format("{0:dd/MM/yy}", DataIni)
            End Get
        End Property
        Public ReadOnly Property DataFiStr() As String
            Get
                Return String.Format("{0:dd/MM/yy}", DataFi)
            End Get
        End Property
        Public Property DataIni() As Date
        Public Property DataFi() As Date
        Public Property EndKms() As Int32 = 0
        Public ReadOnly Property Total() As Int32
            Get
                Return EndKms - BeginKms
            End Get
        End Property
        Public Property Year() As String = String.Empty
    End Class

    Private myApp As App = App.GetInstance
    ''' <summary>
    ''' Both period fields are set only by getParametersFromUser. Until then they hold
    ''' DateTime.MinValue, so calling PreparaReport alone uses whatever period was last stored.
    ''' </summary>
    Private m_DataInicial As DateTime = Nothing
    Private m_dataFinal As DateTime = Nothing
    ''' <summary>
    ''' Reused across prints: PreparaReport clears and refills it, and the same list object is
    ''' handed to the report.
    ''' </summary>
    Private dades As New ArrayList
    Private Const SHOW_NINGUNA As Boolean = True
    Private Const SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Setup also runs on Load, so it runs twice; the year list is cleared before each fill, so
        ' its items are not doubled.
        DefineScreen()
    End Sub

    Private Sub myForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
    End Sub

    Private Sub DefineScreen()
        ' Any exception ends setup at that step and its message is shown, and later controls keep
        ' their designer values.
        Try
            Estil.FormObsolete(Me, False, True)
            Estil.Look(mDefaultLookAndFeel)
            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)
            ' The responsible list must be filled first, because FillComboFlota reads its selected
            ' value.
            UI.Contacto.Fill(iResponsable, True, True)
            FillComboFlota()
            Dim any As Integer = Now.Year
            cmbAny.Properties.Items.Clear()
            ' Newest year first, so index 0 selected below is the current year.
            For iany As Integer = any To 2006 Step -1
                cmbAny.Properties.Items.Add(iany.ToString())
            Next
            cmbAny.SelectedIndex = 0
            Me.grpPeriode.SelectedIndex = 0
            iDataInicial.EditValue = New Date(Now.Year, 1, 1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub

    Private Sub FillComboFlota()
        ' IsTodos on the chosen responsible decides whether the fleet list offers its "none"
        ' entry.
        Dim oResponsable As Contacto = Contacto.Cache.All.FindById(iResponsable.EditValue)
        Dim ShowNinguna As Boolean = oResponsable.IsTodos
        UI.Flota.Fill(iFlota, ShowNinguna, True, oResponsable, ONLY_ENABLE)
    End Sub

    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Order matters: the period must be stored before PreparaReport passes it to DoRead.
            getParametersFromUser()
            PreparaReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub

    ''' <summary>
    ''' grpPeriode item 0 takes the whole year chosen in cmbAny; item 1 the dates typed.
    ''' </summary>
    Private Sub getParametersFromUser()
        If grpPeriode.SelectedIndex = 0 Then
            ' Year mode, e.g. year "2020", gives 1 January 2020 to 31 December 2020. A non-numeric
            ' year text throws, and the print handler shows the message.
            m_DataInicial = New Date(CInt(cmbAny.Text), 1, 1)
            m_dataFinal = New Date(CInt(cmbAny.Text), 12, 31)
        Else
            ' An empty date editor makes CDate throw, and the print handler shows the message.
            m_DataInicial = CDate(iDataInicial.EditValue)
            m_dataFinal = CDate(iDataFinal.EditValue)
        End If
    End Sub

    Public Sub PreparaReport()

        Dim list As New List(Of KmsVehicleAnual)

        list = KmsVehicleAnual.DoRead(myApp.User, iFlota.EditValue, m_DataInicial, m_dataFinal, My.Settings.VerSoloVehiculosEmpresa)

        ' Only Nothing stops here; an empty list still goes on and previews an empty report.
        If list Is Nothing Then
            MsgBox(My.Resources.ObratorLocal.msgNoData, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        dades.Clear()
        Dim dt As dadesFormatades
        For index As Integer = 0 To list.Count - 1
            ' Option 0 means group by year and option 1 means group by fleet; PrintReport reads
            ' the same two checkboxes.
            dt = GetDadesFormatades(list(index), Options.Items(0).CheckState = CheckState.Checked, Options.Items(1).CheckState = CheckState.Checked)
            dades.Add(dt)
        Next
        PrintReport(dades)
    End Sub

    Private Sub PrintReport(ByVal ds As ArrayList)
        Dim rep As New DigitalReports.repKmsAnuales(ds)
        rep.DataSource = ds
        rep.Matricula.DataBindings.Add("Text", ds, "Matricula")
        rep.Total.DataBindings.Add("Text", ds, "Total")
        rep.BeginKms.DataBindings.Add("Text", ds, "BeginKms")
        rep.EndKms.DataBindings.Add("Text", ds, "EndKms")
        rep.DataIni.DataBindings.Add("Text", ds, "DataIniStr")
        rep.DataFi.DataBindings.Add("Text", ds, "DataFiStr")
        ' Clear the group and sort field collections.
        rep.Grup.GroupFields.Clear()
        ' Each group instance starts on a new page.
        rep.Grup.PageBreak = PageBreak.BeforeBand
        If Options.Items(0).CheckState = CheckState.Checked Then
            ' Specify a new sorting and grouping settings.
            Dim groupField1 As New GroupField()
            groupField1.FieldName = "Year"
            groupField1.SortOrder = DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending
            ' Year is sorted as text, which matches numeric order while every year has four
            ' digits.
            rep.Grup.GroupFields.Add(groupField1)
            rep.LabelGrupAny.DataBindings.Add("Text", ds, "Year")
        Else
            rep.LabelGrupAny.Text = String.Empty
        End If

        If Options.Items(1).CheckState = CheckState.Checked Then
            Dim groupField2 As New GroupField()
            groupField2.FieldName = "Flota"
            groupField2.SortOrder = DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending
            ' With both options checked, this field is added after Year, so fleets are nested
            ' inside each year.
            rep.Grup.GroupFields.Add(groupField2)
            rep.LabelGrupFlota.DataBindings.Add("Text", ds, "Flota")
        Else
            rep.LabelGrupFlota.Text = String.Empty
        End If

        rep.ShowPreviewRibbon()

    End Sub

    Private Function GetDadesFormatades(ByVal veh As KmsVehicleAnual, ByVal _GrupAny As Boolean, ByVal _GrupFlota As Boolean) As dadesFormatades
        Dim dt As New dadesFormatades
        dt.Year = veh.Any.ToString
        dt.Matricula = veh.Matricula
        dt.OnlyVehicle = veh.OnlyVehicle
        dt.Flota = veh.Flota
        dt.BeginKms = veh.BeginKms
        dt.EndKms = veh.EndKms
        dt.DataIni = veh.DataIni
        dt.DataFi = veh.DataFi
        dt.AlgunaIncoherencia = veh.AlgunaIncoherencia
        ' Grouping key: fleet "A" and year "2020" give "A2020" when both options are checked. When
        ' neither is checked, the key stays Nothing.
        If _GrupAny Then
            If _GrupFlota Then
                dt.GrupFlotaAny = dt.Flota & dt.Year
            Else
                dt.GrupFlotaAny = dt.Year
            End If
        Else
            If _GrupFlota Then dt.GrupFlotaAny = dt.Flota
        End If
        Return dt
    End Function
End Class
