<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mantModelosVehiculo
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantModelosVehiculo))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.btnNew = New DevExpress.XtraEditors.SimpleButton
        Me.cboModelos = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.GridVehiculos = New DevExpress.XtraGrid.GridControl
        Me.bindingSourceVehiculo = New System.Windows.Forms.BindingSource(Me.components)
        Me.GridViewVehiculos = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colMatricula = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colExternalCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNameFlota = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridRevisiones = New DevExpress.XtraGrid.GridControl
        Me.bindingSourceTipoRevision = New System.Windows.Forms.BindingSource(Me.components)
        Me.GridViewRevisiones = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colIsSelected = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNombre = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPeriodicidadRevisiones = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.iModelo = New DevExpress.XtraEditors.TextEdit
        Me.bindingSourceModelo = New System.Windows.Forms.BindingSource(Me.components)
        Me.iMarca = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutBtnDelete = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cboModelos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridVehiculos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceVehiculo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewVehiculos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridRevisiones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceTipoRevision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewRevisiones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iModelo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceModelo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iMarca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutBtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.btnNew)
        Me.LayoutControl1.Controls.Add(Me.cboModelos)
        Me.LayoutControl1.Controls.Add(Me.btnDelete)
        Me.LayoutControl1.Controls.Add(Me.btnClose)
        Me.LayoutControl1.Controls.Add(Me.btnSave)
        Me.LayoutControl1.Controls.Add(Me.GridVehiculos)
        Me.LayoutControl1.Controls.Add(Me.GridRevisiones)
        Me.LayoutControl1.Controls.Add(Me.iModelo)
        Me.LayoutControl1.Controls.Add(Me.iMarca)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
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
        'cboModelos
        '
        resources.ApplyResources(Me.cboModelos, "cboModelos")
        Me.cboModelos.BackgroundImage = Nothing
        Me.cboModelos.EditValue = Nothing
        Me.cboModelos.Name = "cboModelos"
        Me.cboModelos.Properties.AccessibleDescription = Nothing
        Me.cboModelos.Properties.AccessibleName = Nothing
        Me.cboModelos.Properties.Appearance.BackColor = System.Drawing.Color.LemonChiffon
        Me.cboModelos.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboModelos.Properties.Appearance.Options.UseBackColor = True
        Me.cboModelos.Properties.Appearance.Options.UseFont = True
        Me.cboModelos.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.LemonChiffon
        Me.cboModelos.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboModelos.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.cboModelos.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cboModelos.Properties.AutoHeight = CType(resources.GetObject("cboModelos.Properties.AutoHeight"), Boolean)
        Me.cboModelos.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cboModelos.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cboModelos.Properties.GlyphAlignment = CType(resources.GetObject("cboModelos.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cboModelos.Properties.NullValuePrompt = resources.GetString("cboModelos.Properties.NullValuePrompt")
        Me.cboModelos.StyleController = Me.LayoutControl1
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
        'GridVehiculos
        '
        Me.GridVehiculos.AccessibleDescription = Nothing
        Me.GridVehiculos.AccessibleName = Nothing
        resources.ApplyResources(Me.GridVehiculos, "GridVehiculos")
        Me.GridVehiculos.BackgroundImage = Nothing
        Me.GridVehiculos.DataSource = Me.bindingSourceVehiculo
        '
        '
        '
        Me.GridVehiculos.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.GridVehiculos.EmbeddedNavigator.AccessibleName = Nothing
        Me.GridVehiculos.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("GridVehiculos.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.GridVehiculos.EmbeddedNavigator.Anchor = CType(resources.GetObject("GridVehiculos.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GridVehiculos.EmbeddedNavigator.BackgroundImage = Nothing
        Me.GridVehiculos.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("GridVehiculos.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.GridVehiculos.EmbeddedNavigator.ImeMode = CType(resources.GetObject("GridVehiculos.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GridVehiculos.EmbeddedNavigator.TextLocation = CType(resources.GetObject("GridVehiculos.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.GridVehiculos.EmbeddedNavigator.ToolTip = resources.GetString("GridVehiculos.EmbeddedNavigator.ToolTip")
        Me.GridVehiculos.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("GridVehiculos.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.GridVehiculos.EmbeddedNavigator.ToolTipTitle = resources.GetString("GridVehiculos.EmbeddedNavigator.ToolTipTitle")
        Me.GridVehiculos.Font = Nothing
        Me.GridVehiculos.MainView = Me.GridViewVehiculos
        Me.GridVehiculos.Name = "GridVehiculos"
        Me.GridVehiculos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewVehiculos})
        '
        'bindingSourceVehiculo
        '
        Me.bindingSourceVehiculo.DataSource = GetType(DigitalData.Dominio.Vehiculo)
        '
        'GridViewVehiculos
        '
        resources.ApplyResources(Me.GridViewVehiculos, "GridViewVehiculos")
        Me.GridViewVehiculos.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colMatricula, Me.colExternalCode, Me.colNameFlota})
        Me.GridViewVehiculos.GridControl = Me.GridVehiculos
        Me.GridViewVehiculos.Name = "GridViewVehiculos"
        Me.GridViewVehiculos.OptionsCustomization.AllowGroup = False
        Me.GridViewVehiculos.OptionsDetail.AllowZoomDetail = False
        Me.GridViewVehiculos.OptionsDetail.EnableMasterViewMode = False
        Me.GridViewVehiculos.OptionsDetail.ShowDetailTabs = False
        Me.GridViewVehiculos.OptionsView.ShowDetailButtons = False
        Me.GridViewVehiculos.OptionsView.ShowGroupPanel = False
        '
        'colMatricula
        '
        resources.ApplyResources(Me.colMatricula, "colMatricula")
        Me.colMatricula.FieldName = "Matricula"
        Me.colMatricula.Name = "colMatricula"
        Me.colMatricula.OptionsColumn.ReadOnly = True
        '
        'colExternalCode
        '
        resources.ApplyResources(Me.colExternalCode, "colExternalCode")
        Me.colExternalCode.FieldName = "ExternalCode"
        Me.colExternalCode.Name = "colExternalCode"
        Me.colExternalCode.OptionsColumn.ReadOnly = True
        '
        'colNameFlota
        '
        resources.ApplyResources(Me.colNameFlota, "colNameFlota")
        Me.colNameFlota.FieldName = "NameFlota"
        Me.colNameFlota.Name = "colNameFlota"
        Me.colNameFlota.OptionsColumn.ReadOnly = True
        '
        'GridRevisiones
        '
        Me.GridRevisiones.AccessibleDescription = Nothing
        Me.GridRevisiones.AccessibleName = Nothing
        resources.ApplyResources(Me.GridRevisiones, "GridRevisiones")
        Me.GridRevisiones.BackgroundImage = Nothing
        Me.GridRevisiones.DataSource = Me.bindingSourceTipoRevision
        '
        '
        '
        Me.GridRevisiones.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.GridRevisiones.EmbeddedNavigator.AccessibleName = Nothing
        Me.GridRevisiones.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("GridRevisiones.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.GridRevisiones.EmbeddedNavigator.Anchor = CType(resources.GetObject("GridRevisiones.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GridRevisiones.EmbeddedNavigator.BackgroundImage = Nothing
        Me.GridRevisiones.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("GridRevisiones.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.GridRevisiones.EmbeddedNavigator.ImeMode = CType(resources.GetObject("GridRevisiones.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GridRevisiones.EmbeddedNavigator.TextLocation = CType(resources.GetObject("GridRevisiones.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.GridRevisiones.EmbeddedNavigator.ToolTip = resources.GetString("GridRevisiones.EmbeddedNavigator.ToolTip")
        Me.GridRevisiones.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("GridRevisiones.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.GridRevisiones.EmbeddedNavigator.ToolTipTitle = resources.GetString("GridRevisiones.EmbeddedNavigator.ToolTipTitle")
        Me.GridRevisiones.Font = Nothing
        Me.GridRevisiones.MainView = Me.GridViewRevisiones
        Me.GridRevisiones.Name = "GridRevisiones"
        Me.GridRevisiones.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewRevisiones, Me.GridView2})
        '
        'bindingSourceTipoRevision
        '
        Me.bindingSourceTipoRevision.DataSource = GetType(DigitalData.Dominio.TipoRevision)
        '
        'GridViewRevisiones
        '
        resources.ApplyResources(Me.GridViewRevisiones, "GridViewRevisiones")
        Me.GridViewRevisiones.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIsSelected, Me.colNombre, Me.colPeriodicidadRevisiones})
        Me.GridViewRevisiones.GridControl = Me.GridRevisiones
        Me.GridViewRevisiones.Name = "GridViewRevisiones"
        Me.GridViewRevisiones.OptionsDetail.AllowZoomDetail = False
        Me.GridViewRevisiones.OptionsDetail.EnableMasterViewMode = False
        Me.GridViewRevisiones.OptionsDetail.ShowDetailTabs = False
        Me.GridViewRevisiones.OptionsView.ShowDetailButtons = False
        Me.GridViewRevisiones.OptionsView.ShowGroupPanel = False
        '
        'colIsSelected
        '
        resources.ApplyResources(Me.colIsSelected, "colIsSelected")
        Me.colIsSelected.FieldName = "IsSelected"
        Me.colIsSelected.Name = "colIsSelected"
        '
        'colNombre
        '
        resources.ApplyResources(Me.colNombre, "colNombre")
        Me.colNombre.FieldName = "Nombre"
        Me.colNombre.Name = "colNombre"
        Me.colNombre.OptionsColumn.AllowEdit = False
        Me.colNombre.OptionsColumn.ReadOnly = True
        '
        'colPeriodicidadRevisiones
        '
        resources.ApplyResources(Me.colPeriodicidadRevisiones, "colPeriodicidadRevisiones")
        Me.colPeriodicidadRevisiones.FieldName = "PeriodicidadRevisiones"
        Me.colPeriodicidadRevisiones.Name = "colPeriodicidadRevisiones"
        Me.colPeriodicidadRevisiones.OptionsColumn.AllowEdit = False
        Me.colPeriodicidadRevisiones.OptionsColumn.ReadOnly = True
        '
        'GridView2
        '
        resources.ApplyResources(Me.GridView2, "GridView2")
        Me.GridView2.GridControl = Me.GridRevisiones
        Me.GridView2.Name = "GridView2"
        '
        'iModelo
        '
        resources.ApplyResources(Me.iModelo, "iModelo")
        Me.iModelo.BackgroundImage = Nothing
        Me.iModelo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bindingSourceModelo, "Modelo", True))
        Me.iModelo.EditValue = Nothing
        Me.iModelo.Name = "iModelo"
        Me.iModelo.Properties.AccessibleDescription = Nothing
        Me.iModelo.Properties.AccessibleName = Nothing
        Me.iModelo.Properties.AutoHeight = CType(resources.GetObject("iModelo.Properties.AutoHeight"), Boolean)
        Me.iModelo.Properties.Mask.AutoComplete = CType(resources.GetObject("iModelo.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iModelo.Properties.Mask.BeepOnError = CType(resources.GetObject("iModelo.Properties.Mask.BeepOnError"), Boolean)
        Me.iModelo.Properties.Mask.EditMask = resources.GetString("iModelo.Properties.Mask.EditMask")
        Me.iModelo.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iModelo.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iModelo.Properties.Mask.MaskType = CType(resources.GetObject("iModelo.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iModelo.Properties.Mask.PlaceHolder = CType(resources.GetObject("iModelo.Properties.Mask.PlaceHolder"), Char)
        Me.iModelo.Properties.Mask.SaveLiteral = CType(resources.GetObject("iModelo.Properties.Mask.SaveLiteral"), Boolean)
        Me.iModelo.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iModelo.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iModelo.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iModelo.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iModelo.Properties.NullValuePrompt = resources.GetString("iModelo.Properties.NullValuePrompt")
        Me.iModelo.StyleController = Me.LayoutControl1
        '
        'bindingSourceModelo
        '
        Me.bindingSourceModelo.DataSource = GetType(DigitalData.Dominio.ModeloVehiculo)
        '
        'iMarca
        '
        resources.ApplyResources(Me.iMarca, "iMarca")
        Me.iMarca.BackgroundImage = Nothing
        Me.iMarca.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bindingSourceModelo, "Marca", True))
        Me.iMarca.EditValue = Nothing
        Me.iMarca.Name = "iMarca"
        Me.iMarca.Properties.AccessibleDescription = Nothing
        Me.iMarca.Properties.AccessibleName = Nothing
        Me.iMarca.Properties.AutoHeight = CType(resources.GetObject("iMarca.Properties.AutoHeight"), Boolean)
        Me.iMarca.Properties.Mask.AutoComplete = CType(resources.GetObject("iMarca.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iMarca.Properties.Mask.BeepOnError = CType(resources.GetObject("iMarca.Properties.Mask.BeepOnError"), Boolean)
        Me.iMarca.Properties.Mask.EditMask = resources.GetString("iMarca.Properties.Mask.EditMask")
        Me.iMarca.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iMarca.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iMarca.Properties.Mask.MaskType = CType(resources.GetObject("iMarca.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iMarca.Properties.Mask.PlaceHolder = CType(resources.GetObject("iMarca.Properties.Mask.PlaceHolder"), Char)
        Me.iMarca.Properties.Mask.SaveLiteral = CType(resources.GetObject("iMarca.Properties.Mask.SaveLiteral"), Boolean)
        Me.iMarca.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iMarca.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iMarca.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iMarca.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iMarca.Properties.NullValuePrompt = resources.GetString("iMarca.Properties.NullValuePrompt")
        Me.iMarca.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlItem5, Me.EmptySpaceItem2, Me.LayoutControlItem6, Me.LayoutBtnDelete, Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.LayoutControlGroup5, Me.LayoutControlItem7})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(915, 608)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem4, Me.EmptySpaceItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 70)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(895, 92)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iMarca
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(463, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(38, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iModelo
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(463, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(38, 13)
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(463, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(408, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        resources.ApplyResources(Me.EmptySpaceItem5, "EmptySpaceItem5")
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(463, 24)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(408, 24)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnSave
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(595, 555)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(300, 555)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(295, 33)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnClose
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(745, 555)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutBtnDelete
        '
        Me.LayoutBtnDelete.AllowHide = False
        Me.LayoutBtnDelete.Control = Me.btnDelete
        resources.ApplyResources(Me.LayoutBtnDelete, "LayoutBtnDelete")
        Me.LayoutBtnDelete.Location = New System.Drawing.Point(150, 555)
        Me.LayoutBtnDelete.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutBtnDelete.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutBtnDelete.Name = "LayoutBtnDelete"
        Me.LayoutBtnDelete.Size = New System.Drawing.Size(150, 33)
        Me.LayoutBtnDelete.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutBtnDelete.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutBtnDelete.TextToControlDistance = 0
        Me.LayoutBtnDelete.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.EmptySpaceItem6})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(895, 70)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cboModelos
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(463, 26)
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(88, 13)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'EmptySpaceItem6
        '
        resources.ApplyResources(Me.EmptySpaceItem6, "EmptySpaceItem6")
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(463, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(408, 26)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup4
        '
        resources.ApplyResources(Me.LayoutControlGroup4, "LayoutControlGroup4")
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 162)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(524, 393)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.GridRevisiones
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(500, 349)
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlGroup5
        '
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(524, 162)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(371, 393)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.GridVehiculos
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(347, 349)
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnNew
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 555)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'mantModelosVehiculo
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "mantModelosVehiculo"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cboModelos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridVehiculos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceVehiculo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewVehiculos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridRevisiones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceTipoRevision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewRevisiones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iModelo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceModelo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iMarca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutBtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents btnClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridVehiculos As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewVehiculos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridRevisiones As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewRevisiones As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents iModelo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents iMarca As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents bindingSourceModelo As System.Windows.Forms.BindingSource
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutBtnDelete As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents bindingSourceTipoRevision As System.Windows.Forms.BindingSource
    Friend WithEvents bindingSourceVehiculo As System.Windows.Forms.BindingSource
    Friend WithEvents colMatricula As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colExternalCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNameFlota As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsSelected As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNombre As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPeriodicidadRevisiones As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboModelos As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnNew As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
End Class
