Partial Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametrosGenerales))
        Me.iColorAvailableText = New DevExpress.XtraEditors.ColorEdit
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.chkNoShowReportInfraccionsEmpty = New System.Windows.Forms.CheckBox
        Me.chkPermetIntegracioWithoutInfo = New DevExpress.XtraEditors.CheckEdit
        Me.iServerFTPProveidorRecepcioDescRemota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iServerFTPProveidorEnviamentDescRemota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.iServerFTPCarpetesRecepcioDescRemota = New DevExpress.XtraEditors.MemoEdit
        Me.iServerFTPPathDestiRecepcioDescRemota = New DevExpress.XtraEditors.ButtonEdit
        Me.iBtnVerificarFTPRecepcioAnalyze = New DevExpress.XtraEditors.SimpleButton
        Me.iCheckServerFTPSSLEnviamentDescRemota = New DevExpress.XtraEditors.CheckEdit
        Me.iCheckServerFTPBinaryEnviamentDescRemota = New DevExpress.XtraEditors.CheckEdit
        Me.iCheckServerFTPPassiveEnviamentDescRemota = New DevExpress.XtraEditors.CheckEdit
        Me.iServerFTPCarpetaEnviamentDescRemota = New DevExpress.XtraEditors.TextEdit
        Me.iBtnVerificarFTPEnviamentAnalyze = New DevExpress.XtraEditors.SimpleButton
        Me.iServerFTPContrasenyaEnviamentDescRemota = New DevExpress.XtraEditors.TextEdit
        Me.iServerFTPUsuariEnviamentDescRemota = New DevExpress.XtraEditors.TextEdit
        Me.iServerFTPPortEnviamentDescRemota = New DevExpress.XtraEditors.SpinEdit
        Me.iServerFTPIPEnviamentDescRemota = New DevExpress.XtraEditors.TextEdit
        Me.iCheckServerFTPSSLRecepcioDescRemota = New DevExpress.XtraEditors.CheckEdit
        Me.iCheckServerFTPBinaryRecepcioDescRemota = New DevExpress.XtraEditors.CheckEdit
        Me.iCheckServerFTPPassiveRecepcioDescRemota = New DevExpress.XtraEditors.CheckEdit
        Me.iServerFTPContrasenyaRecepcioDescRemota = New DevExpress.XtraEditors.TextEdit
        Me.iServerFTPPortRecepcioDescRemota = New DevExpress.XtraEditors.SpinEdit
        Me.iServerFTPUsuariRecepcioDescRemota = New DevExpress.XtraEditors.TextEdit
        Me.iServerFTPIPRecepcioDescRemota = New DevExpress.XtraEditors.TextEdit
        Me.iOmplirDescansManual = New DevExpress.XtraEditors.CheckEdit
        Me.chkIslaNoSuperior2300M2 = New System.Windows.Forms.CheckBox
        Me.chkUnificarDescansos = New System.Windows.Forms.CheckBox
        Me.iCheckDescarregaRemotaToProfessional = New DevExpress.XtraEditors.CheckEdit
        Me.iCheckProfessionalToDescarregaRemota = New DevExpress.XtraEditors.CheckEdit
        Me.iPath_LogFTP = New DevExpress.XtraEditors.ButtonEdit
        Me.cboPaisCompany = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.chk_EnvioAutomaticoFTP = New DevExpress.XtraEditors.CheckEdit
        Me.chk_PermitirObratorWeb = New DevExpress.XtraEditors.CheckEdit
        Me.chk_LogIntegracioAutomatica = New DevExpress.XtraEditors.CheckEdit
        Me.iPort = New DevExpress.XtraEditors.SpinEdit
        Me.ckMultiplesFTP = New DevExpress.XtraEditors.CheckEdit
        Me.GridHorarios = New DevExpress.XtraGrid.GridControl
        Me.HorariBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GridViewHorarios = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colCodiPais = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraInici = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemTimeEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.colHoraFinal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.iPrimeraSetmanaLaborable = New DevExpress.XtraEditors.ComboBoxEdit
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.iPrimerDiaLaborable = New DevExpress.XtraEditors.ComboBoxEdit
        Me.iEmailNotificacioLogIntegracioAuto = New DevExpress.XtraEditors.TextEdit
        Me.chkHorariNocturn = New DevExpress.XtraEditors.CheckEdit
        Me.iAcceleracionKHxS = New DevExpress.XtraEditors.SpinEdit
        Me.cbIdiomes = New DevExpress.XtraEditors.ComboBoxEdit
        Me.MemoEdit4 = New DevExpress.XtraEditors.MemoEdit
        Me.lblDetalleAcceleracion = New DevExpress.XtraEditors.LabelControl
        Me.iPath_LogIntegracioAuto = New DevExpress.XtraEditors.ButtonEdit
        Me.chk_VerSoloVehiculosEmpresa = New DevExpress.XtraEditors.CheckEdit
        Me.chk_VerSoloConductoresEmpresa = New DevExpress.XtraEditors.CheckEdit
        Me.autoMinutes = New DevExpress.XtraEditors.SpinEdit
        Me.btnDefaultFileTemp = New DevExpress.XtraEditors.SimpleButton
        Me.chk_PermitirIntegracionFicheros = New DevExpress.XtraEditors.CheckEdit
        Me.btnAcceptar = New DevExpress.XtraEditors.SimpleButton
        Me.btnDefaultVehiclePath = New DevExpress.XtraEditors.SimpleButton
        Me.btnDefaultDriverPath = New DevExpress.XtraEditors.SimpleButton
        Me.iPath_ImportacionAdicional = New DevExpress.XtraEditors.ButtonEdit
        Me.iPath_VEH = New DevExpress.XtraEditors.ButtonEdit
        Me.iPath_XOF = New DevExpress.XtraEditors.ButtonEdit
        Me.chk_PotReintegrar = New DevExpress.XtraEditors.CheckEdit
        Me.MemoEdit2 = New DevExpress.XtraEditors.MemoEdit
        Me.iPath_Importacion = New DevExpress.XtraEditors.ButtonEdit
        Me.btnDefaultFileLog = New DevExpress.XtraEditors.SimpleButton
        Me.chk_IntegracioAutomaticaStartUp = New DevExpress.XtraEditors.CheckEdit
        Me.chk_ExportarComprimido = New DevExpress.XtraEditors.CheckEdit
        Me.chk_PotDesintegrar = New DevExpress.XtraEditors.CheckEdit
        Me.te_maxVEH = New DevExpress.XtraEditors.TextEdit
        Me.te_maxXOF = New DevExpress.XtraEditors.TextEdit
        Me.te_ShowInfoHight = New DevExpress.XtraEditors.TextEdit
        Me.chk_IntegracioAutomaticaTimer = New DevExpress.XtraEditors.CheckEdit
        Me.te_ShowInfoMiddle = New DevExpress.XtraEditors.TextEdit
        Me.te_ShowInfoLow = New DevExpress.XtraEditors.TextEdit
        Me.iPasswordPar2 = New DevExpress.XtraEditors.TextEdit
        Me.iCheckPasswordPar = New DevExpress.XtraEditors.CheckEdit
        Me.chk_CustodiaFitxers = New DevExpress.XtraEditors.CheckEdit
        Me.iPasswordPar1 = New DevExpress.XtraEditors.TextEdit
        Me.iPasswordIni2 = New DevExpress.XtraEditors.TextEdit
        Me.iPasswordIni1 = New DevExpress.XtraEditors.TextEdit
        Me.iCheckPasswordIni = New DevExpress.XtraEditors.CheckEdit
        Me.ckDebug = New DevExpress.XtraEditors.CheckEdit
        Me.iPathDebug = New DevExpress.XtraEditors.ButtonEdit
        Me.cboBaremoSancionador = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit
        Me.iPathBackupSQL = New DevExpress.XtraEditors.ButtonEdit
        Me.iDBType = New DevExpress.XtraEditors.RadioGroup
        Me.iPathBackupAccess = New DevExpress.XtraEditors.ButtonEdit
        Me.iPassword = New DevExpress.XtraEditors.TextEdit
        Me.iDatabaseName = New DevExpress.XtraEditors.ButtonEdit
        Me.iUserName = New DevExpress.XtraEditors.TextEdit
        Me.iAutenticationMode = New DevExpress.XtraEditors.RadioGroup
        Me.iDataBaseNameSQL = New DevExpress.XtraEditors.TextEdit
        Me.iServerName = New DevExpress.XtraEditors.TextEdit
        Me.btnDefaultIMGDef = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.btnDefaultIMGTemp = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.MemoEdit3 = New DevExpress.XtraEditors.MemoEdit
        Me.iPathIMGDef = New DevExpress.XtraEditors.ButtonEdit
        Me.iPathIMGTemp = New DevExpress.XtraEditors.ButtonEdit
        Me.iSerial_BitsParada = New DevExpress.XtraEditors.RadioGroup
        Me.iSerial_BitsDatos = New DevExpress.XtraEditors.RadioGroup
        Me.iSerial_Paridad = New DevExpress.XtraEditors.RadioGroup
        Me.iSerial_Velocidad = New DevExpress.XtraEditors.RadioGroup
        Me.iSerial_Puerto = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.btnRestoreColors = New DevExpress.XtraEditors.SimpleButton
        Me.iColorWorkText = New DevExpress.XtraEditors.ColorEdit
        Me.iColorNoCardText = New DevExpress.XtraEditors.ColorEdit
        Me.iColorPauseText = New DevExpress.XtraEditors.ColorEdit
        Me.iColorDriveText = New DevExpress.XtraEditors.ColorEdit
        Me.iColorNoCard = New DevExpress.XtraEditors.ColorEdit
        Me.iColorInfrIncidencia = New DevExpress.XtraEditors.ColorEdit
        Me.iColorInfrMGrave = New DevExpress.XtraEditors.ColorEdit
        Me.iColorInfrGrave = New DevExpress.XtraEditors.ColorEdit
        Me.iColorInfrLeve = New DevExpress.XtraEditors.ColorEdit
        Me.iColorAvailable = New DevExpress.XtraEditors.ColorEdit
        Me.iColorPause = New DevExpress.XtraEditors.ColorEdit
        Me.iColorWork = New DevExpress.XtraEditors.ColorEdit
        Me.iColorDrive = New DevExpress.XtraEditors.ColorEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.TabGeneral = New DevExpress.XtraLayout.TabbedControlGroup
        Me.tabBaseDatos = New DevExpress.XtraLayout.LayoutControlGroup
        Me.iPanelSQL = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutDBType = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutPuertoTCP = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup10 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem21 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.iPanelAccess = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem73 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem72 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem29 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabFicheros = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutAutoMinutes = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem77 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem81 = New DevExpress.XtraLayout.LayoutControlItem
        Me.groupDestinoFicheros = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem56 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.groupImportacionFicheros = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem24 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.groupLogIntegracioAutomatica = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem119 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem120 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem118 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem27 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.tabHorarios = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutHorario = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.Infracciones = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup22 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem50 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem23 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem86 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem87 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem31 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem89 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem32 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem122 = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabAvisos = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup24 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem53 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem52 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem51 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem15 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem16 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem54 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem55 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem18 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem17 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.Colores = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem65 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem66 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem67 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem25 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem68 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem26 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem69 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.DiscosAnalogicos = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem59 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem61 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem60 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem62 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem20 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem19 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem70 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem63 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem64 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem71 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem22 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.tabSeguridad = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup17 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup18 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.tabEntorno = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup13 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem74 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem75 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem49 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem76 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup14 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.layoutIdioma = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem78 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem83 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem84 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem30 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup12 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem85 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem121 = New DevExpress.XtraLayout.LayoutControlItem
        Me.TabDescarreguesRemotes = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup15 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.layoutFTPAnalyzeToProfessional = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem92 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem93 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem94 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem95 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem100 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem101 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem102 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem112 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem35 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem38 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem114 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem116 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem40 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem104 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem36 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem117 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem91 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup16 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.layoutFTPProfessionalToAnalyze = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem103 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem105 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem106 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem107 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem108 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem109 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem110 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem111 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem37 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem113 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem33 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem115 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem90 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem58 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem57 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grdForm = New DevExpress.XtraGrid.GridControl
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Identificator = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Description = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Regulation = New DevExpress.XtraGrid.Columns.GridColumn
        Me.FromDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ToDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.EmptySpaceItem28 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup11 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem88 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem96 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem97 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem98 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem99 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup20 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem80 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem82 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem79 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.iColorAvailableText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkPermetIntegracioWithoutInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPProveidorRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPProveidorEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPCarpetesRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPPathDestiRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckServerFTPSSLEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckServerFTPBinaryEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckServerFTPPassiveEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPCarpetaEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPContrasenyaEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPUsuariEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPPortEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPIPEnviamentDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckServerFTPSSLRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckServerFTPBinaryRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckServerFTPPassiveRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPContrasenyaRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPPortRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPUsuariRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTPIPRecepcioDescRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iOmplirDescansManual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckDescarregaRemotaToProfessional.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckProfessionalToDescarregaRemota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPath_LogFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPaisCompany.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_EnvioAutomaticoFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_PermitirObratorWeb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_LogIntegracioAutomatica.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckMultiplesFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridHorarios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HorariBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewHorarios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTimeEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPrimeraSetmanaLaborable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPrimerDiaLaborable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iEmailNotificacioLogIntegracioAuto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkHorariNocturn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iAcceleracionKHxS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbIdiomes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPath_LogIntegracioAuto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_VerSoloVehiculosEmpresa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_VerSoloConductoresEmpresa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.autoMinutes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_PermitirIntegracionFicheros.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPath_ImportacionAdicional.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPath_VEH.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPath_XOF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_PotReintegrar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPath_Importacion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_IntegracioAutomaticaStartUp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_ExportarComprimido.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_PotDesintegrar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.te_maxVEH.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.te_maxXOF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.te_ShowInfoHight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_IntegracioAutomaticaTimer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.te_ShowInfoMiddle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.te_ShowInfoLow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPasswordPar2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckPasswordPar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk_CustodiaFitxers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPasswordPar1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPasswordIni2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPasswordIni1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCheckPasswordIni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckDebug.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPathDebug.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboBaremoSancionador.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPathBackupSQL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDBType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPathBackupAccess.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDatabaseName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iAutenticationMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataBaseNameSQL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPathIMGDef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPathIMGTemp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSerial_BitsParada.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSerial_BitsDatos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSerial_Paridad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSerial_Velocidad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSerial_Puerto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorWorkText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorNoCardText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorPauseText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorDriveText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorNoCard.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorInfrIncidencia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorInfrMGrave.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorInfrGrave.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorInfrLeve.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorAvailable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorPause.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorWork.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iColorDrive.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabBaseDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPanelSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutDBType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutPuertoTCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPanelAccess, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabFicheros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutAutoMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupDestinoFicheros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupImportacionFicheros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.groupLogIntegracioAutomatica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem119, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem120, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem118, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabHorarios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutHorario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Infracciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem87, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem122, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabAvisos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Colores, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscosAnalogicos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabSeguridad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabEntorno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutIdioma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem83, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem85, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem121, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabDescarreguesRemotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutFTPAnalyzeToProfessional, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem92, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem93, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem94, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem95, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem101, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem102, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem112, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem114, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem116, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem104, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem117, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutFTPProfessionalToAnalyze, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem103, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem105, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem106, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem107, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem108, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem109, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem110, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem111, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem113, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem115, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.EmptySpaceItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem96, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem97, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem98, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem99, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem80, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem82, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem79, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'iColorAvailableText
        '
        resources.ApplyResources(Me.iColorAvailableText, "iColorAvailableText")
        Me.iColorAvailableText.Name = "iColorAvailableText"
        Me.iColorAvailableText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iColorAvailableText.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iColorAvailableText.StyleController = Me.LayoutControl1
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkNoShowReportInfraccionsEmpty)
        Me.LayoutControl1.Controls.Add(Me.chkPermetIntegracioWithoutInfo)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPProveidorRecepcioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPProveidorEnviamentDescRemota)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPCarpetesRecepcioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPPathDestiRecepcioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iBtnVerificarFTPRecepcioAnalyze)
        Me.LayoutControl1.Controls.Add(Me.iCheckServerFTPSSLEnviamentDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iCheckServerFTPBinaryEnviamentDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iCheckServerFTPPassiveEnviamentDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPCarpetaEnviamentDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iBtnVerificarFTPEnviamentAnalyze)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPContrasenyaEnviamentDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPUsuariEnviamentDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPPortEnviamentDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPIPEnviamentDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iCheckServerFTPSSLRecepcioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iCheckServerFTPBinaryRecepcioDescRemota)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
