<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mantVehiculosMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantVehiculosMaster))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkCompanyLockWarning = New DevExpress.XtraEditors.CheckEdit()
        Me.iStatus = New DevExpress.XtraEditors.LabelControl()
        Me.btnEstablecerFlota = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNew = New DevExpress.XtraEditors.SimpleButton()
        Me.grid = New DevExpress.XtraGrid.GridControl()
        Me.bindingSourceVehiculo = New System.Windows.Forms.BindingSource(Me.components)
        Me.gridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.columnMatricula = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.columnBastidor = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.columnManufacturerName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.columnCompanyInDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.columnCompanyOutDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.columnExternalCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colLastKm = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.columnIdFlota = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.flotasRepositorio = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.columnCompanyNameLock = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.columnPhoneNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.columnEMail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.columnEnvioAvisos = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUnify = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.localPrintingSystem = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.printableComponentLink = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkCompanyLockWarning.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceVehiculo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flotasRepositorio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.printableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.chkCompanyLockWarning)
        Me.LayoutControl1.Controls.Add(Me.iStatus)
        Me.LayoutControl1.Controls.Add(Me.btnEstablecerFlota)
        Me.LayoutControl1.Controls.Add(Me.btnNew)
        Me.LayoutControl1.Controls.Add(Me.grid)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.btnUnify)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'chkCompanyLockWarning
        '
        resources.ApplyResources(Me.chkCompanyLockWarning, "chkCompanyLockWarning")
        Me.chkCompanyLockWarning.BackgroundImage = Nothing
        Me.chkCompanyLockWarning.Name = "chkCompanyLockWarning"
        Me.chkCompanyLockWarning.Properties.AccessibleDescription = Nothing
        Me.chkCompanyLockWarning.Properties.AccessibleName = Nothing
        Me.chkCompanyLockWarning.Properties.AutoHeight = CType(resources.GetObject("chkCompanyLockWarning.Properties.AutoHeight"), Boolean)
        Me.chkCompanyLockWarning.Properties.Caption = resources.GetString("chkCompanyLockWarning.Properties.Caption")
        Me.chkCompanyLockWarning.Properties.DisplayValueChecked = resources.GetString("chkCompanyLockWarning.Properties.DisplayValueChecked")
        Me.chkCompanyLockWarning.Properties.DisplayValueGrayed = resources.GetString("chkCompanyLockWarning.Properties.DisplayValueGrayed")
        Me.chkCompanyLockWarning.Properties.DisplayValueUnchecked = resources.GetString("chkCompanyLockWarning.Properties.DisplayValueUnchecked")
        Me.chkCompanyLockWarning.StyleController = Me.LayoutControl1
        '
        'iStatus
        '
        Me.iStatus.AccessibleDescription = Nothing
        Me.iStatus.AccessibleName = Nothing
        resources.ApplyResources(Me.iStatus, "iStatus")
        Me.iStatus.Name = "iStatus"
        Me.iStatus.StyleController = Me.LayoutControl1
        '
        'btnEstablecerFlota
        '
        Me.btnEstablecerFlota.AccessibleDescription = Nothing
        Me.btnEstablecerFlota.AccessibleName = Nothing
        resources.ApplyResources(Me.btnEstablecerFlota, "btnEstablecerFlota")
        Me.btnEstablecerFlota.BackgroundImage = Nothing
        Me.btnEstablecerFlota.Name = "btnEstablecerFlota"
        Me.btnEstablecerFlota.StyleController = Me.LayoutControl1
        '
        'btnNew
        '
        Me.btnNew.AccessibleDescription = Nothing
        Me.btnNew.AccessibleName = Nothing
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.BackgroundImage = Nothing
        Me.btnNew.Name = "btnNew"
        Me.btnNew.StyleController = Me.LayoutControl1
        '
        'grid
        '
        Me.grid.AccessibleDescription = Nothing
        Me.grid.AccessibleName = Nothing
        resources.ApplyResources(Me.grid, "grid")
        Me.grid.BackgroundImage = Nothing
        Me.grid.DataSource = Me.bindingSourceVehiculo
        '
        '
        '
        Me.grid.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.grid.EmbeddedNavigator.AccessibleName = Nothing
        Me.grid.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("grid.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.grid.EmbeddedNavigator.Anchor = CType(resources.GetObject("grid.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grid.EmbeddedNavigator.BackgroundImage = Nothing
        Me.grid.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("grid.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.grid.EmbeddedNavigator.ImeMode = CType(resources.GetObject("grid.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grid.EmbeddedNavigator.TextLocation = CType(resources.GetObject("grid.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.grid.EmbeddedNavigator.ToolTip = resources.GetString("grid.EmbeddedNavigator.ToolTip")
        Me.grid.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("grid.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.grid.EmbeddedNavigator.ToolTipTitle = resources.GetString("grid.EmbeddedNavigator.ToolTipTitle")
        Me.grid.Font = Nothing
        Me.grid.MainView = Me.gridView
        Me.grid.Name = "grid"
        Me.grid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.flotasRepositorio, Me.RepositoryItemButtonEdit1})
        Me.grid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridView})
        '
        'bindingSourceVehiculo
        '
        Me.bindingSourceVehiculo.DataSource = GetType(Global.DigitalData.Dominio.Vehiculo)
        '
        'gridView
        '
        resources.ApplyResources(Me.gridView, "gridView")
        Me.gridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.columnMatricula, Me.columnBastidor, Me.columnManufacturerName, Me.columnCompanyInDate, Me.columnCompanyOutDate, Me.columnExternalCode, Me.colLastKm, Me.columnIdFlota, Me.columnCompanyNameLock, Me.columnPhoneNumber, Me.columnEMail, Me.columnEnvioAvisos, Me.colId})
        Me.gridView.GridControl = Me.grid
        Me.gridView.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("gridView.GroupSummary"), DevExpress.Data.SummaryItemType), resources.GetString("gridView.GroupSummary1"), Nothing, resources.GetString("gridView.GroupSummary2"))})
        Me.gridView.Name = "gridView"
        Me.gridView.OptionsDetail.AllowZoomDetail = False
        Me.gridView.OptionsDetail.EnableMasterViewMode = False
        Me.gridView.OptionsDetail.ShowDetailTabs = False
        Me.gridView.OptionsView.ShowDetailButtons = False
        Me.gridView.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.columnMatricula, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'columnMatricula
        '
        resources.ApplyResources(Me.columnMatricula, "columnMatricula")
        Me.columnMatricula.FieldName = "Matricula"
        Me.columnMatricula.Name = "columnMatricula"
        Me.columnMatricula.OptionsColumn.AllowEdit = False
        Me.columnMatricula.OptionsColumn.FixedWidth = True
        Me.columnMatricula.OptionsColumn.ReadOnly = True
        '
        'columnBastidor
        '
        resources.ApplyResources(Me.columnBastidor, "columnBastidor")
        Me.columnBastidor.FieldName = "Bastidor"
        Me.columnBastidor.Name = "columnBastidor"
        Me.columnBastidor.OptionsColumn.AllowEdit = False
        Me.columnBastidor.OptionsColumn.ReadOnly = True
        '
        'columnManufacturerName
        '
        resources.ApplyResources(Me.columnManufacturerName, "columnManufacturerName")
        Me.columnManufacturerName.FieldName = "ManufacturerName"
        Me.columnManufacturerName.Name = "columnManufacturerName"
        Me.columnManufacturerName.OptionsColumn.AllowEdit = False
        Me.columnManufacturerName.OptionsColumn.ReadOnly = True
        '
        'columnCompanyInDate
        '
        resources.ApplyResources(Me.columnCompanyInDate, "columnCompanyInDate")
        Me.columnCompanyInDate.FieldName = "CompanyInDate"
        Me.columnCompanyInDate.Name = "columnCompanyInDate"
        Me.columnCompanyInDate.OptionsColumn.AllowEdit = False
        Me.columnCompanyInDate.OptionsColumn.AllowSize = False
        Me.columnCompanyInDate.OptionsColumn.FixedWidth = True
        Me.columnCompanyInDate.OptionsColumn.ReadOnly = True
        '
        'columnCompanyOutDate
        '
        resources.ApplyResources(Me.columnCompanyOutDate, "columnCompanyOutDate")
        Me.columnCompanyOutDate.FieldName = "CompanyOutDate"
        Me.columnCompanyOutDate.Name = "columnCompanyOutDate"
        Me.columnCompanyOutDate.OptionsColumn.AllowEdit = False
        Me.columnCompanyOutDate.OptionsColumn.AllowSize = False
        Me.columnCompanyOutDate.OptionsColumn.FixedWidth = True
        Me.columnCompanyOutDate.OptionsColumn.ReadOnly = True
        '
        'columnExternalCode
        '
        resources.ApplyResources(Me.columnExternalCode, "columnExternalCode")
        Me.columnExternalCode.FieldName = "ExternalCode"
        Me.columnExternalCode.Name = "columnExternalCode"
        Me.columnExternalCode.OptionsColumn.AllowEdit = False
        Me.columnExternalCode.OptionsColumn.AllowSize = False
        Me.columnExternalCode.OptionsColumn.FixedWidth = True
        Me.columnExternalCode.OptionsColumn.ReadOnly = True
        '
        'colLastKm
        '
        resources.ApplyResources(Me.colLastKm, "colLastKm")
        Me.colLastKm.DisplayFormat.FormatString = "N00"
        Me.colLastKm.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colLastKm.FieldName = "LastKm"
        Me.colLastKm.Name = "colLastKm"
        Me.colLastKm.OptionsColumn.AllowEdit = False
        Me.colLastKm.OptionsColumn.ReadOnly = True
        '
        'columnIdFlota
        '
        resources.ApplyResources(Me.columnIdFlota, "columnIdFlota")
        Me.columnIdFlota.ColumnEdit = Me.flotasRepositorio
        Me.columnIdFlota.FieldName = "IdFlota"
        Me.columnIdFlota.Name = "columnIdFlota"
        Me.columnIdFlota.OptionsColumn.AllowEdit = False
        Me.columnIdFlota.OptionsColumn.FixedWidth = True
        Me.columnIdFlota.OptionsColumn.ReadOnly = True
        '
        'flotasRepositorio
        '
        Me.flotasRepositorio.AccessibleDescription = Nothing
        Me.flotasRepositorio.AccessibleName = Nothing
        Me.flotasRepositorio.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        resources.ApplyResources(Me.flotasRepositorio, "flotasRepositorio")
        Me.flotasRepositorio.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("flotasRepositorio.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), String.Empty, CType(resources.GetObject("flotasRepositorio.Buttons1"), Integer), CType(resources.GetObject("flotasRepositorio.Buttons2"), Boolean), CType(resources.GetObject("flotasRepositorio.Buttons3"), Boolean), CType(resources.GetObject("flotasRepositorio.Buttons4"), Boolean), CType(resources.GetObject("flotasRepositorio.Buttons5"), DevExpress.XtraEditors.ImageLocation), Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, String.Empty, Nothing, Nothing, CType(resources.GetObject("flotasRepositorio.Buttons6"), Boolean))})
        Me.flotasRepositorio.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(resources.GetString("flotasRepositorio.Columns"), resources.GetString("flotasRepositorio.Columns1"))})
        Me.flotasRepositorio.Name = "flotasRepositorio"
        '
        'columnCompanyNameLock
        '
        resources.ApplyResources(Me.columnCompanyNameLock, "columnCompanyNameLock")
        Me.columnCompanyNameLock.FieldName = "VisualCompanyNameLastLock"
        Me.columnCompanyNameLock.Name = "columnCompanyNameLock"
        '
        'columnPhoneNumber
        '
        resources.ApplyResources(Me.columnPhoneNumber, "columnPhoneNumber")
        Me.columnPhoneNumber.FieldName = "VisualContactPhoneNumber"
        Me.columnPhoneNumber.Name = "columnPhoneNumber"
        Me.columnPhoneNumber.OptionsColumn.ReadOnly = True
        '
        'columnEMail
        '
        resources.ApplyResources(Me.columnEMail, "columnEMail")
        Me.columnEMail.FieldName = "VisualContactEMail"
        Me.columnEMail.Name = "columnEMail"
        Me.columnEMail.OptionsColumn.ReadOnly = True
        '
        'columnEnvioAvisos
        '
        resources.ApplyResources(Me.columnEnvioAvisos, "columnEnvioAvisos")
        Me.columnEnvioAvisos.FieldName = "EnvioDeAvisos"
        Me.columnEnvioAvisos.Name = "columnEnvioAvisos"
        Me.columnEnvioAvisos.OptionsColumn.ReadOnly = True
        '
        'colId
        '
        Me.colId.AppearanceCell.BackColor = System.Drawing.Color.YellowGreen
        Me.colId.AppearanceCell.ForeColor = System.Drawing.Color.YellowGreen
        Me.colId.AppearanceCell.Options.UseBackColor = True
        Me.colId.AppearanceCell.Options.UseForeColor = True
        resources.ApplyResources(Me.colId, "colId")
        Me.colId.ColumnEdit = Me.RepositoryItemButtonEdit1
        Me.colId.FieldName = "colId"
        Me.colId.MaxWidth = 42
        Me.colId.MinWidth = 42
        Me.colId.Name = "colId"
        Me.colId.OptionsColumn.AllowMove = False
        Me.colId.OptionsColumn.AllowSize = False
        Me.colId.OptionsColumn.FixedWidth = True
        Me.colId.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        Me.colId.UnboundType = DevExpress.Data.UnboundColumnType.[Object]
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AccessibleDescription = Nothing
        Me.RepositoryItemButtonEdit1.AccessibleName = Nothing
        resources.ApplyResources(Me.RepositoryItemButtonEdit1, "RepositoryItemButtonEdit1")
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), String.Empty, CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons1"), Integer), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons2"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons3"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons4"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons5"), DevExpress.XtraEditors.ImageLocation), Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, String.Empty, Nothing, Nothing, CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons6"), Boolean))})
        Me.RepositoryItemButtonEdit1.Mask.AutoComplete = CType(resources.GetObject("RepositoryItemButtonEdit1.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.RepositoryItemButtonEdit1.Mask.BeepOnError = CType(resources.GetObject("RepositoryItemButtonEdit1.Mask.BeepOnError"), Boolean)
        Me.RepositoryItemButtonEdit1.Mask.EditMask = resources.GetString("RepositoryItemButtonEdit1.Mask.EditMask")
        Me.RepositoryItemButtonEdit1.Mask.IgnoreMaskBlank = CType(resources.GetObject("RepositoryItemButtonEdit1.Mask.IgnoreMaskBlank"), Boolean)
        Me.RepositoryItemButtonEdit1.Mask.MaskType = CType(resources.GetObject("RepositoryItemButtonEdit1.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.RepositoryItemButtonEdit1.Mask.PlaceHolder = CType(resources.GetObject("RepositoryItemButtonEdit1.Mask.PlaceHolder"), Char)
        Me.RepositoryItemButtonEdit1.Mask.SaveLiteral = CType(resources.GetObject("RepositoryItemButtonEdit1.Mask.SaveLiteral"), Boolean)
        Me.RepositoryItemButtonEdit1.Mask.ShowPlaceHolders = CType(resources.GetObject("RepositoryItemButtonEdit1.Mask.ShowPlaceHolders"), Boolean)
        Me.RepositoryItemButtonEdit1.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("RepositoryItemButtonEdit1.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'btnPrint
        '
        Me.btnPrint.AccessibleDescription = Nothing
        Me.btnPrint.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.BackgroundImage = Nothing
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.StyleController = Me.LayoutControl1
        '
        'btnUnify
        '
        Me.btnUnify.AccessibleDescription = Nothing
        Me.btnUnify.AccessibleName = Nothing
        resources.ApplyResources(Me.btnUnify, "btnUnify")
        Me.btnUnify.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnify.Appearance.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.btnUnify.Appearance.Options.UseFont = True
        Me.btnUnify.Appearance.Options.UseForeColor = True
        Me.btnUnify.BackgroundImage = Nothing
        Me.btnUnify.Name = "btnUnify"
        Me.btnUnify.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.EmptySpaceItem2, Me.LayoutControlItem2, Me.LayoutControlItem7})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1001, 519)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grid
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(981, 427)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnNew
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 449)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnEstablecerFlota
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(150, 449)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnPrint
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(300, 449)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnUnify
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(450, 449)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(600, 449)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(381, 33)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iStatus
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 482)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(981, 17)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkCompanyLockWarning
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(981, 22)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'localPrintingSystem
        '
        Me.localPrintingSystem.ExportOptions.Csv.EncodingType = CType(resources.GetObject("localPrintingSystem.ExportOptions.Csv.EncodingType"), DevExpress.XtraPrinting.EncodingType)
        Me.localPrintingSystem.ExportOptions.Html.CharacterSet = resources.GetString("localPrintingSystem.ExportOptions.Html.CharacterSet")
        Me.localPrintingSystem.ExportOptions.Html.Title = resources.GetString("localPrintingSystem.ExportOptions.Html.Title")
        Me.localPrintingSystem.ExportOptions.Mht.CharacterSet = resources.GetString("localPrintingSystem.ExportOptions.Mht.CharacterSet")
        Me.localPrintingSystem.ExportOptions.Mht.Title = resources.GetString("localPrintingSystem.ExportOptions.Mht.Title")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Application = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Application")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Author = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Author")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Keywords = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Keywords")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Subject = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Subject")
        Me.localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Title = resources.GetString("localPrintingSystem.ExportOptions.Pdf.DocumentOptions.Title")
        Me.localPrintingSystem.ExportOptions.Text.EncodingType = CType(resources.GetObject("localPrintingSystem.ExportOptions.Text.EncodingType"), DevExpress.XtraPrinting.EncodingType)
        Me.localPrintingSystem.ExportOptions.Xls.SheetName = resources.GetString("localPrintingSystem.ExportOptions.Xls.SheetName")
        Me.localPrintingSystem.ExportOptions.Xlsx.SheetName = resources.GetString("localPrintingSystem.ExportOptions.Xlsx.SheetName")
        Me.localPrintingSystem.Links.AddRange(New Object() {Me.printableComponentLink})
        '
        'printableComponentLink
        '
        Me.printableComponentLink.Component = Me.grid
        Me.printableComponentLink.ImageCollection.ImageStream = CType(resources.GetObject("printableComponentLink.ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.printableComponentLink.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.printableComponentLink.PrintingSystem = Me.localPrintingSystem
        Me.printableComponentLink.PrintingSystemBase = Me.localPrintingSystem
        '
        'mantVehiculosMaster
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "mantVehiculosMaster"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkCompanyLockWarning.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceVehiculo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flotasRepositorio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.printableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mDefaultLookAndFeel As Global.DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControl1 As Global.DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As Global.DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grid As Global.DevExpress.XtraGrid.GridControl
    Friend WithEvents gridView As Global.DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As Global.DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents columnBastidor As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnManufacturerName As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnMatricula As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnExternalCode As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnCompanyInDate As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnCompanyOutDate As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnIdFlota As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents flotasRepositorio As Global.DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents btnNew As Global.DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As Global.DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnPrint As Global.DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As Global.DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents localPrintingSystem As Global.DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents printableComponentLink As Global.DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents btnEstablecerFlota As Global.DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As Global.DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnUnify As Global.DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem6 As Global.DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As Global.DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents bindingSourceVehiculo As BindingSource
    Friend WithEvents colLastKm As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colId As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnEnvioAvisos As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnPhoneNumber As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnEMail As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As Global.DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents iStatus As Global.DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem2 As Global.DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents columnCompanyNameLock As Global.DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkCompanyLockWarning As Global.DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem7 As Global.DevExpress.XtraLayout.LayoutControlItem
End Class
