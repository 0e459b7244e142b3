' A form that collects a fleet, a driver or a driver's external code, and a date range, then reads
' the matching specific-condition periods and passes them on for a report. Both the constructor
' and Load run DefineScreen, which sets localized labels and fills the fleet and driver combos. A
' print click first stores the inputs in the module fields, then PreparaReport reads those fields
' to query the data. The fleet, driver and external-code handlers keep the three selectors
' consistent with each other.
Option Compare Text

Public Class viewOUTFerry
    ''' <summary>
    ''' Supplies the user passed to both data reads.
    ''' </summary>
    Dim myApp As App = App.GetInstance
    ''' <summary>
    ''' Driver id, set by getParametersFromUser and read by PreparaReport, so the two must run in
    ''' that order.
    ''' </summary>
    Dim m_Conductor As Integer = 0
    Dim m_DataInicial As Date = Nothing
    Dim m_dataFinal As Date = Nothing

    ''' <summary>
    ''' Indexes into Options.Items, so they must match the order of the items there.
    ''' </summary>
    Const ItemPageBreak As Integer = 0
    Const ItemFlotas As Integer = 1

    Public Sub New()
        MyBase.New()

        'Llamada necesaria para diseñador.
        InitializeComponent()

        ' Add cualquier inicialización después de la llamada a InitializeComponent()
        DefineScreen()
    End Sub
    ''' <summary>
    ''' DefineScreen already ran in the constructor, so the combos are filled a second time here.
    ''' </summary>
    Private Sub myForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
    End Sub


    Private Sub DefineScreen()
        Try
            Estil.FormObsolete(Me, False, True)
            Estil.Look(Me.mDefaultLookAndFeel)


            grupoTiempos.Properties.Items(0).Description = My.Resources.ReportsLocal.year
            grupoTiempos.Properties.Items(1).Description = My.Resources.ReportsLocal.month
            grupoTiempos.Properties.Items(2).Description = My.Resources.ReportsLocal.week
            grupoTiempos.Properties.Items(3).Description = My.Resources.ReportsLocal.day

            Options.Items(ItemPageBreak).Value = My.Resources.ReportsLocal.optNewPageXOF
            Options.Items(ItemFlotas).Value = My.Resources.ReportsLocal.optGroupFlotas

            UI.Flota.Fill(iFlota, True, True, True)
            Xofer.FillComboName(iConductor, Not My.Settings.VerSoloConductoresEmpresa)


            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)
            ' Only the start date gets a default, one month back: a form opened on 15 March starts
            ' at 15 February.
            iDataInicial.EditValue = Today.AddMonths(-1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Must run before PreparaReport, which reads only the fields filled here.
            Call getParametersFromUser()
            PreparaReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the driver and the dates. The query gets no external code, so a typed one is turned
    ''' into its driver here; a code that matches no driver throws.
    ''' </summary>
    Private Sub getParametersFromUser()
        m_Conductor = CInt(iConductor.EditValue)
        If Not String.IsNullOrEmpty(iExternalCodeD.Text) Then
            Dim myXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, iExternalCodeD.Text)
            If myXofer Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Conductor = myXofer.Id
        End If
        m_DataInicial = CDate(iDataInicial.EditValue)
        m_dataFinal = CDate(iDataFinal.EditValue)
    End Sub

    Private Sub iFlota_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iFlota.SelectedIndexChanged
        Try
            Xofer.FillComboName(iConductor, UI.Flota.SelectedItem(iFlota), Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception

            ' Any failure while refilling the driver combo is shown as the fleet-without-drivers
            ' message.
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Sub PreparaReport()
        'fillDS
        Dim ds As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod)
        ds = DigitalData.Reports.Ferry.DoReadAll(myApp.User, CInt(iFlota.EditValue), m_Conductor, String.Empty, m_DataInicial, m_dataFinal)

        ' Only a Nothing result shows the no-data message; an empty list goes on to PrintReport.
        If ds Is Nothing Then
            MsgBox(My.Resources.ObratorLocal.msgNoData, MsgBoxStyle.Exclamation)
            Return
        End If

        Call PrintReport(ds)
    End Sub


    Private Sub PrintReport(ByVal _ds As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod))

    End Sub


    Private Sub iExternalCodeC_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iExternalCodeD.EditValueChanged
        ' A typed external code locks both combos and resets them to their first item, so the code
        ' alone selects the driver; clearing the code unlocks them.
        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        iFlota.Enabled = iConductor.Enabled
        If iConductor.Enabled = False Then
            iConductor.SelectedIndex = 0
            iFlota.SelectedIndex = 0

        End If

    End Sub

    Private Sub iConductor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles iConductor.SelectedIndexChanged
        ' The external code box is usable only while the first driver item is selected.
        iExternalCodeD.Enabled = (iConductor.SelectedIndex = 0)
    End Sub


End Class
