Partial Class frmConfiguracionEnvios
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: El Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracionEnvios))
        Me.chkEnviarCopiaCorreoE.Properties.DisplayValueUnchecked = resources.GetString("chkEnviarCopiaCorreoE.Properties.DisplayValueUnchecked")
        Me.chkEnviarCopiaCorreoE.StyleController = Me.layoutBaseEnviosDisponibles
        Me.btnEMailTest.AccessibleDescription = Nothing
        Me.btnEMailTest.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEMailTest, "btnEMailTest")
        Me.btnEMailTest.BackgroundImage = Nothing
        Me.btnEMailTest.Name = "btnEMailTest"
        Me.btnEMailTest.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'iEMailTest
        '
        resources.ApplyResources(Me.iEMailTest, "iEMailTest")
        Me.iEMailTest.BackgroundImage = Nothing
        Me.iEMailTest.EditValue = Nothing
        Me.iEMailTest.Name = "iEMailTest"
        Me.iEMailTest.Properties.AccessibleDescription = Nothing
        Me.iEMailTest.Properties.AccessibleName = Nothing
        Me.iEMailTest.Properties.AutoHeight = CType(resources.GetObject("iEMailTest.Properties.AutoHeight"), Boolean)
        Me.iEMailTest.Properties.Mask.AutoComplete = CType(resources.GetObject("iEMailTest.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iEMailTest.Properties.Mask.BeepOnError = CType(resources.GetObject("iEMailTest.Properties.Mask.BeepOnError"), Boolean)
        Me.iEMailTest.Properties.Mask.EditMask = resources.GetString("iEMailTest.Properties.Mask.EditMask")
        Me.iEMailTest.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iEMailTest.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iEMailTest.Properties.Mask.MaskType = CType(resources.GetObject("iEMailTest.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iEMailTest.Properties.Mask.PlaceHolder = CType(resources.GetObject("iEMailTest.Properties.Mask.PlaceHolder"), Char)
        Me.iEMailTest.Properties.Mask.SaveLiteral = CType(resources.GetObject("iEMailTest.Properties.Mask.SaveLiteral"), Boolean)
        Me.iEMailTest.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iEMailTest.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iEMailTest.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iEMailTest.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iEMailTest.Properties.MaxLength = 100
        Me.iEMailTest.Properties.NullValuePrompt = resources.GetString("iEMailTest.Properties.NullValuePrompt")
        Me.iEMailTest.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'iEMailCopia
        '
        resources.ApplyResources(Me.iEMailCopia, "iEMailCopia")
        Me.iEMailCopia.BackgroundImage = Nothing
        Me.iEMailCopia.EditValue = Nothing
        Me.iEMailCopia.Name = "iEMailCopia"
        Me.iEMailCopia.Properties.AccessibleDescription = Nothing
        Me.iEMailCopia.Properties.AccessibleName = Nothing
        Me.iEMailCopia.Properties.AutoHeight = CType(resources.GetObject("iEMailCopia.Properties.AutoHeight"), Boolean)
        Me.iEMailCopia.Properties.Mask.AutoComplete = CType(resources.GetObject("iEMailCopia.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iEMailCopia.Properties.Mask.BeepOnError = CType(resources.GetObject("iEMailCopia.Properties.Mask.BeepOnError"), Boolean)
        Me.iEMailCopia.Properties.Mask.EditMask = resources.GetString("iEMailCopia.Properties.Mask.EditMask")
        Me.iEMailCopia.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iEMailCopia.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iEMailCopia.Properties.Mask.MaskType = CType(resources.GetObject("iEMailCopia.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iEMailCopia.Properties.Mask.PlaceHolder = CType(resources.GetObject("iEMailCopia.Properties.Mask.PlaceHolder"), Char)
        Me.iEMailCopia.Properties.Mask.SaveLiteral = CType(resources.GetObject("iEMailCopia.Properties.Mask.SaveLiteral"), Boolean)
        Me.iEMailCopia.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iEMailCopia.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iEMailCopia.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iEMailCopia.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iEMailCopia.Properties.MaxLength = 100
        Me.iEMailCopia.Properties.NullValuePrompt = resources.GetString("iEMailCopia.Properties.NullValuePrompt")
        Me.iEMailCopia.StyleController = Me.layoutBaseEnviosDisponibles
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tabEnvioCorreoE, Me.EmptySpaceItem7, Me.TabbedControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(957, 620)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'tabEnvioCorreoE
        '
        resources.ApplyResources(Me.tabEnvioCorreoE, "tabEnvioCorreoE")
        Me.tabEnvioCorreoE.Location = New System.Drawing.Point(0, 132)
        Me.tabEnvioCorreoE.Name = "tabEnvioCorreoE"
        Me.tabEnvioCorreoE.SelectedTabPage = Me.LayoutControlGroup4
        Me.tabEnvioCorreoE.SelectedTabPageIndex = 0
        Me.tabEnvioCorreoE.Size = New System.Drawing.Size(937, 279)
        Me.tabEnvioCorreoE.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        '
        'LayoutControlGroup4
        '
        resources.ApplyResources(Me.LayoutControlGroup4, "LayoutControlGroup4")
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup12, Me.LayoutControlGroup13})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(913, 234)
        '
        'LayoutControlGroup12
        '
        resources.ApplyResources(Me.LayoutControlGroup12, "LayoutControlGroup12")
        Me.LayoutControlGroup12.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.LayoutControlItem9, Me.LayoutControlItem13, Me.LayoutControlItem19, Me.LayoutControlItem29, Me.LayoutControlItem33, Me.LayoutControlItem40, Me.LayoutControlItem41, Me.LayoutControlItem18, Me.LayoutControlItem42})
        Me.LayoutControlGroup12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup12.Name = "LayoutControlGroup12"
        Me.LayoutControlGroup12.Size = New System.Drawing.Size(913, 164)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.chkEnviarCopiaCorreoE
        resources.ApplyResources(Me.LayoutControlItem14, "LayoutControlItem14")
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(444, 24)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.iServidorSMTP
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(444, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.iSMTPUsuario
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(444, 24)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.iEMailRemitente
        resources.ApplyResources(Me.LayoutControlItem19, "LayoutControlItem19")
        Me.LayoutControlItem19.Location = New System.Drawing.Point(444, 48)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(445, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.iSMTPPuerto
        resources.ApplyResources(Me.LayoutControlItem29, "LayoutControlItem29")
        Me.LayoutControlItem29.Location = New System.Drawing.Point(444, 0)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(370, 24)
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.chkSMTPSSL
        resources.ApplyResources(Me.LayoutControlItem33, "LayoutControlItem33")
        Me.LayoutControlItem33.Location = New System.Drawing.Point(814, 0)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(75, 24)
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem33.TextToControlDistance = 0
        Me.LayoutControlItem33.TextVisible = False
        '
        'LayoutControlItem40
        '
        Me.LayoutControlItem40.Control = Me.iRemitente
        resources.ApplyResources(Me.LayoutControlItem40, "LayoutControlItem40")
        Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(444, 24)
        Me.LayoutControlItem40.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem41
        '
        Me.LayoutControlItem41.Control = Me.iSMTPContrasena
        resources.ApplyResources(Me.LayoutControlItem41, "LayoutControlItem41")
        Me.LayoutControlItem41.Location = New System.Drawing.Point(444, 24)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(445, 24)
        Me.LayoutControlItem41.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.iEMailCopia
        resources.ApplyResources(Me.LayoutControlItem18, "LayoutControlItem18")
        Me.LayoutControlItem18.Location = New System.Drawing.Point(444, 72)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(445, 24)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem42
        '
        Me.LayoutControlItem42.Control = Me.iEMailSubject
        resources.ApplyResources(Me.LayoutControlItem42, "LayoutControlItem42")
        Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(889, 24)
        Me.LayoutControlItem42.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlGroup13
        '
        resources.ApplyResources(Me.LayoutControlGroup13, "LayoutControlGroup13")
        Me.LayoutControlGroup13.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem26, Me.layoutTestEmail})
        Me.LayoutControlGroup13.Location = New System.Drawing.Point(0, 164)
        Me.LayoutControlGroup13.Name = "LayoutControlGroup13"
        Me.LayoutControlGroup13.Size = New System.Drawing.Size(913, 70)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.iEMailTest
        resources.ApplyResources(Me.LayoutControlItem26, "LayoutControlItem26")
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(739, 26)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(108, 13)
        '
        'layoutTestEmail
        '
        Me.layoutTestEmail.Control = Me.btnEMailTest
        resources.ApplyResources(Me.layoutTestEmail, "layoutTestEmail")
        Me.layoutTestEmail.Location = New System.Drawing.Point(739, 0)
        Me.layoutTestEmail.MaxSize = New System.Drawing.Size(150, 26)
        Me.layoutTestEmail.MinSize = New System.Drawing.Size(150, 26)
        Me.layoutTestEmail.Name = "layoutTestEmail"
        Me.layoutTestEmail.Size = New System.Drawing.Size(150, 26)
        Me.layoutTestEmail.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutTestEmail.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutTestEmail.TextToControlDistance = 0
        Me.layoutTestEmail.TextVisible = False
        '
        'EmptySpaceItem7
        '
        resources.ApplyResources(Me.EmptySpaceItem7, "EmptySpaceItem7")
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 411)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(937, 189)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabbedControlGroup2
        '
        resources.ApplyResources(Me.TabbedControlGroup2, "TabbedControlGroup2")
        Me.TabbedControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup2.Name = "TabbedControlGroup2"
        Me.TabbedControlGroup2.SelectedTabPage = Me.LayoutControlGroup3
        Me.TabbedControlGroup2.SelectedTabPageIndex = 0
        Me.TabbedControlGroup2.Size = New System.Drawing.Size(937, 132)
        Me.TabbedControlGroup2.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.EmptySpaceItem1, Me.LayoutControlItem43})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(913, 87)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.infoSMS
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(0, 39)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(14, 39)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(913, 39)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.btnSMSActivar
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(613, 61)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.btnSMSDesactivar
        resources.ApplyResources(Me.LayoutControlItem17, "LayoutControlItem17")
        Me.LayoutControlItem17.Location = New System.Drawing.Point(763, 61)
        Me.LayoutControlItem17.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem17.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 61)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(613, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem43
        '
        Me.LayoutControlItem43.Control = Me.chkEMailActivo
        resources.ApplyResources(Me.LayoutControlItem43, "LayoutControlItem43")
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 39)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(913, 22)
        Me.LayoutControlItem43.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem43.TextToControlDistance = 0
        Me.LayoutControlItem43.TextVisible = False
        '
        'tabGestionAviso
        '
        Me.tabGestionAviso.AccessibleDescription = Nothing
        Me.tabGestionAviso.AccessibleName = Nothing
        resources.ApplyResources(Me.tabGestionAviso, "tabGestionAviso")
        Me.tabGestionAviso.BackgroundImage = Nothing
        Me.tabGestionAviso.Controls.Add(Me.layoutBaseGestionAvisos)
        Me.tabGestionAviso.Font = Nothing
        Me.tabGestionAviso.Name = "tabGestionAviso"
        '
        'layoutBaseGestionAvisos
        '
        Me.layoutBaseGestionAvisos.AccessibleDescription = Nothing
        Me.layoutBaseGestionAvisos.AccessibleName = Nothing
        resources.ApplyResources(Me.layoutBaseGestionAvisos, "layoutBaseGestionAvisos")
        Me.layoutBaseGestionAvisos.BackgroundImage = Nothing
        Me.layoutBaseGestionAvisos.Controls.Add(Me.iTelefonoComodinNumero)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.cbTelefonoComodinCountry)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.iAvisoDiasJuntarDescargas)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.chkActivarFusionMensajesPorDescarga)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.groupNotifyModel)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.GroupBox1)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.iDiasRegenerarEnvio)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.chkVolverGenerarAvisos)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.iDiasDescargaVehiculo)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.iDiasDescargaTarjeta)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.chkDescargaTacografo)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.chkDescargaTarjeta)
        Me.layoutBaseGestionAvisos.Controls.Add(Me.chkEnviarAvisosAutomaticamente)
        Me.layoutBaseGestionAvisos.Font = Nothing
        Me.layoutBaseGestionAvisos.Name = "layoutBaseGestionAvisos"
        Me.layoutBaseGestionAvisos.Root = Me.LayoutControlGroup2
        '
        'iTelefonoComodinNumero
        '
        resources.ApplyResources(Me.iTelefonoComodinNumero, "iTelefonoComodinNumero")
        Me.iTelefonoComodinNumero.BackgroundImage = Nothing
        Me.iTelefonoComodinNumero.EditValue = Nothing
        Me.iTelefonoComodinNumero.Name = "iTelefonoComodinNumero"
        Me.iTelefonoComodinNumero.Properties.AccessibleDescription = Nothing
        Me.iTelefonoComodinNumero.Properties.AccessibleName = Nothing
        Me.iTelefonoComodinNumero.Properties.AutoHeight = CType(resources.GetObject("iTelefonoComodinNumero.Properties.AutoHeight"), Boolean)
        Me.iTelefonoComodinNumero.Properties.Mask.AutoComplete = CType(resources.GetObject("iTelefonoComodinNumero.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iTelefonoComodinNumero.Properties.Mask.BeepOnError = CType(resources.GetObject("iTelefonoComodinNumero.Properties.Mask.BeepOnError"), Boolean)
        Me.iTelefonoComodinNumero.Properties.Mask.EditMask = resources.GetString("iTelefonoComodinNumero.Properties.Mask.EditMask")
        Me.iTelefonoComodinNumero.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iTelefonoComodinNumero.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iTelefonoComodinNumero.Properties.Mask.MaskType = CType(resources.GetObject("iTelefonoComodinNumero.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iTelefonoComodinNumero.Properties.Mask.PlaceHolder = CType(resources.GetObject("iTelefonoComodinNumero.Properties.Mask.PlaceHolder"), Char)
        Me.iTelefonoComodinNumero.Properties.Mask.SaveLiteral = CType(resources.GetObject("iTelefonoComodinNumero.Properties.Mask.SaveLiteral"), Boolean)
        Me.iTelefonoComodinNumero.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iTelefonoComodinNumero.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iTelefonoComodinNumero.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iTelefonoComodinNumero.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iTelefonoComodinNumero.Properties.MaxLength = 9
        Me.iTelefonoComodinNumero.Properties.NullValuePrompt = resources.GetString("iTelefonoComodinNumero.Properties.NullValuePrompt")
        Me.iTelefonoComodinNumero.StyleController = Me.layoutBaseGestionAvisos
        '
        'cbTelefonoComodinCountry
        '
        resources.ApplyResources(Me.cbTelefonoComodinCountry, "cbTelefonoComodinCountry")
        Me.cbTelefonoComodinCountry.BackgroundImage = Nothing
        Me.cbTelefonoComodinCountry.EditValue = Nothing
        Me.cbTelefonoComodinCountry.Name = "cbTelefonoComodinCountry"
        Me.cbTelefonoComodinCountry.Properties.AccessibleDescription = Nothing
        Me.cbTelefonoComodinCountry.Properties.AccessibleName = Nothing
        Me.cbTelefonoComodinCountry.Properties.AutoHeight = CType(resources.GetObject("cbTelefonoComodinCountry.Properties.AutoHeight"), Boolean)
        Me.cbTelefonoComodinCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbTelefonoComodinCountry.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbTelefonoComodinCountry.Properties.GlyphAlignment = CType(resources.GetObject("cbTelefonoComodinCountry.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbTelefonoComodinCountry.Properties.NullValuePrompt = resources.GetString("cbTelefonoComodinCountry.Properties.NullValuePrompt")
        Me.cbTelefonoComodinCountry.StyleController = Me.layoutBaseGestionAvisos
        '
        'iAvisoDiasJuntarDescargas
        '
        resources.ApplyResources(Me.iAvisoDiasJuntarDescargas, "iAvisoDiasJuntarDescargas")
        Me.iAvisoDiasJuntarDescargas.BackgroundImage = Nothing
        Me.iAvisoDiasJuntarDescargas.Name = "iAvisoDiasJuntarDescargas"
        Me.iAvisoDiasJuntarDescargas.Properties.AccessibleDescription = Nothing
        Me.iAvisoDiasJuntarDescargas.Properties.AccessibleName = Nothing
        Me.iAvisoDiasJuntarDescargas.Properties.AutoHeight = CType(resources.GetObject("iAvisoDiasJuntarDescargas.Properties.AutoHeight"), Boolean)
        Me.iAvisoDiasJuntarDescargas.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iAvisoDiasJuntarDescargas.Properties.IsFloatValue = False
        Me.iAvisoDiasJuntarDescargas.Properties.Mask.AutoComplete = CType(resources.GetObject("iAvisoDiasJuntarDescargas.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iAvisoDiasJuntarDescargas.Properties.Mask.BeepOnError = CType(resources.GetObject("iAvisoDiasJuntarDescargas.Properties.Mask.BeepOnError"), Boolean)
        Me.iAvisoDiasJuntarDescargas.Properties.Mask.EditMask = resources.GetString("iAvisoDiasJuntarDescargas.Properties.Mask.EditMask")
        Me.iAvisoDiasJuntarDescargas.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iAvisoDiasJuntarDescargas.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iAvisoDiasJuntarDescargas.Properties.Mask.MaskType = CType(resources.GetObject("iAvisoDiasJuntarDescargas.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iAvisoDiasJuntarDescargas.Properties.Mask.PlaceHolder = CType(resources.GetObject("iAvisoDiasJuntarDescargas.Properties.Mask.PlaceHolder"), Char)
        Me.iAvisoDiasJuntarDescargas.Properties.Mask.SaveLiteral = CType(resources.GetObject("iAvisoDiasJuntarDescargas.Properties.Mask.SaveLiteral"), Boolean)
        Me.iAvisoDiasJuntarDescargas.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iAvisoDiasJuntarDescargas.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iAvisoDiasJuntarDescargas.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iAvisoDiasJuntarDescargas.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iAvisoDiasJuntarDescargas.Properties.MaxValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.iAvisoDiasJuntarDescargas.Properties.NullValuePrompt = resources.GetString("iAvisoDiasJuntarDescargas.Properties.NullValuePrompt")
        Me.iAvisoDiasJuntarDescargas.StyleController = Me.layoutBaseGestionAvisos
        '
        'chkActivarFusionMensajesPorDescarga
        '
        resources.ApplyResources(Me.chkActivarFusionMensajesPorDescarga, "chkActivarFusionMensajesPorDescarga")
        Me.chkActivarFusionMensajesPorDescarga.BackgroundImage = Nothing
        Me.chkActivarFusionMensajesPorDescarga.Name = "chkActivarFusionMensajesPorDescarga"
        Me.chkActivarFusionMensajesPorDescarga.Properties.AccessibleDescription = Nothing
        Me.chkActivarFusionMensajesPorDescarga.Properties.AccessibleName = Nothing
        Me.chkActivarFusionMensajesPorDescarga.Properties.AutoHeight = CType(resources.GetObject("chkActivarFusionMensajesPorDescarga.Properties.AutoHeight"), Boolean)
        Me.chkActivarFusionMensajesPorDescarga.Properties.Caption = resources.GetString("chkActivarFusionMensajesPorDescarga.Properties.Caption")
        Me.chkActivarFusionMensajesPorDescarga.Properties.DisplayValueChecked = resources.GetString("chkActivarFusionMensajesPorDescarga.Properties.DisplayValueChecked")
        Me.chkActivarFusionMensajesPorDescarga.Properties.DisplayValueGrayed = resources.GetString("chkActivarFusionMensajesPorDescarga.Properties.DisplayValueGrayed")
        Me.chkActivarFusionMensajesPorDescarga.Properties.DisplayValueUnchecked = resources.GetString("chkActivarFusionMensajesPorDescarga.Properties.DisplayValueUnchecked")
        Me.chkActivarFusionMensajesPorDescarga.StyleController = Me.layoutBaseGestionAvisos
        '
        'groupNotifyModel
        '
        Me.groupNotifyModel.AccessibleDescription = Nothing
        Me.groupNotifyModel.AccessibleName = Nothing
        resources.ApplyResources(Me.groupNotifyModel, "groupNotifyModel")
        Me.groupNotifyModel.BackgroundImage = Nothing
        Me.groupNotifyModel.Controls.Add(Me.rBtnNotifyAgrupado)
        Me.groupNotifyModel.Controls.Add(Me.rBtnNotifyIndividual)
        Me.groupNotifyModel.Controls.Add(Me.infoModeloNotificacion)
        Me.groupNotifyModel.Font = Nothing
        Me.groupNotifyModel.Name = "groupNotifyModel"
        Me.groupNotifyModel.TabStop = False
        '
        'rBtnNotifyAgrupado
        '
        Me.rBtnNotifyAgrupado.AccessibleDescription = Nothing
        Me.rBtnNotifyAgrupado.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifyAgrupado, "rBtnNotifyAgrupado")
        Me.rBtnNotifyAgrupado.BackgroundImage = Nothing
        Me.rBtnNotifyAgrupado.Font = Nothing
        Me.rBtnNotifyAgrupado.Name = "rBtnNotifyAgrupado"
        Me.rBtnNotifyAgrupado.TabStop = True
        Me.rBtnNotifyAgrupado.UseVisualStyleBackColor = True
        '
        'rBtnNotifyIndividual
        '
        Me.rBtnNotifyIndividual.AccessibleDescription = Nothing
        Me.rBtnNotifyIndividual.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifyIndividual, "rBtnNotifyIndividual")
        Me.rBtnNotifyIndividual.BackgroundImage = Nothing
        Me.rBtnNotifyIndividual.Font = Nothing
        Me.rBtnNotifyIndividual.Name = "rBtnNotifyIndividual"
        Me.rBtnNotifyIndividual.TabStop = True
        Me.rBtnNotifyIndividual.UseVisualStyleBackColor = True
        '
        'infoModeloNotificacion
        '
        resources.ApplyResources(Me.infoModeloNotificacion, "infoModeloNotificacion")
        Me.infoModeloNotificacion.BackgroundImage = Nothing
        Me.infoModeloNotificacion.EditValue = Nothing
        Me.infoModeloNotificacion.Name = "infoModeloNotificacion"
        Me.infoModeloNotificacion.Properties.AccessibleDescription = Nothing
        Me.infoModeloNotificacion.Properties.AccessibleName = Nothing
        Me.infoModeloNotificacion.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.infoModeloNotificacion.Properties.Appearance.Options.UseBackColor = True
        Me.infoModeloNotificacion.Properties.NullValuePrompt = resources.GetString("infoModeloNotificacion.Properties.NullValuePrompt")
        Me.infoModeloNotificacion.Properties.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleDescription = Nothing
        Me.GroupBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackgroundImage = Nothing
        Me.GroupBox1.Controls.Add(Me.rBtnNotifyNoSend)
        Me.GroupBox1.Controls.Add(Me.rBtnNotifyRespFlota)
        Me.GroupBox1.Controls.Add(Me.chkNotifyRespFlotaSMS)
        Me.GroupBox1.Controls.Add(Me.chkNotifyRespFlotaMail)
        Me.GroupBox1.Controls.Add(Me.rBtnNotifySentTo)
        Me.GroupBox1.Controls.Add(Me.chkNotifySentToSms)
        Me.GroupBox1.Controls.Add(Me.iNotifySentToMail)
        Me.GroupBox1.Controls.Add(Me.cbNotifySentToSmsCountry)
        Me.GroupBox1.Controls.Add(Me.chkNotifySentToMail)
        Me.GroupBox1.Controls.Add(Me.iNotifySmsPhoneNumber)
        Me.GroupBox1.Font = Nothing
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rBtnNotifyNoSend
        '
        Me.rBtnNotifyNoSend.AccessibleDescription = Nothing
        Me.rBtnNotifyNoSend.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifyNoSend, "rBtnNotifyNoSend")
        Me.rBtnNotifyNoSend.BackgroundImage = Nothing
        Me.rBtnNotifyNoSend.Font = Nothing
        Me.rBtnNotifyNoSend.Name = "rBtnNotifyNoSend"
        Me.rBtnNotifyNoSend.TabStop = True
        Me.rBtnNotifyNoSend.UseVisualStyleBackColor = True
        '
        'rBtnNotifyRespFlota
        '
        Me.rBtnNotifyRespFlota.AccessibleDescription = Nothing
        Me.rBtnNotifyRespFlota.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifyRespFlota, "rBtnNotifyRespFlota")
        Me.rBtnNotifyRespFlota.BackgroundImage = Nothing
        Me.rBtnNotifyRespFlota.Font = Nothing
        Me.rBtnNotifyRespFlota.Name = "rBtnNotifyRespFlota"
        Me.rBtnNotifyRespFlota.TabStop = True
        Me.rBtnNotifyRespFlota.UseVisualStyleBackColor = True
        '
        'chkNotifyRespFlotaSMS
        '
        resources.ApplyResources(Me.chkNotifyRespFlotaSMS, "chkNotifyRespFlotaSMS")
        Me.chkNotifyRespFlotaSMS.BackgroundImage = Nothing
        Me.chkNotifyRespFlotaSMS.Name = "chkNotifyRespFlotaSMS"
        Me.chkNotifyRespFlotaSMS.Properties.AccessibleDescription = Nothing
        Me.chkNotifyRespFlotaSMS.Properties.AccessibleName = Nothing
        Me.chkNotifyRespFlotaSMS.Properties.AutoHeight = CType(resources.GetObject("chkNotifyRespFlotaSMS.Properties.AutoHeight"), Boolean)
        Me.chkNotifyRespFlotaSMS.Properties.Caption = resources.GetString("chkNotifyRespFlotaSMS.Properties.Caption")
        Me.chkNotifyRespFlotaSMS.Properties.DisplayValueChecked = resources.GetString("chkNotifyRespFlotaSMS.Properties.DisplayValueChecked")
        Me.chkNotifyRespFlotaSMS.Properties.DisplayValueGrayed = resources.GetString("chkNotifyRespFlotaSMS.Properties.DisplayValueGrayed")
        Me.chkNotifyRespFlotaSMS.Properties.DisplayValueUnchecked = resources.GetString("chkNotifyRespFlotaSMS.Properties.DisplayValueUnchecked")
        '
        'chkNotifyRespFlotaMail
        '
        resources.ApplyResources(Me.chkNotifyRespFlotaMail, "chkNotifyRespFlotaMail")
        Me.chkNotifyRespFlotaMail.BackgroundImage = Nothing
        Me.chkNotifyRespFlotaMail.Name = "chkNotifyRespFlotaMail"
        Me.chkNotifyRespFlotaMail.Properties.AccessibleDescription = Nothing
        Me.chkNotifyRespFlotaMail.Properties.AccessibleName = Nothing
        Me.chkNotifyRespFlotaMail.Properties.AutoHeight = CType(resources.GetObject("chkNotifyRespFlotaMail.Properties.AutoHeight"), Boolean)
        Me.chkNotifyRespFlotaMail.Properties.Caption = resources.GetString("chkNotifyRespFlotaMail.Properties.Caption")
        Me.chkNotifyRespFlotaMail.Properties.DisplayValueChecked = resources.GetString("chkNotifyRespFlotaMail.Properties.DisplayValueChecked")
        Me.chkNotifyRespFlotaMail.Properties.DisplayValueGrayed = resources.GetString("chkNotifyRespFlotaMail.Properties.DisplayValueGrayed")
        Me.chkNotifyRespFlotaMail.Properties.DisplayValueUnchecked = resources.GetString("chkNotifyRespFlotaMail.Properties.DisplayValueUnchecked")
        '
        'rBtnNotifySentTo
        '
        Me.rBtnNotifySentTo.AccessibleDescription = Nothing
        Me.rBtnNotifySentTo.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNotifySentTo, "rBtnNotifySentTo")
        Me.rBtnNotifySentTo.BackgroundImage = Nothing
        Me.rBtnNotifySentTo.Font = Nothing
        Me.rBtnNotifySentTo.Name = "rBtnNotifySentTo"
        Me.rBtnNotifySentTo.TabStop = True
        Me.rBtnNotifySentTo.UseVisualStyleBackColor = True
        '
        'chkNotifySentToSms
        '
        resources.ApplyResources(Me.chkNotifySentToSms, "chkNotifySentToSms")
        Me.chkNotifySentToSms.BackgroundImage = Nothing
        Me.chkNotifySentToSms.Name = "chkNotifySentToSms"
        Me.chkNotifySentToSms.Properties.AccessibleDescription = Nothing
        Me.chkNotifySentToSms.Properties.AccessibleName = Nothing
        Me.chkNotifySentToSms.Properties.AutoHeight = CType(resources.GetObject("chkNotifySentToSms.Properties.AutoHeight"), Boolean)
        Me.chkNotifySentToSms.Properties.Caption = resources.GetString("chkNotifySentToSms.Properties.Caption")
        Me.chkNotifySentToSms.Properties.DisplayValueChecked = resources.GetString("chkNotifySentToSms.Properties.DisplayValueChecked")
        Me.chkNotifySentToSms.Properties.DisplayValueGrayed = resources.GetString("chkNotifySentToSms.Properties.DisplayValueGrayed")
        Me.chkNotifySentToSms.Properties.DisplayValueUnchecked = resources.GetString("chkNotifySentToSms.Properties.DisplayValueUnchecked")
        '
        'iNotifySentToMail
        '
        resources.ApplyResources(Me.iNotifySentToMail, "iNotifySentToMail")
        Me.iNotifySentToMail.BackgroundImage = Nothing
        Me.iNotifySentToMail.EditValue = Nothing
        Me.iNotifySentToMail.Name = "iNotifySentToMail"
        Me.iNotifySentToMail.Properties.AccessibleDescription = Nothing
        Me.iNotifySentToMail.Properties.AccessibleName = Nothing
        Me.iNotifySentToMail.Properties.AutoHeight = CType(resources.GetObject("iNotifySentToMail.Properties.AutoHeight"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.AutoComplete = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iNotifySentToMail.Properties.Mask.BeepOnError = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.BeepOnError"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.EditMask = resources.GetString("iNotifySentToMail.Properties.Mask.EditMask")
        Me.iNotifySentToMail.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.MaskType = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iNotifySentToMail.Properties.Mask.PlaceHolder = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.PlaceHolder"), Char)
        Me.iNotifySentToMail.Properties.Mask.SaveLiteral = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.SaveLiteral"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iNotifySentToMail.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iNotifySentToMail.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iNotifySentToMail.Properties.MaxLength = 50
        Me.iNotifySentToMail.Properties.NullValuePrompt = resources.GetString("iNotifySentToMail.Properties.NullValuePrompt")
        '
        'cbNotifySentToSmsCountry
        '
        resources.ApplyResources(Me.cbNotifySentToSmsCountry, "cbNotifySentToSmsCountry")
        Me.cbNotifySentToSmsCountry.BackgroundImage = Nothing
    End Sub

End Class
