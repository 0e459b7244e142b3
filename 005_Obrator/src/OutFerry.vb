' Queries specific-condition periods by responsible contact, fleet, driver or external code and a
' date range, then shows them in a grid that can be printed. The constructor and the Load handler
' both run DefineScreen to style the controls and fill the combos. Changing the responsible
' refills the fleet combo and then the driver combo, and changing the fleet refills the driver
' combo. OK copies the controls into the m_ fields before querying, so the grid shows the filter
' from the last OK press.
Option Compare Text
Imports DigitalData.Dominio
Imports Obrator.UI
Imports DigitalData.Moving
Imports DigitalData.MapsAPI
Imports DigitalData.Dominio.ObratorMovingExtenders
Imports DigitalData.Dominio.PropertyListExtender
Imports System.Resources.ResXResourceWriter
Imports DigitalReports
Public Class OutFerry
    Private myApp As App = App.GetInstance
    ''' <summary>
    ''' Hold their all-entries defaults until the first OK press overwrites them.
    ''' </summary>
    Private m_Flota As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.TODAS
    Private m_Responsable As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.TODOS
    Private m_Conductor As Integer = 0
    Private m_DataInicial As Date
    Private m_DataFinal As Date

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        DefineScreen()


    End Sub

    Private Sub myForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
    End Sub

    Private Sub DefineScreen()
        ' Runs from both the constructor and Load, so the combos are filled twice; any exception
        ' is swallowed so the form still opens.
        Try
            Estil.FormObsolete(Me, True)
            Estil.Look(mDefaultLookAndFeel)
            Estil.GridObsolete(gridForm, GridView1)
            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)
            Estil.Combo(iFlota)
            Estil.Combo(iConductor)


            'emplenar els combos
            iDataInicial.EditValue = Today.AddMonths(-1)

            Obrator.UI.Contacto.Fill(iResponsable, True, True)
            Obrator.UI.Flota.Fill(iFlota, True, True, True)
            Xofer.FillComboName(iConductor, Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            getParametersFromUser()
            ReloadData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the filter controls into the m_ fields ReloadData uses. The external code is passed
    ''' to the query as typed.
    ''' </summary>
    Private Sub getParametersFromUser()
        ' CInt and CDate throw on empty or invalid values, for example an untouched end date;
        ' btnOk_Click shows that message instead of querying.
        m_Responsable = DigitalData.Dominio.Contacto.Cache.All(False).FindById(CInt(iResponsable.EditValue))
        m_Flota = DigitalData.Dominio.Flota.Cache.All(False).FindById(CInt(iFlota.EditValue))
        m_Conductor = CInt(iConductor.EditValue)
        m_DataInicial = CDate(iDataInicial.EditValue)
        m_DataFinal = CDate(iDataFinal.EditValue)
    End Sub

    Private Sub FillComboFlota()
        Dim myResponsable As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All(False).FindById(CInt(iResponsable.EditValue))
        ' When the all-contacts entry is chosen, the fleet combo lists every fleet instead of only
        ' that contact's fleets.
        Dim TodasLasFlotas As Boolean = myResponsable.IsTodos
        Obrator.UI.Flota.Fill(iFlota, TodasLasFlotas, True, myResponsable, True)
    End Sub

    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged
        FillComboConductor()
    End Sub

    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        ' Fleet is refilled first so the driver combo reads the refreshed fleet value.
        FillComboFlota()
        FillComboConductor()
    End Sub

    Private Sub FillComboConductor()
        Try
            Xofer.FillComboName(iConductor, DigitalData.Dominio.Contacto.Cache.All(False).FindById(CInt(iResponsable.EditValue)), DigitalData.Dominio.Flota.Cache.All(False).FindById(CInt(iFlota.EditValue)), Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            ' Any failure while filling drivers shows a localized warning and leaves the combo as
            ' it was.
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim myReportUtil As New EstilReportsGrid
        ' The header reads the date controls directly, not the m_ fields, so dates edited after OK
        ' change the printed header.
        Dim horesStr As String = String.Format(My.Resources.resOutFerry.OutFerryEntreFechas, CDate(iDataInicial.Text).ToShortDateString, CDate(iDataFinal.Text).ToShortDateString)
        myReportUtil.EstandardFormat(horesStr, Me.localPrintableComponentLink, True)

        localPrintableComponentLink.CreateDocument()
        DigitalReports.Util.PreviewReport(Me.localPrintingSystem)
    End Sub

    Private Sub ReloadData()
        Dim myResultats As List(Of DigitalTacho.FileTGD.Dictionary.SpecificConditionPeriod) = Nothing
        myResultats = DigitalData.Reports.Ferry.DoReadAll(myApp.User, m_Responsable, m_Flota.Id, m_Conductor, iExternalCodeD.Text, m_DataInicial, m_DataFinal)
        ' Print is enabled whenever the query returns a list, even an empty one.
        btnPrint.Enabled = Not myResultats Is Nothing
        gridForm.DataSource = myResultats
    End Sub

    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        ' A non-empty external code disables the other three selectors.
        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        iResponsable.Enabled = iConductor.Enabled
        iFlota.Enabled = iConductor.Enabled
        If iConductor.Enabled Then Return
        ' Resetting to the first entries fires their SelectedIndexChanged handlers, which refill
        ' the fleet and driver combos.
        iConductor.SelectedIndex = 0
        iFlota.SelectedIndex = 0
        iResponsable.SelectedIndex = 0
    End Sub

    Private Sub iConductor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        ' The external code is editable only while the first driver entry is selected, so a driver
        ' and an external code are never both set from the UI.
        iExternalCodeD.Enabled = (iConductor.SelectedIndex = 0)
    End Sub
End Class
