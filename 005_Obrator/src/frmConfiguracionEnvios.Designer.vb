Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Mask

Partial Public Class frmConfiguracionEnvios
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracionEnvios))
        Me.tabGeneral = New DevExpress.XtraTab.XtraTabControl()
        Me.tabUsuario = New DevExpress.XtraTab.XtraTabPage()
        Me.LayoutBase = New DevExpress.XtraLayout.LayoutControl()
        Me.btnEditarUsuario = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancelarUsuario = New DevExpress.XtraEditors.SimpleButton()
        Me.btnConfirmUser = New DevExpress.XtraEditors.SimpleButton()
        Me.iUsuarioNuevoTelefono = New DevExpress.XtraEditors.TextEdit()
        Me.btnUsuarioRegistrar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUsuarioSolicitar = New DevExpress.XtraEditors.SimpleButton()
        Me.iUsuarioNuevoCorreoE = New DevExpress.XtraEditors.TextEdit()
        Me.iUsuarioNuevoContrasena = New DevExpress.XtraEditors.TextEdit()
        Me.iUsuarioNuevoNombre = New DevExpress.XtraEditors.TextEdit()
        Me.iUsuarioPerdidoCorreoE = New DevExpress.XtraEditors.TextEdit()
        Me.iUsuarioPerdidoNombre = New DevExpress.XtraEditors.TextEdit()
        Me.iUsuarioContrasena = New DevExpress.XtraEditors.TextEdit()
        Me.iUsuarioNombre = New DevExpress.XtraEditors.TextEdit()
        Me.infoReenvioUsuarioContraseña = New DevExpress.XtraEditors.MemoEdit()
        Me.layoutBaseSMS = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layoutGroupUsuarioRegistrado = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem22 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.layoutCancelUser = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutEditUser = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutConfirmUser = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutGrupoOlvidoContrasena = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.layoutGrupoNuevoUsuario = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.tabEnviosDisponibles = New DevExpress.XtraTab.XtraTabPage()
        Me.layoutBaseEnviosDisponibles = New DevExpress.XtraLayout.LayoutControl()
        Me.iEMailSubject = New DevExpress.XtraEditors.TextEdit()
        Me.chkEMailActivo = New DevExpress.XtraEditors.CheckEdit()
        Me.iSMTPContrasena = New DevExpress.XtraEditors.TextEdit()
        Me.iRemitente = New DevExpress.XtraEditors.TextEdit()
        Me.chkSMTPSSL = New DevExpress.XtraEditors.CheckEdit()
        Me.iSMTPPuerto = New DevExpress.XtraEditors.SpinEdit()
        Me.iEMailRemitente = New DevExpress.XtraEditors.TextEdit()
        Me.iSMTPUsuario = New DevExpress.XtraEditors.TextEdit()
        Me.iServidorSMTP = New DevExpress.XtraEditors.TextEdit()
        Me.btnSMSDesactivar = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSMSActivar = New DevExpress.XtraEditors.SimpleButton()
        Me.infoSMS = New DevExpress.XtraEditors.MemoEdit()
        Me.chkEnviarCopiaCorreoE = New DevExpress.XtraEditors.CheckEdit()
        Me.btnEMailTest = New DevExpress.XtraEditors.SimpleButton()
        Me.iEMailTest = New DevExpress.XtraEditors.TextEdit()
        Me.iEMailCopia = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tabEnvioCorreoE = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup12 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup13 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutTestEmail = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.TabbedControlGroup2 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabGestionAviso = New DevExpress.XtraTab.XtraTabPage()
        Me.layoutBaseGestionAvisos = New DevExpress.XtraLayout.LayoutControl()
        Me.iTelefonoComodinNumero = New DevExpress.XtraEditors.TextEdit()
        Me.cbTelefonoComodinCountry = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.iAvisoDiasJuntarDescargas = New DevExpress.XtraEditors.SpinEdit()
        Me.chkActivarFusionMensajesPorDescarga = New DevExpress.XtraEditors.CheckEdit()
        Me.groupNotifyModel = New System.Windows.Forms.GroupBox()
        Me.rBtnNotifyAgrupado = New System.Windows.Forms.RadioButton()
        Me.rBtnNotifyIndividual = New System.Windows.Forms.RadioButton()
        Me.infoModeloNotificacion = New DevExpress.XtraEditors.MemoEdit()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rBtnNotifyNoSend = New System.Windows.Forms.RadioButton()
        Me.rBtnNotifyRespFlota = New System.Windows.Forms.RadioButton()
        Me.chkNotifyRespFlotaSMS = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNotifyRespFlotaMail = New DevExpress.XtraEditors.CheckEdit()
        Me.rBtnNotifySentTo = New System.Windows.Forms.RadioButton()
        Me.chkNotifySentToSms = New DevExpress.XtraEditors.CheckEdit()
        Me.iNotifySentToMail = New DevExpress.XtraEditors.TextEdit()
        Me.cbNotifySentToSmsCountry = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.chkNotifySentToMail = New DevExpress.XtraEditors.CheckEdit()
        Me.iNotifySmsPhoneNumber = New DevExpress.XtraEditors.TextEdit()
        Me.iDiasRegenerarEnvio = New DevExpress.XtraEditors.SpinEdit()
        Me.chkVolverGenerarAvisos = New DevExpress.XtraEditors.CheckEdit()
        Me.iDiasDescargaVehiculo = New DevExpress.XtraEditors.SpinEdit()
        Me.iDiasDescargaTarjeta = New DevExpress.XtraEditors.SpinEdit()
        Me.chkDescargaTacografo = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDescargaTarjeta = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEnviarAvisosAutomaticamente = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem24 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem54 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup10 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem65 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem23 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.tabPlantillas = New DevExpress.XtraTab.XtraTabPage()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnPlantillaDescargas = New DevExpress.XtraEditors.SimpleButton()
        Me.iPlantillaDescargas = New DevExpress.XtraEditors.MemoEdit()
        Me.btnPieMensaje = New DevExpress.XtraEditors.SimpleButton()
        Me.iPieDelMensaje = New DevExpress.XtraEditors.MemoEdit()
        Me.btnPlantillaNotificacion = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPlantillaRevisionFuncionamiento = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPlantillaRevisionTemporal = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPlantillaRevisionKm = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPlantillaDescargaVehiculo = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPlantillaDescargaTarjeta = New DevExpress.XtraEditors.SimpleButton()
        Me.iPlantillaDescargaTarjeta = New DevExpress.XtraEditors.MemoEdit()
        Me.iPlantillaRevisionKm = New DevExpress.XtraEditors.MemoEdit()
        Me.iPlantillaRevisionTemporal = New DevExpress.XtraEditors.MemoEdit()
        Me.iPlantillaRevisionFuncionamiento = New DevExpress.XtraEditors.MemoEdit()
        Me.iPlantillaNotificacion = New DevExpress.XtraEditors.MemoEdit()
        Me.iPlantillaDescargaVehiculo = New DevExpress.XtraEditors.MemoEdit()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem19 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup11 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem20 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup14 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem18 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup16 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem49 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup17 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem50 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem16 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup18 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem15 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem51 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup19 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem52 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem53 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem21 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup21 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem62 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem63 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem17 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup15 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.btnOK = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutCore = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutSave = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.layoutCancel = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.tabGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGeneral.SuspendLayout()
        Me.tabUsuario.SuspendLayout()
        CType(Me.LayoutBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutBase.SuspendLayout()
        CType(Me.iUsuarioNuevoTelefono.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUsuarioNuevoCorreoE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUsuarioNuevoContrasena.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUsuarioNuevoNombre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUsuarioPerdidoCorreoE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUsuarioPerdidoNombre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUsuarioContrasena.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUsuarioNombre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.infoReenvioUsuarioContraseña.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutBaseSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutGroupUsuarioRegistrado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutCancelUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutEditUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutConfirmUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutGrupoOlvidoContrasena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutGrupoNuevoUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEnviosDisponibles.SuspendLayout()
        CType(Me.layoutBaseEnviosDisponibles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layoutBaseEnviosDisponibles.SuspendLayout()
        CType(Me.iEMailSubject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEMailActivo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSMTPContrasena.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iRemitente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSMTPSSL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSMTPPuerto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iEMailRemitente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSMTPUsuario.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServidorSMTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.infoSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEnviarCopiaCorreoE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iEMailTest.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iEMailCopia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabEnvioCorreoE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutTestEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGestionAviso.SuspendLayout()
        CType(Me.layoutBaseGestionAvisos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layoutBaseGestionAvisos.SuspendLayout()
        CType(Me.iTelefonoComodinNumero.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTelefonoComodinCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iAvisoDiasJuntarDescargas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkActivarFusionMensajesPorDescarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupNotifyModel.SuspendLayout()
        CType(Me.infoModeloNotificacion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.chkNotifyRespFlotaSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNotifyRespFlotaMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNotifySentToSms.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iNotifySentToMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbNotifySentToSmsCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNotifySentToMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iNotifySmsPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDiasRegenerarEnvio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkVolverGenerarAvisos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDiasDescargaVehiculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDiasDescargaTarjeta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDescargaTacografo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDescargaTarjeta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEnviarAvisosAutomaticamente.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPlantillas.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iPlantillaDescargas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPieDelMensaje.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPlantillaDescargaTarjeta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPlantillaRevisionKm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPlantillaRevisionTemporal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPlantillaRevisionFuncionamiento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPlantillaNotificacion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPlantillaDescargaVehiculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.LayoutCore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabGeneral
        '
        Me.tabGeneral.AccessibleDescription = Nothing
        Me.tabGeneral.AccessibleName = Nothing
        resources.ApplyResources(Me.tabGeneral, "tabGeneral")
        Me.tabGeneral.BackgroundImage = Nothing
        Me.tabGeneral.Font = Nothing
        Me.tabGeneral.Images = Nothing
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.SelectedTabPage = Me.tabUsuario
        Me.tabGeneral.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabUsuario, Me.tabEnviosDisponibles, Me.tabGestionAviso, Me.tabPlantillas})
        '
        'tabUsuario
        '
        Me.tabUsuario.AccessibleDescription = Nothing
        Me.tabUsuario.AccessibleName = Nothing
        resources.ApplyResources(Me.tabUsuario, "tabUsuario")
        Me.tabUsuario.BackgroundImage = Nothing
        Me.tabUsuario.Controls.Add(Me.LayoutBase)
        Me.tabUsuario.Font = Nothing
        Me.tabUsuario.Name = "tabUsuario"
        '
        'LayoutBase
        '
        Me.LayoutBase.AccessibleDescription = Nothing
        Me.LayoutBase.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutBase, "LayoutBase")
        Me.LayoutBase.BackgroundImage = Nothing
        Me.LayoutBase.Controls.Add(Me.btnEditarUsuario)
        Me.LayoutBase.Controls.Add(Me.btnCancelarUsuario)
        Me.LayoutBase.Controls.Add(Me.btnConfirmUser)
        Me.LayoutBase.Controls.Add(Me.iUsuarioNuevoTelefono)
        Me.LayoutBase.Controls.Add(Me.btnUsuarioRegistrar)
        Me.LayoutBase.Controls.Add(Me.btnUsuarioSolicitar)
        Me.LayoutBase.Controls.Add(Me.iUsuarioNuevoCorreoE)
        Me.LayoutBase.Controls.Add(Me.iUsuarioNuevoContrasena)
        Me.LayoutBase.Controls.Add(Me.iUsuarioNuevoNombre)
        Me.LayoutBase.Controls.Add(Me.iUsuarioPerdidoCorreoE)
        Me.LayoutBase.Controls.Add(Me.iUsuarioPerdidoNombre)
        Me.LayoutBase.Controls.Add(Me.iUsuarioContrasena)
        Me.LayoutBase.Controls.Add(Me.iUsuarioNombre)
        Me.LayoutBase.Controls.Add(Me.infoReenvioUsuarioContraseña)
        Me.LayoutBase.Font = Nothing
        Me.LayoutBase.Name = "LayoutBase"
        Me.LayoutBase.Root = Me.layoutBaseSMS
        '
        'btnEditarUsuario
        '
        Me.btnEditarUsuario.AccessibleDescription = Nothing
        Me.btnEditarUsuario.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEditarUsuario, "btnEditarUsuario")
        Me.btnEditarUsuario.BackgroundImage = Nothing
        Me.btnEditarUsuario.Name = "btnEditarUsuario"
        Me.btnEditarUsuario.StyleController = Me.LayoutBase
        '
        'btnCancelarUsuario
        '
        Me.btnCancelarUsuario.AccessibleDescription = Nothing
        Me.btnCancelarUsuario.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancelarUsuario, "btnCancelarUsuario")
        Me.btnCancelarUsuario.BackgroundImage = Nothing
        Me.btnCancelarUsuario.Name = "btnCancelarUsuario"
        Me.btnCancelarUsuario.StyleController = Me.LayoutBase
        '
        'btnConfirmUser
        '
        Me.btnConfirmUser.AccessibleDescription = Nothing
        Me.btnConfirmUser.AccessibleName = Nothing
        resources.ApplyResources(Me.btnConfirmUser, "btnConfirmUser")
        Me.btnConfirmUser.BackgroundImage = Nothing
        Me.btnConfirmUser.Name = "btnConfirmUser"
        Me.btnConfirmUser.StyleController = Me.LayoutBase
        '
        'iUsuarioNuevoTelefono
        '
        resources.ApplyResources(Me.iUsuarioNuevoTelefono, "iUsuarioNuevoTelefono")
        Me.iUsuarioNuevoTelefono.BackgroundImage = Nothing
        Me.iUsuarioNuevoTelefono.EditValue = Nothing
        Me.iUsuarioNuevoTelefono.Name = "iUsuarioNuevoTelefono"
        Me.iUsuarioNuevoTelefono.Properties.AccessibleDescription = Nothing
        Me.iUsuarioNuevoTelefono.Properties.AccessibleName = Nothing
        Me.iUsuarioNuevoTelefono.Properties.AutoHeight = CType(resources.GetObject("iUsuarioNuevoTelefono.Properties.AutoHeight"), Boolean)
        Me.iUsuarioNuevoTelefono.Properties.Mask.AutoComplete = CType(resources.GetObject("iUsuarioNuevoTelefono.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUsuarioNuevoTelefono.Properties.Mask.BeepOnError = CType(resources.GetObject("iUsuarioNuevoTelefono.Properties.Mask.BeepOnError"), Boolean)
        Me.iUsuarioNuevoTelefono.Properties.Mask.EditMask = resources.GetString("iUsuarioNuevoTelefono.Properties.Mask.EditMask")
        Me.iUsuarioNuevoTelefono.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUsuarioNuevoTelefono.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUsuarioNuevoTelefono.Properties.Mask.MaskType = CType(resources.GetObject("iUsuarioNuevoTelefono.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUsuarioNuevoTelefono.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUsuarioNuevoTelefono.Properties.Mask.PlaceHolder"), Char)
        Me.iUsuarioNuevoTelefono.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUsuarioNuevoTelefono.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUsuarioNuevoTelefono.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUsuarioNuevoTelefono.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUsuarioNuevoTelefono.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUsuarioNuevoTelefono.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUsuarioNuevoTelefono.Properties.MaxLength = 9
        Me.iUsuarioNuevoTelefono.Properties.NullValuePrompt = resources.GetString("iUsuarioNuevoTelefono.Properties.NullValuePrompt")
        Me.iUsuarioNuevoTelefono.StyleController = Me.LayoutBase
        '
        'btnUsuarioRegistrar
        '
        Me.btnUsuarioRegistrar.AccessibleDescription = Nothing
        Me.btnUsuarioRegistrar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnUsuarioRegistrar, "btnUsuarioRegistrar")
        Me.btnUsuarioRegistrar.BackgroundImage = Nothing
        Me.btnUsuarioRegistrar.Name = "btnUsuarioRegistrar"
        Me.btnUsuarioRegistrar.StyleController = Me.LayoutBase
        '
        'btnUsuarioSolicitar
        '
        Me.btnUsuarioSolicitar.AccessibleDescription = Nothing
        Me.btnUsuarioSolicitar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnUsuarioSolicitar, "btnUsuarioSolicitar")
        Me.btnUsuarioSolicitar.BackgroundImage = Nothing
        Me.btnUsuarioSolicitar.Name = "btnUsuarioSolicitar"
        Me.btnUsuarioSolicitar.StyleController = Me.LayoutBase
        '
        'iUsuarioNuevoCorreoE
        '
        resources.ApplyResources(Me.iUsuarioNuevoCorreoE, "iUsuarioNuevoCorreoE")
        Me.iUsuarioNuevoCorreoE.BackgroundImage = Nothing
        Me.iUsuarioNuevoCorreoE.EditValue = Nothing
        Me.iUsuarioNuevoCorreoE.Name = "iUsuarioNuevoCorreoE"
        Me.iUsuarioNuevoCorreoE.Properties.AccessibleDescription = Nothing
        Me.iUsuarioNuevoCorreoE.Properties.AccessibleName = Nothing
        Me.iUsuarioNuevoCorreoE.Properties.AutoHeight = CType(resources.GetObject("iUsuarioNuevoCorreoE.Properties.AutoHeight"), Boolean)
        Me.iUsuarioNuevoCorreoE.Properties.Mask.AutoComplete = CType(resources.GetObject("iUsuarioNuevoCorreoE.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUsuarioNuevoCorreoE.Properties.Mask.BeepOnError = CType(resources.GetObject("iUsuarioNuevoCorreoE.Properties.Mask.BeepOnError"), Boolean)
        Me.iUsuarioNuevoCorreoE.Properties.Mask.EditMask = resources.GetString("iUsuarioNuevoCorreoE.Properties.Mask.EditMask")
        Me.iUsuarioNuevoCorreoE.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUsuarioNuevoCorreoE.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUsuarioNuevoCorreoE.Properties.Mask.MaskType = CType(resources.GetObject("iUsuarioNuevoCorreoE.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUsuarioNuevoCorreoE.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUsuarioNuevoCorreoE.Properties.Mask.PlaceHolder"), Char)
        Me.iUsuarioNuevoCorreoE.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUsuarioNuevoCorreoE.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUsuarioNuevoCorreoE.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUsuarioNuevoCorreoE.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUsuarioNuevoCorreoE.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUsuarioNuevoCorreoE.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUsuarioNuevoCorreoE.Properties.MaxLength = 50
        Me.iUsuarioNuevoCorreoE.Properties.NullValuePrompt = resources.GetString("iUsuarioNuevoCorreoE.Properties.NullValuePrompt")
        Me.iUsuarioNuevoCorreoE.StyleController = Me.LayoutBase
        '
        'iUsuarioNuevoContrasena
        '
        resources.ApplyResources(Me.iUsuarioNuevoContrasena, "iUsuarioNuevoContrasena")
        Me.iUsuarioNuevoContrasena.BackgroundImage = Nothing
        Me.iUsuarioNuevoContrasena.EditValue = Nothing
        Me.iUsuarioNuevoContrasena.Name = "iUsuarioNuevoContrasena"
        Me.iUsuarioNuevoContrasena.Properties.AccessibleDescription = Nothing
        Me.iUsuarioNuevoContrasena.Properties.AccessibleName = Nothing
        Me.iUsuarioNuevoContrasena.Properties.AutoHeight = CType(resources.GetObject("iUsuarioNuevoContrasena.Properties.AutoHeight"), Boolean)
        Me.iUsuarioNuevoContrasena.Properties.Mask.AutoComplete = CType(resources.GetObject("iUsuarioNuevoContrasena.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUsuarioNuevoContrasena.Properties.Mask.BeepOnError = CType(resources.GetObject("iUsuarioNuevoContrasena.Properties.Mask.BeepOnError"), Boolean)
        Me.iUsuarioNuevoContrasena.Properties.Mask.EditMask = resources.GetString("iUsuarioNuevoContrasena.Properties.Mask.EditMask")
        Me.iUsuarioNuevoContrasena.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUsuarioNuevoContrasena.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUsuarioNuevoContrasena.Properties.Mask.MaskType = CType(resources.GetObject("iUsuarioNuevoContrasena.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUsuarioNuevoContrasena.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUsuarioNuevoContrasena.Properties.Mask.PlaceHolder"), Char)
        Me.iUsuarioNuevoContrasena.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUsuarioNuevoContrasena.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUsuarioNuevoContrasena.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUsuarioNuevoContrasena.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUsuarioNuevoContrasena.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUsuarioNuevoContrasena.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUsuarioNuevoContrasena.Properties.MaxLength = 15
        Me.iUsuarioNuevoContrasena.Properties.NullValuePrompt = resources.GetString("iUsuarioNuevoContrasena.Properties.NullValuePrompt")
        Me.iUsuarioNuevoContrasena.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.iUsuarioNuevoContrasena.StyleController = Me.LayoutBase
        '
        'iUsuarioNuevoNombre
        '
        resources.ApplyResources(Me.iUsuarioNuevoNombre, "iUsuarioNuevoNombre")
        Me.iUsuarioNuevoNombre.BackgroundImage = Nothing
        Me.iUsuarioNuevoNombre.EditValue = Nothing
        Me.iUsuarioNuevoNombre.Name = "iUsuarioNuevoNombre"
        Me.iUsuarioNuevoNombre.Properties.AccessibleDescription = Nothing
        Me.iUsuarioNuevoNombre.Properties.AccessibleName = Nothing
        Me.iUsuarioNuevoNombre.Properties.AutoHeight = CType(resources.GetObject("iUsuarioNuevoNombre.Properties.AutoHeight"), Boolean)
        Me.iUsuarioNuevoNombre.Properties.Mask.AutoComplete = CType(resources.GetObject("iUsuarioNuevoNombre.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUsuarioNuevoNombre.Properties.Mask.BeepOnError = CType(resources.GetObject("iUsuarioNuevoNombre.Properties.Mask.BeepOnError"), Boolean)
        Me.iUsuarioNuevoNombre.Properties.Mask.EditMask = resources.GetString("iUsuarioNuevoNombre.Properties.Mask.EditMask")
        Me.iUsuarioNuevoNombre.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUsuarioNuevoNombre.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUsuarioNuevoNombre.Properties.Mask.MaskType = CType(resources.GetObject("iUsuarioNuevoNombre.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUsuarioNuevoNombre.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUsuarioNuevoNombre.Properties.Mask.PlaceHolder"), Char)
        Me.iUsuarioNuevoNombre.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUsuarioNuevoNombre.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUsuarioNuevoNombre.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUsuarioNuevoNombre.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUsuarioNuevoNombre.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUsuarioNuevoNombre.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUsuarioNuevoNombre.Properties.MaxLength = 15
        Me.iUsuarioNuevoNombre.Properties.NullValuePrompt = resources.GetString("iUsuarioNuevoNombre.Properties.NullValuePrompt")
        Me.iUsuarioNuevoNombre.StyleController = Me.LayoutBase
        '
        'iUsuarioPerdidoCorreoE
        '
        resources.ApplyResources(Me.iUsuarioPerdidoCorreoE, "iUsuarioPerdidoCorreoE")
        Me.iUsuarioPerdidoCorreoE.BackgroundImage = Nothing
        Me.iUsuarioPerdidoCorreoE.EditValue = Nothing
        Me.iUsuarioPerdidoCorreoE.Name = "iUsuarioPerdidoCorreoE"
        Me.iUsuarioPerdidoCorreoE.Properties.AccessibleDescription = Nothing
        Me.iUsuarioPerdidoCorreoE.Properties.AccessibleName = Nothing
        Me.iUsuarioPerdidoCorreoE.Properties.AutoHeight = CType(resources.GetObject("iUsuarioPerdidoCorreoE.Properties.AutoHeight"), Boolean)
        Me.iUsuarioPerdidoCorreoE.Properties.Mask.AutoComplete = CType(resources.GetObject("iUsuarioPerdidoCorreoE.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUsuarioPerdidoCorreoE.Properties.Mask.BeepOnError = CType(resources.GetObject("iUsuarioPerdidoCorreoE.Properties.Mask.BeepOnError"), Boolean)
        Me.iUsuarioPerdidoCorreoE.Properties.Mask.EditMask = resources.GetString("iUsuarioPerdidoCorreoE.Properties.Mask.EditMask")
        Me.iUsuarioPerdidoCorreoE.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUsuarioPerdidoCorreoE.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUsuarioPerdidoCorreoE.Properties.Mask.MaskType = CType(resources.GetObject("iUsuarioPerdidoCorreoE.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUsuarioPerdidoCorreoE.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUsuarioPerdidoCorreoE.Properties.Mask.PlaceHolder"), Char)
        Me.iUsuarioPerdidoCorreoE.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUsuarioPerdidoCorreoE.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUsuarioPerdidoCorreoE.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUsuarioPerdidoCorreoE.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUsuarioPerdidoCorreoE.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUsuarioPerdidoCorreoE.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUsuarioPerdidoCorreoE.Properties.MaxLength = 100
        Me.iUsuarioPerdidoCorreoE.Properties.NullValuePrompt = resources.GetString("iUsuarioPerdidoCorreoE.Properties.NullValuePrompt")
        Me.iUsuarioPerdidoCorreoE.StyleController = Me.LayoutBase
        '
        'iUsuarioPerdidoNombre
        '
        resources.ApplyResources(Me.iUsuarioPerdidoNombre, "iUsuarioPerdidoNombre")
        Me.iUsuarioPerdidoNombre.BackgroundImage = Nothing
        Me.iUsuarioPerdidoNombre.EditValue = Nothing
        Me.iUsuarioPerdidoNombre.Name = "iUsuarioPerdidoNombre"
        Me.iUsuarioPerdidoNombre.Properties.AccessibleDescription = Nothing
        Me.iUsuarioPerdidoNombre.Properties.AccessibleName = Nothing
        Me.iUsuarioPerdidoNombre.Properties.AutoHeight = CType(resources.GetObject("iUsuarioPerdidoNombre.Properties.AutoHeight"), Boolean)
        Me.iUsuarioPerdidoNombre.Properties.Mask.AutoComplete = CType(resources.GetObject("iUsuarioPerdidoNombre.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUsuarioPerdidoNombre.Properties.Mask.BeepOnError = CType(resources.GetObject("iUsuarioPerdidoNombre.Properties.Mask.BeepOnError"), Boolean)
        Me.iUsuarioPerdidoNombre.Properties.Mask.EditMask = resources.GetString("iUsuarioPerdidoNombre.Properties.Mask.EditMask")
        Me.iUsuarioPerdidoNombre.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUsuarioPerdidoNombre.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUsuarioPerdidoNombre.Properties.Mask.MaskType = CType(resources.GetObject("iUsuarioPerdidoNombre.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUsuarioPerdidoNombre.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUsuarioPerdidoNombre.Properties.Mask.PlaceHolder"), Char)
        Me.iUsuarioPerdidoNombre.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUsuarioPerdidoNombre.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUsuarioPerdidoNombre.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUsuarioPerdidoNombre.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUsuarioPerdidoNombre.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUsuarioPerdidoNombre.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUsuarioPerdidoNombre.Properties.MaxLength = 100
        Me.iUsuarioPerdidoNombre.Properties.NullValuePrompt = resources.GetString("iUsuarioPerdidoNombre.Properties.NullValuePrompt")
        Me.iUsuarioPerdidoNombre.StyleController = Me.LayoutBase
        '
        'iUsuarioContrasena
        '
        resources.ApplyResources(Me.iUsuarioContrasena, "iUsuarioContrasena")
        Me.iUsuarioContrasena.BackgroundImage = Nothing
        Me.iUsuarioContrasena.EditValue = Nothing
        Me.iUsuarioContrasena.Name = "iUsuarioContrasena"
        Me.iUsuarioContrasena.Properties.AccessibleDescription = Nothing
        Me.iUsuarioContrasena.Properties.AccessibleName = Nothing
        Me.iUsuarioContrasena.Properties.AutoHeight = CType(resources.GetObject("iUsuarioContrasena.Properties.AutoHeight"), Boolean)
        Me.iUsuarioContrasena.Properties.Mask.AutoComplete = CType(resources.GetObject("iUsuarioContrasena.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUsuarioContrasena.Properties.Mask.BeepOnError = CType(resources.GetObject("iUsuarioContrasena.Properties.Mask.BeepOnError"), Boolean)
        Me.iUsuarioContrasena.Properties.Mask.EditMask = resources.GetString("iUsuarioContrasena.Properties.Mask.EditMask")
        Me.iUsuarioContrasena.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUsuarioContrasena.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUsuarioContrasena.Properties.Mask.MaskType = CType(resources.GetObject("iUsuarioContrasena.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUsuarioContrasena.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUsuarioContrasena.Properties.Mask.PlaceHolder"), Char)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub
End Class
