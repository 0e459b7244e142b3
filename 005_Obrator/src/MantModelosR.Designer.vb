Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mantModelosR
	Inherits DevExpress.XtraEditors.XtraForm

	'Form reemplaza al método Dispose para limpiar la lista de componentes.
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
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantModelosR))
    Me.layoutBase = New DevExpress.XtraLayout.LayoutControl
    Me.chkEnable = New DevExpress.XtraEditors.CheckEdit
    Me.iHorasFuncionamiento = New DevExpress.XtraEditors.SpinEdit
    Me.infoFilter = New DevExpress.XtraEditors.MemoEdit
    Me.btnSaveAndNew = New DevExpress.XtraEditors.SimpleButton
    Me.btnEdit = New DevExpress.XtraEditors.SimpleButton
    Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
    Me.btnModeloNuevo = New DevExpress.XtraEditors.SimpleButton
    Me.iNombre = New DevExpress.XtraEditors.TextEdit
    Me.btnSave = New DevExpress.XtraEditors.SimpleButton
    Me.gridModeloR = New DevExpress.XtraGrid.GridControl
    Me.gridViewModeloR = New DevExpress.XtraGrid.Views.Grid.GridView
    Me.colIsSelected = New DevExpress.XtraGrid.Columns.GridColumn
    Me.colName = New DevExpress.XtraGrid.Columns.GridColumn
    Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
    Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
    Me.layoutNuevo = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
    Me.layoutDelete = New DevExpress.XtraLayout.LayoutControlItem
    Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
    Me.layoutEdit = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
    Me.layoutCancel = New DevExpress.XtraLayout.LayoutControlItem
    Me.layoutSave = New DevExpress.XtraLayout.LayoutControlItem
    Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
    Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
    Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
    Me.layoutSaveAndNew = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
    Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
    Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
    CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.layoutBase.SuspendLayout()
    CType(Me.chkEnable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.iHorasFuncionamiento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.infoFilter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.iNombre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gridModeloR, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gridViewModeloR, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.layoutNuevo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.layoutDelete, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.layoutEdit, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.layoutCancel, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.layoutSave, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.layoutSaveAndNew, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'layoutBase
    '
    Me.layoutBase.AccessibleDescription = Nothing
    Me.layoutBase.AccessibleName = Nothing
    resources.ApplyResources(Me.layoutBase, "layoutBase")
    Me.layoutBase.BackgroundImage = Nothing
    Me.layoutBase.Controls.Add(Me.chkEnable)
    Me.layoutBase.Controls.Add(Me.iHorasFuncionamiento)
    Me.layoutBase.Controls.Add(Me.infoFilter)
    Me.layoutBase.Controls.Add(Me.btnSaveAndNew)
    Me.layoutBase.Controls.Add(Me.btnEdit)
    Me.layoutBase.Controls.Add(Me.btnCancel)
    Me.layoutBase.Controls.Add(Me.btnModeloNuevo)
    Me.layoutBase.Controls.Add(Me.iNombre)
    Me.layoutBase.Controls.Add(Me.btnSave)
    Me.layoutBase.Controls.Add(Me.gridModeloR)
    Me.layoutBase.Controls.Add(Me.btnDelete)
    Me.layoutBase.Font = Nothing
    Me.layoutBase.Name = "layoutBase"
    Me.layoutBase.Root = Me.LayoutControlGroup1
    '
    'chkEnable
    '
    resources.ApplyResources(Me.chkEnable, "chkEnable")
    Me.chkEnable.BackgroundImage = Nothing
    Me.chkEnable.Name = "chkEnable"
    Me.chkEnable.Properties.AccessibleDescription = Nothing
    Me.chkEnable.Properties.AccessibleName = Nothing
    Me.chkEnable.Properties.AutoHeight = CType(resources.GetObject("chkEnable.Properties.AutoHeight"), Boolean)
    Me.chkEnable.Properties.Caption = resources.GetString("chkEnable.Properties.Caption")
    Me.chkEnable.Properties.DisplayValueChecked = resources.GetString("chkEnable.Properties.DisplayValueChecked")
    Me.chkEnable.Properties.DisplayValueGrayed = resources.GetString("chkEnable.Properties.DisplayValueGrayed")
    Me.chkEnable.Properties.DisplayValueUnchecked = resources.GetString("chkEnable.Properties.DisplayValueUnchecked")
    Me.chkEnable.StyleController = Me.layoutBase
    '
    'iHorasFuncionamiento
    '
    resources.ApplyResources(Me.iHorasFuncionamiento, "iHorasFuncionamiento")
    Me.iHorasFuncionamiento.BackgroundImage = Nothing
    Me.iHorasFuncionamiento.Name = "iHorasFuncionamiento"
    Me.iHorasFuncionamiento.Properties.AccessibleDescription = Nothing
    Me.iHorasFuncionamiento.Properties.AccessibleName = Nothing
    Me.iHorasFuncionamiento.Properties.AutoHeight = CType(resources.GetObject("iHorasFuncionamiento.Properties.AutoHeight"), Boolean)
    Me.iHorasFuncionamiento.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.iHorasFuncionamiento.Properties.IsFloatValue = False
    Me.iHorasFuncionamiento.Properties.Mask.AutoComplete = CType(resources.GetObject("iHorasFuncionamiento.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
    Me.iHorasFuncionamiento.Properties.Mask.BeepOnError = CType(resources.GetObject("iHorasFuncionamiento.Properties.Mask.BeepOnError"), Boolean)
    Me.iHorasFuncionamiento.Properties.Mask.EditMask = resources.GetString("iHorasFuncionamiento.Properties.Mask.EditMask")
    Me.iHorasFuncionamiento.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iHorasFuncionamiento.Properties.Mask.IgnoreMaskBlank"), Boolean)
    Me.iHorasFuncionamiento.Properties.Mask.MaskType = CType(resources.GetObject("iHorasFuncionamiento.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
    Me.iHorasFuncionamiento.Properties.Mask.PlaceHolder = CType(resources.GetObject("iHorasFuncionamiento.Properties.Mask.PlaceHolder"), Char)
    Me.iHorasFuncionamiento.Properties.Mask.SaveLiteral = CType(resources.GetObject("iHorasFuncionamiento.Properties.Mask.SaveLiteral"), Boolean)
    Me.iHorasFuncionamiento.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iHorasFuncionamiento.Properties.Mask.ShowPlaceHolders"), Boolean)
    Me.iHorasFuncionamiento.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iHorasFuncionamiento.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
    Me.iHorasFuncionamiento.Properties.MaxLength = 6
    Me.iHorasFuncionamiento.Properties.NullValuePrompt = resources.GetString("iHorasFuncionamiento.Properties.NullValuePrompt")
    Me.iHorasFuncionamiento.StyleController = Me.layoutBase
    '
    'infoFilter
    '
    resources.ApplyResources(Me.infoFilter, "infoFilter")
    Me.infoFilter.BackgroundImage = Nothing
    Me.infoFilter.Name = "infoFilter"
    Me.infoFilter.Properties.AccessibleDescription = Nothing
    Me.infoFilter.Properties.AccessibleName = Nothing
    Me.infoFilter.Properties.Appearance.BackColor = System.Drawing.Color.LightGoldenrodYellow
    Me.infoFilter.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
    Me.infoFilter.Properties.Appearance.Options.UseBackColor = True
    Me.infoFilter.Properties.Appearance.Options.UseFont = True
    Me.infoFilter.Properties.NullValuePrompt = resources.GetString("infoFilter.Properties.NullValuePrompt")
    Me.infoFilter.Properties.ReadOnly = True
    Me.infoFilter.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
    Me.infoFilter.StyleController = Me.layoutBase
    Me.infoFilter.TabStop = False
    '
    'btnSaveAndNew
    '
    Me.btnSaveAndNew.AccessibleDescription = Nothing
    Me.btnSaveAndNew.AccessibleName = Nothing
    resources.ApplyResources(Me.btnSaveAndNew, "btnSaveAndNew")
    Me.btnSaveAndNew.BackgroundImage = Nothing
    Me.btnSaveAndNew.Name = "btnSaveAndNew"
    Me.btnSaveAndNew.StyleController = Me.layoutBase
    '
    'btnEdit
    '
    Me.btnEdit.AccessibleDescription = Nothing
    Me.btnEdit.AccessibleName = Nothing
    resources.ApplyResources(Me.btnEdit, "btnEdit")
    Me.btnEdit.BackgroundImage = Nothing
    Me.btnEdit.Name = "btnEdit"
    Me.btnEdit.StyleController = Me.layoutBase
    '
    'btnCancel
    '
    Me.btnCancel.AccessibleDescription = Nothing
    Me.btnCancel.AccessibleName = Nothing
    resources.ApplyResources(Me.btnCancel, "btnCancel")
    Me.btnCancel.BackgroundImage = Nothing
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.StyleController = Me.layoutBase
    '
    'btnModeloNuevo
    '
    Me.btnModeloNuevo.AccessibleDescription = Nothing
    Me.btnModeloNuevo.AccessibleName = Nothing
    resources.ApplyResources(Me.btnModeloNuevo, "btnModeloNuevo")
    Me.btnModeloNuevo.BackgroundImage = Nothing
    Me.btnModeloNuevo.Name = "btnModeloNuevo"
    Me.btnModeloNuevo.StyleController = Me.layoutBase
    '
    'iNombre
    '
    resources.ApplyResources(Me.iNombre, "iNombre")
    Me.iNombre.BackgroundImage = Nothing
    Me.iNombre.EditValue = Nothing
    Me.iNombre.Name = "iNombre"
    Me.iNombre.Properties.AccessibleDescription = Nothing
    Me.iNombre.Properties.AccessibleName = Nothing
    Me.iNombre.Properties.AutoHeight = CType(resources.GetObject("iNombre.Properties.AutoHeight"), Boolean)
    Me.iNombre.Properties.Mask.AutoComplete = CType(resources.GetObject("iNombre.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
    Me.iNombre.Properties.Mask.BeepOnError = CType(resources.GetObject("iNombre.Properties.Mask.BeepOnError"), Boolean)
    Me.iNombre.Properties.Mask.EditMask = resources.GetString("iNombre.Properties.Mask.EditMask")
    Me.iNombre.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iNombre.Properties.Mask.IgnoreMaskBlank"), Boolean)
    Me.iNombre.Properties.Mask.MaskType = CType(resources.GetObject("iNombre.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
    Me.iNombre.Properties.Mask.PlaceHolder = CType(resources.GetObject("iNombre.Properties.Mask.PlaceHolder"), Char)
    Me.iNombre.Properties.Mask.SaveLiteral = CType(resources.GetObject("iNombre.Properties.Mask.SaveLiteral"), Boolean)
    Me.iNombre.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iNombre.Properties.Mask.ShowPlaceHolders"), Boolean)
    Me.iNombre.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iNombre.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
    Me.iNombre.Properties.NullValuePrompt = resources.GetString("iNombre.Properties.NullValuePrompt")
    Me.iNombre.StyleController = Me.layoutBase
    '
    'btnSave
    '
    Me.btnSave.AccessibleDescription = Nothing
    Me.btnSave.AccessibleName = Nothing
    resources.ApplyResources(Me.btnSave, "btnSave")
    Me.btnSave.BackgroundImage = Nothing
    Me.btnSave.Name = "btnSave"
    Me.btnSave.StyleController = Me.layoutBase
    '
    'gridModeloR
    '
    Me.gridModeloR.AccessibleDescription = Nothing
    Me.gridModeloR.AccessibleName = Nothing
    resources.ApplyResources(Me.gridModeloR, "gridModeloR")
    Me.gridModeloR.BackgroundImage = Nothing
    '
    'gridModeloR.EmbeddedNavigator
    '
    Me.gridModeloR.EmbeddedNavigator.AccessibleDescription = Nothing
    Me.gridModeloR.EmbeddedNavigator.AccessibleName = Nothing
    Me.gridModeloR.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridModeloR.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
    Me.gridModeloR.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridModeloR.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
    Me.gridModeloR.EmbeddedNavigator.BackgroundImage = Nothing
    Me.gridModeloR.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridModeloR.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
    Me.gridModeloR.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridModeloR.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
    Me.gridModeloR.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridModeloR.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
    Me.gridModeloR.EmbeddedNavigator.ToolTip = resources.GetString("gridModeloR.EmbeddedNavigator.ToolTip")
    Me.gridModeloR.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridModeloR.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
    Me.gridModeloR.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridModeloR.EmbeddedNavigator.ToolTipTitle")
    Me.gridModeloR.Font = Nothing
    Me.gridModeloR.MainView = Me.gridViewModeloR
    Me.gridModeloR.Name = "gridModeloR"
    Me.gridModeloR.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewModeloR})
    '
    'gridViewModeloR
    '
    Me.gridViewModeloR.Appearance.FilterPanel.BackColor = System.Drawing.Color.AliceBlue
    Me.gridViewModeloR.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.AliceBlue
    Me.gridViewModeloR.Appearance.FilterPanel.BorderColor = System.Drawing.Color.Red
    Me.gridViewModeloR.Appearance.FilterPanel.Options.UseBackColor = True
    Me.gridViewModeloR.Appearance.FilterPanel.Options.UseBorderColor = True
    resources.ApplyResources(Me.gridViewModeloR, "gridViewModeloR")
    Me.gridViewModeloR.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIsSelected, Me.colName})
    Me.gridViewModeloR.GridControl = Me.gridModeloR
    Me.gridViewModeloR.Name = "gridViewModeloR"
    Me.gridViewModeloR.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.gridViewModeloR.OptionsView.ShowAutoFilterRow = True
    Me.gridViewModeloR.OptionsView.ShowColumnHeaders = False
    Me.gridViewModeloR.OptionsView.ShowGroupPanel = False
    Me.gridViewModeloR.OptionsView.ShowIndicator = False
    Me.gridViewModeloR.OptionsView.ShowVertLines = False
    '
    'colIsSelected
    '
    resources.ApplyResources(Me.colIsSelected, "colIsSelected")
    Me.colIsSelected.FieldName = "IsSelected"
    Me.colIsSelected.MaxWidth = 25
    Me.colIsSelected.MinWidth = 25
    Me.colIsSelected.Name = "colIsSelected"
    Me.colIsSelected.OptionsColumn.FixedWidth = True
    Me.colIsSelected.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
    '
    'colName
    '
    resources.ApplyResources(Me.colName, "colName")
    Me.colName.FieldName = "Name"
    Me.colName.Name = "colName"
    Me.colName.OptionsColumn.AllowEdit = False
    Me.colName.OptionsColumn.ReadOnly = True
    Me.colName.UnboundType = DevExpress.Data.UnboundColumnType.[String]
    '
    'btnDelete
    '
    Me.btnDelete.AccessibleDescription = Nothing
    Me.btnDelete.AccessibleName = Nothing
    resources.ApplyResources(Me.btnDelete, "btnDelete")
    Me.btnDelete.BackgroundImage = Nothing
    Me.btnDelete.Name = "btnDelete"
    Me.btnDelete.StyleController = Me.layoutBase
    '
    'LayoutControlGroup1
    '
    resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
    Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
    Me.LayoutControlGroup1.GroupBordersVisible = False
    Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
    Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
    Me.LayoutControlGroup1.Size = New System.Drawing.Size(1028, 706)
    Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
    Me.LayoutControlGroup1.TextVisible = False
    '
    'LayoutControlGroup2
    '
    resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
    Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.layoutNuevo, Me.LayoutControlItem2, Me.layoutDelete, Me.EmptySpaceItem2, Me.layoutEdit})
    Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
    Me.LayoutControlGroup2.Size = New System.Drawing.Size(334, 686)
    '
    'LayoutControlItem1
    '
    Me.LayoutControlItem1.Control = Me.gridModeloR
    resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
    Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 55)
    Me.LayoutControlItem1.Name = "LayoutControlItem1"
    Me.LayoutControlItem1.Size = New System.Drawing.Size(310, 561)
    Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem1.TextToControlDistance = 0
    Me.LayoutControlItem1.TextVisible = False
    '
    'layoutNuevo
    '
    Me.layoutNuevo.Control = Me.btnModeloNuevo
    resources.ApplyResources(Me.layoutNuevo, "layoutNuevo")
    Me.layoutNuevo.Location = New System.Drawing.Point(0, 616)
    Me.layoutNuevo.MaxSize = New System.Drawing.Size(100, 26)
    Me.layoutNuevo.MinSize = New System.Drawing.Size(100, 26)
    Me.layoutNuevo.Name = "layoutNuevo"
    Me.layoutNuevo.Size = New System.Drawing.Size(100, 26)
    Me.layoutNuevo.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.layoutNuevo.TextSize = New System.Drawing.Size(0, 0)
    Me.layoutNuevo.TextToControlDistance = 0
    Me.layoutNuevo.TextVisible = False
    '
    'LayoutControlItem2
    '
    Me.LayoutControlItem2.Control = Me.infoFilter
    resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
    Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 55)
    Me.LayoutControlItem2.MinSize = New System.Drawing.Size(14, 55)
    Me.LayoutControlItem2.Name = "LayoutControlItem2"
    Me.LayoutControlItem2.Size = New System.Drawing.Size(310, 55)
    Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem2.TextToControlDistance = 0
    Me.LayoutControlItem2.TextVisible = False
    '
    'layoutDelete
    '
    Me.layoutDelete.Control = Me.btnDelete
    resources.ApplyResources(Me.layoutDelete, "layoutDelete")
    Me.layoutDelete.Location = New System.Drawing.Point(100, 616)
    Me.layoutDelete.MinSize = New System.Drawing.Size(100, 26)
    Me.layoutDelete.Name = "layoutEliminarContactos"
    Me.layoutDelete.Size = New System.Drawing.Size(100, 26)
    Me.layoutDelete.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.layoutDelete.TextSize = New System.Drawing.Size(0, 0)
    Me.layoutDelete.TextToControlDistance = 0
    Me.layoutDelete.TextVisible = False
    '
    'EmptySpaceItem2
    '
    resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
    Me.EmptySpaceItem2.Location = New System.Drawing.Point(300, 616)
    Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
    Me.EmptySpaceItem2.Size = New System.Drawing.Size(10, 26)
    Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
    '
    'layoutEdit
    '
    Me.layoutEdit.Control = Me.btnEdit
    resources.ApplyResources(Me.layoutEdit, "layoutEdit")
    Me.layoutEdit.Location = New System.Drawing.Point(200, 616)
    Me.layoutEdit.MaxSize = New System.Drawing.Size(100, 26)
    Me.layoutEdit.MinSize = New System.Drawing.Size(100, 26)
    Me.layoutEdit.Name = "layoutEditar"
    Me.layoutEdit.Size = New System.Drawing.Size(100, 26)
    Me.layoutEdit.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.layoutEdit.TextSize = New System.Drawing.Size(0, 0)
    Me.layoutEdit.TextToControlDistance = 0
    Me.layoutEdit.TextVisible = False
    '
    'LayoutControlGroup3
    '
    resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
    Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutCancel, Me.layoutSave, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.EmptySpaceItem3, Me.layoutSaveAndNew, Me.LayoutControlItem5, Me.LayoutControlItem4, Me.EmptySpaceItem4})
    Me.LayoutControlGroup3.Location = New System.Drawing.Point(334, 0)
    Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
    Me.LayoutControlGroup3.Size = New System.Drawing.Size(674, 686)
    '
    'layoutCancel
    '
    Me.layoutCancel.Control = Me.btnCancel
    resources.ApplyResources(Me.layoutCancel, "layoutCancel")
    Me.layoutCancel.Location = New System.Drawing.Point(500, 616)
    Me.layoutCancel.MaxSize = New System.Drawing.Size(150, 26)
    Me.layoutCancel.MinSize = New System.Drawing.Size(150, 26)
    Me.layoutCancel.Name = "layoutCancelar"
    Me.layoutCancel.Size = New System.Drawing.Size(150, 26)
    Me.layoutCancel.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.layoutCancel.TextSize = New System.Drawing.Size(0, 0)
    Me.layoutCancel.TextToControlDistance = 0
    Me.layoutCancel.TextVisible = False
    '
    'layoutSave
    '
    Me.layoutSave.Control = Me.btnSave
    resources.ApplyResources(Me.layoutSave, "layoutSave")
    Me.layoutSave.Location = New System.Drawing.Point(350, 616)
    Me.layoutSave.MaxSize = New System.Drawing.Size(150, 26)
    Me.layoutSave.MinSize = New System.Drawing.Size(150, 26)
    Me.layoutSave.Name = "layoutGuardar"
    Me.layoutSave.Size = New System.Drawing.Size(150, 26)
    Me.layoutSave.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.layoutSave.TextSize = New System.Drawing.Size(0, 0)
    Me.layoutSave.TextToControlDistance = 0
    Me.layoutSave.TextVisible = False
    '
    'EmptySpaceItem1
    '
    resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
    Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 70)
    Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
    Me.EmptySpaceItem1.Size = New System.Drawing.Size(650, 546)
    Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
    '
    'LayoutControlItem3
    '
    Me.LayoutControlItem3.Control = Me.iNombre
    resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
    Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 22)
    Me.LayoutControlItem3.Name = "LayoutControlItem3"
    Me.LayoutControlItem3.Size = New System.Drawing.Size(650, 24)
    Me.LayoutControlItem3.TextSize = New System.Drawing.Size(117, 13)
    '
    'EmptySpaceItem3
    '
    resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
    Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 616)
    Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
    Me.EmptySpaceItem3.Size = New System.Drawing.Size(200, 26)
    Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
    '
    'layoutSaveAndNew
    '
    Me.layoutSaveAndNew.Control = Me.btnSaveAndNew
    resources.ApplyResources(Me.layoutSaveAndNew, "layoutSaveAndNew")
    Me.layoutSaveAndNew.Location = New System.Drawing.Point(200, 616)
    Me.layoutSaveAndNew.MaxSize = New System.Drawing.Size(150, 26)
    Me.layoutSaveAndNew.MinSize = New System.Drawing.Size(150, 26)
    Me.layoutSaveAndNew.Name = "layoutSaveAndNew"
    Me.layoutSaveAndNew.Size = New System.Drawing.Size(150, 26)
    Me.layoutSaveAndNew.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.layoutSaveAndNew.TextSize = New System.Drawing.Size(0, 0)
    Me.layoutSaveAndNew.TextToControlDistance = 0
    Me.layoutSaveAndNew.TextVisible = False
    '
    'LayoutControlItem5
    '
    Me.LayoutControlItem5.Control = Me.iHorasFuncionamiento
    resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
    Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 46)
    Me.LayoutControlItem5.Name = "LayoutControlItem5"
    Me.LayoutControlItem5.Size = New System.Drawing.Size(650, 24)
    Me.LayoutControlItem5.TextSize = New System.Drawing.Size(117, 13)
    '
    'LayoutControlItem4
    '
    Me.LayoutControlItem4.Control = Me.chkEnable
    resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
    Me.LayoutControlItem4.Location = New System.Drawing.Point(567, 0)
    Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(83, 22)
    Me.LayoutControlItem4.MinSize = New System.Drawing.Size(83, 22)
    Me.LayoutControlItem4.Name = "LayoutControlItem4"
    Me.LayoutControlItem4.Size = New System.Drawing.Size(83, 22)
    Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
    Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem4.TextToControlDistance = 0
    Me.LayoutControlItem4.TextVisible = False
    '
    'EmptySpaceItem4
    '
    resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
    Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 0)
    Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
    Me.EmptySpaceItem4.Size = New System.Drawing.Size(567, 22)
    Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
    '
    'mDefaultLookAndFeel
    '
    Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
    '
    'mantModelosR
    '
    Me.AccessibleDescription = Nothing
    Me.AccessibleName = Nothing
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.layoutBase)
    Me.Name = "mantModelosR"
    CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).EndInit()
    Me.layoutBase.ResumeLayout(False)
    CType(Me.chkEnable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.iHorasFuncionamiento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.infoFilter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.iNombre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gridModeloR, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gridViewModeloR, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.layoutNuevo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.layoutDelete, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.layoutEdit, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.layoutCancel, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.layoutSave, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.layoutSaveAndNew, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents layoutBase As DevExpress.XtraLayout.LayoutControl
  Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents iNombre As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gridModeloR As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewModeloR As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layoutCancel As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutSave As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents btnModeloNuevo As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents layoutNuevo As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents layoutDelete As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents layoutEdit As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents colIsSelected As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents colName As DevExpress.XtraGrid.Columns.GridColumn
  Friend WithEvents btnSaveAndNew As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents layoutSaveAndNew As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents infoFilter As DevExpress.XtraEditors.MemoEdit
  Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents chkEnable As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents iHorasFuncionamiento As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
End Class
