Option Compare Text

Partial Public Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametrosGenerales))
        Me.LayoutControl1.Controls.Add(Me.iCheckServerFTPPassiveRecepcioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPContrasenyaRecepcioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPPortRecepcioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPUsuariRecepcioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iServerFTPIPRecepcioDescRemota)
        Me.LayoutControl1.Controls.Add(Me.iOmplirDescansManual)
        Me.LayoutControl1.Controls.Add(Me.chkIslaNoSuperior2300M2)
        Me.LayoutControl1.Controls.Add(Me.chkUnificarDescansos)
        Me.LayoutControl1.Controls.Add(Me.iCheckDescarregaRemotaToProfessional)
        Me.LayoutControl1.Controls.Add(Me.iCheckProfessionalToDescarregaRemota)
        Me.LayoutControl1.Controls.Add(Me.iPath_LogFTP)
        Me.LayoutControl1.Controls.Add(Me.cboPaisCompany)
        Me.LayoutControl1.Controls.Add(Me.chk_EnvioAutomaticoFTP)
        Me.LayoutControl1.Controls.Add(Me.chk_PermitirObratorWeb)
        Me.LayoutControl1.Controls.Add(Me.chk_LogIntegracioAutomatica)
        Me.LayoutControl1.Controls.Add(Me.iPort)
        Me.LayoutControl1.Controls.Add(Me.ckMultiplesFTP)
        Me.LayoutControl1.Controls.Add(Me.GridHorarios)
        Me.LayoutControl1.Controls.Add(Me.iPrimeraSetmanaLaborable)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.iPrimerDiaLaborable)
        Me.LayoutControl1.Controls.Add(Me.iEmailNotificacioLogIntegracioAuto)
        Me.LayoutControl1.Controls.Add(Me.chkHorariNocturn)
        Me.LayoutControl1.Controls.Add(Me.iAcceleracionKHxS)
        Me.LayoutControl1.Controls.Add(Me.cbIdiomes)
        Me.LayoutControl1.Controls.Add(Me.MemoEdit4)
        Me.LayoutControl1.Controls.Add(Me.lblDetalleAcceleracion)
        Me.LayoutControl1.Controls.Add(Me.iPath_LogIntegracioAuto)
        Me.LayoutControl1.Controls.Add(Me.chk_VerSoloVehiculosEmpresa)
        Me.LayoutControl1.Controls.Add(Me.chk_VerSoloConductoresEmpresa)
        Me.LayoutControl1.Controls.Add(Me.autoMinutes)
        Me.LayoutControl1.Controls.Add(Me.btnDefaultFileTemp)
        Me.LayoutControl1.Controls.Add(Me.chk_PermitirIntegracionFicheros)
        Me.LayoutControl1.Controls.Add(Me.btnAcceptar)
        Me.LayoutControl1.Controls.Add(Me.btnDefaultVehiclePath)
        Me.LayoutControl1.Controls.Add(Me.btnDefaultDriverPath)
        Me.LayoutControl1.Controls.Add(Me.iPath_ImportacionAdicional)
        Me.LayoutControl1.Controls.Add(Me.iPath_VEH)
        Me.LayoutControl1.Controls.Add(Me.iPath_XOF)
        Me.LayoutControl1.Controls.Add(Me.chk_PotReintegrar)
        Me.LayoutControl1.Controls.Add(Me.MemoEdit2)
        Me.LayoutControl1.Controls.Add(Me.iPath_Importacion)
        Me.LayoutControl1.Controls.Add(Me.btnDefaultFileLog)
        Me.LayoutControl1.Controls.Add(Me.chk_IntegracioAutomaticaStartUp)
        Me.LayoutControl1.Controls.Add(Me.chk_ExportarComprimido)
        Me.LayoutControl1.Controls.Add(Me.chk_PotDesintegrar)
        Me.LayoutControl1.Controls.Add(Me.te_maxVEH)
        Me.LayoutControl1.Controls.Add(Me.te_maxXOF)
        Me.LayoutControl1.Controls.Add(Me.te_ShowInfoHight)
        Me.LayoutControl1.Controls.Add(Me.chk_IntegracioAutomaticaTimer)
        Me.LayoutControl1.Controls.Add(Me.te_ShowInfoMiddle)
        Me.LayoutControl1.Controls.Add(Me.te_ShowInfoLow)
        Me.LayoutControl1.Controls.Add(Me.iPasswordPar2)
        Me.LayoutControl1.Controls.Add(Me.iCheckPasswordPar)
        Me.LayoutControl1.Controls.Add(Me.chk_CustodiaFitxers)
        Me.LayoutControl1.Controls.Add(Me.iPasswordPar1)
        Me.LayoutControl1.Controls.Add(Me.iPasswordIni2)
        Me.LayoutControl1.Controls.Add(Me.iPasswordIni1)
        Me.LayoutControl1.Controls.Add(Me.iCheckPasswordIni)
        Me.LayoutControl1.Controls.Add(Me.ckDebug)
        Me.LayoutControl1.Controls.Add(Me.iPathDebug)
        Me.LayoutControl1.Controls.Add(Me.cboBaremoSancionador)
        Me.LayoutControl1.Controls.Add(Me.MemoEdit1)
        Me.LayoutControl1.Controls.Add(Me.iPathBackupSQL)
        Me.LayoutControl1.Controls.Add(Me.iDBType)
        Me.LayoutControl1.Controls.Add(Me.iPathBackupAccess)
        Me.LayoutControl1.Controls.Add(Me.iPassword)
        Me.LayoutControl1.Controls.Add(Me.iDatabaseName)
        Me.LayoutControl1.Controls.Add(Me.iUserName)
        Me.LayoutControl1.Controls.Add(Me.iAutenticationMode)
        Me.LayoutControl1.Controls.Add(Me.iDataBaseNameSQL)
        Me.LayoutControl1.Controls.Add(Me.iServerName)
        Me.LayoutControl1.Controls.Add(Me.btnDefaultIMGDef)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.btnDefaultIMGTemp)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.MemoEdit3)
        Me.LayoutControl1.Controls.Add(Me.iPathIMGDef)
        Me.LayoutControl1.Controls.Add(Me.iPathIMGTemp)
        Me.LayoutControl1.Controls.Add(Me.iSerial_BitsParada)
        Me.LayoutControl1.Controls.Add(Me.iSerial_BitsDatos)
        Me.LayoutControl1.Controls.Add(Me.iSerial_Paridad)
        Me.LayoutControl1.Controls.Add(Me.iSerial_Velocidad)
        Me.LayoutControl1.Controls.Add(Me.iSerial_Puerto)
        Me.LayoutControl1.Controls.Add(Me.btnRestoreColors)
        Me.LayoutControl1.Controls.Add(Me.iColorAvailableText)
        Me.LayoutControl1.Controls.Add(Me.iColorWorkText)
        Me.LayoutControl1.Controls.Add(Me.iColorNoCardText)
        Me.LayoutControl1.Controls.Add(Me.iColorPauseText)
        Me.LayoutControl1.Controls.Add(Me.iColorDriveText)
        Me.LayoutControl1.Controls.Add(Me.iColorNoCard)
        Me.LayoutControl1.Controls.Add(Me.iColorInfrIncidencia)
        Me.LayoutControl1.Controls.Add(Me.iColorInfrMGrave)
        Me.LayoutControl1.Controls.Add(Me.iColorInfrGrave)
        Me.LayoutControl1.Controls.Add(Me.iColorInfrLeve)
        Me.LayoutControl1.Controls.Add(Me.iColorAvailable)
        Me.LayoutControl1.Controls.Add(Me.iColorPause)
        Me.LayoutControl1.Controls.Add(Me.iColorWork)
        Me.LayoutControl1.Controls.Add(Me.iColorDrive)
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'chkNoShowReportInfraccionsEmpty
        '
        resources.ApplyResources(Me.chkNoShowReportInfraccionsEmpty, "chkNoShowReportInfraccionsEmpty")
        Me.chkNoShowReportInfraccionsEmpty.Name = "chkNoShowReportInfraccionsEmpty"
        Me.chkNoShowReportInfraccionsEmpty.UseVisualStyleBackColor = True
        '
        'chkPermetIntegracioWithoutInfo
        '
        resources.ApplyResources(Me.chkPermetIntegracioWithoutInfo, "chkPermetIntegracioWithoutInfo")
        Me.chkPermetIntegracioWithoutInfo.Name = "chkPermetIntegracioWithoutInfo"
        Me.chkPermetIntegracioWithoutInfo.Properties.Caption = resources.GetString("chkPermetIntegracioWithoutInfo.Properties.Caption")
        Me.chkPermetIntegracioWithoutInfo.StyleController = Me.LayoutControl1
        '
        'iServerFTPProveidorRecepcioDescRemota
        '
        resources.ApplyResources(Me.iServerFTPProveidorRecepcioDescRemota, "iServerFTPProveidorRecepcioDescRemota")
        Me.iServerFTPProveidorRecepcioDescRemota.Name = "iServerFTPProveidorRecepcioDescRemota"
        Me.iServerFTPProveidorRecepcioDescRemota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iServerFTPProveidorRecepcioDescRemota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iServerFTPProveidorRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPProveidorEnviamentDescRemota
        '
        resources.ApplyResources(Me.iServerFTPProveidorEnviamentDescRemota, "iServerFTPProveidorEnviamentDescRemota")
        Me.iServerFTPProveidorEnviamentDescRemota.Name = "iServerFTPProveidorEnviamentDescRemota"
        Me.iServerFTPProveidorEnviamentDescRemota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iServerFTPProveidorEnviamentDescRemota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iServerFTPProveidorEnviamentDescRemota.StyleController = Me.LayoutControl1
        '
        'LabelControl4
        '
        resources.ApplyResources(Me.LabelControl4, "LabelControl4")
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.StyleController = Me.LayoutControl1
        '
        'iServerFTPCarpetesRecepcioDescRemota
        '
        resources.ApplyResources(Me.iServerFTPCarpetesRecepcioDescRemota, "iServerFTPCarpetesRecepcioDescRemota")
        Me.iServerFTPCarpetesRecepcioDescRemota.Name = "iServerFTPCarpetesRecepcioDescRemota"
        Me.iServerFTPCarpetesRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPPathDestiRecepcioDescRemota
        '
        resources.ApplyResources(Me.iServerFTPPathDestiRecepcioDescRemota, "iServerFTPPathDestiRecepcioDescRemota")
        Me.iServerFTPPathDestiRecepcioDescRemota.Name = "iServerFTPPathDestiRecepcioDescRemota"
        Me.iServerFTPPathDestiRecepcioDescRemota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iServerFTPPathDestiRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iBtnVerificarFTPRecepcioAnalyze
        '
        resources.ApplyResources(Me.iBtnVerificarFTPRecepcioAnalyze, "iBtnVerificarFTPRecepcioAnalyze")
        Me.iBtnVerificarFTPRecepcioAnalyze.Name = "iBtnVerificarFTPRecepcioAnalyze"
        Me.iBtnVerificarFTPRecepcioAnalyze.StyleController = Me.LayoutControl1
        '
        'iCheckServerFTPSSLEnviamentDescRemota
        '
        resources.ApplyResources(Me.iCheckServerFTPSSLEnviamentDescRemota, "iCheckServerFTPSSLEnviamentDescRemota")
        Me.iCheckServerFTPSSLEnviamentDescRemota.Name = "iCheckServerFTPSSLEnviamentDescRemota"
        Me.iCheckServerFTPSSLEnviamentDescRemota.Properties.Caption = resources.GetString("iCheckServerFTPSSLEnviamentDescRemota.Properties.Caption")
        Me.iCheckServerFTPSSLEnviamentDescRemota.StyleController = Me.LayoutControl1
        '
        'iCheckServerFTPBinaryEnviamentDescRemota
        '
        resources.ApplyResources(Me.iCheckServerFTPBinaryEnviamentDescRemota, "iCheckServerFTPBinaryEnviamentDescRemota")
        Me.iCheckServerFTPBinaryEnviamentDescRemota.Name = "iCheckServerFTPBinaryEnviamentDescRemota"
        Me.iCheckServerFTPBinaryEnviamentDescRemota.Properties.Caption = resources.GetString("iCheckServerFTPBinaryEnviamentDescRemota.Properties.Caption")
        Me.iCheckServerFTPBinaryEnviamentDescRemota.StyleController = Me.LayoutControl1
        '
        'iCheckServerFTPPassiveEnviamentDescRemota
        '
        resources.ApplyResources(Me.iCheckServerFTPPassiveEnviamentDescRemota, "iCheckServerFTPPassiveEnviamentDescRemota")
        Me.iCheckServerFTPPassiveEnviamentDescRemota.Name = "iCheckServerFTPPassiveEnviamentDescRemota"
        Me.iCheckServerFTPPassiveEnviamentDescRemota.Properties.Caption = resources.GetString("iCheckServerFTPPassiveEnviamentDescRemota.Properties.Caption")
        Me.iCheckServerFTPPassiveEnviamentDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPCarpetaEnviamentDescRemota
        '
        resources.ApplyResources(Me.iServerFTPCarpetaEnviamentDescRemota, "iServerFTPCarpetaEnviamentDescRemota")
        Me.iServerFTPCarpetaEnviamentDescRemota.Name = "iServerFTPCarpetaEnviamentDescRemota"
        Me.iServerFTPCarpetaEnviamentDescRemota.StyleController = Me.LayoutControl1
        '
        'iBtnVerificarFTPEnviamentAnalyze
        '
        resources.ApplyResources(Me.iBtnVerificarFTPEnviamentAnalyze, "iBtnVerificarFTPEnviamentAnalyze")
        Me.iBtnVerificarFTPEnviamentAnalyze.Name = "iBtnVerificarFTPEnviamentAnalyze"
        Me.iBtnVerificarFTPEnviamentAnalyze.StyleController = Me.LayoutControl1
        '
        'iServerFTPContrasenyaEnviamentDescRemota
        '
        resources.ApplyResources(Me.iServerFTPContrasenyaEnviamentDescRemota, "iServerFTPContrasenyaEnviamentDescRemota")
        Me.iServerFTPContrasenyaEnviamentDescRemota.Name = "iServerFTPContrasenyaEnviamentDescRemota"
        Me.iServerFTPContrasenyaEnviamentDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPUsuariEnviamentDescRemota
        '
        resources.ApplyResources(Me.iServerFTPUsuariEnviamentDescRemota, "iServerFTPUsuariEnviamentDescRemota")
        Me.iServerFTPUsuariEnviamentDescRemota.Name = "iServerFTPUsuariEnviamentDescRemota"
        Me.iServerFTPUsuariEnviamentDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPPortEnviamentDescRemota
        '
        resources.ApplyResources(Me.iServerFTPPortEnviamentDescRemota, "iServerFTPPortEnviamentDescRemota")
        Me.iServerFTPPortEnviamentDescRemota.Name = "iServerFTPPortEnviamentDescRemota"
        Me.iServerFTPPortEnviamentDescRemota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iServerFTPPortEnviamentDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPIPEnviamentDescRemota
        '
        resources.ApplyResources(Me.iServerFTPIPEnviamentDescRemota, "iServerFTPIPEnviamentDescRemota")
        Me.iServerFTPIPEnviamentDescRemota.Name = "iServerFTPIPEnviamentDescRemota"
        Me.iServerFTPIPEnviamentDescRemota.StyleController = Me.LayoutControl1
        '
        'iCheckServerFTPSSLRecepcioDescRemota
        '
        resources.ApplyResources(Me.iCheckServerFTPSSLRecepcioDescRemota, "iCheckServerFTPSSLRecepcioDescRemota")
        Me.iCheckServerFTPSSLRecepcioDescRemota.Name = "iCheckServerFTPSSLRecepcioDescRemota"
        Me.iCheckServerFTPSSLRecepcioDescRemota.Properties.Caption = resources.GetString("iCheckServerFTPSSLRecepcioDescRemota.Properties.Caption")
        Me.iCheckServerFTPSSLRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iCheckServerFTPBinaryRecepcioDescRemota
        '
        resources.ApplyResources(Me.iCheckServerFTPBinaryRecepcioDescRemota, "iCheckServerFTPBinaryRecepcioDescRemota")
        Me.iCheckServerFTPBinaryRecepcioDescRemota.Name = "iCheckServerFTPBinaryRecepcioDescRemota"
        Me.iCheckServerFTPBinaryRecepcioDescRemota.Properties.Caption = resources.GetString("iCheckServerFTPBinaryRecepcioDescRemota.Properties.Caption")
        Me.iCheckServerFTPBinaryRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iCheckServerFTPPassiveRecepcioDescRemota
        '
        resources.ApplyResources(Me.iCheckServerFTPPassiveRecepcioDescRemota, "iCheckServerFTPPassiveRecepcioDescRemota")
        Me.iCheckServerFTPPassiveRecepcioDescRemota.Name = "iCheckServerFTPPassiveRecepcioDescRemota"
        Me.iCheckServerFTPPassiveRecepcioDescRemota.Properties.Caption = resources.GetString("iCheckServerFTPPassiveRecepcioDescRemota.Properties.Caption")
        Me.iCheckServerFTPPassiveRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPContrasenyaRecepcioDescRemota
        '
        resources.ApplyResources(Me.iServerFTPContrasenyaRecepcioDescRemota, "iServerFTPContrasenyaRecepcioDescRemota")
        Me.iServerFTPContrasenyaRecepcioDescRemota.Name = "iServerFTPContrasenyaRecepcioDescRemota"
        Me.iServerFTPContrasenyaRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPPortRecepcioDescRemota
        '
        resources.ApplyResources(Me.iServerFTPPortRecepcioDescRemota, "iServerFTPPortRecepcioDescRemota")
        Me.iServerFTPPortRecepcioDescRemota.Name = "iServerFTPPortRecepcioDescRemota"
        Me.iServerFTPPortRecepcioDescRemota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iServerFTPPortRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPUsuariRecepcioDescRemota
        '
        resources.ApplyResources(Me.iServerFTPUsuariRecepcioDescRemota, "iServerFTPUsuariRecepcioDescRemota")
        Me.iServerFTPUsuariRecepcioDescRemota.Name = "iServerFTPUsuariRecepcioDescRemota"
        Me.iServerFTPUsuariRecepcioDescRemota.Properties.EditFormat.FormatType = Global.DevExpress.Utils.FormatType.Numeric
        Me.iServerFTPUsuariRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iServerFTPIPRecepcioDescRemota
        '
        resources.ApplyResources(Me.iServerFTPIPRecepcioDescRemota, "iServerFTPIPRecepcioDescRemota")
        Me.iServerFTPIPRecepcioDescRemota.Name = "iServerFTPIPRecepcioDescRemota"
        Me.iServerFTPIPRecepcioDescRemota.StyleController = Me.LayoutControl1
        '
        'iOmplirDescansManual
        '
        resources.ApplyResources(Me.iOmplirDescansManual, "iOmplirDescansManual")
        Me.iOmplirDescansManual.Name = "iOmplirDescansManual"
        Me.iOmplirDescansManual.Properties.Caption = resources.GetString("iOmplirDescansManual.Properties.Caption")
        Me.iOmplirDescansManual.StyleController = Me.LayoutControl1
        '
        'chkIslaNoSuperior2300M2
        '
        resources.ApplyResources(Me.chkIslaNoSuperior2300M2, "chkIslaNoSuperior2300M2")
        Me.chkIslaNoSuperior2300M2.Name = "chkIslaNoSuperior2300M2"
        Me.chkIslaNoSuperior2300M2.UseVisualStyleBackColor = True
        '
        'chkUnificarDescansos
        '
        resources.ApplyResources(Me.chkUnificarDescansos, "chkUnificarDescansos")
        Me.chkUnificarDescansos.Name = "chkUnificarDescansos"
        Me.chkUnificarDescansos.UseVisualStyleBackColor = True
        '
        'iCheckDescarregaRemotaToProfessional
        '
        resources.ApplyResources(Me.iCheckDescarregaRemotaToProfessional, "iCheckDescarregaRemotaToProfessional")
        Me.iCheckDescarregaRemotaToProfessional.Name = "iCheckDescarregaRemotaToProfessional"
        Me.iCheckDescarregaRemotaToProfessional.Properties.Caption = resources.GetString("iCheckDescarregaRemotaToProfessional.Properties.Caption")
        Me.iCheckDescarregaRemotaToProfessional.StyleController = Me.LayoutControl1
        '
        'iCheckProfessionalToDescarregaRemota
        '
        resources.ApplyResources(Me.iCheckProfessionalToDescarregaRemota, "iCheckProfessionalToDescarregaRemota")
        Me.iCheckProfessionalToDescarregaRemota.Name = "iCheckProfessionalToDescarregaRemota"
        Me.iCheckProfessionalToDescarregaRemota.Properties.Caption = resources.GetString("iCheckProfessionalToDescarregaRemota.Properties.Caption")
        Me.iCheckProfessionalToDescarregaRemota.StyleController = Me.LayoutControl1
        '
        'iPath_LogFTP
        '
        resources.ApplyResources(Me.iPath_LogFTP, "iPath_LogFTP")
        Me.iPath_LogFTP.Name = "iPath_LogFTP"
        Me.iPath_LogFTP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPath_LogFTP.StyleController = Me.LayoutControl1
        '
        'cboPaisCompany
        '
        Me.cboPaisCompany.AllowDrop = True
        resources.ApplyResources(Me.cboPaisCompany, "cboPaisCompany")
        Me.cboPaisCompany.Name = "cboPaisCompany"
        Me.cboPaisCompany.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cboPaisCompany.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cboPaisCompany.StyleController = Me.LayoutControl1
        '
        'chk_EnvioAutomaticoFTP
        '
        resources.ApplyResources(Me.chk_EnvioAutomaticoFTP, "chk_EnvioAutomaticoFTP")
        Me.chk_EnvioAutomaticoFTP.Name = "chk_EnvioAutomaticoFTP"
        Me.chk_EnvioAutomaticoFTP.Properties.Caption = resources.GetString("chk_EnvioAutomaticoFTP.Properties.Caption")
        Me.chk_EnvioAutomaticoFTP.StyleController = Me.LayoutControl1
        '
        'chk_PermitirObratorWeb
        '
        resources.ApplyResources(Me.chk_PermitirObratorWeb, "chk_PermitirObratorWeb")
        Me.chk_PermitirObratorWeb.Name = "chk_PermitirObratorWeb"
        Me.chk_PermitirObratorWeb.Properties.Caption = resources.GetString("chk_PermitirObratorWeb.Properties.Caption")
        Me.chk_PermitirObratorWeb.StyleController = Me.LayoutControl1
        '
        'chk_LogIntegracioAutomatica
        '
        resources.ApplyResources(Me.chk_LogIntegracioAutomatica, "chk_LogIntegracioAutomatica")
        Me.chk_LogIntegracioAutomatica.Name = "chk_LogIntegracioAutomatica"
        Me.chk_LogIntegracioAutomatica.Properties.Caption = resources.GetString("chk_LogIntegracioAutomatica.Properties.Caption")
        Me.chk_LogIntegracioAutomatica.StyleController = Me.LayoutControl1
        Me.chk_LogIntegracioAutomatica.TabStop = False
        '
        'iPort
        '
        resources.ApplyResources(Me.iPort, "iPort")
        Me.iPort.Name = "iPort"
        Me.iPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPort.Properties.IsFloatValue = False
        Me.iPort.Properties.Mask.EditMask = Nothing
        Me.iPort.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.iPort.StyleController = Me.LayoutControl1
        '
        'ckMultiplesFTP
        '
        resources.ApplyResources(Me.ckMultiplesFTP, "ckMultiplesFTP")
        Me.ckMultiplesFTP.Name = "ckMultiplesFTP"
        Me.ckMultiplesFTP.Properties.Caption = resources.GetString("ckMultiplesFTP.Properties.Caption")
        Me.ckMultiplesFTP.Properties.GlyphAlignment = CType(resources.GetObject("ckMultiplesFTP.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.ckMultiplesFTP.StyleController = Me.LayoutControl1
        '
        'GridHorarios
        '
        Me.GridHorarios.DataSource = Me.HorariBindingSource
        resources.ApplyResources(Me.GridHorarios, "GridHorarios")
        Me.GridHorarios.MainView = Me.GridViewHorarios
        Me.GridHorarios.Name = "GridHorarios"
        Me.GridHorarios.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTimeEdit3})
        Me.GridHorarios.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewHorarios})
        '
        'HorariBindingSource
        '
        Me.HorariBindingSource.DataSource = GetType(Obrator.Horario)
        '
        'GridViewHorarios
        '
        Me.GridViewHorarios.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCodiPais, Me.colHoraInici, Me.colHoraFinal})
        Me.GridViewHorarios.GridControl = Me.GridHorarios
        Me.GridViewHorarios.Name = "GridViewHorarios"
        Me.GridViewHorarios.OptionsView.ShowGroupPanel = False
        '
        'colCodiPais
        '
        resources.ApplyResources(Me.colCodiPais, "colCodiPais")
        Me.colCodiPais.FieldName = "CodiPais"
        Me.colCodiPais.Name = "colCodiPais"
        '
        'colHoraInici
        '
        resources.ApplyResources(Me.colHoraInici, "colHoraInici")
        Me.colHoraInici.ColumnEdit = Me.RepositoryItemTimeEdit3
        Me.colHoraInici.DisplayFormat.FormatString = "t"
        Me.colHoraInici.DisplayFormat.FormatType = Global.DevExpress.Utils.FormatType.DateTime
        Me.colHoraInici.FieldName = "HoraInici"
        Me.colHoraInici.Name = "colHoraInici"
        '
        'RepositoryItemTimeEdit3
        '
        resources.ApplyResources(Me.RepositoryItemTimeEdit3, "RepositoryItemTimeEdit3")
        Me.RepositoryItemTimeEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemTimeEdit3.DisplayFormat.FormatString = "t"
        Me.RepositoryItemTimeEdit3.DisplayFormat.FormatType = Global.DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemTimeEdit3.EditFormat.FormatString = "t"
        Me.RepositoryItemTimeEdit3.EditFormat.FormatType = Global.DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemTimeEdit3.Name = "RepositoryItemTimeEdit3"
        '
        'colHoraFinal
        '
        resources.ApplyResources(Me.colHoraFinal, "colHoraFinal")
        Me.colHoraFinal.ColumnEdit = Me.RepositoryItemTimeEdit3
        Me.colHoraFinal.DisplayFormat.FormatString = "t"
        Me.colHoraFinal.DisplayFormat.FormatType = Global.DevExpress.Utils.FormatType.DateTime
        Me.colHoraFinal.FieldName = "HoraFinal"
        Me.colHoraFinal.Name = "colHoraFinal"
        '
        'iPrimeraSetmanaLaborable
        '
        resources.ApplyResources(Me.iPrimeraSetmanaLaborable, "iPrimeraSetmanaLaborable")
        Me.iPrimeraSetmanaLaborable.Name = "iPrimeraSetmanaLaborable"
        Me.iPrimeraSetmanaLaborable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iPrimeraSetmanaLaborable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iPrimeraSetmanaLaborable.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.iPrimeraSetmanaLaborable.StyleController = Me.LayoutControl1
        '
        'btnCancel
        '
        Me.btnCancel.Appearance.ForeColor = System.Drawing.Color.Maroon
        Me.btnCancel.Appearance.Options.UseForeColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.StyleController = Me.LayoutControl1
        '
        'iPrimerDiaLaborable
        '
        resources.ApplyResources(Me.iPrimerDiaLaborable, "iPrimerDiaLaborable")
        Me.iPrimerDiaLaborable.Name = "iPrimerDiaLaborable"
        Me.iPrimerDiaLaborable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iPrimerDiaLaborable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iPrimerDiaLaborable.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.iPrimerDiaLaborable.StyleController = Me.LayoutControl1
        '
        'iEmailNotificacioLogIntegracioAuto
        '
        resources.ApplyResources(Me.iEmailNotificacioLogIntegracioAuto, "iEmailNotificacioLogIntegracioAuto")
        Me.iEmailNotificacioLogIntegracioAuto.Name = "iEmailNotificacioLogIntegracioAuto"
        Me.iEmailNotificacioLogIntegracioAuto.StyleController = Me.LayoutControl1
        '
        'chkHorariNocturn
        '
        resources.ApplyResources(Me.chkHorariNocturn, "chkHorariNocturn")
        Me.chkHorariNocturn.Name = "chkHorariNocturn"
        Me.chkHorariNocturn.Properties.Caption = resources.GetString("chkHorariNocturn.Properties.Caption")
        Me.chkHorariNocturn.StyleController = Me.LayoutControl1
        '
        'iAcceleracionKHxS
        '
        resources.ApplyResources(Me.iAcceleracionKHxS, "iAcceleracionKHxS")
        Me.iAcceleracionKHxS.Name = "iAcceleracionKHxS"
        Me.iAcceleracionKHxS.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iAcceleracionKHxS.Properties.IsFloatValue = False
        Me.iAcceleracionKHxS.Properties.Mask.EditMask = resources.GetString("iAcceleracionKHxS.Properties.Mask.EditMask")
        Me.iAcceleracionKHxS.Properties.MaxLength = 2
        Me.iAcceleracionKHxS.Properties.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.iAcceleracionKHxS.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.iAcceleracionKHxS.StyleController = Me.LayoutControl1
        '
        'cbIdiomes
        '
        resources.ApplyResources(Me.cbIdiomes, "cbIdiomes")
        Me.cbIdiomes.Name = "cbIdiomes"
        Me.cbIdiomes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbIdiomes.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbIdiomes.StyleController = Me.LayoutControl1
        '
        'MemoEdit4
        '
        resources.ApplyResources(Me.MemoEdit4, "MemoEdit4")
        Me.MemoEdit4.Name = "MemoEdit4"
        Me.MemoEdit4.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MemoEdit4.Properties.Appearance.Options.UseBackColor = True
        Me.MemoEdit4.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MemoEdit4.StyleController = Me.LayoutControl1
        '
        'lblDetalleAcceleracion
        '
        resources.ApplyResources(Me.lblDetalleAcceleracion, "lblDetalleAcceleracion")
        Me.lblDetalleAcceleracion.Name = "lblDetalleAcceleracion"
        Me.lblDetalleAcceleracion.StyleController = Me.LayoutControl1
        '
        'iPath_LogIntegracioAuto
        '
        resources.ApplyResources(Me.iPath_LogIntegracioAuto, "iPath_LogIntegracioAuto")
        Me.iPath_LogIntegracioAuto.Name = "iPath_LogIntegracioAuto"
        Me.iPath_LogIntegracioAuto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPath_LogIntegracioAuto.StyleController = Me.LayoutControl1
        '
        'chk_VerSoloVehiculosEmpresa
        '
        resources.ApplyResources(Me.chk_VerSoloVehiculosEmpresa, "chk_VerSoloVehiculosEmpresa")
        Me.chk_VerSoloVehiculosEmpresa.Name = "chk_VerSoloVehiculosEmpresa"
        Me.chk_VerSoloVehiculosEmpresa.Properties.Caption = resources.GetString("chk_VerSoloVehiculosEmpresa.Properties.Caption")
        Me.chk_VerSoloVehiculosEmpresa.StyleController = Me.LayoutControl1
        '
        'chk_VerSoloConductoresEmpresa
        '
        resources.ApplyResources(Me.chk_VerSoloConductoresEmpresa, "chk_VerSoloConductoresEmpresa")
        Me.chk_VerSoloConductoresEmpresa.Name = "chk_VerSoloConductoresEmpresa"
        Me.chk_VerSoloConductoresEmpresa.Properties.Caption = resources.GetString("chk_VerSoloConductoresEmpresa.Properties.Caption")
        Me.chk_VerSoloConductoresEmpresa.StyleController = Me.LayoutControl1
        '
        'autoMinutes
        '
        resources.ApplyResources(Me.autoMinutes, "autoMinutes")
        Me.autoMinutes.Name = "autoMinutes"
        Me.autoMinutes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.autoMinutes.Properties.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.autoMinutes.Properties.IsFloatValue = False
        Me.autoMinutes.Properties.Mask.EditMask = resources.GetString("autoMinutes.Properties.Mask.EditMask")
        Me.autoMinutes.Properties.MaxValue = New Decimal(New Integer() {500, 0, 0, 0})
        Me.autoMinutes.Properties.MinValue = New Decimal(New Integer() {5, 0, 0, 0})
        Me.autoMinutes.StyleController = Me.LayoutControl1
        '
        'btnDefaultFileTemp
        '
        resources.ApplyResources(Me.btnDefaultFileTemp, "btnDefaultFileTemp")
        Me.btnDefaultFileTemp.Name = "btnDefaultFileTemp"
        Me.btnDefaultFileTemp.StyleController = Me.LayoutControl1
        '
        'chk_PermitirIntegracionFicheros
        '
        resources.ApplyResources(Me.chk_PermitirIntegracionFicheros, "chk_PermitirIntegracionFicheros")
        Me.chk_PermitirIntegracionFicheros.Name = "chk_PermitirIntegracionFicheros"
        Me.chk_PermitirIntegracionFicheros.Properties.Caption = resources.GetString("chk_PermitirIntegracionFicheros.Properties.Caption")
        Me.chk_PermitirIntegracionFicheros.StyleController = Me.LayoutControl1
        '
        'btnAcceptar
        '
        Me.btnAcceptar.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAcceptar.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.btnAcceptar, "btnAcceptar")
        Me.btnAcceptar.Name = "btnAcceptar"
        Me.btnAcceptar.StyleController = Me.LayoutControl1
        '
        'btnDefaultVehiclePath
        '
        resources.ApplyResources(Me.btnDefaultVehiclePath, "btnDefaultVehiclePath")
        Me.btnDefaultVehiclePath.Name = "btnDefaultVehiclePath"
        Me.btnDefaultVehiclePath.StyleController = Me.LayoutControl1
        Me.btnDefaultVehiclePath.TabStop = False
        '
        'btnDefaultDriverPath
        '
        resources.ApplyResources(Me.btnDefaultDriverPath, "btnDefaultDriverPath")
        Me.btnDefaultDriverPath.Name = "btnDefaultDriverPath"
        Me.btnDefaultDriverPath.StyleController = Me.LayoutControl1
        Me.btnDefaultDriverPath.TabStop = False
        '
        'iPath_ImportacionAdicional
        '
        resources.ApplyResources(Me.iPath_ImportacionAdicional, "iPath_ImportacionAdicional")
        Me.iPath_ImportacionAdicional.Name = "iPath_ImportacionAdicional"
        Me.iPath_ImportacionAdicional.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPath_ImportacionAdicional.StyleController = Me.LayoutControl1
        '
        'iPath_VEH
        '
        resources.ApplyResources(Me.iPath_VEH, "iPath_VEH")
        Me.iPath_VEH.Name = "iPath_VEH"
        Me.iPath_VEH.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPath_VEH.StyleController = Me.LayoutControl1
        '
        'iPath_XOF
        '
        resources.ApplyResources(Me.iPath_XOF, "iPath_XOF")
        Me.iPath_XOF.Name = "iPath_XOF"
        Me.iPath_XOF.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPath_XOF.StyleController = Me.LayoutControl1
        '
        'chk_PotReintegrar
        '
        resources.ApplyResources(Me.chk_PotReintegrar, "chk_PotReintegrar")
        Me.chk_PotReintegrar.Name = "chk_PotReintegrar"
        Me.chk_PotReintegrar.Properties.Caption = resources.GetString("chk_PotReintegrar.Properties.Caption")
        Me.chk_PotReintegrar.StyleController = Me.LayoutControl1
        '
        'MemoEdit2
        '
        resources.ApplyResources(Me.MemoEdit2, "MemoEdit2")
        Me.MemoEdit2.Name = "MemoEdit2"
        Me.MemoEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.MemoEdit2.Properties.ReadOnly = True
        Me.MemoEdit2.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.MemoEdit2.StyleController = Me.LayoutControl1
        '
        'iPath_Importacion
        '
        resources.ApplyResources(Me.iPath_Importacion, "iPath_Importacion")
        Me.iPath_Importacion.Name = "iPath_Importacion"
        Me.iPath_Importacion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPath_Importacion.StyleController = Me.LayoutControl1
        '
        'btnDefaultFileLog
        '
        resources.ApplyResources(Me.btnDefaultFileLog, "btnDefaultFileLog")
        Me.btnDefaultFileLog.Name = "btnDefaultFileLog"
        Me.btnDefaultFileLog.StyleController = Me.LayoutControl1
        '
        'chk_IntegracioAutomaticaStartUp
        '
        resources.ApplyResources(Me.chk_IntegracioAutomaticaStartUp, "chk_IntegracioAutomaticaStartUp")
        Me.chk_IntegracioAutomaticaStartUp.Name = "chk_IntegracioAutomaticaStartUp"
        Me.chk_IntegracioAutomaticaStartUp.Properties.Caption = resources.GetString("chk_IntegracioAutomaticaStartUp.Properties.Caption")
        Me.chk_IntegracioAutomaticaStartUp.StyleController = Me.LayoutControl1
        '
        'chk_ExportarComprimido
        '
        resources.ApplyResources(Me.chk_ExportarComprimido, "chk_ExportarComprimido")
        Me.chk_ExportarComprimido.Name = "chk_ExportarComprimido"
        Me.chk_ExportarComprimido.Properties.Caption = resources.GetString("chk_ExportarComprimido.Properties.Caption")
        Me.chk_ExportarComprimido.StyleController = Me.LayoutControl1
        '
        'chk_PotDesintegrar
        '
        resources.ApplyResources(Me.chk_PotDesintegrar, "chk_PotDesintegrar")
        Me.chk_PotDesintegrar.Name = "chk_PotDesintegrar"
        Me.chk_PotDesintegrar.Properties.Caption = resources.GetString("chk_PotDesintegrar.Properties.Caption")
        Me.chk_PotDesintegrar.StyleController = Me.LayoutControl1
        '
        'te_maxVEH
        '
        resources.ApplyResources(Me.te_maxVEH, "te_maxVEH")
        Me.te_maxVEH.Name = "te_maxVEH"
        Me.te_maxVEH.Properties.Mask.EditMask = Nothing
        Me.te_maxVEH.StyleController = Me.LayoutControl1
        '
        'te_maxXOF
        '
        resources.ApplyResources(Me.te_maxXOF, "te_maxXOF")
        Me.te_maxXOF.Name = "te_maxXOF"
        Me.te_maxXOF.Properties.Mask.EditMask = Nothing
        Me.te_maxXOF.StyleController = Me.LayoutControl1
        '
        'te_ShowInfoHight
        '
        resources.ApplyResources(Me.te_ShowInfoHight, "te_ShowInfoHight")
        Me.te_ShowInfoHight.Name = "te_ShowInfoHight"
        Me.te_ShowInfoHight.Properties.Mask.EditMask = Nothing
        Me.te_ShowInfoHight.StyleController = Me.LayoutControl1
        '
        'chk_IntegracioAutomaticaTimer
        '
        resources.ApplyResources(Me.chk_IntegracioAutomaticaTimer, "chk_IntegracioAutomaticaTimer")
        Me.chk_IntegracioAutomaticaTimer.Name = "chk_IntegracioAutomaticaTimer"
        Me.chk_IntegracioAutomaticaTimer.Properties.Caption = resources.GetString("chk_IntegracioAutomaticaTimer.Properties.Caption")
        Me.chk_IntegracioAutomaticaTimer.StyleController = Me.LayoutControl1
        '
        'te_ShowInfoMiddle
        '
        resources.ApplyResources(Me.te_ShowInfoMiddle, "te_ShowInfoMiddle")
        Me.te_ShowInfoMiddle.Name = "te_ShowInfoMiddle"
        Me.te_ShowInfoMiddle.Properties.Mask.EditMask = Nothing
        Me.te_ShowInfoMiddle.StyleController = Me.LayoutControl1
        '
        'te_ShowInfoLow
        '
        resources.ApplyResources(Me.te_ShowInfoLow, "te_ShowInfoLow")
        Me.te_ShowInfoLow.Name = "te_ShowInfoLow"
        Me.te_ShowInfoLow.Properties.Mask.EditMask = Nothing
        Me.te_ShowInfoLow.StyleController = Me.LayoutControl1
        '
        'iPasswordPar2
        '
        resources.ApplyResources(Me.iPasswordPar2, "iPasswordPar2")
        Me.iPasswordPar2.Name = "iPasswordPar2"
        Me.iPasswordPar2.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.iPasswordPar2.StyleController = Me.LayoutControl1
        '
        'iCheckPasswordPar
        '
        resources.ApplyResources(Me.iCheckPasswordPar, "iCheckPasswordPar")
        Me.iCheckPasswordPar.Name = "iCheckPasswordPar"
        Me.iCheckPasswordPar.Properties.Caption = resources.GetString("iCheckPasswordPar.Properties.Caption")
        Me.iCheckPasswordPar.StyleController = Me.LayoutControl1
        '
        'chk_CustodiaFitxers
        '
        resources.ApplyResources(Me.chk_CustodiaFitxers, "chk_CustodiaFitxers")
        Me.chk_CustodiaFitxers.Name = "chk_CustodiaFitxers"
        Me.chk_CustodiaFitxers.Properties.Caption = resources.GetString("chk_CustodiaFitxers.Properties.Caption")
        Me.chk_CustodiaFitxers.StyleController = Me.LayoutControl1
        '
        'iPasswordPar1
        '
        resources.ApplyResources(Me.iPasswordPar1, "iPasswordPar1")
        Me.iPasswordPar1.Name = "iPasswordPar1"
        Me.iPasswordPar1.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.iPasswordPar1.StyleController = Me.LayoutControl1
        '
        'iPasswordIni2
        '
        resources.ApplyResources(Me.iPasswordIni2, "iPasswordIni2")
        Me.iPasswordIni2.Name = "iPasswordIni2"
        Me.iPasswordIni2.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.iPasswordIni2.StyleController = Me.LayoutControl1
        '
        'iPasswordIni1
        '
        resources.ApplyResources(Me.iPasswordIni1, "iPasswordIni1")
        Me.iPasswordIni1.Name = "iPasswordIni1"
        Me.iPasswordIni1.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.iPasswordIni1.StyleController = Me.LayoutControl1
        '
        'iCheckPasswordIni
        '
        resources.ApplyResources(Me.iCheckPasswordIni, "iCheckPasswordIni")
        Me.iCheckPasswordIni.Name = "iCheckPasswordIni"
        Me.iCheckPasswordIni.Properties.Caption = resources.GetString("iCheckPasswordIni.Properties.Caption")
        Me.iCheckPasswordIni.StyleController = Me.LayoutControl1
        '
        'ckDebug
        '
        resources.ApplyResources(Me.ckDebug, "ckDebug")
        Me.ckDebug.Name = "ckDebug"
        Me.ckDebug.Properties.Caption = resources.GetString("ckDebug.Properties.Caption")
        Me.ckDebug.Properties.GlyphAlignment = CType(resources.GetObject("ckDebug.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.ckDebug.StyleController = Me.LayoutControl1
        '
        'iPathDebug
        '
        resources.ApplyResources(Me.iPathDebug, "iPathDebug")
        Me.iPathDebug.Name = "iPathDebug"
        Me.iPathDebug.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iPathDebug.StyleController = Me.LayoutControl1
        '
        'cboBaremoSancionador
        '
        Me.cboBaremoSancionador.AllowDrop = True
        resources.ApplyResources(Me.cboBaremoSancionador, "cboBaremoSancionador")
        Me.cboBaremoSancionador.Name = "cboBaremoSancionador"
        Me.cboBaremoSancionador.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cboBaremoSancionador.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cboBaremoSancionador.StyleController = Me.LayoutControl1
        '
        'MemoEdit1
        '
        resources.ApplyResources(Me.MemoEdit1, "MemoEdit1")
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Properties.AllowFocused = False
    End Sub

End Class
