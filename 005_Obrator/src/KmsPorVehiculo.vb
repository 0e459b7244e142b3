' Shows a grid of vehicle-use rows read through UsedVehByXOFCollection and lets the user print
' them, filtered by responsible contact, fleet, driver, vehicle and date range. The constructor
' and Load both run DefineScreen to style the controls and fill the combos. Changing the
' responsible or fleet refills the dependent combos. OK copies the controls into the m_ fields and
' then ReloadData queries with them and binds the grid. A typed external code disables the
' matching combo, and choosing anything but the first combo entry disables the code box.
Imports DigitalReports
Imports DigitalData.Dominio


Public Class KmsPorVehiculo

    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

    Private Const SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True
    ''' <summary>
    ''' Its User is passed to every read, so each query runs for the logged-in user.
    ''' </summary>
    Private myApp As App = App.GetInstance()

    ''' <summary>
    ''' Filter state written only by getParametersFromUser and read only by ReloadData; the initial
    ''' values apply until the first OK.
    ''' </summary>
    Private m_Flota As DigitalData.Dominio.Flota = DigitalData.Dominio.Flota.TODAS
    Private m_Responsable As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.TODOS
    Private m_Conductor As Integer = 0
    Private m_Vehiculo As Integer = 0
    Private m_DataInicial As DateTime
    Private m_DataFinal As DateTime

#End Region

#Region "NewForm"

    ''' <summary>
    ''' DefineScreen runs here and again on Load, so the combos are filled twice and the start date
    ''' is reset a second time.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        'Required by Windows Form Designer
        InitializeComponent()

        'Define screen presentation
        DefineScreen()

    End Sub

    Private Sub myForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DefineScreen()

    End Sub

#End Region

#Region "Screen presentation"

    ''' <summary>
    ''' Any exception stops the remaining steps and is shown in a message box, so a failed fill can
    ''' leave later combos empty.
    ''' </summary>
    Private Sub DefineScreen()

        Try

            Estil.FormObsolete(Me, True)
            Estil.Look(mDefaultLookAndFeel)
            Estil.GridObsolete(Me.gridForm, Me.GridView1)

            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)

            Estil.Combo(iFlota)
            Estil.Combo(iConductor)
            Estil.Combo(iVehiculo)

            ' Only the start date gets a default, one month back: on 15 March it shows 15
            ' February. The end date stays empty until the user picks one.
            iDataInicial.EditValue = Today.AddMonths(-1)

            Obrator.UI.Contacto.Fill(iResponsable, True, True)
            Obrator.UI.Flota.Fill(iFlota, True, True, True)
            ' The setting is negated: when it is True, False is passed to the fill.
            Xofer.FillComboName(iConductor, Not My.Settings.VerSoloConductoresEmpresa)
            Vehiculo.FillCombo(iVehiculo, DigitalData.Dominio.Flota.TODAS, , Not My.Settings.VerSoloVehiculosEmpresa)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub

    ''' <summary>
    ''' Parameters are read first so ReloadData sees the current filters; a validation throw skips
    ''' the reload, and the grid keeps its previous rows.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click

        Try
            getParametersFromUser()
            ReloadData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the filter controls into the m_ fields ReloadData uses. A typed external code
    ''' stands for the driver or vehicle combo; a code that matches nobody throws.
    ''' </summary>
    Private Sub getParametersFromUser()

        ' An empty combo gives Nothing, which Convert.ToInt32 turns into 0.
        m_Responsable = DigitalData.Dominio.Contacto.Cache.All.FindById(Convert.ToInt32(Me.iResponsable.EditValue))
        m_Flota = DigitalData.Dominio.Flota.Cache.All.FindById(Convert.ToInt32(Me.iFlota.EditValue))
        m_Conductor = Convert.ToInt32(Me.iConductor.EditValue)
        m_Vehiculo = Convert.ToInt32(Me.iVehiculo.EditValue)

        ' A typed code overrides whatever the driver combo held.
        If Not String.IsNullOrEmpty(Me.iExternalCodeD.Text) Then
            Dim myXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, Me.iExternalCodeD.Text)
            If myXofer Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Conductor = myXofer.Id
        End If
        If Not String.IsNullOrEmpty(Me.iExternalCodeV.Text) Then
            Dim myVehicle As DigitalData.Dominio.Vehiculo = DigitalData.Dominio.Vehiculo.FindByExternalCodeV(Me.iExternalCodeV.Text)
            If myVehicle Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
            m_Vehiculo = myVehicle.Id
        End If

        m_DataInicial = CDate(Me.iDataInicial.EditValue)
        m_DataFinal = CDate(Me.iDataFinal.EditValue)

    End Sub

    ''' <summary>
    ''' The TODAS fleet entry is offered only when the selected responsible is the all-contacts
    ''' entry.
    ''' </summary>
    Private Sub FillComboFlota()
        Dim currentContacto As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All.FindById(Me.iResponsable.EditValue)
        Dim showTodas As Boolean = currentContacto.IsTodos()
        Obrator.UI.Flota.Fill(Me.iFlota, showTodas, True, currentContacto, True)
    End Sub

    ''' <summary>
    ''' iFlota_SelectedIndexChanged also handles this event, so one change of responsible refills
    ''' the driver combo in both handlers and the vehicle combo in that one.
    ''' </summary>
    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        FillComboFlota()
        FillComboConductor()
    End Sub

    ''' <summary>
    ''' Any failure, whatever its cause, is reported with the same fleet message and leaves the
    ''' combo as it was.
    ''' </summary>
    Private Sub FillComboConductor()

        Try

            Xofer.FillComboName(iConductor, DigitalData.Dominio.Contacto.Cache.All.FindById(Me.iResponsable.EditValue), DigitalData.Dominio.Flota.Cache.All.FindById(Me.iFlota.EditValue), Not My.Settings.VerSoloConductoresEmpresa)

        Catch ex As Exception

            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Filtered by both the current responsible and fleet; errors get the same message as the
    ''' driver fill.
    ''' </summary>
    Private Sub FillComboVehiculo()

        Try

            Vehiculo.FillCombo(iVehiculo, DigitalData.Dominio.Contacto.Cache.All.FindById(Me.iResponsable.EditValue), DigitalData.Dominio.Flota.Cache.All.FindById(Me.iFlota.EditValue), , Not My.Settings.VerSoloVehiculosEmpresa)

        Catch ex As Exception

            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged, iResponsable.SelectedIndexChanged
        FillComboConductor()
        FillComboVehiculo()
    End Sub

    ''' <summary>
    ''' The grid is printed through the printable link, titled with both dates in short form.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click

        Dim Estandard As New EstilReportsGrid
        Dim label As String

        ' Both date fields must hold a date: CDate throws on empty text, and the error is shown
        ' to the user.
        Try
            label = String.Format(My.Resources.FormsLocal.totalVehicle, CDate(Me.iDataInicial.Text).ToShortDateString, CDate(Me.iDataFinal.Text).ToShortDateString)
            Estandard.EstandardFormat(label, Me.localPrintableComponentLink)
            Me.localPrintableComponentLink.CreateDocument()
            DigitalReports.Util.PreviewReport(Me.localPrintingSystem)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        End Try

    End Sub

    ''' <summary>
    ''' Merging only changes how the grid shows equal adjacent cells; the data is unchanged.
    ''' </summary>
    Private Sub ckMergeCells_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckMergeCells.CheckStateChanged

        If Me.ckMergeCells.Checked Then
            GridView1.OptionsView.AllowCellMerge = True
        Else
            GridView1.OptionsView.AllowCellMerge = False
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Nothing disables Print and clears the grid, while an empty but non-null collection still
    ''' enables Print.
    ''' </summary>
    Private Sub ReloadData()

        Dim lstInfo As DigitalData.Reports.UsedVehByXOFCollection = Nothing

        lstInfo = DigitalData.Reports.UsedVehByXOFCollection.DoRead(myApp.User, m_Responsable, m_Flota, m_Conductor, m_Vehiculo, m_DataInicial, m_DataFinal)

        If lstInfo Is Nothing Then
            btnPrint.Enabled = False
        Else
            btnPrint.Enabled = True
        End If

        Me.gridForm.DataSource = lstInfo

    End Sub

    ''' <summary>
    ''' The fleet combo stays enabled only while both the driver and the vehicle combos are enabled.
    ''' A typed code resets the vehicle and fleet combos to their first entry so they don't
    ''' contradict the code.
    ''' </summary>
    Private Sub iExternalCodeV_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iExternalCodeV.EditValueChanged

        Me.iVehiculo.Enabled = String.IsNullOrEmpty(Me.iExternalCodeV.Text)
        Me.iFlota.Enabled = Me.iConductor.Enabled AndAlso Me.iVehiculo.Enabled

        If Not Me.iVehiculo.Enabled Then
            Me.iVehiculo.SelectedIndex = 0
            Me.iFlota.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Only the first entry, the one the code handlers reset to, re-enables the code box. This
    ''' keeps a combo choice and a typed code from being used together.
    ''' </summary>
    Private Sub iVehiculo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iVehiculo.SelectedIndexChanged

        Me.iExternalCodeV.Enabled = (iVehiculo.SelectedIndex = 0)

    End Sub

    ''' <summary>
    ''' Mirrors the vehicle code handler for drivers, sharing the same fleet rule.
    ''' </summary>
    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged

        Me.iConductor.Enabled = String.IsNullOrEmpty(Me.iExternalCodeD.Text)
        Me.iFlota.Enabled = Me.iConductor.Enabled AndAlso Me.iVehiculo.Enabled

        If Not Me.iConductor.Enabled Then
            Me.iConductor.SelectedIndex = 0
            Me.iFlota.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the vehicle combo: the driver code box is usable only while the first driver
    ''' entry is selected.
    ''' </summary>
    Private Sub iConductor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged

        Me.iExternalCodeD.Enabled = (iConductor.SelectedIndex = 0)

    End Sub

End Class
