Partial Class mantVehiculosDetalle
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantVehiculosDetalle))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.iStatus = New DevExpress.XtraEditors.LabelControl()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabPageDatosVehiculo = New DevExpress.XtraTab.XtraTabPage()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.iCompanyOutTimeLastLock = New DevExpress.XtraEditors.TextEdit()
        Me.iCompanyNameLastLock = New DevExpress.XtraEditors.TextEdit()
        Me.iCompanyInTimeLastLock = New DevExpress.XtraEditors.TextEdit()
        Me.iCompanyNumber14LastLock = New DevExpress.XtraEditors.TextEdit()
        Me.iInfoTelefonoBuzon = New DevExpress.XtraEditors.MemoEdit()
        Me.chkTelefonoBuzon = New DevExpress.XtraEditors.CheckEdit()
        Me.bindingSourceVehiculo = New System.Windows.Forms.BindingSource(Me.components)
        Me.rBtnNoEnviarAvisos = New System.Windows.Forms.RadioButton()
        Me.cbCountryPhone = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.iPhoneNumber = New DevExpress.XtraEditors.TextEdit()
        Me.iEMail = New DevExpress.XtraEditors.TextEdit()
        Me.btnEditarFlota = New DevExpress.XtraEditors.SimpleButton()
        Me.cbModelosRefrijeracion = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.rBtnEnviarVehiculo = New System.Windows.Forms.RadioButton()
        Me.rBtnEnviarResponsableFlota = New System.Windows.Forms.RadioButton()
        Me.iLastTransferDate = New DevExpress.XtraEditors.DateEdit()
        Me.iComments = New DevExpress.XtraEditors.MemoEdit()
        Me.iFlotaContactEMail = New DevExpress.XtraEditors.TextEdit()
        Me.iUpdateLastKm = New DevExpress.XtraEditors.DateEdit()
        Me.iCompanyOutDate = New DevExpress.XtraEditors.DateEdit()
        Me.btnEditarContacto = New DevExpress.XtraEditors.SimpleButton()
        Me.iCompanyInDate = New DevExpress.XtraEditors.DateEdit()
        Me.cbFlotaContactCountryPhone = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.iFlotaContactPhoneNumber = New DevExpress.XtraEditors.TextEdit()
        Me.iLastKm = New DevExpress.XtraEditors.SpinEdit()
        Me.iFlotaContactName = New DevExpress.XtraEditors.TextEdit()
        Me.chkIsDigital = New DevExpress.XtraEditors.CheckEdit()
        Me.iMatricula = New DevExpress.XtraEditors.TextEdit()
        Me.iExternalCode = New DevExpress.XtraEditors.TextEdit()
        Me.iBastidor = New DevExpress.XtraEditors.TextEdit()
        Me.cbModelosVehiculo = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cbFlotas = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.iManufacturerName = New DevExpress.XtraEditors.TextEdit()
        Me.iManufacturingDate = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layoutAvisos = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.layoutEditFlota = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutEditContacto = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutInfoTelefonoBuzon = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.tabPageRevisions = New DevExpress.XtraTab.XtraTabPage()
        Me.gridTiposRevision = New DevExpress.XtraGrid.GridControl()
        Me.gridViewTiposRevision = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colIsSelected = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNombre = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPeriodicidadRevisiones = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabPageHistorico = New DevExpress.XtraTab.XtraTabPage()
        Me.gridHistoricoRevisiones = New DevExpress.XtraGrid.GridControl()
        Me.gridViewHistoricoRevisiones = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTipoRevision = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colObservaciones = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFechaUltimaRevision = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colKmsUltimaRevision = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.bindingSourceTipoRevision = New System.Windows.Forms.BindingSource(Me.components)
        Me.bindingSourceRevision = New System.Windows.Forms.BindingSource(Me.components)
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tabPageDatosVehiculo.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.iCompanyOutTimeLastLock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyNameLastLock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyInTimeLastLock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyNumber14LastLock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iInfoTelefonoBuzon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTelefonoBuzon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceVehiculo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCountryPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iEMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbModelosRefrijeracion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iLastTransferDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iLastTransferDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iComments.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlotaContactEMail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUpdateLastKm.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iUpdateLastKm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyOutDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iCompanyInDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFlotaContactCountryPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlotaContactPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iLastKm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlotaContactName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsDigital.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iMatricula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iExternalCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iBastidor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbModelosVehiculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFlotas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iManufacturerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iManufacturingDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iManufacturingDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutAvisos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutEditFlota, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutEditContacto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutInfoTelefonoBuzon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPageRevisions.SuspendLayout()
        CType(Me.gridTiposRevision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewTiposRevision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPageHistorico.SuspendLayout()
        CType(Me.gridHistoricoRevisiones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewHistoricoRevisiones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceTipoRevision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceRevision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.iStatus)
        Me.LayoutControl1.Controls.Add(Me.btnClose)
        Me.LayoutControl1.Controls.Add(Me.btnSave)
        Me.LayoutControl1.Controls.Add(Me.btnDelete)
        Me.LayoutControl1.Controls.Add(Me.XtraTabControl1)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iStatus
        '
        Me.iStatus.AccessibleDescription = Nothing
        Me.iStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.iStatus, "iStatus")
        Me.iStatus.Name = "iStatus"
        Me.iStatus.StyleController = Me.LayoutControl1
        '
        'btnClose
        '
        Me.btnClose.AccessibleDescription = Nothing
        Me.btnClose.AccessibleName = Nothing
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.BackgroundImage = Nothing
        Me.btnClose.Name = "btnClose"
        Me.btnClose.StyleController = Me.LayoutControl1
        '
        'btnSave
        '
        Me.btnSave.AccessibleDescription = Nothing
        Me.btnSave.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.BackgroundImage = Nothing
        Me.btnSave.Name = "btnSave"
        Me.btnSave.StyleController = Me.LayoutControl1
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
        'XtraTabControl1
        '
        Me.XtraTabControl1.AccessibleDescription = Nothing
        Me.XtraTabControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.XtraTabControl1, "XtraTabControl1")
        Me.XtraTabControl1.BackgroundImage = Nothing
        Me.XtraTabControl1.Font = Nothing
        Me.XtraTabControl1.Images = Nothing
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabPageDatosVehiculo
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabPageDatosVehiculo, Me.tabPageRevisions, Me.tabPageHistorico})
        '
        'tabPageDatosVehiculo
        '
        Me.tabPageDatosVehiculo.AccessibleDescription = Nothing
        Me.tabPageDatosVehiculo.AccessibleName = Nothing
        resources.ApplyResources(Me.tabPageDatosVehiculo, "tabPageDatosVehiculo")
        Me.tabPageDatosVehiculo.BackgroundImage = Nothing
        Me.tabPageDatosVehiculo.Controls.Add(Me.LayoutControl2)
        Me.tabPageDatosVehiculo.Font = Nothing
        Me.tabPageDatosVehiculo.Name = "tabPageDatosVehiculo"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.AccessibleDescription = Nothing
        Me.LayoutControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl2, "LayoutControl2")
        Me.LayoutControl2.BackgroundImage = Nothing
        Me.LayoutControl2.Controls.Add(Me.iCompanyOutTimeLastLock)
        Me.LayoutControl2.Controls.Add(Me.iCompanyNameLastLock)
        Me.LayoutControl2.Controls.Add(Me.iCompanyInTimeLastLock)
        Me.LayoutControl2.Controls.Add(Me.iCompanyNumber14LastLock)
        Me.LayoutControl2.Controls.Add(Me.iInfoTelefonoBuzon)
        Me.LayoutControl2.Controls.Add(Me.chkTelefonoBuzon)
        Me.LayoutControl2.Controls.Add(Me.rBtnNoEnviarAvisos)
        Me.LayoutControl2.Controls.Add(Me.cbCountryPhone)
        Me.LayoutControl2.Controls.Add(Me.iPhoneNumber)
        Me.LayoutControl2.Controls.Add(Me.iEMail)
        Me.LayoutControl2.Controls.Add(Me.btnEditarFlota)
        Me.LayoutControl2.Controls.Add(Me.cbModelosRefrijeracion)
        Me.LayoutControl2.Controls.Add(Me.rBtnEnviarVehiculo)
        Me.LayoutControl2.Controls.Add(Me.rBtnEnviarResponsableFlota)
        Me.LayoutControl2.Controls.Add(Me.iLastTransferDate)
        Me.LayoutControl2.Controls.Add(Me.iComments)
        Me.LayoutControl2.Controls.Add(Me.iFlotaContactEMail)
        Me.LayoutControl2.Controls.Add(Me.iUpdateLastKm)
        Me.LayoutControl2.Controls.Add(Me.iCompanyOutDate)
        Me.LayoutControl2.Controls.Add(Me.btnEditarContacto)
        Me.LayoutControl2.Controls.Add(Me.iCompanyInDate)
        Me.LayoutControl2.Controls.Add(Me.cbFlotaContactCountryPhone)
        Me.LayoutControl2.Controls.Add(Me.iFlotaContactPhoneNumber)
        Me.LayoutControl2.Controls.Add(Me.iLastKm)
        Me.LayoutControl2.Controls.Add(Me.iFlotaContactName)
        Me.LayoutControl2.Controls.Add(Me.chkIsDigital)
        Me.LayoutControl2.Controls.Add(Me.iMatricula)
        Me.LayoutControl2.Controls.Add(Me.iExternalCode)
        Me.LayoutControl2.Controls.Add(Me.iBastidor)
        Me.LayoutControl2.Controls.Add(Me.cbModelosVehiculo)
        Me.LayoutControl2.Controls.Add(Me.cbFlotas)
        Me.LayoutControl2.Controls.Add(Me.iManufacturerName)
        Me.LayoutControl2.Controls.Add(Me.iManufacturingDate)
        Me.LayoutControl2.Font = Nothing
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup3
        '
        'iCompanyOutTimeLastLock
        '
        resources.ApplyResources(Me.iCompanyOutTimeLastLock, "iCompanyOutTimeLastLock")
        Me.iCompanyOutTimeLastLock.BackgroundImage = Nothing
        Me.iCompanyOutTimeLastLock.EditValue = Nothing
        Me.iCompanyOutTimeLastLock.Name = "iCompanyOutTimeLastLock"
        Me.iCompanyOutTimeLastLock.Properties.AccessibleDescription = Nothing
        Me.iCompanyOutTimeLastLock.Properties.AccessibleName = Nothing
        Me.iCompanyOutTimeLastLock.Properties.AutoHeight = CType(resources.GetObject("iCompanyOutTimeLastLock.Properties.AutoHeight"), Boolean)
        Me.iCompanyOutTimeLastLock.Properties.Mask.AutoComplete = CType(resources.GetObject("iCompanyOutTimeLastLock.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCompanyOutTimeLastLock.Properties.Mask.BeepOnError = CType(resources.GetObject("iCompanyOutTimeLastLock.Properties.Mask.BeepOnError"), Boolean)
        Me.iCompanyOutTimeLastLock.Properties.Mask.EditMask = resources.GetString("iCompanyOutTimeLastLock.Properties.Mask.EditMask")
        Me.iCompanyOutTimeLastLock.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyOutTimeLastLock.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCompanyOutTimeLastLock.Properties.Mask.MaskType = CType(resources.GetObject("iCompanyOutTimeLastLock.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCompanyOutTimeLastLock.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCompanyOutTimeLastLock.Properties.Mask.PlaceHolder"), Char)
        Me.iCompanyOutTimeLastLock.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCompanyOutTimeLastLock.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCompanyOutTimeLastLock.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyOutTimeLastLock.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCompanyOutTimeLastLock.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyOutTimeLastLock.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCompanyOutTimeLastLock.Properties.NullValuePrompt = resources.GetString("iCompanyOutTimeLastLock.Properties.NullValuePrompt")
        Me.iCompanyOutTimeLastLock.StyleController = Me.LayoutControl2
        '
        'iCompanyNameLastLock
        '
        resources.ApplyResources(Me.iCompanyNameLastLock, "iCompanyNameLastLock")
        Me.iCompanyNameLastLock.BackgroundImage = Nothing
        Me.iCompanyNameLastLock.EditValue = Nothing
        Me.iCompanyNameLastLock.Name = "iCompanyNameLastLock"
        Me.iCompanyNameLastLock.Properties.AccessibleDescription = Nothing
        Me.iCompanyNameLastLock.Properties.AccessibleName = Nothing
        Me.iCompanyNameLastLock.Properties.AutoHeight = CType(resources.GetObject("iCompanyNameLastLock.Properties.AutoHeight"), Boolean)
        Me.iCompanyNameLastLock.Properties.Mask.AutoComplete = CType(resources.GetObject("iCompanyNameLastLock.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCompanyNameLastLock.Properties.Mask.BeepOnError = CType(resources.GetObject("iCompanyNameLastLock.Properties.Mask.BeepOnError"), Boolean)
        Me.iCompanyNameLastLock.Properties.Mask.EditMask = resources.GetString("iCompanyNameLastLock.Properties.Mask.EditMask")
        Me.iCompanyNameLastLock.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyNameLastLock.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCompanyNameLastLock.Properties.Mask.MaskType = CType(resources.GetObject("iCompanyNameLastLock.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCompanyNameLastLock.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCompanyNameLastLock.Properties.Mask.PlaceHolder"), Char)
        Me.iCompanyNameLastLock.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCompanyNameLastLock.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCompanyNameLastLock.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyNameLastLock.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCompanyNameLastLock.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyNameLastLock.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCompanyNameLastLock.Properties.NullValuePrompt = resources.GetString("iCompanyNameLastLock.Properties.NullValuePrompt")
        Me.iCompanyNameLastLock.StyleController = Me.LayoutControl2
        '
        'iCompanyInTimeLastLock
        '
        resources.ApplyResources(Me.iCompanyInTimeLastLock, "iCompanyInTimeLastLock")
        Me.iCompanyInTimeLastLock.BackgroundImage = Nothing
        Me.iCompanyInTimeLastLock.EditValue = Nothing
        Me.iCompanyInTimeLastLock.Name = "iCompanyInTimeLastLock"
        Me.iCompanyInTimeLastLock.Properties.AccessibleDescription = Nothing
        Me.iCompanyInTimeLastLock.Properties.AccessibleName = Nothing
        Me.iCompanyInTimeLastLock.Properties.AutoHeight = CType(resources.GetObject("iCompanyInTimeLastLock.Properties.AutoHeight"), Boolean)
        Me.iCompanyInTimeLastLock.Properties.Mask.AutoComplete = CType(resources.GetObject("iCompanyInTimeLastLock.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCompanyInTimeLastLock.Properties.Mask.BeepOnError = CType(resources.GetObject("iCompanyInTimeLastLock.Properties.Mask.BeepOnError"), Boolean)
        Me.iCompanyInTimeLastLock.Properties.Mask.EditMask = resources.GetString("iCompanyInTimeLastLock.Properties.Mask.EditMask")
        Me.iCompanyInTimeLastLock.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyInTimeLastLock.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCompanyInTimeLastLock.Properties.Mask.MaskType = CType(resources.GetObject("iCompanyInTimeLastLock.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCompanyInTimeLastLock.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCompanyInTimeLastLock.Properties.Mask.PlaceHolder"), Char)
        Me.iCompanyInTimeLastLock.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCompanyInTimeLastLock.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCompanyInTimeLastLock.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyInTimeLastLock.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCompanyInTimeLastLock.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyInTimeLastLock.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCompanyInTimeLastLock.Properties.NullValuePrompt = resources.GetString("iCompanyInTimeLastLock.Properties.NullValuePrompt")
        Me.iCompanyInTimeLastLock.StyleController = Me.LayoutControl2
        '
        'iCompanyNumber14LastLock
        '
        resources.ApplyResources(Me.iCompanyNumber14LastLock, "iCompanyNumber14LastLock")
        Me.iCompanyNumber14LastLock.BackgroundImage = Nothing
        Me.iCompanyNumber14LastLock.EditValue = Nothing
        Me.iCompanyNumber14LastLock.Name = "iCompanyNumber14LastLock"
        Me.iCompanyNumber14LastLock.Properties.AccessibleDescription = Nothing
        Me.iCompanyNumber14LastLock.Properties.AccessibleName = Nothing
        Me.iCompanyNumber14LastLock.Properties.AutoHeight = CType(resources.GetObject("iCompanyNumber14LastLock.Properties.AutoHeight"), Boolean)
        Me.iCompanyNumber14LastLock.Properties.Mask.AutoComplete = CType(resources.GetObject("iCompanyNumber14LastLock.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCompanyNumber14LastLock.Properties.Mask.BeepOnError = CType(resources.GetObject("iCompanyNumber14LastLock.Properties.Mask.BeepOnError"), Boolean)
        Me.iCompanyNumber14LastLock.Properties.Mask.EditMask = resources.GetString("iCompanyNumber14LastLock.Properties.Mask.EditMask")
        Me.iCompanyNumber14LastLock.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyNumber14LastLock.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCompanyNumber14LastLock.Properties.Mask.MaskType = CType(resources.GetObject("iCompanyNumber14LastLock.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCompanyNumber14LastLock.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCompanyNumber14LastLock.Properties.Mask.PlaceHolder"), Char)
        Me.iCompanyNumber14LastLock.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCompanyNumber14LastLock.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCompanyNumber14LastLock.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyNumber14LastLock.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCompanyNumber14LastLock.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyNumber14LastLock.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCompanyNumber14LastLock.Properties.NullValuePrompt = resources.GetString("iCompanyNumber14LastLock.Properties.NullValuePrompt")
        Me.iCompanyNumber14LastLock.StyleController = Me.LayoutControl2
        '
        'iInfoTelefonoBuzon
        '
        resources.ApplyResources(Me.iInfoTelefonoBuzon, "iInfoTelefonoBuzon")
        Me.iInfoTelefonoBuzon.BackgroundImage = Nothing
        Me.iInfoTelefonoBuzon.EditValue = Nothing
        Me.iInfoTelefonoBuzon.Name = "iInfoTelefonoBuzon"
        Me.iInfoTelefonoBuzon.Properties.AccessibleDescription = Nothing
        Me.iInfoTelefonoBuzon.Properties.AccessibleName = Nothing
        Me.iInfoTelefonoBuzon.Properties.Appearance.BackColor = System.Drawing.Color.Ivory
        Me.iInfoTelefonoBuzon.Properties.Appearance.Options.UseBackColor = True
        Me.iInfoTelefonoBuzon.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.iInfoTelefonoBuzon.Properties.NullValuePrompt = resources.GetString("iInfoTelefonoBuzon.Properties.NullValuePrompt")
        Me.iInfoTelefonoBuzon.Properties.ReadOnly = True
        Me.iInfoTelefonoBuzon.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.iInfoTelefonoBuzon.StyleController = Me.LayoutControl2
        '
        'chkTelefonoBuzon
        '
        resources.ApplyResources(Me.chkTelefonoBuzon, "chkTelefonoBuzon")
        Me.chkTelefonoBuzon.BackgroundImage = Nothing
        Me.chkTelefonoBuzon.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceVehiculo, "SendAvisosWithJokerPhone", True))
        Me.chkTelefonoBuzon.Name = "chkTelefonoBuzon"
        Me.chkTelefonoBuzon.Properties.AccessibleDescription = Nothing
        Me.chkTelefonoBuzon.Properties.AccessibleName = Nothing
        Me.chkTelefonoBuzon.Properties.AutoHeight = CType(resources.GetObject("chkTelefonoBuzon.Properties.AutoHeight"), Boolean)
        Me.chkTelefonoBuzon.Properties.Caption = resources.GetString("chkTelefonoBuzon.Properties.Caption")
        Me.chkTelefonoBuzon.Properties.DisplayValueChecked = resources.GetString("chkTelefonoBuzon.Properties.DisplayValueChecked")
        Me.chkTelefonoBuzon.Properties.DisplayValueGrayed = resources.GetString("chkTelefonoBuzon.Properties.DisplayValueGrayed")
        Me.chkTelefonoBuzon.Properties.DisplayValueUnchecked = resources.GetString("chkTelefonoBuzon.Properties.DisplayValueUnchecked")
        Me.chkTelefonoBuzon.StyleController = Me.LayoutControl2
        '
        'bindingSourceVehiculo
        '
        Me.bindingSourceVehiculo.AllowNew = False
        Me.bindingSourceVehiculo.DataSource = GetType(DigitalData.Dominio.Vehiculo)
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
        'cbCountryPhone
        '
        resources.ApplyResources(Me.cbCountryPhone, "cbCountryPhone")
        Me.cbCountryPhone.BackgroundImage = Nothing
        Me.cbCountryPhone.EditValue = Nothing
        Me.cbCountryPhone.Name = "cbCountryPhone"
        Me.cbCountryPhone.Properties.AccessibleDescription = Nothing
        Me.cbCountryPhone.Properties.AccessibleName = Nothing
        Me.cbCountryPhone.Properties.AutoHeight = CType(resources.GetObject("cbCountryPhone.Properties.AutoHeight"), Boolean)
        Me.cbCountryPhone.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbCountryPhone.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbCountryPhone.Properties.GlyphAlignment = CType(resources.GetObject("cbCountryPhone.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbCountryPhone.Properties.NullValuePrompt = resources.GetString("cbCountryPhone.Properties.NullValuePrompt")
        Me.cbCountryPhone.StyleController = Me.LayoutControl2
        '
        'iPhoneNumber
        '
        resources.ApplyResources(Me.iPhoneNumber, "iPhoneNumber")
        Me.iPhoneNumber.BackgroundImage = Nothing
        Me.iPhoneNumber.EditValue = Nothing
        Me.iPhoneNumber.Name = "iPhoneNumber"
        Me.iPhoneNumber.Properties.AccessibleDescription = Nothing
        Me.iPhoneNumber.Properties.AccessibleName = Nothing
        Me.iPhoneNumber.Properties.AutoHeight = CType(resources.GetObject("iPhoneNumber.Properties.AutoHeight"), Boolean)
        Me.iPhoneNumber.Properties.Mask.AutoComplete = CType(resources.GetObject("iPhoneNumber.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iPhoneNumber.Properties.Mask.BeepOnError = CType(resources.GetObject("iPhoneNumber.Properties.Mask.BeepOnError"), Boolean)
        Me.iPhoneNumber.Properties.Mask.EditMask = resources.GetString("iPhoneNumber.Properties.Mask.EditMask")
        Me.iPhoneNumber.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iPhoneNumber.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iPhoneNumber.Properties.Mask.MaskType = CType(resources.GetObject("iPhoneNumber.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iPhoneNumber.Properties.Mask.PlaceHolder = CType(resources.GetObject("iPhoneNumber.Properties.Mask.PlaceHolder"), Char)
        Me.iPhoneNumber.Properties.Mask.SaveLiteral = CType(resources.GetObject("iPhoneNumber.Properties.Mask.SaveLiteral"), Boolean)
        Me.iPhoneNumber.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iPhoneNumber.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iPhoneNumber.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iPhoneNumber.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iPhoneNumber.Properties.MaxLength = 9
        Me.iPhoneNumber.Properties.NullValuePrompt = resources.GetString("iPhoneNumber.Properties.NullValuePrompt")
        Me.iPhoneNumber.StyleController = Me.LayoutControl2
        '
        'iEMail
        '
        resources.ApplyResources(Me.iEMail, "iEMail")
        Me.iEMail.BackgroundImage = Nothing
        Me.iEMail.EditValue = Nothing
        Me.iEMail.Name = "iEMail"
        Me.iEMail.Properties.AccessibleDescription = Nothing
        Me.iEMail.Properties.AccessibleName = Nothing
        Me.iEMail.Properties.AutoHeight = CType(resources.GetObject("iEMail.Properties.AutoHeight"), Boolean)
        Me.iEMail.Properties.Mask.AutoComplete = CType(resources.GetObject("iEMail.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iEMail.Properties.Mask.BeepOnError = CType(resources.GetObject("iEMail.Properties.Mask.BeepOnError"), Boolean)
        Me.iEMail.Properties.Mask.EditMask = resources.GetString("iEMail.Properties.Mask.EditMask")
        Me.iEMail.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iEMail.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iEMail.Properties.Mask.MaskType = CType(resources.GetObject("iEMail.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iEMail.Properties.Mask.PlaceHolder = CType(resources.GetObject("iEMail.Properties.Mask.PlaceHolder"), Char)
        Me.iEMail.Properties.Mask.SaveLiteral = CType(resources.GetObject("iEMail.Properties.Mask.SaveLiteral"), Boolean)
        Me.iEMail.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iEMail.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iEMail.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iEMail.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iEMail.Properties.MaxLength = 50
        Me.iEMail.Properties.NullValuePrompt = resources.GetString("iEMail.Properties.NullValuePrompt")
        Me.iEMail.StyleController = Me.LayoutControl2
        '
        'btnEditarFlota
        '
        Me.btnEditarFlota.AccessibleDescription = Nothing
        Me.btnEditarFlota.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEditarFlota, "btnEditarFlota")
        Me.btnEditarFlota.BackgroundImage = Nothing
        Me.btnEditarFlota.Name = "btnEditarFlota"
        Me.btnEditarFlota.StyleController = Me.LayoutControl2
        '
        'cbModelosRefrijeracion
        '
        resources.ApplyResources(Me.cbModelosRefrijeracion, "cbModelosRefrijeracion")
        Me.cbModelosRefrijeracion.BackgroundImage = Nothing
        Me.cbModelosRefrijeracion.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceVehiculo, "IdModeloRefrijeracion", True))
        Me.cbModelosRefrijeracion.EditValue = Nothing
        Me.cbModelosRefrijeracion.Name = "cbModelosRefrijeracion"
        Me.cbModelosRefrijeracion.Properties.AccessibleDescription = Nothing
        Me.cbModelosRefrijeracion.Properties.AccessibleName = Nothing
        Me.cbModelosRefrijeracion.Properties.AutoHeight = CType(resources.GetObject("cbModelosRefrijeracion.Properties.AutoHeight"), Boolean)
        Me.cbModelosRefrijeracion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbModelosRefrijeracion.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbModelosRefrijeracion.Properties.GlyphAlignment = CType(resources.GetObject("cbModelosRefrijeracion.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbModelosRefrijeracion.Properties.NullValuePrompt = resources.GetString("cbModelosRefrijeracion.Properties.NullValuePrompt")
        Me.cbModelosRefrijeracion.StyleController = Me.LayoutControl2
        '
        'rBtnEnviarVehiculo
        '
        Me.rBtnEnviarVehiculo.AccessibleDescription = Nothing
        Me.rBtnEnviarVehiculo.AccessibleName = Nothing
        resources.ApplyResources(Me.rBtnEnviarVehiculo, "rBtnEnviarVehiculo")
        Me.rBtnEnviarVehiculo.BackgroundImage = Nothing
        Me.rBtnEnviarVehiculo.Font = Nothing
        Me.rBtnEnviarVehiculo.Name = "rBtnEnviarVehiculo"
        Me.rBtnEnviarVehiculo.TabStop = True
        Me.rBtnEnviarVehiculo.UseVisualStyleBackColor = True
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
        'iLastTransferDate
        '
        resources.ApplyResources(Me.iLastTransferDate, "iLastTransferDate")
        Me.iLastTransferDate.BackgroundImage = Nothing
        Me.iLastTransferDate.EditValue = Nothing
        Me.iLastTransferDate.Name = "iLastTransferDate"
        Me.iLastTransferDate.Properties.AccessibleDescription = Nothing
        Me.iLastTransferDate.Properties.AccessibleName = Nothing
        Me.iLastTransferDate.Properties.AutoHeight = CType(resources.GetObject("iLastTransferDate.Properties.AutoHeight"), Boolean)
        Me.iLastTransferDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iLastTransferDate.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iLastTransferDate.Properties.Mask.AutoComplete = CType(resources.GetObject("iLastTransferDate.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iLastTransferDate.Properties.Mask.BeepOnError = CType(resources.GetObject("iLastTransferDate.Properties.Mask.BeepOnError"), Boolean)
        Me.iLastTransferDate.Properties.Mask.EditMask = resources.GetString("iLastTransferDate.Properties.Mask.EditMask")
        Me.iLastTransferDate.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iLastTransferDate.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iLastTransferDate.Properties.Mask.MaskType = CType(resources.GetObject("iLastTransferDate.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iLastTransferDate.Properties.Mask.PlaceHolder = CType(resources.GetObject("iLastTransferDate.Properties.Mask.PlaceHolder"), Char)
        Me.iLastTransferDate.Properties.Mask.SaveLiteral = CType(resources.GetObject("iLastTransferDate.Properties.Mask.SaveLiteral"), Boolean)
        Me.iLastTransferDate.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iLastTransferDate.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iLastTransferDate.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iLastTransferDate.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iLastTransferDate.Properties.NullValuePrompt = resources.GetString("iLastTransferDate.Properties.NullValuePrompt")
        Me.iLastTransferDate.Properties.ReadOnly = True
        Me.iLastTransferDate.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iLastTransferDate.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iLastTransferDate.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iLastTransferDate.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iLastTransferDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iLastTransferDate.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iLastTransferDate.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iLastTransferDate.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iLastTransferDate.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iLastTransferDate.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iLastTransferDate.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iLastTransferDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iLastTransferDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iLastTransferDate.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iLastTransferDate.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iLastTransferDate.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iLastTransferDate.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iLastTransferDate.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iLastTransferDate.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iLastTransferDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iLastTransferDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iLastTransferDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iLastTransferDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iLastTransferDate.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iLastTransferDate.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iLastTransferDate.StyleController = Me.LayoutControl2
        '
        'iComments
        '
        resources.ApplyResources(Me.iComments, "iComments")
        Me.iComments.BackgroundImage = Nothing
        Me.iComments.EditValue = Nothing
        Me.iComments.Name = "iComments"
        Me.iComments.Properties.AccessibleDescription = Nothing
        Me.iComments.Properties.AccessibleName = Nothing
        Me.iComments.Properties.NullValuePrompt = resources.GetString("iComments.Properties.NullValuePrompt")
        Me.iComments.StyleController = Me.LayoutControl2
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
        Me.iFlotaContactEMail.StyleController = Me.LayoutControl2
        '
        'iUpdateLastKm
        '
        resources.ApplyResources(Me.iUpdateLastKm, "iUpdateLastKm")
        Me.iUpdateLastKm.BackgroundImage = Nothing
        Me.iUpdateLastKm.EditValue = Nothing
        Me.iUpdateLastKm.Name = "iUpdateLastKm"
        Me.iUpdateLastKm.Properties.AccessibleDescription = Nothing
        Me.iUpdateLastKm.Properties.AccessibleName = Nothing
        Me.iUpdateLastKm.Properties.AutoHeight = CType(resources.GetObject("iUpdateLastKm.Properties.AutoHeight"), Boolean)
        Me.iUpdateLastKm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iUpdateLastKm.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iUpdateLastKm.Properties.Mask.AutoComplete = CType(resources.GetObject("iUpdateLastKm.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUpdateLastKm.Properties.Mask.BeepOnError = CType(resources.GetObject("iUpdateLastKm.Properties.Mask.BeepOnError"), Boolean)
        Me.iUpdateLastKm.Properties.Mask.EditMask = resources.GetString("iUpdateLastKm.Properties.Mask.EditMask")
        Me.iUpdateLastKm.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUpdateLastKm.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUpdateLastKm.Properties.Mask.MaskType = CType(resources.GetObject("iUpdateLastKm.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUpdateLastKm.Properties.Mask.PlaceHolder = CType(resources.GetObject("iUpdateLastKm.Properties.Mask.PlaceHolder"), Char)
        Me.iUpdateLastKm.Properties.Mask.SaveLiteral = CType(resources.GetObject("iUpdateLastKm.Properties.Mask.SaveLiteral"), Boolean)
        Me.iUpdateLastKm.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUpdateLastKm.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUpdateLastKm.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUpdateLastKm.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUpdateLastKm.Properties.NullValuePrompt = resources.GetString("iUpdateLastKm.Properties.NullValuePrompt")
        Me.iUpdateLastKm.Properties.ReadOnly = True
        Me.iUpdateLastKm.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iUpdateLastKm.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iUpdateLastKm.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iUpdateLastKm.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iUpdateLastKm.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iUpdateLastKm.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iUpdateLastKm.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iUpdateLastKm.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iUpdateLastKm.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iUpdateLastKm.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iUpdateLastKm.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iUpdateLastKm.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iUpdateLastKm.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iUpdateLastKm.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iUpdateLastKm.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iUpdateLastKm.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iUpdateLastKm.StyleController = Me.LayoutControl2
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
        Me.iCompanyOutDate.Properties.Mask.AutoComplete = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCompanyOutDate.Properties.Mask.BeepOnError = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.BeepOnError"), Boolean)
        Me.iCompanyOutDate.Properties.Mask.EditMask = resources.GetString("iCompanyOutDate.Properties.Mask.EditMask")
        Me.iCompanyOutDate.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCompanyOutDate.Properties.Mask.MaskType = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCompanyOutDate.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.PlaceHolder"), Char)
        Me.iCompanyOutDate.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCompanyOutDate.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCompanyOutDate.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyOutDate.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCompanyOutDate.Properties.NullValuePrompt = resources.GetString("iCompanyOutDate.Properties.NullValuePrompt")
        Me.iCompanyOutDate.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iCompanyOutDate.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iCompanyOutDate.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iCompanyOutDate.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyOutDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCompanyOutDate.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iCompanyOutDate.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iCompanyOutDate.StyleController = Me.LayoutControl2
        '
        'btnEditarContacto
        '
        Me.btnEditarContacto.AccessibleDescription = Nothing
        Me.btnEditarContacto.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEditarContacto, "btnEditarContacto")
        Me.btnEditarContacto.BackgroundImage = Nothing
        Me.btnEditarContacto.Name = "btnEditarContacto"
        Me.btnEditarContacto.StyleController = Me.LayoutControl2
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
        Me.iCompanyInDate.Properties.Mask.AutoComplete = CType(resources.GetObject("iCompanyInDate.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCompanyInDate.Properties.Mask.BeepOnError = CType(resources.GetObject("iCompanyInDate.Properties.Mask.BeepOnError"), Boolean)
        Me.iCompanyInDate.Properties.Mask.EditMask = resources.GetString("iCompanyInDate.Properties.Mask.EditMask")
        Me.iCompanyInDate.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyInDate.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCompanyInDate.Properties.Mask.MaskType = CType(resources.GetObject("iCompanyInDate.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCompanyInDate.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCompanyInDate.Properties.Mask.PlaceHolder"), Char)
        Me.iCompanyInDate.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCompanyInDate.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCompanyInDate.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyInDate.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCompanyInDate.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyInDate.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCompanyInDate.Properties.NullValuePrompt = resources.GetString("iCompanyInDate.Properties.NullValuePrompt")
        Me.iCompanyInDate.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iCompanyInDate.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iCompanyInDate.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iCompanyInDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iCompanyInDate.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCompanyInDate.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iCompanyInDate.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iCompanyInDate.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iCompanyInDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCompanyInDate.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCompanyInDate.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iCompanyInDate.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iCompanyInDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCompanyInDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCompanyInDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCompanyInDate.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iCompanyInDate.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iCompanyInDate.StyleController = Me.LayoutControl2
        '
        'cbFlotaContactCountryPhone
        '
        resources.ApplyResources(Me.cbFlotaContactCountryPhone, "cbFlotaContactCountryPhone")
        Me.cbFlotaContactCountryPhone.BackgroundImage = Nothing
        Me.cbFlotaContactCountryPhone.EditValue = Nothing
        Me.cbFlotaContactCountryPhone.Name = "cbFlotaContactCountryPhone"
        Me.cbFlotaContactCountryPhone.Properties.AccessibleDescription = Nothing
        Me.cbFlotaContactCountryPhone.Properties.AccessibleName = Nothing
        Me.cbFlotaContactCountryPhone.Properties.AutoHeight = CType(resources.GetObject("cbFlotaContactCountryPhone.Properties.AutoHeight"), Boolean)
        Me.cbFlotaContactCountryPhone.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbFlotaContactCountryPhone.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbFlotaContactCountryPhone.Properties.GlyphAlignment = CType(resources.GetObject("cbFlotaContactCountryPhone.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbFlotaContactCountryPhone.Properties.NullValuePrompt = resources.GetString("cbFlotaContactCountryPhone.Properties.NullValuePrompt")
        Me.cbFlotaContactCountryPhone.Properties.ReadOnly = True
        Me.cbFlotaContactCountryPhone.StyleController = Me.LayoutControl2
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
        Me.iFlotaContactPhoneNumber.StyleController = Me.LayoutControl2
        '
        'iLastKm
        '
        resources.ApplyResources(Me.iLastKm, "iLastKm")
        Me.iLastKm.BackgroundImage = Nothing
        Me.iLastKm.Name = "iLastKm"
        Me.iLastKm.Properties.AccessibleDescription = Nothing
        Me.iLastKm.Properties.AccessibleName = Nothing
        Me.iLastKm.Properties.Appearance.Options.UseTextOptions = True
        Me.iLastKm.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.iLastKm.Properties.AutoHeight = CType(resources.GetObject("iLastKm.Properties.AutoHeight"), Boolean)
        Me.iLastKm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iLastKm.Properties.DisplayFormat.FormatString = "N00"
        Me.iLastKm.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.iLastKm.Properties.EditFormat.FormatString = "N00"
        Me.iLastKm.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.iLastKm.Properties.Mask.AutoComplete = CType(resources.GetObject("iLastKm.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iLastKm.Properties.Mask.BeepOnError = CType(resources.GetObject("iLastKm.Properties.Mask.BeepOnError"), Boolean)
        Me.iLastKm.Properties.Mask.EditMask = resources.GetString("iLastKm.Properties.Mask.EditMask")
        Me.iLastKm.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iLastKm.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iLastKm.Properties.Mask.MaskType = CType(resources.GetObject("iLastKm.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iLastKm.Properties.Mask.PlaceHolder = CType(resources.GetObject("iLastKm.Properties.Mask.PlaceHolder"), Char)
        Me.iLastKm.Properties.Mask.SaveLiteral = CType(resources.GetObject("iLastKm.Properties.Mask.SaveLiteral"), Boolean)
        Me.iLastKm.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iLastKm.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iLastKm.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iLastKm.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iLastKm.Properties.NullValuePrompt = resources.GetString("iLastKm.Properties.NullValuePrompt")
        Me.iLastKm.StyleController = Me.LayoutControl2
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
        Me.iFlotaContactName.StyleController = Me.LayoutControl2
        '
        'chkIsDigital
        '
        resources.ApplyResources(Me.chkIsDigital, "chkIsDigital")
        Me.chkIsDigital.BackgroundImage = Nothing
        Me.chkIsDigital.Name = "chkIsDigital"
        Me.chkIsDigital.Properties.AccessibleDescription = Nothing
        Me.chkIsDigital.Properties.AccessibleName = Nothing
        Me.chkIsDigital.Properties.AutoHeight = CType(resources.GetObject("chkIsDigital.Properties.AutoHeight"), Boolean)
        Me.chkIsDigital.Properties.Caption = resources.GetString("chkIsDigital.Properties.Caption")
        Me.chkIsDigital.Properties.DisplayValueChecked = resources.GetString("chkIsDigital.Properties.DisplayValueChecked")
        Me.chkIsDigital.Properties.DisplayValueGrayed = resources.GetString("chkIsDigital.Properties.DisplayValueGrayed")
        Me.chkIsDigital.Properties.DisplayValueUnchecked = resources.GetString("chkIsDigital.Properties.DisplayValueUnchecked")
        Me.chkIsDigital.StyleController = Me.LayoutControl2
        '
        'iMatricula
        '
        resources.ApplyResources(Me.iMatricula, "iMatricula")
        Me.iMatricula.BackgroundImage = Nothing
        Me.iMatricula.EditValue = Nothing
        Me.iMatricula.Name = "iMatricula"
        Me.iMatricula.Properties.AccessibleDescription = Nothing
        Me.iMatricula.Properties.AccessibleName = Nothing
        Me.iMatricula.Properties.AutoHeight = CType(resources.GetObject("iMatricula.Properties.AutoHeight"), Boolean)
        Me.iMatricula.Properties.Mask.AutoComplete = CType(resources.GetObject("iMatricula.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iMatricula.Properties.Mask.BeepOnError = CType(resources.GetObject("iMatricula.Properties.Mask.BeepOnError"), Boolean)
        Me.iMatricula.Properties.Mask.EditMask = resources.GetString("iMatricula.Properties.Mask.EditMask")
        Me.iMatricula.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iMatricula.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iMatricula.Properties.Mask.MaskType = CType(resources.GetObject("iMatricula.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iMatricula.Properties.Mask.PlaceHolder = CType(resources.GetObject("iMatricula.Properties.Mask.PlaceHolder"), Char)
        Me.iMatricula.Properties.Mask.SaveLiteral = CType(resources.GetObject("iMatricula.Properties.Mask.SaveLiteral"), Boolean)
        Me.iMatricula.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iMatricula.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iMatricula.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iMatricula.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iMatricula.Properties.NullValuePrompt = resources.GetString("iMatricula.Properties.NullValuePrompt")
        Me.iMatricula.StyleController = Me.LayoutControl2
        '
        'iExternalCode
        '
        resources.ApplyResources(Me.iExternalCode, "iExternalCode")
        Me.iExternalCode.BackgroundImage = Nothing
        Me.iExternalCode.EditValue = Nothing
        Me.iExternalCode.Name = "iExternalCode"
        Me.iExternalCode.Properties.AccessibleDescription = Nothing
        Me.iExternalCode.Properties.AccessibleName = Nothing
        Me.iExternalCode.Properties.AutoHeight = CType(resources.GetObject("iExternalCode.Properties.AutoHeight"), Boolean)
        Me.iExternalCode.Properties.Mask.AutoComplete = CType(resources.GetObject("iExternalCode.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iExternalCode.Properties.Mask.BeepOnError = CType(resources.GetObject("iExternalCode.Properties.Mask.BeepOnError"), Boolean)
        Me.iExternalCode.Properties.Mask.EditMask = resources.GetString("iExternalCode.Properties.Mask.EditMask")
        Me.iExternalCode.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iExternalCode.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iExternalCode.Properties.Mask.MaskType = CType(resources.GetObject("iExternalCode.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iExternalCode.Properties.Mask.PlaceHolder = CType(resources.GetObject("iExternalCode.Properties.Mask.PlaceHolder"), Char)
        Me.iExternalCode.Properties.Mask.SaveLiteral = CType(resources.GetObject("iExternalCode.Properties.Mask.SaveLiteral"), Boolean)
        Me.iExternalCode.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iExternalCode.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iExternalCode.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iExternalCode.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iExternalCode.Properties.MaxLength = 15
        Me.iExternalCode.Properties.NullValuePrompt = resources.GetString("iExternalCode.Properties.NullValuePrompt")
        Me.iExternalCode.StyleController = Me.LayoutControl2
        '
        'iBastidor
        '
        resources.ApplyResources(Me.iBastidor, "iBastidor")
        Me.iBastidor.BackgroundImage = Nothing
        Me.iBastidor.EditValue = Nothing
        Me.iBastidor.Name = "iBastidor"
        Me.iBastidor.Properties.AccessibleDescription = Nothing
        Me.iBastidor.Properties.AccessibleName = Nothing
        Me.iBastidor.Properties.AutoHeight = CType(resources.GetObject("iBastidor.Properties.AutoHeight"), Boolean)
        Me.iBastidor.Properties.Mask.AutoComplete = CType(resources.GetObject("iBastidor.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iBastidor.Properties.Mask.BeepOnError = CType(resources.GetObject("iBastidor.Properties.Mask.BeepOnError"), Boolean)
        Me.iBastidor.Properties.Mask.EditMask = resources.GetString("iBastidor.Properties.Mask.EditMask")
        Me.iBastidor.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iBastidor.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iBastidor.Properties.Mask.MaskType = CType(resources.GetObject("iBastidor.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iBastidor.Properties.Mask.PlaceHolder = CType(resources.GetObject("iBastidor.Properties.Mask.PlaceHolder"), Char)
        Me.iBastidor.Properties.Mask.SaveLiteral = CType(resources.GetObject("iBastidor.Properties.Mask.SaveLiteral"), Boolean)
        Me.iBastidor.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iBastidor.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iBastidor.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iBastidor.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iBastidor.Properties.MaxLength = 17
        Me.iBastidor.Properties.NullValuePrompt = resources.GetString("iBastidor.Properties.NullValuePrompt")
        Me.iBastidor.StyleController = Me.LayoutControl2
        '
        'cbModelosVehiculo
        '
        resources.ApplyResources(Me.cbModelosVehiculo, "cbModelosVehiculo")
        Me.cbModelosVehiculo.BackgroundImage = Nothing
        Me.cbModelosVehiculo.EditValue = Nothing
        Me.cbModelosVehiculo.Name = "cbModelosVehiculo"
        Me.cbModelosVehiculo.Properties.AccessibleDescription = Nothing
        Me.cbModelosVehiculo.Properties.AccessibleName = Nothing
        Me.cbModelosVehiculo.Properties.AutoHeight = CType(resources.GetObject("cbModelosVehiculo.Properties.AutoHeight"), Boolean)
        Me.cbModelosVehiculo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbModelosVehiculo.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbModelosVehiculo.Properties.GlyphAlignment = CType(resources.GetObject("cbModelosVehiculo.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbModelosVehiculo.Properties.NullValuePrompt = resources.GetString("cbModelosVehiculo.Properties.NullValuePrompt")
        Me.cbModelosVehiculo.StyleController = Me.LayoutControl2
        '
        'cbFlotas
        '
        resources.ApplyResources(Me.cbFlotas, "cbFlotas")
        Me.cbFlotas.BackgroundImage = Nothing
        Me.cbFlotas.EditValue = Nothing
        Me.cbFlotas.Name = "cbFlotas"
        Me.cbFlotas.Properties.AccessibleDescription = Nothing
        Me.cbFlotas.Properties.AccessibleName = Nothing
        Me.cbFlotas.Properties.AutoHeight = CType(resources.GetObject("cbFlotas.Properties.AutoHeight"), Boolean)
        Me.cbFlotas.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbFlotas.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbFlotas.Properties.GlyphAlignment = CType(resources.GetObject("cbFlotas.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cbFlotas.Properties.NullValuePrompt = resources.GetString("cbFlotas.Properties.NullValuePrompt")
        Me.cbFlotas.StyleController = Me.LayoutControl2
        '
        'iManufacturerName
        '
        resources.ApplyResources(Me.iManufacturerName, "iManufacturerName")
        Me.iManufacturerName.BackgroundImage = Nothing
        Me.iManufacturerName.EditValue = Nothing
        Me.iManufacturerName.Name = "iManufacturerName"
        Me.iManufacturerName.Properties.AccessibleDescription = Nothing
        Me.iManufacturerName.Properties.AccessibleName = Nothing
        Me.iManufacturerName.Properties.AutoHeight = CType(resources.GetObject("iManufacturerName.Properties.AutoHeight"), Boolean)
        Me.iManufacturerName.Properties.Mask.AutoComplete = CType(resources.GetObject("iManufacturerName.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iManufacturerName.Properties.Mask.BeepOnError = CType(resources.GetObject("iManufacturerName.Properties.Mask.BeepOnError"), Boolean)
        Me.iManufacturerName.Properties.Mask.EditMask = resources.GetString("iManufacturerName.Properties.Mask.EditMask")
        Me.iManufacturerName.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iManufacturerName.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iManufacturerName.Properties.Mask.MaskType = CType(resources.GetObject("iManufacturerName.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iManufacturerName.Properties.Mask.PlaceHolder = CType(resources.GetObject("iManufacturerName.Properties.Mask.PlaceHolder"), Char)
        Me.iManufacturerName.Properties.Mask.SaveLiteral = CType(resources.GetObject("iManufacturerName.Properties.Mask.SaveLiteral"), Boolean)
        Me.iManufacturerName.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iManufacturerName.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iManufacturerName.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iManufacturerName.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iManufacturerName.Properties.MaxLength = 35
        Me.iManufacturerName.Properties.NullValuePrompt = resources.GetString("iManufacturerName.Properties.NullValuePrompt")
        Me.iManufacturerName.StyleController = Me.LayoutControl2
        '
        'iManufacturingDate
        '
        resources.ApplyResources(Me.iManufacturingDate, "iManufacturingDate")
        Me.iManufacturingDate.BackgroundImage = Nothing
        Me.iManufacturingDate.EditValue = Nothing
        Me.iManufacturingDate.Name = "iManufacturingDate"
        Me.iManufacturingDate.Properties.AccessibleDescription = Nothing
        Me.iManufacturingDate.Properties.AccessibleName = Nothing
        Me.iManufacturingDate.Properties.AutoHeight = CType(resources.GetObject("iManufacturingDate.Properties.AutoHeight"), Boolean)
        Me.iManufacturingDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iManufacturingDate.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iManufacturingDate.Properties.Mask.AutoComplete = CType(resources.GetObject("iManufacturingDate.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iManufacturingDate.Properties.Mask.BeepOnError = CType(resources.GetObject("iManufacturingDate.Properties.Mask.BeepOnError"), Boolean)
        Me.iManufacturingDate.Properties.Mask.EditMask = resources.GetString("iManufacturingDate.Properties.Mask.EditMask")
        Me.iManufacturingDate.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iManufacturingDate.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iManufacturingDate.Properties.Mask.MaskType = CType(resources.GetObject("iManufacturingDate.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iManufacturingDate.Properties.Mask.PlaceHolder = CType(resources.GetObject("iManufacturingDate.Properties.Mask.PlaceHolder"), Char)
        Me.iManufacturingDate.Properties.Mask.SaveLiteral = CType(resources.GetObject("iManufacturingDate.Properties.Mask.SaveLiteral"), Boolean)
        Me.iManufacturingDate.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iManufacturingDate.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iManufacturingDate.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iManufacturingDate.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iManufacturingDate.Properties.NullValuePrompt = resources.GetString("iManufacturingDate.Properties.NullValuePrompt")
        Me.iManufacturingDate.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iManufacturingDate.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iManufacturingDate.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iManufacturingDate.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iManufacturingDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iManufacturingDate.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iManufacturingDate.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iManufacturingDate.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iManufacturingDate.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iManufacturingDate.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iManufacturingDate.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iManufacturingDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iManufacturingDate.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iManufacturingDate.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iManufacturingDate.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iManufacturingDate.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iManufacturingDate.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iManufacturingDate.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iManufacturingDate.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iManufacturingDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iManufacturingDate.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iManufacturingDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iManufacturingDate.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iManufacturingDate.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iManufacturingDate.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iManufacturingDate.StyleController = Me.LayoutControl2
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutAvisos, Me.LayoutControlGroup5, Me.EmptySpaceItem3})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(837, 656)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'layoutAvisos
        '
        resources.ApplyResources(Me.layoutAvisos, "layoutAvisos")
        Me.layoutAvisos.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem26, Me.LayoutControlItem27, Me.LayoutControlItem25, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem28, Me.LayoutControlItem22, Me.LayoutControlItem30, Me.LayoutControlItem24, Me.LayoutControlItem29, Me.EmptySpaceItem4, Me.layoutEditFlota, Me.layoutEditContacto, Me.LayoutControlItem31, Me.layoutInfoTelefonoBuzon})
        Me.layoutAvisos.Location = New System.Drawing.Point(0, 327)
        Me.layoutAvisos.Name = "layoutAvisos"
        Me.layoutAvisos.Size = New System.Drawing.Size(817, 299)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.rBtnNoEnviarAvisos
        resources.ApplyResources(Me.LayoutControlItem26, "LayoutControlItem26")
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(793, 29)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextToControlDistance = 0
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.rBtnEnviarVehiculo
        resources.ApplyResources(Me.LayoutControlItem27, "LayoutControlItem27")
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(793, 29)
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextToControlDistance = 0
        Me.LayoutControlItem27.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.cbCountryPhone
        resources.ApplyResources(Me.LayoutControlItem25, "LayoutControlItem25")
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 58)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(395, 24)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.iPhoneNumber
        resources.ApplyResources(Me.LayoutControlItem19, "LayoutControlItem19")
        Me.LayoutControlItem19.Location = New System.Drawing.Point(395, 58)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(398, 24)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.iEMail
        resources.ApplyResources(Me.LayoutControlItem20, "LayoutControlItem20")
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(793, 24)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.rBtnEnviarResponsableFlota
        resources.ApplyResources(Me.LayoutControlItem28, "LayoutControlItem28")
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 128)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(793, 29)
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextToControlDistance = 0
        Me.LayoutControlItem28.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.iFlotaContactName
        resources.ApplyResources(Me.LayoutControlItem22, "LayoutControlItem22")
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 157)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(793, 24)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.cbFlotaContactCountryPhone
        resources.ApplyResources(Me.LayoutControlItem30, "LayoutControlItem30")
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 181)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(395, 24)
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.iFlotaContactPhoneNumber
        resources.ApplyResources(Me.LayoutControlItem24, "LayoutControlItem24")
        Me.LayoutControlItem24.Location = New System.Drawing.Point(395, 181)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(398, 24)
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.iFlotaContactEMail
        resources.ApplyResources(Me.LayoutControlItem29, "LayoutControlItem29")
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 205)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(793, 24)
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(156, 13)
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 229)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(593, 26)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutEditFlota
        '
        Me.layoutEditFlota.Control = Me.btnEditarFlota
        resources.ApplyResources(Me.layoutEditFlota, "layoutEditFlota")
        Me.layoutEditFlota.Location = New System.Drawing.Point(593, 229)
        Me.layoutEditFlota.MaxSize = New System.Drawing.Size(100, 26)
        Me.layoutEditFlota.MinSize = New System.Drawing.Size(100, 26)
        Me.layoutEditFlota.Name = "layoutEditFlota"
        Me.layoutEditFlota.Size = New System.Drawing.Size(100, 26)
        Me.layoutEditFlota.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutEditFlota.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutEditFlota.TextToControlDistance = 0
        Me.layoutEditFlota.TextVisible = False
        '
        'layoutEditContacto
        '
        Me.layoutEditContacto.Control = Me.btnEditarContacto
        resources.ApplyResources(Me.layoutEditContacto, "layoutEditContacto")
        Me.layoutEditContacto.Location = New System.Drawing.Point(693, 229)
        Me.layoutEditContacto.MaxSize = New System.Drawing.Size(100, 26)
        Me.layoutEditContacto.MinSize = New System.Drawing.Size(100, 26)
        Me.layoutEditContacto.Name = "layoutEditContacto"
        Me.layoutEditContacto.Size = New System.Drawing.Size(100, 26)
        Me.layoutEditContacto.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutEditContacto.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutEditContacto.TextToControlDistance = 0
        Me.layoutEditContacto.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.chkTelefonoBuzon
        resources.ApplyResources(Me.LayoutControlItem31, "LayoutControlItem31")
        Me.LayoutControlItem31.Location = New System.Drawing.Point(0, 82)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(396, 22)
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextToControlDistance = 0
        Me.LayoutControlItem31.TextVisible = False
        '
        'layoutInfoTelefonoBuzon
        '
        Me.layoutInfoTelefonoBuzon.Control = Me.iInfoTelefonoBuzon
        resources.ApplyResources(Me.layoutInfoTelefonoBuzon, "layoutInfoTelefonoBuzon")
        Me.layoutInfoTelefonoBuzon.Location = New System.Drawing.Point(396, 82)
        Me.layoutInfoTelefonoBuzon.Name = "layoutInfoTelefonoBuzon"
        Me.layoutInfoTelefonoBuzon.Size = New System.Drawing.Size(397, 22)
        Me.layoutInfoTelefonoBuzon.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutInfoTelefonoBuzon.TextToControlDistance = 0
        Me.layoutInfoTelefonoBuzon.TextVisible = False
        '
        'LayoutControlGroup5
        '
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem4, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem23, Me.LayoutControlItem18, Me.LayoutControlItem17, Me.LayoutControlItem32, Me.LayoutControlItem33, Me.LayoutControlItem34, Me.LayoutControlItem35})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(817, 327)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iMatricula
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(401, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iBastidor
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(401, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(392, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cbModelosVehiculo
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(401, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cbFlotas
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(401, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(392, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iManufacturerName
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(401, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iManufacturingDate
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(401, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(392, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.iCompanyInDate
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(401, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.iCompanyOutDate
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(401, 72)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(392, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.iExternalCode
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(401, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.chkIsDigital
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(401, 96)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(392, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.iLastKm
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(401, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.iUpdateLastKm
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(401, 120)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(392, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.cbModelosRefrijeracion
        resources.ApplyResources(Me.LayoutControlItem23, "LayoutControlItem23")
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(401, 24)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.iComments
        resources.ApplyResources(Me.LayoutControlItem18, "LayoutControlItem18")
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem18.MaxSize = New System.Drawing.Size(0, 67)
        Me.LayoutControlItem18.MinSize = New System.Drawing.Size(152, 67)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(793, 67)
        Me.LayoutControlItem18.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.iLastTransferDate
        resources.ApplyResources(Me.LayoutControlItem17, "LayoutControlItem17")
        Me.LayoutControlItem17.Location = New System.Drawing.Point(401, 144)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(392, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.iCompanyNumber14LastLock
        resources.ApplyResources(Me.LayoutControlItem32, "LayoutControlItem32")
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(401, 24)
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.iCompanyInTimeLastLock
        resources.ApplyResources(Me.LayoutControlItem33, "LayoutControlItem33")
        Me.LayoutControlItem33.Location = New System.Drawing.Point(401, 168)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(392, 24)
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.iCompanyNameLastLock
        resources.ApplyResources(Me.LayoutControlItem34, "LayoutControlItem34")
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(401, 24)
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(156, 13)
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.iCompanyOutTimeLastLock
        resources.ApplyResources(Me.LayoutControlItem35, "LayoutControlItem35")
        Me.LayoutControlItem35.Location = New System.Drawing.Point(401, 192)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(392, 24)
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(156, 13)
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 626)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(817, 10)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'tabPageRevisions
        '
        Me.tabPageRevisions.AccessibleDescription = Nothing
        Me.tabPageRevisions.AccessibleName = Nothing
        resources.ApplyResources(Me.tabPageRevisions, "tabPageRevisions")
        Me.tabPageRevisions.BackgroundImage = Nothing
        Me.tabPageRevisions.Controls.Add(Me.gridTiposRevision)
        Me.tabPageRevisions.Font = Nothing
        Me.tabPageRevisions.Name = "tabPageRevisions"
        '
        'gridTiposRevision
        '
        Me.gridTiposRevision.AccessibleDescription = Nothing
        Me.gridTiposRevision.AccessibleName = Nothing
        resources.ApplyResources(Me.gridTiposRevision, "gridTiposRevision")
        Me.gridTiposRevision.BackgroundImage = Nothing
        '
        'gridTiposRevision.EmbeddedNavigator
        '
        Me.gridTiposRevision.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridTiposRevision.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridTiposRevision.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridTiposRevision.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridTiposRevision.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridTiposRevision.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridTiposRevision.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridTiposRevision.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridTiposRevision.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridTiposRevision.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridTiposRevision.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridTiposRevision.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridTiposRevision.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridTiposRevision.EmbeddedNavigator.ToolTip = resources.GetString("gridTiposRevision.EmbeddedNavigator.ToolTip")
        Me.gridTiposRevision.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridTiposRevision.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridTiposRevision.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridTiposRevision.EmbeddedNavigator.ToolTipTitle")
        Me.gridTiposRevision.Font = Nothing
        Me.gridTiposRevision.MainView = Me.gridViewTiposRevision
        Me.gridTiposRevision.Name = "gridTiposRevision"
        Me.gridTiposRevision.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewTiposRevision, Me.GridView2})
        '
        'gridViewTiposRevision
        '
        resources.ApplyResources(Me.gridViewTiposRevision, "gridViewTiposRevision")
        Me.gridViewTiposRevision.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIsSelected, Me.colNombre, Me.colPeriodicidadRevisiones})
        Me.gridViewTiposRevision.GridControl = Me.gridTiposRevision
        Me.gridViewTiposRevision.Name = "gridViewTiposRevision"
        '
        'colIsSelected
        '
        resources.ApplyResources(Me.colIsSelected, "colIsSelected")
        Me.colIsSelected.FieldName = "IsSelected"
        Me.colIsSelected.Name = "colIsSelected"
        Me.colIsSelected.OptionsColumn.AllowMove = False
        Me.colIsSelected.OptionsColumn.AllowSize = False
        Me.colIsSelected.OptionsColumn.FixedWidth = True
        '
        'colNombre
        '
        resources.ApplyResources(Me.colNombre, "colNombre")
        Me.colNombre.FieldName = "Nombre"
        Me.colNombre.Name = "colNombre"
        '
        'colPeriodicidadRevisiones
        '
        resources.ApplyResources(Me.colPeriodicidadRevisiones, "colPeriodicidadRevisiones")
        Me.colPeriodicidadRevisiones.FieldName = "PeriodicidadRevisiones"
        Me.colPeriodicidadRevisiones.Name = "colPeriodicidadRevisiones"
        Me.colPeriodicidadRevisiones.OptionsColumn.ReadOnly = True
        '
        'GridView2
        '
        resources.ApplyResources(Me.GridView2, "GridView2")
        Me.GridView2.GridControl = Me.gridTiposRevision
        Me.GridView2.Name = "GridView2"
        '
        'tabPageHistorico
        '
        Me.tabPageHistorico.AccessibleDescription = Nothing
        Me.tabPageHistorico.AccessibleName = Nothing
        resources.ApplyResources(Me.tabPageHistorico, "tabPageHistorico")
        Me.tabPageHistorico.BackgroundImage = Nothing
        Me.tabPageHistorico.Controls.Add(Me.gridHistoricoRevisiones)
        Me.tabPageHistorico.Font = Nothing
        Me.tabPageHistorico.Name = "tabPageHistorico"
        '
        'gridHistoricoRevisiones
        '
        Me.gridHistoricoRevisiones.AccessibleDescription = Nothing
        Me.gridHistoricoRevisiones.AccessibleName = Nothing
        resources.ApplyResources(Me.gridHistoricoRevisiones, "gridHistoricoRevisiones")
        Me.gridHistoricoRevisiones.BackgroundImage = Nothing
        '
        'gridHistoricoRevisiones.EmbeddedNavigator
        '
        Me.gridHistoricoRevisiones.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridHistoricoRevisiones.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridHistoricoRevisiones.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridHistoricoRevisiones.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridHistoricoRevisiones.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridHistoricoRevisiones.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridHistoricoRevisiones.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridHistoricoRevisiones.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridHistoricoRevisiones.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridHistoricoRevisiones.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridHistoricoRevisiones.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridHistoricoRevisiones.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridHistoricoRevisiones.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridHistoricoRevisiones.EmbeddedNavigator.ToolTip = resources.GetString("gridHistoricoRevisiones.EmbeddedNavigator.ToolTip")
        Me.gridHistoricoRevisiones.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridHistoricoRevisiones.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridHistoricoRevisiones.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridHistoricoRevisiones.EmbeddedNavigator.ToolTipTitle")
        Me.gridHistoricoRevisiones.Font = Nothing
        Me.gridHistoricoRevisiones.MainView = Me.gridViewHistoricoRevisiones
        Me.gridHistoricoRevisiones.Name = "gridHistoricoRevisiones"
        Me.gridHistoricoRevisiones.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewHistoricoRevisiones, Me.GridView5})
        '
        'gridViewHistoricoRevisiones
        '
        resources.ApplyResources(Me.gridViewHistoricoRevisiones, "gridViewHistoricoRevisiones")
        Me.gridViewHistoricoRevisiones.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTipoRevision, Me.colObservaciones, Me.colFechaUltimaRevision, Me.colKmsUltimaRevision})
        Me.gridViewHistoricoRevisiones.GridControl = Me.gridHistoricoRevisiones
        Me.gridViewHistoricoRevisiones.Name = "gridViewHistoricoRevisiones"
        '
        'colTipoRevision
        '
        resources.ApplyResources(Me.colTipoRevision, "colTipoRevision")
        Me.colTipoRevision.FieldName = "colTipoRevision"
        Me.colTipoRevision.Name = "colTipoRevision"
        Me.colTipoRevision.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'colObservaciones
        '
        resources.ApplyResources(Me.colObservaciones, "colObservaciones")
        Me.colObservaciones.FieldName = "Observaciones"
        Me.colObservaciones.Name = "colObservaciones"
        '
        'colFechaUltimaRevision
        '
        Me.colFechaUltimaRevision.AppearanceCell.Options.UseTextOptions = True
        Me.colFechaUltimaRevision.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colFechaUltimaRevision.AppearanceHeader.Options.UseTextOptions = True
        Me.colFechaUltimaRevision.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colFechaUltimaRevision, "colFechaUltimaRevision")
        Me.colFechaUltimaRevision.FieldName = "FechaUltimaRevision"
        Me.colFechaUltimaRevision.Name = "colFechaUltimaRevision"
        '
        'colKmsUltimaRevision
        '
        Me.colKmsUltimaRevision.AppearanceCell.Options.UseTextOptions = True
        Me.colKmsUltimaRevision.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colKmsUltimaRevision.AppearanceHeader.Options.UseTextOptions = True
        Me.colKmsUltimaRevision.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colKmsUltimaRevision, "colKmsUltimaRevision")
        Me.colKmsUltimaRevision.DisplayFormat.FormatString = "N00"
        Me.colKmsUltimaRevision.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKmsUltimaRevision.FieldName = "KmsUltimaRevision"
        Me.colKmsUltimaRevision.Name = "colKmsUltimaRevision"
        '
        'GridView5
        '
        resources.ApplyResources(Me.GridView5, "GridView5")
        Me.GridView5.GridControl = Me.gridHistoricoRevisiones
        Me.GridView5.Name = "GridView5"
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.EmptySpaceItem1, Me.LayoutControlItem21})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(885, 746)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.XtraTabControl1
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(104, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(865, 676)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.btnDelete
        resources.ApplyResources(Me.LayoutControlItem14, "LayoutControlItem14")
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 676)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        Me.LayoutControlItem14.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.btnSave
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(565, 676)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.btnClose
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(715, 676)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(150, 676)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(415, 33)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.iStatus
        resources.ApplyResources(Me.LayoutControlItem21, "LayoutControlItem21")
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 709)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(865, 17)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'bindingSourceTipoRevision
        '
        Me.bindingSourceTipoRevision.AllowNew = False
        Me.bindingSourceTipoRevision.DataMember = "TiposRevision"
        Me.bindingSourceTipoRevision.DataSource = Me.bindingSourceVehiculo
        '
        'bindingSourceRevision
        '
        Me.bindingSourceRevision.DataMember = "Revisiones"
        Me.bindingSourceRevision.DataSource = Me.bindingSourceVehiculo
        '
        'GridControl2
        '
        Me.GridControl2.AccessibleDescription = Nothing
        Me.GridControl2.AccessibleName = Nothing
        resources.ApplyResources(Me.GridControl2, "GridControl2")
        Me.GridControl2.BackgroundImage = Nothing
        '
        'GridControl2.EmbeddedNavigator
        '
        Me.GridControl2.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.GridControl2.EmbeddedNavigator.AccessibleName = Nothing
        Me.GridControl2.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("GridControl2.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.GridControl2.EmbeddedNavigator.Anchor = CType(resources.GetObject("GridControl2.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GridControl2.EmbeddedNavigator.BackgroundImage = Nothing
        Me.GridControl2.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("GridControl2.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.GridControl2.EmbeddedNavigator.ImeMode = CType(resources.GetObject("GridControl2.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GridControl2.EmbeddedNavigator.TextLocation = CType(resources.GetObject("GridControl2.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.GridControl2.EmbeddedNavigator.ToolTip = resources.GetString("GridControl2.EmbeddedNavigator.ToolTip")
        Me.GridControl2.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("GridControl2.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.GridControl2.EmbeddedNavigator.ToolTipTitle = resources.GetString("GridControl2.EmbeddedNavigator.ToolTipTitle")
        Me.GridControl2.Font = Nothing
        Me.GridControl2.MainView = Me.GridView3
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3, Me.GridView4})
        '
        'GridView3
        '
        resources.ApplyResources(Me.GridView3, "GridView3")
        Me.GridView3.GridControl = Me.GridControl2
        Me.GridView3.Name = "GridView3"
        '
        'GridView4
        '
        resources.ApplyResources(Me.GridView4, "GridView4")
        Me.GridView4.GridControl = Me.GridControl2
        Me.GridView4.Name = "GridView4"
        '
        'DefaultLookAndFeel
        '
        Me.DefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'mantVehiculosDetalle
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "mantVehiculosDetalle"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tabPageDatosVehiculo.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.iCompanyOutTimeLastLock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyNameLastLock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyInTimeLastLock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyNumber14LastLock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iInfoTelefonoBuzon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTelefonoBuzon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceVehiculo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbCountryPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iEMail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbModelosRefrijeracion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iLastTransferDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iLastTransferDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iComments.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlotaContactEMail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iUpdateLastKm.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iUpdateLastKm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyOutDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyOutDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyInDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iCompanyInDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFlotaContactCountryPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlotaContactPhoneNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iLastKm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlotaContactName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsDigital.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iMatricula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iExternalCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iBastidor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbModelosVehiculo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFlotas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iManufacturerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iManufacturingDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iManufacturingDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutAvisos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutEditFlota, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutEditContacto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutInfoTelefonoBuzon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPageRevisions.ResumeLayout(False)
        CType(Me.gridTiposRevision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewTiposRevision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPageHistorico.ResumeLayout(False)
        CType(Me.gridHistoricoRevisiones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewHistoricoRevisiones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceTipoRevision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceRevision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
