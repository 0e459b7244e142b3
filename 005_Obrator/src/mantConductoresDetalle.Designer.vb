Partial Class mantConductoresDetalle
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantConductoresDetalle))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iNAfiliacio = New DevExpress.XtraEditors.TextEdit
        Me.iTelefonoInfo = New DevExpress.XtraEditors.MemoEdit
        Me.chkTelefonoDefecto = New DevExpress.XtraEditors.CheckEdit
        Me.iStatus = New DevExpress.XtraEditors.LabelControl
        Me.btnEditarContacto = New DevExpress.XtraEditors.SimpleButton
        Me.iFlotaContactName = New DevExpress.XtraEditors.TextEdit
        Me.iFlotaContactEMail = New DevExpress.XtraEditors.TextEdit
        Me.iFlotaContactPhoneNumber = New DevExpress.XtraEditors.TextEdit
        Me.cbFlotaContactCountry = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.rBtnEnviarResponsableFlota = New System.Windows.Forms.RadioButton
        Me.rBtnEnviarAlConductor = New System.Windows.Forms.RadioButton
        Me.rBtnNoEnviarAvisos = New System.Windows.Forms.RadioButton
        Me.btnEditarFlota = New DevExpress.XtraEditors.SimpleButton
        Me.cbPaisTelefono = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iCorreoE = New DevExpress.XtraEditors.TextEdit
        Me.iTelefono = New DevExpress.XtraEditors.TextEdit
        Me.iComments = New DevExpress.XtraEditors.MemoEdit
        Me.btnAccept = New DevExpress.XtraEditors.SimpleButton
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.iCodigoExterno = New DevExpress.XtraEditors.TextEdit
        Me.iCompanyOutDate = New DevExpress.XtraEditors.DateEdit
        Me.iCompanyInDate = New DevExpress.XtraEditors.DateEdit
        Me.iExpireDate = New DevExpress.XtraEditors.DateEdit
        Me.iBirthDate = New DevExpress.XtraEditors.DateEdit
        Me.iCardNumber = New DevExpress.XtraEditors.TextEdit
        Me.iSurname = New DevExpress.XtraEditors.TextEdit
        Me.iFirstNames = New DevExpress.XtraEditors.TextEdit
        Me.cbFlotas = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutItem13 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.btnDeleteContainer = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutAvisos = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutEditarFlota = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.layoutEditarContacto = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layoutTelefonoDefectoInfo = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iNAfiliacio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iTelefonoInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTelefonoDefecto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlotaContactName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlotaContactEMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlotaContactPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFlotaContactCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbPaisTelefono.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCorreoE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iTelefono.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iComments.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCodigoExterno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyOutDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyInDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iExpireDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iExpireDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iBirthDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iBirthDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCardNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iSurname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFirstNames.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFlotas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDeleteContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutAvisos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutEditarFlota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutEditarContacto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutTelefonoDefectoInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.iNAfiliacio)
        Me.LayoutControl1.Controls.Add(Me.iTelefonoInfo)
        Me.LayoutControl1.Controls.Add(Me.chkTelefonoDefecto)
        Me.LayoutControl1.Controls.Add(Me.iStatus)
        Me.LayoutControl1.Controls.Add(Me.btnEditarContacto)
        Me.LayoutControl1.Controls.Add(Me.iFlotaContactName)
        Me.LayoutControl1.Controls.Add(Me.iFlotaContactEMail)
        Me.LayoutControl1.Controls.Add(Me.iFlotaContactPhoneNumber)
        Me.LayoutControl1.Controls.Add(Me.cbFlotaContactCountry)
        Me.LayoutControl1.Controls.Add(Me.rBtnEnviarResponsableFlota)
        Me.LayoutControl1.Controls.Add(Me.rBtnEnviarAlConductor)
        Me.LayoutControl1.Controls.Add(Me.rBtnNoEnviarAvisos)
        Me.LayoutControl1.Controls.Add(Me.btnEditarFlota)
        Me.LayoutControl1.Controls.Add(Me.cbPaisTelefono)
        Me.LayoutControl1.Controls.Add(Me.iCorreoE)
        Me.LayoutControl1.Controls.Add(Me.iTelefono)
        Me.LayoutControl1.Controls.Add(Me.iComments)
        Me.LayoutControl1.Controls.Add(Me.btnAccept)
        Me.LayoutControl1.Controls.Add(Me.btnDelete)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.iCodigoExterno)
        Me.LayoutControl1.Controls.Add(Me.iCompanyOutDate)
        Me.LayoutControl1.Controls.Add(Me.iCompanyInDate)
        Me.LayoutControl1.Controls.Add(Me.iExpireDate)
        Me.LayoutControl1.Controls.Add(Me.iBirthDate)
        Me.LayoutControl1.Controls.Add(Me.iCardNumber)
        Me.LayoutControl1.Controls.Add(Me.iSurname)
        Me.LayoutControl1.Controls.Add(Me.iFirstNames)
        Me.LayoutControl1.Controls.Add(Me.cbFlotas)
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iNAfiliacio
        '
        resources.ApplyResources(Me.iNAfiliacio, "iNAfiliacio")
        Me.iNAfiliacio.BackgroundImage = Nothing
        Me.iNAfiliacio.EditValue = Nothing
        Me.iNAfiliacio.Name = "iNAfiliacio"
        Me.iNAfiliacio.Properties.AccessibleDescription = Nothing
        Me.iNAfiliacio.Properties.AccessibleName = Nothing
        Me.iNAfiliacio.Properties.AutoHeight = CType(resources.GetObject("iNAfiliacio.Properties.AutoHeight"), Boolean)
        Me.iNAfiliacio.Properties.Mask.AutoComplete = CType(resources.GetObject("iNAfiliacio.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iNAfiliacio.Properties.Mask.BeepOnError = CType(resources.GetObject("iNAfiliacio.Properties.Mask.BeepOnError"), Boolean)
        Me.iNAfiliacio.Properties.Mask.EditMask = resources.GetString("iNAfiliacio.Properties.Mask.EditMask")
        Me.iNAfiliacio.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iNAfiliacio.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iNAfiliacio.Properties.Mask.MaskType = CType(resources.GetObject("iNAfiliacio.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iNAfiliacio.Properties.Mask.PlaceHolder = CType(resources.GetObject("iNAfiliacio.Properties.Mask.PlaceHolder"), Char)
        Me.iNAfiliacio.Properties.Mask.SaveLiteral = CType(resources.GetObject("iNAfiliacio.Properties.Mask.SaveLiteral"), Boolean)
        Me.iNAfiliacio.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iNAfiliacio.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iNAfiliacio.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iNAfiliacio.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iNAfiliacio.Properties.NullValuePrompt = resources.GetString("iNAfiliacio.Properties.NullValuePrompt")
        Me.iNAfiliacio.StyleController = Me.LayoutControl1
        '
        'iTelefonoInfo
        '
        resources.ApplyResources(Me.iTelefonoInfo, "iTelefonoInfo")
        Me.iTelefonoInfo.BackgroundImage = Nothing
        Me.iTelefonoInfo.EditValue = Nothing
        Me.iTelefonoInfo.Name = "iTelefonoInfo"
        Me.iTelefonoInfo.Properties.AccessibleDescription = Nothing
        Me.iTelefonoInfo.Properties.AccessibleName = Nothing
        Me.iTelefonoInfo.Properties.Appearance.BackColor = System.Drawing.Color.Ivory
        Me.iTelefonoInfo.Properties.Appearance.Options.UseBackColor = True
        Me.iTelefonoInfo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        CType(Me.iTelefonoInfo.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iTelefonoInfo.Properties.NullValuePrompt")
        Me.iTelefonoInfo.Properties.ReadOnly = True
        Me.iTelefonoInfo.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.iTelefonoInfo.StyleController = Me.LayoutControl1
        '
        'chkTelefonoDefecto
        '
        resources.ApplyResources(Me.chkTelefonoDefecto, "chkTelefonoDefecto")
        Me.chkTelefonoDefecto.BackgroundImage = Nothing
        Me.chkTelefonoDefecto.Name = "chkTelefonoDefecto"
        Me.chkTelefonoDefecto.Properties.AccessibleDescription = Nothing
        Me.chkTelefonoDefecto.Properties.AccessibleName = Nothing
        Me.chkTelefonoDefecto.Properties.AutoHeight = CType(resources.GetObject("chkTelefonoDefecto.Properties.AutoHeight"), Boolean)
        Me.chkTelefonoDefecto.Properties.Caption = resources.GetString("chkTelefonoDefecto.Properties.Caption")
        Me.chkTelefonoDefecto.Properties.DisplayValueChecked = resources.GetString("chkTelefonoDefecto.Properties.DisplayValueChecked")
        Me.chkTelefonoDefecto.Properties.DisplayValueGrayed = resources.GetString("chkTelefonoDefecto.Properties.DisplayValueGrayed")
        Me.chkTelefonoDefecto.Properties.DisplayValueUnchecked = resources.GetString("chkTelefonoDefecto.Properties.DisplayValueUnchecked")
        Me.chkTelefonoDefecto.StyleController = Me.LayoutControl1
        '
        'iStatus
        '
        Me.iStatus.AccessibleDescription = Nothing
        Me.iStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.iStatus, "iStatus")
        Me.iStatus.Name = "iStatus"
        Me.iStatus.StyleController = Me.LayoutControl1
        '
        'btnEditarContacto
        '
        Me.btnEditarContacto.AccessibleDescription = Nothing
        Me.btnEditarContacto.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEditarContacto, "btnEditarContacto")
        Me.btnEditarContacto.BackgroundImage = Nothing
        Me.btnEditarContacto.Name = "btnEditarContacto"
        Me.btnEditarContacto.StyleController = Me.LayoutControl1
        '
        'iFlotaContactName
        '
        resources.ApplyResources(Me.iFlotaContactName, "iFlotaContactName")
        Me.iFlotaContactName.BackgroundImage = Nothing
        Me.iFlotaContactName.EditValue = Nothing
        Me.iFlotaContactName.Name = "iFlotaContactName"
        Me.iFlotaContactName.Properties.AccessibleDescription = Nothing
        Me.iFlotaContactName.Properties.AccessibleName = Nothing
        Me.iFlotaContactName.Properties.AutoHeight = CType(resources.GetObject("iFlotaContactName.Properties.AutoHeight"), Boolean)
        Me.iFlotaContactName.Properties.Mask.AutoComplete = CType(resources.GetObject("iFlotaContactName.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFlotaContactName.Properties.Mask.BeepOnError = CType(resources.GetObject("iFlotaContactName.Properties.Mask.BeepOnError"), Boolean)
        Me.iFlotaContactName.Properties.Mask.EditMask = resources.GetString("iFlotaContactName.Properties.Mask.EditMask")
        Me.iFlotaContactName.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFlotaContactName.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFlotaContactName.Properties.Mask.MaskType = CType(resources.GetObject("iFlotaContactName.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFlotaContactName.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFlotaContactName.Properties.Mask.PlaceHolder"), Char)
        Me.iFlotaContactName.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFlotaContactName.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFlotaContactName.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFlotaContactName.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFlotaContactName.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFlotaContactName.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFlotaContactName.Properties.NullValuePrompt = resources.GetString("iFlotaContactName.Properties.NullValuePrompt")
        Me.iFlotaContactName.Properties.ReadOnly = True
        Me.iFlotaContactName.StyleController = Me.LayoutControl1
        '
        'iFlotaContactEMail
        '
        resources.ApplyResources(Me.iFlotaContactEMail, "iFlotaContactEMail")
        Me.iFlotaContactEMail.BackgroundImage = Nothing
        Me.iFlotaContactEMail.EditValue = Nothing
        Me.iFlotaContactEMail.Name = "iFlotaContactEMail"
        Me.iFlotaContactEMail.Properties.AccessibleDescription = Nothing
        Me.iFlotaContactEMail.Properties.AccessibleName = Nothing
        Me.iFlotaContactEMail.Properties.AutoHeight = CType(resources.GetObject("iFlotaContactEMail.Properties.AutoHeight"), Boolean)
        Me.iFlotaContactEMail.Properties.Mask.AutoComplete = CType(resources.GetObject("iFlotaContactEMail.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFlotaContactEMail.Properties.Mask.BeepOnError = CType(resources.GetObject("iFlotaContactEMail.Properties.Mask.BeepOnError"), Boolean)
        Me.iFlotaContactEMail.Properties.Mask.EditMask = resources.GetString("iFlotaContactEMail.Properties.Mask.EditMask")
        Me.iFlotaContactEMail.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFlotaContactEMail.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFlotaContactEMail.Properties.Mask.MaskType = CType(resources.GetObject("iFlotaContactEMail.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFlotaContactEMail.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFlotaContactEMail.Properties.Mask.PlaceHolder"), Char)
        Me.iFlotaContactEMail.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFlotaContactEMail.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFlotaContactEMail.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFlotaContactEMail.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFlotaContactEMail.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFlotaContactEMail.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFlotaContactEMail.Properties.NullValuePrompt = resources.GetString("iFlotaContactEMail.Properties.NullValuePrompt")
        Me.iFlotaContactEMail.Properties.ReadOnly = True
        Me.iFlotaContactEMail.StyleController = Me.LayoutControl1
        '
        'iFlotaContactPhoneNumber
        '
        resources.ApplyResources(Me.iFlotaContactPhoneNumber, "iFlotaContactPhoneNumber")
        Me.iFlotaContactPhoneNumber.BackgroundImage = Nothing
        Me.iFlotaContactPhoneNumber.EditValue = Nothing
        Me.iFlotaContactPhoneNumber.Name = "iFlotaContactPhoneNumber"
        Me.iFlotaContactPhoneNumber.Properties.AccessibleDescription = Nothing
        Me.iFlotaContactPhoneNumber.Properties.AccessibleName = Nothing
        Me.iFlotaContactPhoneNumber.Properties.AutoHeight = CType(resources.GetObject("iFlotaContactPhoneNumber.Properties.AutoHeight"), Boolean)
        Me.iFlotaContactPhoneNumber.Properties.Mask.AutoComplete = CType(resources.GetObject("iFlotaContactPhoneNumber.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFlotaContactPhoneNumber.Properties.Mask.BeepOnError = CType(resources.GetObject("iFlotaContactPhoneNumber.Properties.Mask.BeepOnError"), Boolean)
        Me.iFlotaContactPhoneNumber.Properties.Mask.EditMask = resources.GetString("iFlotaContactPhoneNumber.Properties.Mask.EditMask")
        Me.iFlotaContactPhoneNumber.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFlotaContactPhoneNumber.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFlotaContactPhoneNumber.Properties.Mask.MaskType = CType(resources.GetObject("iFlotaContactPhoneNumber.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFlotaContactPhoneNumber.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFlotaContactPhoneNumber.Properties.Mask.PlaceHolder"), Char)
        Me.iFlotaContactPhoneNumber.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFlotaContactPhoneNumber.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFlotaContactPhoneNumber.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFlotaContactPhoneNumber.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFlotaContactPhoneNumber.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFlotaContactPhoneNumber.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFlotaContactPhoneNumber.Properties.NullValuePrompt = resources.GetString("iFlotaContactPhoneNumber.Properties.NullValuePrompt")
        Me.iFlotaContactPhoneNumber.Properties.ReadOnly = True
        Me.iFlotaContactPhoneNumber.StyleController = Me.LayoutControl1
        '
        'cbFlotaContactCountry
        '
        resources.ApplyResources(Me.cbFlotaContactCountry, "cbFlotaContactCountry")
        Me.cbFlotaContactCountry.BackgroundImage = Nothing
        Me.cbFlotaContactCountry.EditValue = Nothing
        Me.cbFlotaContactCountry.Name = "cbFlotaContactCountry"
        Me.cbFlotaContactCountry.Properties.AccessibleDescription = Nothing
        Me.cbFlotaContactCountry.Properties.AccessibleName = Nothing
        Me.cbFlotaContactCountry.Properties.AutoHeight = CType(resources.GetObject("cbFlotaContactCountry.Properties.AutoHeight"), Boolean)
        Me.cbFlotaContactCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbFlotaContactCountry.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbFlotaContactCountry.Properties.GlyphAlignment = CType(resources.GetObject("cbFlotaContactCountry.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        CType(Me.cbFlotaContactCountry.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("cbFlotaContactCountry.Properties.NullValuePrompt")
        Me.cbFlotaContactCountry.Properties.ReadOnly = True
        Me.cbFlotaContactCountry.StyleController = Me.LayoutControl1
        '
        'rBtnEnviarResponsableFlota
        '
        Me.rBtnEnviarResponsableFlota.AccessibleDescription = Nothing
        Me.rBtnEnviarResponsableFlota.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnEnviarResponsableFlota, "rBtnEnviarResponsableFlota")
        Me.rBtnEnviarResponsableFlota.BackgroundImage = Nothing
        Me.rBtnEnviarResponsableFlota.Font = Nothing
        Me.rBtnEnviarResponsableFlota.Name = "rBtnEnviarResponsableFlota"
        Me.rBtnEnviarResponsableFlota.TabStop = True
        Me.rBtnEnviarResponsableFlota.UseVisualStyleBackColor = True
        '
        'rBtnEnviarAlConductor
        '
        Me.rBtnEnviarAlConductor.AccessibleDescription = Nothing
        Me.rBtnEnviarAlConductor.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnEnviarAlConductor, "rBtnEnviarAlConductor")
        Me.rBtnEnviarAlConductor.BackgroundImage = Nothing
        Me.rBtnEnviarAlConductor.Font = Nothing
        Me.rBtnEnviarAlConductor.Name = "rBtnEnviarAlConductor"
        Me.rBtnEnviarAlConductor.TabStop = True
        Me.rBtnEnviarAlConductor.UseVisualStyleBackColor = True
        '
        'rBtnNoEnviarAvisos
        '
        Me.rBtnNoEnviarAvisos.AccessibleDescription = Nothing
        Me.rBtnNoEnviarAvisos.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnNoEnviarAvisos, "rBtnNoEnviarAvisos")
        Me.rBtnNoEnviarAvisos.BackgroundImage = Nothing
        Me.rBtnNoEnviarAvisos.Font = Nothing
        Me.rBtnNoEnviarAvisos.Name = "rBtnNoEnviarAvisos"
        Me.rBtnNoEnviarAvisos.TabStop = True
        Me.rBtnNoEnviarAvisos.UseVisualStyleBackColor = True
        '
        'btnEditarFlota
        '
        Me.btnEditarFlota.AccessibleDescription = Nothing
        Me.btnEditarFlota.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEditarFlota, "btnEditarFlota")
        Me.btnEditarFlota.BackgroundImage = Nothing
        Me.btnEditarFlota.Name = "btnEditarFlota"
        Me.btnEditarFlota.StyleController = Me.LayoutControl1
        '
        'cbPaisTelefono
        '
        resources.ApplyResources(Me.cbPaisTelefono, "cbPaisTelefono")
        Me.cbPaisTelefono.BackgroundImage = Nothing
        Me.cbPaisTelefono.EditValue = Nothing
        Me.cbPaisTelefono.Name = "cbPaisTelefono"
        Me.cbPaisTelefono.Properties.AccessibleDescription = Nothing
        Me.cbPaisTelefono.Properties.AccessibleName = Nothing
        Me.cbPaisTelefono.Properties.AutoHeight = CType(resources.GetObject("cbPaisTelefono.Properties.AutoHeight"), Boolean)
        Me.cbPaisTelefono.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbPaisTelefono.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbPaisTelefono.Properties.GlyphAlignment = CType(resources.GetObject("cbPaisTelefono.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        CType(Me.cbPaisTelefono.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("cbPaisTelefono.Properties.NullValuePrompt")
        Me.cbPaisTelefono.StyleController = Me.LayoutControl1
        '
        'iCorreoE
        '
        resources.ApplyResources(Me.iCorreoE, "iCorreoE")
        Me.iCorreoE.BackgroundImage = Nothing
        Me.iCorreoE.EditValue = Nothing
        Me.iCorreoE.Name = "iCorreoE"
        Me.iCorreoE.Properties.AccessibleDescription = Nothing
        Me.iCorreoE.Properties.AccessibleName = Nothing
        Me.iCorreoE.Properties.AutoHeight = CType(resources.GetObject("iCorreoE.Properties.AutoHeight"), Boolean)
        Me.iCorreoE.Properties.Mask.AutoComplete = CType(resources.GetObject("iCorreoE.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCorreoE.Properties.Mask.BeepOnError = CType(resources.GetObject("iCorreoE.Properties.Mask.BeepOnError"), Boolean)
        Me.iCorreoE.Properties.Mask.EditMask = resources.GetString("iCorreoE.Properties.Mask.EditMask")
        Me.iCorreoE.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCorreoE.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCorreoE.Properties.Mask.MaskType = CType(resources.GetObject("iCorreoE.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCorreoE.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCorreoE.Properties.Mask.PlaceHolder"), Char)
        Me.iCorreoE.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCorreoE.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCorreoE.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCorreoE.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCorreoE.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCorreoE.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCorreoE.Properties.MaxLength = 50
        Me.iCorreoE.Properties.NullValuePrompt = resources.GetString("iCorreoE.Properties.NullValuePrompt")
        Me.iCorreoE.StyleController = Me.LayoutControl1
        '
        'iTelefono
        '
        resources.ApplyResources(Me.iTelefono, "iTelefono")
        Me.iTelefono.BackgroundImage = Nothing
        Me.iTelefono.EditValue = Nothing
        Me.iTelefono.Name = "iTelefono"
        Me.iTelefono.Properties.AccessibleDescription = Nothing
        Me.iTelefono.Properties.AccessibleName = Nothing
        Me.iTelefono.Properties.AutoHeight = CType(resources.GetObject("iTelefono.Properties.AutoHeight"), Boolean)
        Me.iTelefono.Properties.Mask.AutoComplete = CType(resources.GetObject("iTelefono.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iTelefono.Properties.Mask.BeepOnError = CType(resources.GetObject("iTelefono.Properties.Mask.BeepOnError"), Boolean)
        Me.iTelefono.Properties.Mask.EditMask = resources.GetString("iTelefono.Properties.Mask.EditMask")
        Me.iTelefono.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iTelefono.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iTelefono.Properties.Mask.MaskType = CType(resources.GetObject("iTelefono.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iTelefono.Properties.Mask.PlaceHolder = CType(resources.GetObject("iTelefono.Properties.Mask.PlaceHolder"), Char)
        Me.iTelefono.Properties.Mask.SaveLiteral = CType(resources.GetObject("iTelefono.Properties.Mask.SaveLiteral"), Boolean)
        Me.iTelefono.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iTelefono.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iTelefono.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iTelefono.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iTelefono.Properties.MaxLength = 9
        Me.iTelefono.Properties.NullValuePrompt = resources.GetString("iTelefono.Properties.NullValuePrompt")
        Me.iTelefono.StyleController = Me.LayoutControl1
        '
        'iComments
        '
        resources.ApplyResources(Me.iComments, "iComments")
        Me.iComments.BackgroundImage = Nothing
        Me.iComments.EditValue = Nothing
        Me.iComments.Name = "iComments"
        Me.iComments.Properties.AccessibleDescription = Nothing
        Me.iComments.Properties.AccessibleName = Nothing
        CType(Me.iComments.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iComments.Properties.NullValuePrompt")
        Me.iComments.StyleController = Me.LayoutControl1
        '
        'btnAccept
        '
        Me.btnAccept.AccessibleDescription = Nothing
        Me.btnAccept.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAccept, "btnAccept")
        Me.btnAccept.BackgroundImage = Nothing
        Me.btnAccept.Name = "btnAccept"
        Me.btnAccept.StyleController = Me.LayoutControl1
        '
        'btnDelete
        '
        Me.btnDelete.AccessibleDescription = Nothing
        Me.btnDelete.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.BackgroundImage = Nothing
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.StyleController = Me.LayoutControl1
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = Nothing
        Me.btnCancel.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.BackgroundImage = Nothing
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.StyleController = Me.LayoutControl1
        '
        'iCodigoExterno
        '
        resources.ApplyResources(Me.iCodigoExterno, "iCodigoExterno")
        Me.iCodigoExterno.BackgroundImage = Nothing
        Me.iCodigoExterno.EditValue = Nothing
        Me.iCodigoExterno.Name = "iCodigoExterno"
        Me.iCodigoExterno.Properties.AccessibleDescription = Nothing
        Me.iCodigoExterno.Properties.AccessibleName = Nothing
        Me.iCodigoExterno.Properties.AutoHeight = CType(resources.GetObject("iCodigoExterno.Properties.AutoHeight"), Boolean)
        Me.iCodigoExterno.Properties.Mask.AutoComplete = CType(resources.GetObject("iCodigoExterno.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCodigoExterno.Properties.Mask.BeepOnError = CType(resources.GetObject("iCodigoExterno.Properties.Mask.BeepOnError"), Boolean)
        Me.iCodigoExterno.Properties.Mask.EditMask = resources.GetString("iCodigoExterno.Properties.Mask.EditMask")
        Me.iCodigoExterno.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCodigoExterno.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCodigoExterno.Properties.Mask.MaskType = CType(resources.GetObject("iCodigoExterno.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCodigoExterno.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCodigoExterno.Properties.Mask.PlaceHolder"), Char)
        Me.iCodigoExterno.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCodigoExterno.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCodigoExterno.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCodigoExterno.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCodigoExterno.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCodigoExterno.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCodigoExterno.Properties.MaxLength = 15
        Me.iCodigoExterno.Properties.NullValuePrompt = resources.GetString("iCodigoExterno.Properties.NullValuePrompt")
        Me.iCodigoExterno.StyleController = Me.LayoutControl1
        '
        'iCompanyOutDate
        '
        resources.ApplyResources(Me.iCompanyOutDate, "iCompanyOutDate")
        Me.iCompanyOutDate.BackgroundImage = Nothing
        Me.iCompanyOutDate.EditValue = Nothing
        Me.iCompanyOutDate.Name = "iCompanyOutDate"
        Me.iCompanyOutDate.Properties.AccessibleDescription = Nothing
        Me.iCompanyOutDate.Properties.AccessibleName = Nothing
        Me.iCompanyOutDate.Properties.AutoHeight = CType(resources.GetObject("iCompanyOutDate.Properties.AutoHeight"), Boolean)
        Me.iCompanyOutDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iCompanyOutDate.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.AutoComplete = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.BeepOnError = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.BeepOnError"), Boolean)
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = resources.GetString("iCompanyOutDate.Properties.Mask.EditMask")
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.IgnoreMaskBlank"), Boolean)
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.PlaceHolder = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.PlaceHolder"), Char)
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.SaveLiteral = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.SaveLiteral"), Boolean)
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.ShowPlaceHolders"), Boolean)
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        CType(Me.iCompanyOutDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iCompanyOutDate.Properties.NullValuePrompt")
        Me.iCompanyOutDate.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iCompanyOutDate.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iCompanyOutDate.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.AutoComplete = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.BeepOnError = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = resources.GetString("iCompanyOutDate.Properties.VistaTimeProperties.Mask.EditMask")
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.PlaceHolder = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.SaveLiteral = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iCompanyOutDate.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iCompanyOutDate.StyleController = Me.LayoutControl1
        '
        'iCompanyInDate
        '
        resources.ApplyResources(Me.iCompanyInDate, "iCompanyInDate")
        Me.iCompanyInDate.BackgroundImage = Nothing
        Me.iCompanyInDate.EditValue = Nothing
        Me.iCompanyInDate.Name = "iCompanyInDate"
        Me.iCompanyInDate.Properties.AccessibleDescription = Nothing
        Me.iCompanyInDate.Properties.AccessibleName = Nothing
        Me.iCompanyInDate.Properties.AutoHeight = CType(resources.GetObject("iCompanyInDate.Properties.AutoHeight"), Boolean)
        Me.iCompanyInDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iCompanyInDate.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.AutoComplete = CType(resources.GetObject("iCompanyInDate.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.BeepOnError = CType(resources.GetObject("iCompanyInDate.Properties.Mask.BeepOnError"), Boolean)
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = resources.GetString("iCompanyInDate.Properties.Mask.EditMask")
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyInDate.Properties.Mask.IgnoreMaskBlank"), Boolean)
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = CType(resources.GetObject("iCompanyInDate.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.PlaceHolder = CType(resources.GetObject("iCompanyInDate.Properties.Mask.PlaceHolder"), Char)
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.SaveLiteral = CType(resources.GetObject("iCompanyInDate.Properties.Mask.SaveLiteral"), Boolean)
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyInDate.Properties.Mask.ShowPlaceHolders"), Boolean)
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyInDate.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        CType(Me.iCompanyInDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iCompanyInDate.Properties.NullValuePrompt")
        Me.iCompanyInDate.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iCompanyInDate.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iCompanyInDate.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iCompanyInDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.AutoComplete = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.BeepOnError = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = resources.GetString("iCompanyInDate.Properties.VistaTimeProperties.Mask.EditMask")
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.PlaceHolder = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.SaveLiteral = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iCompanyInDate.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iCompanyInDate.StyleController = Me.LayoutControl1
        '
        'iExpireDate
        '
        resources.ApplyResources(Me.iExpireDate, "iExpireDate")
        Me.iExpireDate.BackgroundImage = Nothing
        Me.iExpireDate.EditValue = Nothing
        Me.iExpireDate.Name = "iExpireDate"
        Me.iExpireDate.Properties.AccessibleDescription = Nothing
        Me.iExpireDate.Properties.AccessibleName = Nothing
        Me.iExpireDate.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iExpireDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.iExpireDate.Properties.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.iExpireDate.Properties.Appearance.Options.UseBackColor = True
        Me.iExpireDate.Properties.Appearance.Options.UseFont = True
        Me.iExpireDate.Properties.Appearance.Options.UseForeColor = True
        Me.iExpireDate.Properties.AutoHeight = CType(resources.GetObject("iExpireDate.Properties.AutoHeight"), Boolean)
        Me.iExpireDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iExpireDate.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.AutoComplete = CType(resources.GetObject("iExpireDate.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.BeepOnError = CType(resources.GetObject("iExpireDate.Properties.Mask.BeepOnError"), Boolean)
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = resources.GetString("iExpireDate.Properties.Mask.EditMask")
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.IgnoreMaskBlank = CType(resources.GetObject("iExpireDate.Properties.Mask.IgnoreMaskBlank"), Boolean)
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = CType(resources.GetObject("iExpireDate.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.PlaceHolder = CType(resources.GetObject("iExpireDate.Properties.Mask.PlaceHolder"), Char)
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.SaveLiteral = CType(resources.GetObject("iExpireDate.Properties.Mask.SaveLiteral"), Boolean)
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.ShowPlaceHolders = CType(resources.GetObject("iExpireDate.Properties.Mask.ShowPlaceHolders"), Boolean)
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iExpireDate.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        CType(Me.iExpireDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iExpireDate.Properties.NullValuePrompt")
        Me.iExpireDate.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iExpireDate.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iExpireDate.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iExpireDate.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iExpireDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.AutoComplete = CType(resources.GetObject("iExpireDate.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.BeepOnError = CType(resources.GetObject("iExpireDate.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = resources.GetString("iExpireDate.Properties.VistaTimeProperties.Mask.EditMask")
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.IgnoreMaskBlank = CType(resources.GetObject("iExpireDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = CType(resources.GetObject("iExpireDate.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.PlaceHolder = CType(resources.GetObject("iExpireDate.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.SaveLiteral = CType(resources.GetObject("iExpireDate.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.ShowPlaceHolders = CType(resources.GetObject("iExpireDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iExpireDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        CType(Me.iExpireDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iExpireDate.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iExpireDate.StyleController = Me.LayoutControl1
        '
        'iBirthDate
        '
        resources.ApplyResources(Me.iBirthDate, "iBirthDate")
        Me.iBirthDate.BackgroundImage = Nothing
        Me.iBirthDate.EditValue = Nothing
        Me.iBirthDate.Name = "iBirthDate"
        Me.iBirthDate.Properties.AccessibleDescription = Nothing
        Me.iBirthDate.Properties.AccessibleName = Nothing
        Me.iBirthDate.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iBirthDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.iBirthDate.Properties.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.iBirthDate.Properties.Appearance.Options.UseBackColor = True
        Me.iBirthDate.Properties.Appearance.Options.UseFont = True
        Me.iBirthDate.Properties.Appearance.Options.UseForeColor = True
        Me.iBirthDate.Properties.AutoHeight = CType(resources.GetObject("iBirthDate.Properties.AutoHeight"), Boolean)
        Me.iBirthDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iBirthDate.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.AutoComplete = CType(resources.GetObject("iBirthDate.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.BeepOnError = CType(resources.GetObject("iBirthDate.Properties.Mask.BeepOnError"), Boolean)
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = resources.GetString("iBirthDate.Properties.Mask.EditMask")
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.IgnoreMaskBlank = CType(resources.GetObject("iBirthDate.Properties.Mask.IgnoreMaskBlank"), Boolean)
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = CType(resources.GetObject("iBirthDate.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.PlaceHolder = CType(resources.GetObject("iBirthDate.Properties.Mask.PlaceHolder"), Char)
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.SaveLiteral = CType(resources.GetObject("iBirthDate.Properties.Mask.SaveLiteral"), Boolean)
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.ShowPlaceHolders = CType(resources.GetObject("iBirthDate.Properties.Mask.ShowPlaceHolders"), Boolean)
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iBirthDate.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        CType(Me.iBirthDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iBirthDate.Properties.NullValuePrompt")
        Me.iBirthDate.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iBirthDate.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iBirthDate.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iBirthDate.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iBirthDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.AutoComplete = CType(resources.GetObject("iBirthDate.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.BeepOnError = CType(resources.GetObject("iBirthDate.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.EditMask = resources.GetString("iBirthDate.Properties.VistaTimeProperties.Mask.EditMask")
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.IgnoreMaskBlank = CType(resources.GetObject("iBirthDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = CType(resources.GetObject("iBirthDate.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.PlaceHolder = CType(resources.GetObject("iBirthDate.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.SaveLiteral = CType(resources.GetObject("iBirthDate.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.ShowPlaceHolders = CType(resources.GetObject("iBirthDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iBirthDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        CType(Me.iBirthDate.Properties.VistaTimeProperties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("iBirthDate.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iBirthDate.StyleController = Me.LayoutControl1
        '
        'iCardNumber
        '
        resources.ApplyResources(Me.iCardNumber, "iCardNumber")
        Me.iCardNumber.BackgroundImage = Nothing
        Me.iCardNumber.EditValue = Nothing
        Me.iCardNumber.Name = "iCardNumber"
        Me.iCardNumber.Properties.AccessibleDescription = Nothing
        Me.iCardNumber.Properties.AccessibleName = Nothing
        Me.iCardNumber.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iCardNumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.iCardNumber.Properties.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.iCardNumber.Properties.Appearance.Options.UseBackColor = True
        Me.iCardNumber.Properties.Appearance.Options.UseFont = True
        Me.iCardNumber.Properties.Appearance.Options.UseForeColor = True
        Me.iCardNumber.Properties.AutoHeight = CType(resources.GetObject("iCardNumber.Properties.AutoHeight"), Boolean)
        Me.iCardNumber.Properties.Mask.AutoComplete = CType(resources.GetObject("iCardNumber.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCardNumber.Properties.Mask.BeepOnError = CType(resources.GetObject("iCardNumber.Properties.Mask.BeepOnError"), Boolean)
        Me.iCardNumber.Properties.Mask.EditMask = resources.GetString("iCardNumber.Properties.Mask.EditMask")
        Me.iCardNumber.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCardNumber.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCardNumber.Properties.Mask.MaskType = CType(resources.GetObject("iCardNumber.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCardNumber.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCardNumber.Properties.Mask.PlaceHolder"), Char)
        Me.iCardNumber.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCardNumber.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCardNumber.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCardNumber.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCardNumber.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCardNumber.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCardNumber.Properties.MaxLength = 14
        Me.iCardNumber.Properties.NullValuePrompt = resources.GetString("iCardNumber.Properties.NullValuePrompt")
        Me.iCardNumber.StyleController = Me.LayoutControl1
        '
        'iSurname
        '
        resources.ApplyResources(Me.iSurname, "iSurname")
        Me.iSurname.BackgroundImage = Nothing
        Me.iSurname.EditValue = Nothing
        Me.iSurname.Name = "iSurname"
        Me.iSurname.Properties.AccessibleDescription = Nothing
        Me.iSurname.Properties.AccessibleName = Nothing
        Me.iSurname.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iSurname.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.iSurname.Properties.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.iSurname.Properties.Appearance.Options.UseBackColor = True
        Me.iSurname.Properties.Appearance.Options.UseFont = True
        Me.iSurname.Properties.Appearance.Options.UseForeColor = True
        Me.iSurname.Properties.AutoHeight = CType(resources.GetObject("iSurname.Properties.AutoHeight"), Boolean)
        Me.iSurname.Properties.Mask.AutoComplete = CType(resources.GetObject("iSurname.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iSurname.Properties.Mask.BeepOnError = CType(resources.GetObject("iSurname.Properties.Mask.BeepOnError"), Boolean)
        Me.iSurname.Properties.Mask.EditMask = resources.GetString("iSurname.Properties.Mask.EditMask")
        Me.iSurname.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iSurname.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iSurname.Properties.Mask.MaskType = CType(resources.GetObject("iSurname.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iSurname.Properties.Mask.PlaceHolder = CType(resources.GetObject("iSurname.Properties.Mask.PlaceHolder"), Char)
        Me.iSurname.Properties.Mask.SaveLiteral = CType(resources.GetObject("iSurname.Properties.Mask.SaveLiteral"), Boolean)
        Me.iSurname.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iSurname.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iSurname.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iSurname.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iSurname.Properties.MaxLength = 35
        Me.iSurname.Properties.NullValuePrompt = resources.GetString("iSurname.Properties.NullValuePrompt")
        Me.iSurname.StyleController = Me.LayoutControl1
        '
        'iFirstNames
        '
        resources.ApplyResources(Me.iFirstNames, "iFirstNames")
        Me.iFirstNames.BackgroundImage = Nothing
        Me.iFirstNames.EditValue = Nothing
        Me.iFirstNames.Name = "iFirstNames"
        Me.iFirstNames.Properties.AccessibleDescription = Nothing
        Me.iFirstNames.Properties.AccessibleName = Nothing
        Me.iFirstNames.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.iFirstNames.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.iFirstNames.Properties.Appearance.ForeColor = System.Drawing.Color.SteelBlue
        Me.iFirstNames.Properties.Appearance.Options.UseBackColor = True
        Me.iFirstNames.Properties.Appearance.Options.UseFont = True
        Me.iFirstNames.Properties.Appearance.Options.UseForeColor = True
        Me.iFirstNames.Properties.AutoHeight = CType(resources.GetObject("iFirstNames.Properties.AutoHeight"), Boolean)
        Me.iFirstNames.Properties.Mask.AutoComplete = CType(resources.GetObject("iFirstNames.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFirstNames.Properties.Mask.BeepOnError = CType(resources.GetObject("iFirstNames.Properties.Mask.BeepOnError"), Boolean)
        Me.iFirstNames.Properties.Mask.EditMask = resources.GetString("iFirstNames.Properties.Mask.EditMask")
        Me.iFirstNames.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFirstNames.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFirstNames.Properties.Mask.MaskType = CType(resources.GetObject("iFirstNames.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFirstNames.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFirstNames.Properties.Mask.PlaceHolder"), Char)
        Me.iFirstNames.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFirstNames.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFirstNames.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFirstNames.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFirstNames.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFirstNames.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFirstNames.Properties.MaxLength = 35
        Me.iFirstNames.Properties.NullValuePrompt = resources.GetString("iFirstNames.Properties.NullValuePrompt")
        Me.iFirstNames.StyleController = Me.LayoutControl1
        '
        'cbFlotas
        '
        Me.cbFlotas.AllowDrop = True
        resources.ApplyResources(Me.cbFlotas, "cbFlotas")
        Me.cbFlotas.BackgroundImage = Nothing
        Me.cbFlotas.EditValue = Nothing
        Me.cbFlotas.Name = "cbFlotas"
        Me.cbFlotas.Properties.AccessibleDescription = Nothing
        Me.cbFlotas.Properties.AccessibleName = Nothing
        Me.cbFlotas.Properties.AutoHeight = CType(resources.GetObject("cbFlotas.Properties.AutoHeight"), Boolean)
        Me.cbFlotas.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbFlotas.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbFlotas.Properties.GlyphAlignment = CType(resources.GetObject("cbFlotas.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        CType(Me.cbFlotas.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).NullValuePrompt = resources.GetString("cbFlotas.Properties.NullValuePrompt")
        Me.cbFlotas.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutItem13, Me.LayoutControlGroup3, Me.LayoutControlItem1, Me.btnDeleteContainer, Me.LayoutControlItem10, Me.LayoutControlGroup4, Me.layoutAvisos, Me.LayoutControlItem18})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(599, 688)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutItem13
        '
        resources.ApplyResources(Me.LayoutItem13, "LayoutItem13")
        Me.LayoutItem13.Location = New System.Drawing.Point(100, 618)
        Me.LayoutItem13.Name = "LayoutItem13"
        Me.LayoutItem13.Size = New System.Drawing.Size(279, 33)
        Me.LayoutItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.LayoutControlItem7, Me.LayoutControlItem25})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(579, 140)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iFirstNames
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(555, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.iSurname
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(555, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iBirthDate
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(276, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iCardNumber
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(276, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.iExpireDate
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(276, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(279, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.iNAfiliacio
        resources.ApplyResources(Me.LayoutControlItem25, "LayoutControlItem25")
        Me.LayoutControlItem25.Location = New System.Drawing.Point(276, 0)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(279, 24)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.btnCancel
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(479, 618)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'btnDeleteContainer
        '
        Me.btnDeleteContainer.Control = Me.btnDelete
        resources.ApplyResources(Me.btnDeleteContainer, "btnDeleteContainer")
        Me.btnDeleteContainer.Location = New System.Drawing.Point(0, 618)
        Me.btnDeleteContainer.MaxSize = New System.Drawing.Size(100, 33)
        Me.btnDeleteContainer.MinSize = New System.Drawing.Size(100, 33)
        Me.btnDeleteContainer.Name = "btnDeleteContainer"
        Me.btnDeleteContainer.Size = New System.Drawing.Size(100, 33)
        Me.btnDeleteContainer.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.btnDeleteContainer.TextSize = New System.Drawing.Size(0, 0)
        Me.btnDeleteContainer.TextToControlDistance = 0
        Me.btnDeleteContainer.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.btnAccept
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(379, 618)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlGroup4
        '
        resources.ApplyResources(Me.LayoutControlGroup4, "LayoutControlGroup4")
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem12, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem2})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 442)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(579, 176)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.iCompanyInDate
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(276, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.iCodigoExterno
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(276, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.iCompanyOutDate
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(276, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(279, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cbFlotas
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(276, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(279, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iComments
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(555, 84)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(101, 13)
        '
        'layoutAvisos
        '
        resources.ApplyResources(Me.layoutAvisos, "layoutAvisos")
        Me.layoutAvisos.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem16, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem17, Me.LayoutControlItem22, Me.LayoutControlItem23, Me.layoutEditarFlota, Me.EmptySpaceItem3, Me.layoutEditarContacto, Me.LayoutControlItem24, Me.layoutTelefonoDefectoInfo})
        Me.layoutAvisos.Location = New System.Drawing.Point(0, 140)
        Me.layoutAvisos.Name = "layoutAvisos"
        Me.layoutAvisos.Size = New System.Drawing.Size(579, 302)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.rBtnNoEnviarAvisos
        resources.ApplyResources(Me.LayoutControlItem19, "LayoutControlItem19")
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(555, 29)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.rBtnEnviarAlConductor
        resources.ApplyResources(Me.LayoutControlItem20, "LayoutControlItem20")
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(555, 29)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.rBtnEnviarResponsableFlota
        resources.ApplyResources(Me.LayoutControlItem21, "LayoutControlItem21")
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 128)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(555, 29)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cbPaisTelefono
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 58)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(276, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.iTelefono
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(276, 58)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(279, 24)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.iCorreoE
        resources.ApplyResources(Me.LayoutControlItem14, "LayoutControlItem14")
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(555, 24)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cbFlotaContactCountry
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 181)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(276, 24)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.iFlotaContactPhoneNumber
        resources.ApplyResources(Me.LayoutControlItem17, "LayoutControlItem17")
        Me.LayoutControlItem17.Location = New System.Drawing.Point(276, 181)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(279, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.iFlotaContactEMail
        resources.ApplyResources(Me.LayoutControlItem22, "LayoutControlItem22")
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 205)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(555, 24)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(101, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.iFlotaContactName
        resources.ApplyResources(Me.LayoutControlItem23, "LayoutControlItem23")
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 157)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(555, 24)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(101, 13)
        '
        'layoutEditarFlota
        '
        Me.layoutEditarFlota.Control = Me.btnEditarFlota
        resources.ApplyResources(Me.layoutEditarFlota, "layoutEditarFlota")
        Me.layoutEditarFlota.Location = New System.Drawing.Point(451, 229)
        Me.layoutEditarFlota.MaxSize = New System.Drawing.Size(104, 29)
        Me.layoutEditarFlota.MinSize = New System.Drawing.Size(104, 29)
        Me.layoutEditarFlota.Name = "layoutEditarFlota"
        Me.layoutEditarFlota.Size = New System.Drawing.Size(104, 29)
        Me.layoutEditarFlota.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutEditarFlota.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutEditarFlota.TextToControlDistance = 0
        Me.layoutEditarFlota.TextVisible = False
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 229)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(342, 29)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutEditarContacto
        '
        Me.layoutEditarContacto.Control = Me.btnEditarContacto
        resources.ApplyResources(Me.layoutEditarContacto, "layoutEditarContacto")
        Me.layoutEditarContacto.Location = New System.Drawing.Point(342, 229)
        Me.layoutEditarContacto.MaxSize = New System.Drawing.Size(109, 29)
        Me.layoutEditarContacto.MinSize = New System.Drawing.Size(109, 29)
        Me.layoutEditarContacto.Name = "layoutEditarContacto"
        Me.layoutEditarContacto.Size = New System.Drawing.Size(109, 29)
        Me.layoutEditarContacto.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutEditarContacto.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutEditarContacto.TextToControlDistance = 0
        Me.layoutEditarContacto.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.chkTelefonoDefecto
        resources.ApplyResources(Me.LayoutControlItem24, "LayoutControlItem24")
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 82)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(277, 22)
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'layoutTelefonoDefectoInfo
        '
        Me.layoutTelefonoDefectoInfo.Control = Me.iTelefonoInfo
        resources.ApplyResources(Me.layoutTelefonoDefectoInfo, "layoutTelefonoDefectoInfo")
        Me.layoutTelefonoDefectoInfo.Location = New System.Drawing.Point(277, 82)
        Me.layoutTelefonoDefectoInfo.Name = "layoutTelefonoDefectoInfo"
        Me.layoutTelefonoDefectoInfo.Size = New System.Drawing.Size(278, 22)
        Me.layoutTelefonoDefectoInfo.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutTelefonoDefectoInfo.TextToControlDistance = 0
        Me.layoutTelefonoDefectoInfo.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.iStatus
        resources.ApplyResources(Me.LayoutControlItem18, "LayoutControlItem18")
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 651)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(579, 17)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'mantConductoresDetalle
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "mantConductoresDetalle"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iNAfiliacio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iTelefonoInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTelefonoDefecto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlotaContactName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlotaContactEMail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlotaContactPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFlotaContactCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbPaisTelefono.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCorreoE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iTelefono.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iComments.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCodigoExterno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyOutDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyInDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iExpireDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iExpireDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iBirthDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iBirthDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCardNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iSurname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFirstNames.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFlotas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDeleteContainer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutAvisos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutEditarFlota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutEditarContacto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutTelefonoDefectoInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
