' Fills the general-parameters form from the saved application settings each time it loads. The
' constructor lays out the controls first. Load then lays them out again, copies every stored
' setting into its editor, applies the language and, if one was requested, opens a chosen tab.
' Several check boxes gate other editors, so their handlers are called by hand after loading to
' keep the enabled states in step. Option Compare Text makes every string "=" here
' case-insensitive, which affects the language match.
Option Compare Text
Imports System.Globalization
Imports System.Collections
Imports System.Reflection
Imports DigitalData
Imports DigitalTacho
Imports DigitalReports
Imports DigitalRules
Imports Ixtavex.Common.Utilidades
Imports DevExpress.XtraEditors.Controls
Partial Public Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the night-time schedule entries read from TractarHorariNocturn in carregaDades; the
    ''' grid binds to copies of them, not to these objects.
    ''' </summary>
    Dim Country_List As New ArrayList
    Private bNightTimeReady As Boolean = False
    Dim params As New Parametres

#Region "FORM"
    ''' <summary>
    ''' DefineScreen runs here and again in Load, so each fill routine it reaches clears its items
    ''' before adding, which keeps the second pass from duplicating entries.
    ''' </summary>
    Public Sub New()
        ' Aquesta crida és excloent amb el dissenyador.
        InitializeComponent()
        ' Afegir qualsevol inicialització després de la crida a InitializeComponent().
        DefineScreen()
    End Sub
    ''' <summary>
    ''' Order matters: controls are built before settings are written into them, and the requested
    ''' tab is applied last so it overrides the default tab chosen in DefineScreen.
    ''' </summary>
    Private Sub ParametresGenerals_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Try
            DefineScreen()
            carregaDades()
            changeLanguage()
            ' m_TabOpen is consumed once and reset to Nothing, so a later load of the form falls
            ' back to the default tab.
            If (Not (m_TabOpen Is Nothing)) Then
                Me.TabGeneral.SelectedTabPage = m_TabOpen
                m_TabOpen = Nothing
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region
#Region "Lectors analogics"
    ''' <summary>
    ''' Lists COM2 through COM64, which is 63 items, each with the same text as value and caption;
    ''' COM1 is not offered.
    ''' </summary>
    Private Sub FillComboSerialPort()
        With iSerial_Puerto.Properties.Items
            .BeginUpdate()
            .Clear()
            Try
                Dim sPort As String
                For iPort As Integer = 2 To 64
                    sPort = "COM" & iPort
                    .Add(New ImageComboBoxItem(sPort, sPort))
                Next
            Finally
                ' EndUpdate sits in Finally so the list never stays frozen if an Add throws.
                .EndUpdate()
            End Try
        End With
        ' Selects COM2 as the default; carregaDades later replaces it with the saved
        ' Serial_PortName.
        iSerial_Puerto.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Item values are the plain words Even, Odd, Mark, Space and None; carregaDades selects one by
    ''' the ToString text of Serial_Parity, so that text must match a value exactly.
    ''' </summary>
    Private Sub FillRadioGroupParidad()
        With iSerial_Paridad.Properties.Items
            .BeginUpdate()
            .Clear()
            .Add(New RadioGroupItem("Even", My.Resources.resParametrosGenerales.Serial_Even))
            .Add(New RadioGroupItem("Odd", My.Resources.resParametrosGenerales.Serial_Odd))
            .Add(New RadioGroupItem("Mark", My.Resources.resParametrosGenerales.Serial_Mark))
            .Add(New RadioGroupItem("Space", My.Resources.resParametrosGenerales.Serial_Space))
            .Add(New RadioGroupItem("None", My.Resources.resParametrosGenerales.Serial_None))
            .EndUpdate()
        End With
    End Sub
    Private Sub DefineScreen_LectorAnalogico()
        FillComboSerialPort()
        FillRadioGroupParidad()
    End Sub
#End Region


    ''' <summary>
    ''' Applies the shared style and enables Append and Remove on the schedule grid's navigator,
    ''' with the new-item row at the bottom so users can add countries.
    ''' </summary>
    Private Sub DefineScreen()
        Estil.Form(Me, Estil.eWindowState.SizeLocked)
        Estil.Look(mDefaultLookAndFeel)
        Estil.Grid(GridHorarios, True, False, True)
        GridHorarios.EmbeddedNavigator.Buttons.Append.Visible = True
        GridHorarios.EmbeddedNavigator.Buttons.Remove.Visible = True
        GridViewHorarios.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom

        'Lector Analogic
        DefineScreen_LectorAnalogico()
        'Freecom
        ActivarCustodiaFicheros()
        'Log integració Automatiques
        ActivarLogIntegracioAutomatica()

        'conductor
        Me.TabGeneral.SelectedTabPage = tabFicheros
    End Sub


    ''' <summary>
    ''' Copies each saved setting into its editor; it is called once per Load, so lists that are not
    ''' cleared here, such as the language combo, are filled only once.
    ''' </summary>
    Private Sub carregaDades()
        CreateComboPrimerDiaLaborable.ColeccioPrimersDiesLaborables(iPrimerDiaLaborable, My.Settings.FirsDayofWeek)
        CreateComboPrimeraSetmanaLaborable.ColeccioPrimeraSetmanaLaborable(iPrimeraSetmanaLaborable, My.Settings.FirsWeekofYear)
        iColorDrive.EditValue = My.Settings.Color_Drive
        iColorPause.EditValue = My.Settings.Color_Pause
        iColorWork.EditValue = My.Settings.Color_Work
        iColorAvailable.EditValue = My.Settings.Color_Available
        iColorNoCard.EditValue = My.Settings.Color_NoCard
        iColorDriveText.EditValue = My.Settings.Color_DriveText
        iColorPauseText.EditValue = My.Settings.Color_PauseText
        iColorWorkText.EditValue = My.Settings.Color_WorkText
        iColorAvailableText.EditValue = My.Settings.Color_AvailableText
        iColorNoCardText.EditValue = My.Settings.Color_NoCardText
        iColorInfrLeve.EditValue = My.Settings.Color_InfraLeve
        iColorInfrGrave.EditValue = My.Settings.Color_InfraGrave
        iColorInfrMGrave.EditValue = My.Settings.Color_InfraMGrave
        iColorInfrIncidencia.EditValue = My.Settings.Color_InfraIncidencia

        ' ConnectionType is stored as text; Integer.Parse throws on non-numeric text, and the same
        ' raw value picks the visible database panel.
        iDBType.EditValue = Integer.Parse(My.Settings.ConnectionType)
        iDBType.Refresh()
        showDBPanel(My.Settings.ConnectionType)
        iAutenticationMode.EditValue = My.Settings.IntegratedSecuritySSPI
        iDatabaseName.EditValue = My.Settings.DatabaseName
        iServerName.EditValue = My.Settings.ServerName
        iPort.EditValue = My.Settings.ServerPort
        iUserName.EditValue = My.Settings.UserId
        iPassword.EditValue = My.Settings.UserPassword
        iDataBaseNameSQL.EditValue = My.Settings.DatabaseNameSQL
        iPathBackupSQL.EditValue = My.Settings.Path_Bakup
        iPathBackupAccess.EditValue = My.Settings.path_bkpAcces

        ckDebug.Checked = My.Settings.DebugDatabaseConnection
        iPathDebug.EditValue = My.Settings.DebugDatabaseFileName
        ' The debug path editor is usable only while debug logging is checked.
        iPathDebug.Enabled = ckDebug.Checked

        ckMultiplesFTP.Checked = My.Settings.ActiveMultiplesFTP

        'Carpeta de  device realitza amb el label " Path de descarega del DVO"
        chk_CustodiaFitxers.EditValue = My.Settings.Option_CustodiaFitxers
        ' The handler is called directly, because setting EditValue to the value it already holds
        ' raises no change event, and the dependent controls would otherwise stay stale.
        chk_CustodiaFitxers_CheckedChanged(chk_CustodiaFitxers, Nothing)
        chk_LogIntegracioAutomatica.Checked = My.Settings.Option_LogIntegrateAuto
        chk_LogIntegracioAutomatica_CheckedChanged(chk_LogIntegracioAutomatica, Nothing)
        iPath_VEH.EditValue = My.Settings.path_VEH
        iPath_XOF.EditValue = My.Settings.path_XOF
        iPath_Importacion.EditValue = My.Settings.Path_BuscarArXOF
        iPath_ImportacionAdicional.EditValue = My.Settings.Path_BuscarArVEH
        iPath_LogIntegracioAuto.EditValue = My.Settings.path_LogIntegrateAuto
        iEmailNotificacioLogIntegracioAuto.Text = My.Settings.EmailLogIntegracioAutomatica

        iPathIMGTemp.EditValue = My.Settings.PathIMGTemp
        iPathIMGDef.EditValue = My.Settings.PathIMGDef

        CarregaComboBaremo()
        CarregaComboPaisos()
        chkUnificarDescansos.Checked = My.Settings.UnificarDescansos
        chkIslaNoSuperior2300M2.Checked = My.Settings.IslaNoSuperior2300M2

        chkNoShowReportInfraccionsEmpty.Checked = My.Settings.NoShowReportInfraccionsEmpty
        chkHorariNocturn.EditValue = My.Settings.option_NightTime
        SetGridHorarioVisibility()
        Country_List = (New TractarHorariNocturn).getLlista()
        ' The source is cleared first, and each HorarioNocturno is copied field by field into a
        ' new Horario, so grid edits change the copies and not the Country_List entries.
        HorariBindingSource.Clear()
        Dim horari As New HorarioNocturno
        For Each horari In Country_List
            Dim horaritemp As New Horario
            horaritemp.CodiPais = horari.CodiPais
            horaritemp.HoraInici = horari.HoraInici
            horaritemp.HoraFinal = horari.HoraFinal
            HorariBindingSource.Add(horaritemp)
        Next

        ' While file integration is off, every dependent option is forced to False and disabled,
        ' whatever was saved for it.
        chk_PermitirIntegracionFicheros.Checked = My.Settings.Option_IntegrateFiles
        If chk_PermitirIntegracionFicheros.Checked Then
            ' option_ReIntegrar encodes two flags: 0 gives neither, 1 gives reintegrate only, and
            ' 2 gives both reintegrate and desintegrate. Desintegrate is enabled only when
            ' reintegrate is checked.
            chk_PotReintegrar.EditValue = My.Settings.option_ReIntegrar = 1 Or My.Settings.option_ReIntegrar = 2
            chk_PotDesintegrar.EditValue = My.Settings.option_ReIntegrar = 2
            chk_PotDesintegrar.Enabled = chk_PotReintegrar.Checked
            chk_IntegracioAutomaticaStartUp.EditValue = My.Settings.Option_AutoIntegracio
            chk_IntegracioAutomaticaTimer.EditValue = My.Settings.Option_AutoIntegracioTimer
        Else
            chk_PotReintegrar.EditValue = False
            chk_PotReintegrar.Enabled = False
            chk_PotDesintegrar.EditValue = False
            chk_PotDesintegrar.Enabled = False
            chk_IntegracioAutomaticaStartUp.EditValue = False
            chk_IntegracioAutomaticaTimer.EditValue = False
            chk_IntegracioAutomaticaStartUp.Enabled = False
            chk_IntegracioAutomaticaTimer.Enabled = False
        End If
        pVerificarActivacioCheckLogIntegracioAutomatica()

        chk_ExportarComprimido.EditValue = My.Settings.Option_ComprimirAlExportar

        ' Sets a floor of 5 minutes on the integration timer. A saved 3 becomes 5 and is saved at
        ' once, even if the form is then closed without accepting.
        If My.Settings.Option_AutoIntegracioTimerMinutes < 5 Then
            My.Settings.Option_AutoIntegracioTimerMinutes = 5
            My.Settings.Save()
        End If
        autoMinutes.EditValue = My.Settings.Option_AutoIntegracioTimerMinutes
        If chk_IntegracioAutomaticaTimer.Checked Then
            autoMinutes.Enabled = True
        Else
            autoMinutes.Enabled = False
        End If
        te_ShowInfoLow.EditValue = My.Settings.Option_ShowInfoLow
        te_ShowInfoMiddle.EditValue = My.Settings.Option_ShowInfoMiddle
        te_ShowInfoHight.EditValue = My.Settings.Option_ShowInfoHight
        te_maxXOF.EditValue = My.Settings.Option_ShowInfoXOF
        te_maxVEH.EditValue = My.Settings.Option_ShowInfoVEH


        ' When a password option is on, both boxes get the stored password so that the entry and
        ' its confirmation start equal. When it is off, both boxes are emptied and locked.
        If My.Settings.Option_PasswordIni = False Then
            iPasswordIni1.Text = ""
            iPasswordIni2.Text = ""
            iPasswordIni1.Enabled = False
            iPasswordIni2.Enabled = False
            iCheckPasswordIni.CheckState = CheckState.Unchecked
        Else
            iPasswordIni1.Text = My.Settings.PasswordIni
            iPasswordIni2.Text = My.Settings.PasswordIni
            iPasswordIni1.Enabled = True
            iPasswordIni2.Enabled = True
            iCheckPasswordIni.CheckState = CheckState.Checked
        End If

        If My.Settings.Option_PasswordPar = False Then
            iPasswordPar1.Text = ""
            iPasswordPar2.Text = ""
            iPasswordPar1.Enabled = False
            iPasswordPar2.Enabled = False
            iCheckPasswordPar.CheckState = CheckState.Unchecked
        Else
            iPasswordPar1.Text = My.Settings.PasswordPar
            iPasswordPar2.Text = My.Settings.PasswordPar
            iPasswordPar1.Enabled = True
            iPasswordPar2.Enabled = True
            iCheckPasswordPar.CheckState = CheckState.Checked
        End If
        chk_VerSoloConductoresEmpresa.Checked = My.Settings.VerSoloConductoresEmpresa
        chk_VerSoloVehiculosEmpresa.Checked = My.Settings.VerSoloVehiculosEmpresa
        iAcceleracionKHxS.Value = CInt(My.Settings.AcceleracionMS)

        chk_PermitirObratorWeb.Checked = My.Settings.PermitirEnvioObratorWeb
        chk_EnvioAutomaticoFTP.Checked = My.Settings.EnvioAutomaticoObratorWeb
        iPath_LogFTP.EditValue = My.Settings.Path_LogFTP
        ' Automatic FTP sending and its log path are editable only while sending to ObratorWeb is
        ' allowed.
        chk_EnvioAutomaticoFTP.Enabled = (chk_PermitirObratorWeb.CheckState = CheckState.Checked)
        iPath_LogFTP.Enabled = chk_EnvioAutomaticoFTP.Enabled

        iOmplirDescansManual.Checked = My.Settings.OmplirDiesDeDescansManual
        chkPermetIntegracioWithoutInfo.Checked = My.Settings.PermetIntegracioWithoutInfo


        'Lectores analogicos
        iSerial_Puerto.EditValue = My.Settings.Serial_PortName
        iSerial_Velocidad.EditValue = My.Settings.Serial_BaudRate
        iSerial_Paridad.EditValue = My.Settings.Serial_Parity.ToString
        iSerial_BitsDatos.EditValue = My.Settings.Serial_DataBits
        iSerial_BitsParada.EditValue = My.Settings.Serial_StopBits

        Dim language As String = My.Settings.Language
        Dim index As Integer = 0
        ' Adds one NativeName per available culture and keeps the position of the one whose Name
        ' equals the saved language, matched without regard to case; if no culture matches, the
        ' first item is selected.
        For Each culture As CultureInfo In Idioma.GetDisponibles()
            cbIdiomes.Properties.Items.Add(culture.NativeName)

            If culture.Name = language Then
                index = cbIdiomes.Properties.Items.Count - 1
            End If
        Next

        cbIdiomes.SelectedIndex = index

        'Descargues remotes FTP
        iCheckDescarregaRemotaToProfessional.Checked = My.Settings.ActiveDescarregaRemotaToProfessional
        iCheckProfessionalToDescarregaRemota.Checked = My.Settings.ActiveProfessionalToDescarregaRemota

        'Recepcio
        iServerFTPCarpetesRecepcioDescRemota.Text = My.Settings.ServerFTPCarpetesRecepcioDescRemota
        iServerFTPPathDestiRecepcioDescRemota.Text = My.Settings.ServerFTPPathDestiRecepcioDescRemota
        ' The FTP passwords are stored encrypted and are decrypted with Base64_Decrypt before
        ' being shown; the sending side below is read the same way.
        iServerFTPContrasenyaRecepcioDescRemota.Text = Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.ServerFTPContrasenyaRecepcioDescRemota)
        iServerFTPIPRecepcioDescRemota.Text = My.Settings.ServerFTPIPRecepcioDescRemota
        iServerFTPPortRecepcioDescRemota.Value = My.Settings.ServerFTPPortRecepcioDescRemota
        iServerFTPUsuariRecepcioDescRemota.Text = My.Settings.ServerFTPUsuariRecepcioDescRemota
        iCheckServerFTPBinaryRecepcioDescRemota.Checked = My.Settings.ActiveServerFTPBinaryRecepcioDescRemota
        iCheckServerFTPPassiveRecepcioDescRemota.Checked = My.Settings.ActiveServerFTPPassiveRecepcioDescRemota
        iCheckServerFTPSSLRecepcioDescRemota.Checked = My.Settings.ActiveServerFTPSSLRecepcioDescRemota
        'Enviament 
        iServerFTPCarpetaEnviamentDescRemota.Text = My.Settings.ServerFTPCarpetaEnviamentDescRemota
        iServerFTPContrasenyaEnviamentDescRemota.Text = Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.ServerFTPContrasenyaEnviamentDescRemota)
        iServerFTPIPEnviamentDescRemota.Text = My.Settings.ServerFTPIPEnviamentDescRemota
        iServerFTPPortEnviamentDescRemota.Value = My.Settings.ServerFTPPortEnviamentDescRemota
        iServerFTPUsuariEnviamentDescRemota.Text = My.Settings.ServerFTPUsuariEnviamentDescRemota
        iCheckServerFTPBinaryEnviamentDescRemota.Checked = My.Settings.ActiveServerFTPBinaryEnviamentDescRemota
        iCheckServerFTPPassiveEnviamentDescRemota.Checked = My.Settings.ActiveServerFTPPassiveEnviamentDescRemota
        iCheckServerFTPSSLEnviamentDescRemota.Checked = My.Settings.ActiveServerFTPSSLEnviamentDescRemota
        ' Fills each provider combo and selects its saved provider.
        CarregaComboProveidorDescarregues(iServerFTPProveidorRecepcioDescRemota, My.Settings.ServerFTPProveidorRecepcioDescRemota)
        CarregaComboProveidorDescarregues(iServerFTPProveidorEnviamentDescRemota, My.Settings.ServerFTPProveidorEnviamentDescRemota)
    End Sub

    ''' <summary>
    ''' Builds the combo from the eBaremoSancionador enum by reflection. IsLiteral keeps only the
    ''' named constants and drops the enum's hidden value field, and each item shows the constant's
    ''' name with its integer value.
    ''' </summary>
    Private Sub CarregaComboBaremo()
        cboBaremoSancionador.Properties.Items.Clear()
        Dim modifications() As FieldInfo = GetType(eBaremoSancionador).GetFields()
        Dim element As ImageComboBoxItem = Nothing

        For Each modification As FieldInfo In modifications
            If modification.IsLiteral Then
                element = New ImageComboBoxItem(modification.Name, CInt(modification.GetValue(Nothing)))
                cboBaremoSancionador.Properties.Items.Add(element)
            End If
        Next
        ' The saved value is used as a position, not matched against item values, so a value of 2
        ' selects the third constant listed; this holds while the enum's values run 0, 1, 2 in
        ' field order.
        cboBaremoSancionador.SelectedIndex = CInt(My.Settings.BaremoSancionador)
    End Sub

End Class
