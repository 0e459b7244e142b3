Partial Public Class frmConfiguracionEnvios
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracionEnvios))
        Me.cbNotifySentToSmsCountry.EditValue = Nothing
        Me.cbNotifySentToSmsCountry.Name = "cbNotifySentToSmsCountry"
        Me.cbNotifySentToSmsCountry.Properties.AccessibleDescription = Nothing
        Me.cbNotifySentToSmsCountry.Properties.AccessibleName = Nothing
        Me.cbNotifySentToSmsCountry.Properties.AutoHeight = CType(resources.GetObject("cbNotifySentToSmsCountry.Properties.AutoHeight"), Boolean)
        Me.cbNotifySentToSmsCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbNotifySentToSmsCountry.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbNotifySentToSmsCountry.Properties.GlyphAlignment = CType(resources.GetObject("cbNotifySentToSmsCountry.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbNotifySentToSmsCountry.Properties.NullValuePrompt = resources.GetString("cbNotifySentToSmsCountry.Properties.NullValuePrompt")
        resources.ApplyResources(Me.chkNotifySentToMail, "chkNotifySentToMail")
        Me.chkNotifySentToMail.BackgroundImage = Nothing
        Me.chkNotifySentToMail.Name = "chkNotifySentToMail"
        Me.chkNotifySentToMail.Properties.AccessibleDescription = Nothing
        Me.chkNotifySentToMail.Properties.AccessibleName = Nothing
        Me.chkNotifySentToMail.Properties.AutoHeight = CType(resources.GetObject("chkNotifySentToMail.Properties.AutoHeight"), Boolean)
        Me.chkNotifySentToMail.Properties.Caption = resources.GetString("chkNotifySentToMail.Properties.Caption")
        Me.chkNotifySentToMail.Properties.DisplayValueChecked = resources.GetString("chkNotifySentToMail.Properties.DisplayValueChecked")
        Me.chkNotifySentToMail.Properties.DisplayValueGrayed = resources.GetString("chkNotifySentToMail.Properties.DisplayValueGrayed")
        Me.chkNotifySentToMail.Properties.DisplayValueUnchecked = resources.GetString("chkNotifySentToMail.Properties.DisplayValueUnchecked")
        resources.ApplyResources(Me.iNotifySmsPhoneNumber, "iNotifySmsPhoneNumber")
        Me.iNotifySmsPhoneNumber.BackgroundImage = Nothing
        Me.iNotifySmsPhoneNumber.EditValue = Nothing
        Me.iNotifySmsPhoneNumber.Name = "iNotifySmsPhoneNumber"
        Me.iNotifySmsPhoneNumber.Properties.AccessibleDescription = Nothing
        Me.iNotifySmsPhoneNumber.Properties.AccessibleName = Nothing
        Me.iNotifySmsPhoneNumber.Properties.AutoHeight = CType(resources.GetObject("iNotifySmsPhoneNumber.Properties.AutoHeight"), Boolean)
        Me.iNotifySmsPhoneNumber.Properties.Mask.AutoComplete = CType(resources.GetObject("iNotifySmsPhoneNumber.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iNotifySmsPhoneNumber.Properties.Mask.BeepOnError = CType(resources.GetObject("iNotifySmsPhoneNumber.Properties.Mask.BeepOnError"), Boolean)
        Me.iNotifySmsPhoneNumber.Properties.Mask.EditMask = resources.GetString("iNotifySmsPhoneNumber.Properties.Mask.EditMask")
        Me.iNotifySmsPhoneNumber.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iNotifySmsPhoneNumber.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iNotifySmsPhoneNumber.Properties.Mask.MaskType = CType(resources.GetObject("iNotifySmsPhoneNumber.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iNotifySmsPhoneNumber.Properties.Mask.PlaceHolder = CType(resources.GetObject("iNotifySmsPhoneNumber.Properties.Mask.PlaceHolder"), Char)
        Me.iNotifySmsPhoneNumber.Properties.Mask.SaveLiteral = CType(resources.GetObject("iNotifySmsPhoneNumber.Properties.Mask.SaveLiteral"), Boolean)
        Me.iNotifySmsPhoneNumber.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iNotifySmsPhoneNumber.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iNotifySmsPhoneNumber.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iNotifySmsPhoneNumber.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iNotifySmsPhoneNumber.Properties.MaxLength = 9
        Me.iNotifySmsPhoneNumber.Properties.NullValuePrompt = resources.GetString("iNotifySmsPhoneNumber.Properties.NullValuePrompt")
        resources.ApplyResources(Me.iDiasRegenerarEnvio, "iDiasRegenerarEnvio")
        Me.iDiasRegenerarEnvio.BackgroundImage = Nothing
        Me.iDiasRegenerarEnvio.Name = "iDiasRegenerarEnvio"
        Me.iDiasRegenerarEnvio.Properties.AccessibleDescription = Nothing
        Me.iDiasRegenerarEnvio.Properties.AccessibleName = Nothing
        Me.iDiasRegenerarEnvio.Properties.AutoHeight = CType(resources.GetObject("iDiasRegenerarEnvio.Properties.AutoHeight"), Boolean)
        Me.iDiasRegenerarEnvio.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iDiasRegenerarEnvio.Properties.IsFloatValue = False
        Me.iDiasRegenerarEnvio.Properties.Mask.AutoComplete = CType(resources.GetObject("iDiasRegenerarEnvio.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDiasRegenerarEnvio.Properties.Mask.BeepOnError = CType(resources.GetObject("iDiasRegenerarEnvio.Properties.Mask.BeepOnError"), Boolean)
        Me.iDiasRegenerarEnvio.Properties.Mask.EditMask = resources.GetString("iDiasRegenerarEnvio.Properties.Mask.EditMask")
        Me.iDiasRegenerarEnvio.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDiasRegenerarEnvio.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDiasRegenerarEnvio.Properties.Mask.MaskType = CType(resources.GetObject("iDiasRegenerarEnvio.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDiasRegenerarEnvio.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDiasRegenerarEnvio.Properties.Mask.PlaceHolder"), Char)
        Me.iDiasRegenerarEnvio.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDiasRegenerarEnvio.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDiasRegenerarEnvio.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDiasRegenerarEnvio.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDiasRegenerarEnvio.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDiasRegenerarEnvio.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDiasRegenerarEnvio.Properties.MaxValue = New Decimal(New Integer() {365, 0, 0, 0})
        Me.iDiasRegenerarEnvio.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.iDiasRegenerarEnvio.Properties.NullValuePrompt = resources.GetString("iDiasRegenerarEnvio.Properties.NullValuePrompt")
        Me.iDiasRegenerarEnvio.StyleController = Me.layoutBaseGestionAvisos
        resources.ApplyResources(Me.chkVolverGenerarAvisos, "chkVolverGenerarAvisos")
        Me.chkVolverGenerarAvisos.BackgroundImage = Nothing
        Me.chkVolverGenerarAvisos.Name = "chkVolverGenerarAvisos"
        Me.chkVolverGenerarAvisos.Properties.AccessibleDescription = Nothing
        Me.chkVolverGenerarAvisos.Properties.AccessibleName = Nothing
        Me.chkVolverGenerarAvisos.Properties.AutoHeight = CType(resources.GetObject("chkVolverGenerarAvisos.Properties.AutoHeight"), Boolean)
        Me.chkVolverGenerarAvisos.Properties.Caption = resources.GetString("chkVolverGenerarAvisos.Properties.Caption")
        Me.chkVolverGenerarAvisos.Properties.DisplayValueChecked = resources.GetString("chkVolverGenerarAvisos.Properties.DisplayValueChecked")
        Me.chkVolverGenerarAvisos.Properties.DisplayValueGrayed = resources.GetString("chkVolverGenerarAvisos.Properties.DisplayValueGrayed")
        Me.chkVolverGenerarAvisos.Properties.DisplayValueUnchecked = resources.GetString("chkVolverGenerarAvisos.Properties.DisplayValueUnchecked")
        Me.chkVolverGenerarAvisos.StyleController = Me.layoutBaseGestionAvisos
        resources.ApplyResources(Me.iDiasDescargaVehiculo, "iDiasDescargaVehiculo")
        Me.iDiasDescargaVehiculo.BackgroundImage = Nothing
        Me.iDiasDescargaVehiculo.Name = "iDiasDescargaVehiculo"
        Me.iDiasDescargaVehiculo.Properties.AccessibleDescription = Nothing
        Me.iDiasDescargaVehiculo.Properties.AccessibleName = Nothing
        Me.iDiasDescargaVehiculo.Properties.AutoHeight = CType(resources.GetObject("iDiasDescargaVehiculo.Properties.AutoHeight"), Boolean)
        Me.iDiasDescargaVehiculo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iDiasDescargaVehiculo.Properties.IsFloatValue = False
        Me.iDiasDescargaVehiculo.Properties.Mask.AutoComplete = CType(resources.GetObject("iDiasDescargaVehiculo.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDiasDescargaVehiculo.Properties.Mask.BeepOnError = CType(resources.GetObject("iDiasDescargaVehiculo.Properties.Mask.BeepOnError"), Boolean)
        Me.iDiasDescargaVehiculo.Properties.Mask.EditMask = resources.GetString("iDiasDescargaVehiculo.Properties.Mask.EditMask")
        Me.iDiasDescargaVehiculo.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDiasDescargaVehiculo.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDiasDescargaVehiculo.Properties.Mask.MaskType = CType(resources.GetObject("iDiasDescargaVehiculo.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDiasDescargaVehiculo.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDiasDescargaVehiculo.Properties.Mask.PlaceHolder"), Char)
        Me.iDiasDescargaVehiculo.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDiasDescargaVehiculo.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDiasDescargaVehiculo.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDiasDescargaVehiculo.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDiasDescargaVehiculo.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDiasDescargaVehiculo.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDiasDescargaVehiculo.Properties.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.iDiasDescargaVehiculo.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.iDiasDescargaVehiculo.Properties.NullValuePrompt = resources.GetString("iDiasDescargaVehiculo.Properties.NullValuePrompt")
        Me.iDiasDescargaVehiculo.StyleController = Me.layoutBaseGestionAvisos
        resources.ApplyResources(Me.iDiasDescargaTarjeta, "iDiasDescargaTarjeta")
        Me.iDiasDescargaTarjeta.BackgroundImage = Nothing
        Me.iDiasDescargaTarjeta.Name = "iDiasDescargaTarjeta"
        Me.iDiasDescargaTarjeta.Properties.AccessibleDescription = Nothing
        Me.iDiasDescargaTarjeta.Properties.AccessibleName = Nothing
        Me.iDiasDescargaTarjeta.Properties.AutoHeight = CType(resources.GetObject("iDiasDescargaTarjeta.Properties.AutoHeight"), Boolean)
        Me.iDiasDescargaTarjeta.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iDiasDescargaTarjeta.Properties.IsFloatValue = False
        Me.iDiasDescargaTarjeta.Properties.Mask.AutoComplete = CType(resources.GetObject("iDiasDescargaTarjeta.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDiasDescargaTarjeta.Properties.Mask.BeepOnError = CType(resources.GetObject("iDiasDescargaTarjeta.Properties.Mask.BeepOnError"), Boolean)
        Me.iDiasDescargaTarjeta.Properties.Mask.EditMask = resources.GetString("iDiasDescargaTarjeta.Properties.Mask.EditMask")
        Me.iDiasDescargaTarjeta.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDiasDescargaTarjeta.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDiasDescargaTarjeta.Properties.Mask.MaskType = CType(resources.GetObject("iDiasDescargaTarjeta.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDiasDescargaTarjeta.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDiasDescargaTarjeta.Properties.Mask.PlaceHolder"), Char)
        Me.iDiasDescargaTarjeta.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDiasDescargaTarjeta.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDiasDescargaTarjeta.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDiasDescargaTarjeta.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDiasDescargaTarjeta.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDiasDescargaTarjeta.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDiasDescargaTarjeta.Properties.MaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.iDiasDescargaTarjeta.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.iDiasDescargaTarjeta.Properties.NullValuePrompt = resources.GetString("iDiasDescargaTarjeta.Properties.NullValuePrompt")
        Me.iDiasDescargaTarjeta.StyleController = Me.layoutBaseGestionAvisos
        resources.ApplyResources(Me.chkDescargaTacografo, "chkDescargaTacografo")
        Me.chkDescargaTacografo.BackgroundImage = Nothing
        Me.chkDescargaTacografo.Name = "chkDescargaTacografo"
        Me.chkDescargaTacografo.Properties.AccessibleDescription = Nothing
        Me.chkDescargaTacografo.Properties.AccessibleName = Nothing
        Me.chkDescargaTacografo.Properties.AutoHeight = CType(resources.GetObject("chkDescargaTacografo.Properties.AutoHeight"), Boolean)
        Me.chkDescargaTacografo.Properties.Caption = resources.GetString("chkDescargaTacografo.Properties.Caption")
        Me.chkDescargaTacografo.Properties.DisplayValueChecked = resources.GetString("chkDescargaTacografo.Properties.DisplayValueChecked")
        Me.chkDescargaTacografo.Properties.DisplayValueGrayed = resources.GetString("chkDescargaTacografo.Properties.DisplayValueGrayed")
        Me.chkDescargaTacografo.Properties.DisplayValueUnchecked = resources.GetString("chkDescargaTacografo.Properties.DisplayValueUnchecked")
        Me.chkDescargaTacografo.StyleController = Me.layoutBaseGestionAvisos
        resources.ApplyResources(Me.chkDescargaTarjeta, "chkDescargaTarjeta")
        Me.chkDescargaTarjeta.BackgroundImage = Nothing
        Me.chkDescargaTarjeta.Name = "chkDescargaTarjeta"
        Me.chkDescargaTarjeta.Properties.AccessibleDescription = Nothing
        Me.chkDescargaTarjeta.Properties.AccessibleName = Nothing
        Me.chkDescargaTarjeta.Properties.AutoHeight = CType(resources.GetObject("chkDescargaTarjeta.Properties.AutoHeight"), Boolean)
        Me.chkDescargaTarjeta.Properties.Caption = resources.GetString("chkDescargaTarjeta.Properties.Caption")
        Me.chkDescargaTarjeta.Properties.DisplayValueChecked = resources.GetString("chkDescargaTarjeta.Properties.DisplayValueChecked")
        Me.chkDescargaTarjeta.Properties.DisplayValueGrayed = resources.GetString("chkDescargaTarjeta.Properties.DisplayValueGrayed")
        Me.chkDescargaTarjeta.Properties.DisplayValueUnchecked = resources.GetString("chkDescargaTarjeta.Properties.DisplayValueUnchecked")
        Me.chkDescargaTarjeta.StyleController = Me.layoutBaseGestionAvisos
        resources.ApplyResources(Me.chkEnviarAvisosAutomaticamente, "chkEnviarAvisosAutomaticamente")
        Me.chkEnviarAvisosAutomaticamente.BackgroundImage = Nothing
        Me.chkEnviarAvisosAutomaticamente.Name = "chkEnviarAvisosAutomaticamente"
        Me.chkEnviarAvisosAutomaticamente.Properties.AccessibleDescription = Nothing
        Me.chkEnviarAvisosAutomaticamente.Properties.AccessibleName = Nothing
        Me.chkEnviarAvisosAutomaticamente.Properties.AutoHeight = CType(resources.GetObject("chkEnviarAvisosAutomaticamente.Properties.AutoHeight"), Boolean)
        Me.chkEnviarAvisosAutomaticamente.Properties.Caption = resources.GetString("chkEnviarAvisosAutomaticamente.Properties.Caption")
        Me.chkEnviarAvisosAutomaticamente.Properties.DisplayValueChecked = resources.GetString("chkEnviarAvisosAutomaticamente.Properties.DisplayValueChecked")
        Me.chkEnviarAvisosAutomaticamente.Properties.DisplayValueGrayed = resources.GetString("chkEnviarAvisosAutomaticamente.Properties.DisplayValueGrayed")
        Me.chkEnviarAvisosAutomaticamente.Properties.DisplayValueUnchecked = resources.GetString("chkEnviarAvisosAutomaticamente.Properties.DisplayValueUnchecked")
        Me.chkEnviarAvisosAutomaticamente.StyleController = Me.layoutBaseGestionAvisos
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5, Me.LayoutControlGroup9, Me.LayoutControlGroup10, Me.LayoutControlGroup6, Me.EmptySpaceItem5, Me.EmptySpaceItem23})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(957, 620)
        Me.LayoutControlGroup2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.TextVisible = False
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem20, Me.LayoutControlItem24, Me.LayoutControlItem22, Me.LayoutControlItem25, Me.LayoutControlItem28, Me.EmptySpaceItem24, Me.LayoutControlItem31, Me.LayoutControlItem54})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(937, 138)
        Me.LayoutControlItem20.Control = Me.chkEnviarAvisosAutomaticamente
        resources.ApplyResources(Me.LayoutControlItem20, "LayoutControlItem20")
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(913, 22)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        Me.LayoutControlItem24.Control = Me.chkVolverGenerarAvisos
        resources.ApplyResources(Me.LayoutControlItem24, "LayoutControlItem24")
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(717, 24)
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        Me.LayoutControlItem22.Control = Me.chkActivarFusionMensajesPorDescarga
        resources.ApplyResources(Me.LayoutControlItem22, "LayoutControlItem22")
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 46)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(717, 24)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        Me.LayoutControlItem25.Control = Me.iDiasRegenerarEnvio
        resources.ApplyResources(Me.LayoutControlItem25, "LayoutControlItem25")
        Me.LayoutControlItem25.Location = New System.Drawing.Point(717, 22)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(196, 24)
        Me.LayoutControlItem25.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(136, 13)
        Me.LayoutControlItem28.Control = Me.iAvisoDiasJuntarDescargas
        resources.ApplyResources(Me.LayoutControlItem28, "LayoutControlItem28")
        Me.LayoutControlItem28.Location = New System.Drawing.Point(717, 46)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(196, 24)
        Me.LayoutControlItem28.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(136, 13)
        resources.ApplyResources(Me.EmptySpaceItem24, "EmptySpaceItem24")
        Me.EmptySpaceItem24.Location = New System.Drawing.Point(450, 70)
        Me.EmptySpaceItem24.Name = "EmptySpaceItem24"
        Me.EmptySpaceItem24.Size = New System.Drawing.Size(463, 24)
        Me.EmptySpaceItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.Control = Me.cbTelefonoComodinCountry
        resources.ApplyResources(Me.LayoutControlItem31, "LayoutControlItem31")
        Me.LayoutControlItem31.Location = New System.Drawing.Point(0, 70)
        Me.LayoutControlItem31.MaxSize = New System.Drawing.Size(236, 24)
        Me.LayoutControlItem31.MinSize = New System.Drawing.Size(236, 24)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(236, 24)
        Me.LayoutControlItem31.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(136, 13)
        Me.LayoutControlItem54.Control = Me.iTelefonoComodinNumero
        resources.ApplyResources(Me.LayoutControlItem54, "LayoutControlItem54")
        Me.LayoutControlItem54.Location = New System.Drawing.Point(236, 70)
        Me.LayoutControlItem54.MaxSize = New System.Drawing.Size(214, 24)
        Me.LayoutControlItem54.MinSize = New System.Drawing.Size(214, 24)
        Me.LayoutControlItem54.Name = "LayoutControlItem54"
        Me.LayoutControlItem54.Size = New System.Drawing.Size(214, 24)
        Me.LayoutControlItem54.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem54.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem54.TextToControlDistance = 0
        Me.LayoutControlItem54.TextVisible = False
        resources.ApplyResources(Me.LayoutControlGroup9, "LayoutControlGroup9")
        Me.LayoutControlGroup9.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem36, Me.LayoutControlItem38})
        Me.LayoutControlGroup9.Location = New System.Drawing.Point(0, 138)
        Me.LayoutControlGroup9.Name = "LayoutControlGroup9"
        Me.LayoutControlGroup9.Size = New System.Drawing.Size(937, 68)
        Me.LayoutControlItem36.Control = Me.chkDescargaTarjeta
        resources.ApplyResources(Me.LayoutControlItem36, "LayoutControlItem36")
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(450, 24)
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextToControlDistance = 0
        Me.LayoutControlItem36.TextVisible = False
        Me.LayoutControlItem38.Control = Me.iDiasDescargaTarjeta
        resources.ApplyResources(Me.LayoutControlItem38, "LayoutControlItem38")
        Me.LayoutControlItem38.Location = New System.Drawing.Point(450, 0)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(463, 24)
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(136, 13)
        resources.ApplyResources(Me.LayoutControlGroup10, "LayoutControlGroup10")
        Me.LayoutControlGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem39, Me.LayoutControlItem37})
        Me.LayoutControlGroup10.Location = New System.Drawing.Point(0, 206)
        Me.LayoutControlGroup10.Name = "LayoutControlGroup10"
        Me.LayoutControlGroup10.Size = New System.Drawing.Size(937, 68)
        Me.LayoutControlItem39.Control = Me.iDiasDescargaVehiculo
        resources.ApplyResources(Me.LayoutControlItem39, "LayoutControlItem39")
        Me.LayoutControlItem39.Location = New System.Drawing.Point(450, 0)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(463, 24)
        Me.LayoutControlItem39.TextSize = New System.Drawing.Size(136, 13)
        Me.LayoutControlItem37.Control = Me.chkDescargaTacografo
        resources.ApplyResources(Me.LayoutControlItem37, "LayoutControlItem37")
        Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(450, 24)
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextToControlDistance = 0
        Me.LayoutControlItem37.TextVisible = False
        resources.ApplyResources(Me.LayoutControlGroup6, "LayoutControlGroup6")
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem65, Me.LayoutControlItem21})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 274)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(757, 264)
        Me.LayoutControlItem65.Control = Me.GroupBox1
        resources.ApplyResources(Me.LayoutControlItem65, "LayoutControlItem65")
        Me.LayoutControlItem65.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem65.MaxSize = New System.Drawing.Size(532, 220)
        Me.LayoutControlItem65.MinSize = New System.Drawing.Size(532, 220)
        Me.LayoutControlItem65.Name = "LayoutControlItem65"
        Me.LayoutControlItem65.Size = New System.Drawing.Size(532, 220)
        Me.LayoutControlItem65.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem65.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem65.TextToControlDistance = 0
        Me.LayoutControlItem65.TextVisible = False
        Me.LayoutControlItem21.Control = Me.groupNotifyModel
        resources.ApplyResources(Me.LayoutControlItem21, "LayoutControlItem21")
        Me.LayoutControlItem21.Location = New System.Drawing.Point(532, 0)
        Me.LayoutControlItem21.MaxSize = New System.Drawing.Size(201, 0)
        Me.LayoutControlItem21.MinSize = New System.Drawing.Size(201, 24)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(201, 220)
        Me.LayoutControlItem21.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        resources.ApplyResources(Me.EmptySpaceItem5, "EmptySpaceItem5")
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 538)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(937, 62)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        resources.ApplyResources(Me.EmptySpaceItem23, "EmptySpaceItem23")
        Me.EmptySpaceItem23.Location = New System.Drawing.Point(757, 274)
        Me.EmptySpaceItem23.Name = "EmptySpaceItem23"
        Me.EmptySpaceItem23.Size = New System.Drawing.Size(180, 264)
        Me.EmptySpaceItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.tabPlantillas.AccessibleDescription = Nothing
        Me.tabPlantillas.AccessibleName = Nothing
        resources.ApplyResources(Me.tabPlantillas, "tabPlantillas")
        Me.tabPlantillas.BackgroundImage = Nothing
        Me.tabPlantillas.Controls.Add(Me.LayoutControl1)
        Me.tabPlantillas.Font = Nothing
        Me.tabPlantillas.Name = "tabPlantillas"
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.btnPlantillaDescargas)
        Me.LayoutControl1.Controls.Add(Me.iPlantillaDescargas)
        Me.LayoutControl1.Controls.Add(Me.btnPieMensaje)
        Me.LayoutControl1.Controls.Add(Me.iPieDelMensaje)
        Me.LayoutControl1.Controls.Add(Me.btnPlantillaNotificacion)
        Me.LayoutControl1.Controls.Add(Me.btnPlantillaRevisionFuncionamiento)
        Me.LayoutControl1.Controls.Add(Me.btnPlantillaRevisionTemporal)
        Me.LayoutControl1.Controls.Add(Me.btnPlantillaRevisionKm)
        Me.LayoutControl1.Controls.Add(Me.btnPlantillaDescargaVehiculo)
        Me.LayoutControl1.Controls.Add(Me.btnPlantillaDescargaTarjeta)
        Me.LayoutControl1.Controls.Add(Me.iPlantillaDescargaTarjeta)
        Me.LayoutControl1.Controls.Add(Me.iPlantillaRevisionKm)
        Me.LayoutControl1.Controls.Add(Me.iPlantillaRevisionTemporal)
        Me.LayoutControl1.Controls.Add(Me.iPlantillaRevisionFuncionamiento)
        Me.LayoutControl1.Controls.Add(Me.iPlantillaNotificacion)
        Me.LayoutControl1.Controls.Add(Me.iPlantillaDescargaVehiculo)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup7
        Me.btnPlantillaDescargas.AccessibleDescription = Nothing
        Me.btnPlantillaDescargas.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPlantillaDescargas, "btnPlantillaDescargas")
        Me.btnPlantillaDescargas.BackgroundImage = Nothing
        Me.btnPlantillaDescargas.Name = "btnPlantillaDescargas"
        Me.btnPlantillaDescargas.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPlantillaDescargas, "iPlantillaDescargas")
        Me.iPlantillaDescargas.BackgroundImage = Nothing
        Me.iPlantillaDescargas.EditValue = Nothing
        Me.iPlantillaDescargas.Name = "iPlantillaDescargas"
        Me.iPlantillaDescargas.Properties.AccessibleDescription = Nothing
        Me.iPlantillaDescargas.Properties.AccessibleName = Nothing
        Me.iPlantillaDescargas.Properties.NullValuePrompt = resources.GetString("iPlantillaDescargas.Properties.NullValuePrompt")
        Me.iPlantillaDescargas.StyleController = Me.LayoutControl1
        Me.btnPieMensaje.AccessibleDescription = Nothing
        Me.btnPieMensaje.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPieMensaje, "btnPieMensaje")
        Me.btnPieMensaje.BackgroundImage = Nothing
        Me.btnPieMensaje.Name = "btnPieMensaje"
        Me.btnPieMensaje.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPieDelMensaje, "iPieDelMensaje")
        Me.iPieDelMensaje.BackgroundImage = Nothing
        Me.iPieDelMensaje.EditValue = Nothing
        Me.iPieDelMensaje.Name = "iPieDelMensaje"
        Me.iPieDelMensaje.Properties.AccessibleDescription = Nothing
        Me.iPieDelMensaje.Properties.AccessibleName = Nothing
        Me.iPieDelMensaje.Properties.NullValuePrompt = resources.GetString("iPieDelMensaje.Properties.NullValuePrompt")
        Me.iPieDelMensaje.StyleController = Me.LayoutControl1
        Me.btnPlantillaNotificacion.AccessibleDescription = Nothing
        Me.btnPlantillaNotificacion.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPlantillaNotificacion, "btnPlantillaNotificacion")
        Me.btnPlantillaNotificacion.BackgroundImage = Nothing
        Me.btnPlantillaNotificacion.Name = "btnPlantillaNotificacion"
        Me.btnPlantillaNotificacion.StyleController = Me.LayoutControl1
        Me.btnPlantillaRevisionFuncionamiento.AccessibleDescription = Nothing
        Me.btnPlantillaRevisionFuncionamiento.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPlantillaRevisionFuncionamiento, "btnPlantillaRevisionFuncionamiento")
        Me.btnPlantillaRevisionFuncionamiento.BackgroundImage = Nothing
        Me.btnPlantillaRevisionFuncionamiento.Name = "btnPlantillaRevisionFuncionamiento"
        Me.btnPlantillaRevisionFuncionamiento.StyleController = Me.LayoutControl1
        Me.btnPlantillaRevisionTemporal.AccessibleDescription = Nothing
        Me.btnPlantillaRevisionTemporal.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPlantillaRevisionTemporal, "btnPlantillaRevisionTemporal")
        Me.btnPlantillaRevisionTemporal.BackgroundImage = Nothing
        Me.btnPlantillaRevisionTemporal.Name = "btnPlantillaRevisionTemporal"
        Me.btnPlantillaRevisionTemporal.StyleController = Me.LayoutControl1
        Me.btnPlantillaRevisionKm.AccessibleDescription = Nothing
        Me.btnPlantillaRevisionKm.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPlantillaRevisionKm, "btnPlantillaRevisionKm")
        Me.btnPlantillaRevisionKm.BackgroundImage = Nothing
        Me.btnPlantillaRevisionKm.Name = "btnPlantillaRevisionKm"
        Me.btnPlantillaRevisionKm.StyleController = Me.LayoutControl1
        Me.btnPlantillaDescargaVehiculo.AccessibleDescription = Nothing
        Me.btnPlantillaDescargaVehiculo.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPlantillaDescargaVehiculo, "btnPlantillaDescargaVehiculo")
        Me.btnPlantillaDescargaVehiculo.BackgroundImage = Nothing
        Me.btnPlantillaDescargaVehiculo.Name = "btnPlantillaDescargaVehiculo"
        Me.btnPlantillaDescargaVehiculo.StyleController = Me.LayoutControl1
        Me.btnPlantillaDescargaTarjeta.AccessibleDescription = Nothing
        Me.btnPlantillaDescargaTarjeta.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPlantillaDescargaTarjeta, "btnPlantillaDescargaTarjeta")
        Me.btnPlantillaDescargaTarjeta.BackgroundImage = Nothing
        Me.btnPlantillaDescargaTarjeta.Name = "btnPlantillaDescargaTarjeta"
        Me.btnPlantillaDescargaTarjeta.StyleController = Me.LayoutControl1
        resources.ApplyResources(Me.iPlantillaDescargaTarjeta, "iPlantillaDescargaTarjeta")
        Me.iPlantillaDescargaTarjeta.BackgroundImage = Nothing
        Me.iPlantillaDescargaTarjeta.EditValue = Nothing
        Me.iPlantillaDescargaTarjeta.Name = "iPlantillaDescargaTarjeta"
        Me.iPlantillaDescargaTarjeta.Properties.AccessibleDescription = Nothing
        Me.iPlantillaDescargaTarjeta.Properties.AccessibleName = Nothing
        Me.iPlantillaDescargaTarjeta.Properties.NullValuePrompt = resources.GetString("iPlantillaDescargaTarjeta.Properties.NullValuePrompt")
    End Sub

End Class
