<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mantTiposRevision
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantTiposRevision))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.chkEnviarAviso = New DevExpress.XtraEditors.CheckEdit
        Me.bindingSourceTipoRevision = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton
        Me.ckSoloRevisionesActivas = New DevExpress.XtraEditors.CheckEdit
        Me.ckVerSoloVehiculosMarcaSeleccionada = New DevExpress.XtraEditors.CheckEdit
        Me.iKmPreaviso = New DevExpress.XtraEditors.SpinEdit
        Me.iDiasPreaviso = New DevExpress.XtraEditors.SpinEdit
        Me.gridVehiculos = New DevExpress.XtraGrid.GridControl
        Me.bindingSourceVehiculos = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvVehiculos = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colIsSelectedV = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colMatricula = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colExternalCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNombreMarca = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gridModelos = New DevExpress.XtraGrid.GridControl
        Me.bindingSourceModelos = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvModelos = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colIsSelected = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.colMarca = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colModelo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.btnDelete = New DevExpress.XtraEditors.SimpleButton
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton
        Me.iNumPeriodos = New DevExpress.XtraEditors.SpinEdit
        Me.iDistancia = New DevExpress.XtraEditors.SpinEdit
        Me.iTiposPeriodo = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.ckTiempo = New DevExpress.XtraEditors.CheckEdit
        Me.ckDistancia = New DevExpress.XtraEditors.CheckEdit
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit
        Me.cboTiposRevision = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutBtnDelete = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.defaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkEnviarAviso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceTipoRevision, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSoloRevisionesActivas.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckVerSoloVehiculosMarcaSeleccionada.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iKmPreaviso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDiasPreaviso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridVehiculos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceVehiculos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvVehiculos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridModelos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceModelos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvModelos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iNumPeriodos.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDistancia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iTiposPeriodo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckTiempo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckDistancia.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTiposRevision.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutBtnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.chkEnviarAviso)
        Me.LayoutControl1.Controls.Add(Me.btnAdd)
        Me.LayoutControl1.Controls.Add(Me.ckSoloRevisionesActivas)
        Me.LayoutControl1.Controls.Add(Me.ckVerSoloVehiculosMarcaSeleccionada)
        Me.LayoutControl1.Controls.Add(Me.iKmPreaviso)
        Me.LayoutControl1.Controls.Add(Me.iDiasPreaviso)
        Me.LayoutControl1.Controls.Add(Me.gridVehiculos)
        Me.LayoutControl1.Controls.Add(Me.gridModelos)
        Me.LayoutControl1.Controls.Add(Me.btnDelete)
        Me.LayoutControl1.Controls.Add(Me.btnSave)
        Me.LayoutControl1.Controls.Add(Me.btnCancel)
        Me.LayoutControl1.Controls.Add(Me.iNumPeriodos)
        Me.LayoutControl1.Controls.Add(Me.iDistancia)
        Me.LayoutControl1.Controls.Add(Me.iTiposPeriodo)
        Me.LayoutControl1.Controls.Add(Me.ckTiempo)
        Me.LayoutControl1.Controls.Add(Me.ckDistancia)
        Me.LayoutControl1.Controls.Add(Me.MemoEdit1)
        Me.LayoutControl1.Controls.Add(Me.TextEdit1)
        Me.LayoutControl1.Controls.Add(Me.cboTiposRevision)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'chkEnviarAviso
        '
        resources.ApplyResources(Me.chkEnviarAviso, "chkEnviarAviso")
        Me.chkEnviarAviso.BackgroundImage = Nothing
        Me.chkEnviarAviso.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "EnviarAvisos", True))
        Me.chkEnviarAviso.Name = "chkEnviarAviso"
        Me.chkEnviarAviso.Properties.AccessibleDescription = Nothing
        Me.chkEnviarAviso.Properties.AccessibleName = Nothing
        Me.chkEnviarAviso.Properties.AutoHeight = CType(resources.GetObject("chkEnviarAviso.Properties.AutoHeight"), Boolean)
        Me.chkEnviarAviso.Properties.Caption = resources.GetString("chkEnviarAviso.Properties.Caption")
        Me.chkEnviarAviso.Properties.DisplayValueChecked = resources.GetString("chkEnviarAviso.Properties.DisplayValueChecked")
        Me.chkEnviarAviso.Properties.DisplayValueGrayed = resources.GetString("chkEnviarAviso.Properties.DisplayValueGrayed")
        Me.chkEnviarAviso.Properties.DisplayValueUnchecked = resources.GetString("chkEnviarAviso.Properties.DisplayValueUnchecked")
        Me.chkEnviarAviso.StyleController = Me.LayoutControl1
        '
        'bindingSourceTipoRevision
        '
        Me.bindingSourceTipoRevision.AllowNew = True
        Me.bindingSourceTipoRevision.DataSource = GetType(DigitalData.Dominio.TipoRevision)
        '
        'btnAdd
        '
        Me.btnAdd.AccessibleDescription = Nothing
        Me.btnAdd.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.BackgroundImage = Nothing
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.StyleController = Me.LayoutControl1
        '
        'ckSoloRevisionesActivas
        '
        resources.ApplyResources(Me.ckSoloRevisionesActivas, "ckSoloRevisionesActivas")
        Me.ckSoloRevisionesActivas.BackgroundImage = Nothing
        Me.ckSoloRevisionesActivas.Name = "ckSoloRevisionesActivas"
        Me.ckSoloRevisionesActivas.Properties.AccessibleDescription = Nothing
        Me.ckSoloRevisionesActivas.Properties.AccessibleName = Nothing
        Me.ckSoloRevisionesActivas.Properties.AutoHeight = CType(resources.GetObject("ckSoloRevisionesActivas.Properties.AutoHeight"), Boolean)
        Me.ckSoloRevisionesActivas.Properties.Caption = resources.GetString("ckSoloRevisionesActivas.Properties.Caption")
        Me.ckSoloRevisionesActivas.Properties.DisplayValueChecked = resources.GetString("ckSoloRevisionesActivas.Properties.DisplayValueChecked")
        Me.ckSoloRevisionesActivas.Properties.DisplayValueGrayed = resources.GetString("ckSoloRevisionesActivas.Properties.DisplayValueGrayed")
        Me.ckSoloRevisionesActivas.Properties.DisplayValueUnchecked = resources.GetString("ckSoloRevisionesActivas.Properties.DisplayValueUnchecked")
        Me.ckSoloRevisionesActivas.StyleController = Me.LayoutControl1
        '
        'ckVerSoloVehiculosMarcaSeleccionada
        '
        resources.ApplyResources(Me.ckVerSoloVehiculosMarcaSeleccionada, "ckVerSoloVehiculosMarcaSeleccionada")
        Me.ckVerSoloVehiculosMarcaSeleccionada.BackgroundImage = Nothing
        Me.ckVerSoloVehiculosMarcaSeleccionada.Name = "ckVerSoloVehiculosMarcaSeleccionada"
        Me.ckVerSoloVehiculosMarcaSeleccionada.Properties.AccessibleDescription = Nothing
        Me.ckVerSoloVehiculosMarcaSeleccionada.Properties.AccessibleName = Nothing
        Me.ckVerSoloVehiculosMarcaSeleccionada.Properties.AutoHeight = CType(resources.GetObject("ckVerSoloVehiculosMarcaSeleccionada.Properties.AutoHeight"), Boolean)
        Me.ckVerSoloVehiculosMarcaSeleccionada.Properties.Caption = resources.GetString("ckVerSoloVehiculosMarcaSeleccionada.Properties.Caption")
        Me.ckVerSoloVehiculosMarcaSeleccionada.Properties.DisplayValueChecked = resources.GetString("ckVerSoloVehiculosMarcaSeleccionada.Properties.DisplayValueChecked")
        Me.ckVerSoloVehiculosMarcaSeleccionada.Properties.DisplayValueGrayed = resources.GetString("ckVerSoloVehiculosMarcaSeleccionada.Properties.DisplayValueGrayed")
        Me.ckVerSoloVehiculosMarcaSeleccionada.Properties.DisplayValueUnchecked = resources.GetString("ckVerSoloVehiculosMarcaSeleccionada.Properties.DisplayValueUnchecked")
        Me.ckVerSoloVehiculosMarcaSeleccionada.StyleController = Me.LayoutControl1
        '
        'iKmPreaviso
        '
        Me.iKmPreaviso.AllowDrop = True
        resources.ApplyResources(Me.iKmPreaviso, "iKmPreaviso")
        Me.iKmPreaviso.BackgroundImage = Nothing
        Me.iKmPreaviso.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "KmsPreaviso", True))
        Me.iKmPreaviso.Name = "iKmPreaviso"
        Me.iKmPreaviso.Properties.AccessibleDescription = Nothing
        Me.iKmPreaviso.Properties.AccessibleName = Nothing
        Me.iKmPreaviso.Properties.AutoHeight = CType(resources.GetObject("iKmPreaviso.Properties.AutoHeight"), Boolean)
        Me.iKmPreaviso.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iKmPreaviso.Properties.DisplayFormat.FormatString = "N00"
        Me.iKmPreaviso.Properties.DisplayFormat.FormatType = Global.DevExpress.Utils.FormatType.Numeric
        Me.iKmPreaviso.Properties.EditFormat.FormatString = "N00"
        Me.iKmPreaviso.Properties.EditFormat.FormatType = Global.DevExpress.Utils.FormatType.Numeric
        Me.iKmPreaviso.Properties.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.iKmPreaviso.Properties.IsFloatValue = False
        Me.iKmPreaviso.Properties.Mask.AutoComplete = CType(resources.GetObject("iKmPreaviso.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iKmPreaviso.Properties.Mask.BeepOnError = CType(resources.GetObject("iKmPreaviso.Properties.Mask.BeepOnError"), Boolean)
        Me.iKmPreaviso.Properties.Mask.EditMask = resources.GetString("iKmPreaviso.Properties.Mask.EditMask")
        Me.iKmPreaviso.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iKmPreaviso.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iKmPreaviso.Properties.Mask.MaskType = CType(resources.GetObject("iKmPreaviso.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iKmPreaviso.Properties.Mask.PlaceHolder = CType(resources.GetObject("iKmPreaviso.Properties.Mask.PlaceHolder"), Char)
        Me.iKmPreaviso.Properties.Mask.SaveLiteral = CType(resources.GetObject("iKmPreaviso.Properties.Mask.SaveLiteral"), Boolean)
        Me.iKmPreaviso.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iKmPreaviso.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iKmPreaviso.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iKmPreaviso.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iKmPreaviso.Properties.NullValuePrompt = resources.GetString("iKmPreaviso.Properties.NullValuePrompt")
        Me.iKmPreaviso.StyleController = Me.LayoutControl1
        '
        'iDiasPreaviso
        '
        resources.ApplyResources(Me.iDiasPreaviso, "iDiasPreaviso")
        Me.iDiasPreaviso.BackgroundImage = Nothing
        Me.iDiasPreaviso.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "DiasPreaviso", True))
        Me.iDiasPreaviso.Name = "iDiasPreaviso"
        Me.iDiasPreaviso.Properties.AccessibleDescription = Nothing
        Me.iDiasPreaviso.Properties.AccessibleName = Nothing
        Me.iDiasPreaviso.Properties.AutoHeight = CType(resources.GetObject("iDiasPreaviso.Properties.AutoHeight"), Boolean)
        Me.iDiasPreaviso.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDiasPreaviso.Properties.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.iDiasPreaviso.Properties.IsFloatValue = False
        Me.iDiasPreaviso.Properties.Mask.AutoComplete = CType(resources.GetObject("iDiasPreaviso.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDiasPreaviso.Properties.Mask.BeepOnError = CType(resources.GetObject("iDiasPreaviso.Properties.Mask.BeepOnError"), Boolean)
        Me.iDiasPreaviso.Properties.Mask.EditMask = resources.GetString("iDiasPreaviso.Properties.Mask.EditMask")
        Me.iDiasPreaviso.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDiasPreaviso.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDiasPreaviso.Properties.Mask.MaskType = CType(resources.GetObject("iDiasPreaviso.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDiasPreaviso.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDiasPreaviso.Properties.Mask.PlaceHolder"), Char)
        Me.iDiasPreaviso.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDiasPreaviso.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDiasPreaviso.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDiasPreaviso.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDiasPreaviso.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDiasPreaviso.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDiasPreaviso.Properties.NullValuePrompt = resources.GetString("iDiasPreaviso.Properties.NullValuePrompt")
        Me.iDiasPreaviso.StyleController = Me.LayoutControl1
        '
        'gridVehiculos
        '
        Me.gridVehiculos.AccessibleDescription = Nothing
        Me.gridVehiculos.AccessibleName = Nothing
        resources.ApplyResources(Me.gridVehiculos, "gridVehiculos")
        Me.gridVehiculos.BackgroundImage = Nothing
        Me.gridVehiculos.DataSource = Me.bindingSourceVehiculos
        '
        'gridVehiculos.EmbeddedNavigator
        '
        Me.gridVehiculos.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridVehiculos.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridVehiculos.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridVehiculos.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridVehiculos.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridVehiculos.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridVehiculos.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridVehiculos.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridVehiculos.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridVehiculos.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridVehiculos.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridVehiculos.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridVehiculos.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridVehiculos.EmbeddedNavigator.ToolTip = resources.GetString("gridVehiculos.EmbeddedNavigator.ToolTip")
        Me.gridVehiculos.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridVehiculos.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridVehiculos.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridVehiculos.EmbeddedNavigator.ToolTipTitle")
        Me.gridVehiculos.Font = Nothing
        Me.gridVehiculos.MainView = Me.gvVehiculos
        Me.gridVehiculos.Name = "gridVehiculos"
        Me.gridVehiculos.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.gridVehiculos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvVehiculos})
        '
        'bindingSourceVehiculos
        '
        Me.bindingSourceVehiculos.DataMember = "Vehiculos"
        Me.bindingSourceVehiculos.DataSource = Me.bindingSourceTipoRevision
        '
        'gvVehiculos
        '
        resources.ApplyResources(Me.gvVehiculos, "gvVehiculos")
        Me.gvVehiculos.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIsSelectedV, Me.colMatricula, Me.colExternalCode, Me.colNombreMarca})
        Me.gvVehiculos.GridControl = Me.gridVehiculos
        Me.gvVehiculos.Name = "gvVehiculos"
        Me.gvVehiculos.OptionsDetail.AllowZoomDetail = False
        Me.gvVehiculos.OptionsDetail.EnableMasterViewMode = False
        Me.gvVehiculos.OptionsDetail.ShowDetailTabs = False
        Me.gvVehiculos.OptionsView.ShowDetailButtons = False
        Me.gvVehiculos.OptionsView.ShowGroupPanel = False
        '
        'colIsSelectedV
        '
        Me.colIsSelectedV.AppearanceCell.Options.UseTextOptions = True
        Me.colIsSelectedV.AppearanceCell.TextOptions.HAlignment = Global.DevExpress.Utils.HorzAlignment.Near
        resources.ApplyResources(Me.colIsSelectedV, "colIsSelectedV")
        Me.colIsSelectedV.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.colIsSelectedV.FieldName = "IsSelected"
        Me.colIsSelectedV.Name = "colIsSelectedV"
        Me.colIsSelectedV.OptionsColumn.AllowMove = False
        Me.colIsSelectedV.OptionsColumn.AllowSize = False
        Me.colIsSelectedV.OptionsColumn.FixedWidth = True
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AccessibleDescription = Nothing
        Me.RepositoryItemCheckEdit1.AccessibleName = Nothing
        resources.ApplyResources(Me.RepositoryItemCheckEdit1, "RepositoryItemCheckEdit1")
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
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
        'colNombreMarca
        '
        resources.ApplyResources(Me.colNombreMarca, "colNombreMarca")
        Me.colNombreMarca.FieldName = "colNombreMarca"
        Me.colNombreMarca.Name = "colNombreMarca"
        Me.colNombreMarca.OptionsColumn.ReadOnly = True
        Me.colNombreMarca.UnboundType = Global.DevExpress.Data.UnboundColumnType.String
        '
        'gridModelos
        '
        Me.gridModelos.AccessibleDescription = Nothing
        Me.gridModelos.AccessibleName = Nothing
        resources.ApplyResources(Me.gridModelos, "gridModelos")
        Me.gridModelos.BackgroundImage = Nothing
        Me.gridModelos.DataSource = Me.bindingSourceModelos
        '
        'gridModelos.EmbeddedNavigator
        '
        Me.gridModelos.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridModelos.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridModelos.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridModelos.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridModelos.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridModelos.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridModelos.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridModelos.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridModelos.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridModelos.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridModelos.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridModelos.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridModelos.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridModelos.EmbeddedNavigator.ToolTip = resources.GetString("gridModelos.EmbeddedNavigator.ToolTip")
        Me.gridModelos.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridModelos.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridModelos.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridModelos.EmbeddedNavigator.ToolTipTitle")
        Me.gridModelos.Font = Nothing
        Me.gridModelos.MainView = Me.gvModelos
        Me.gridModelos.Name = "gridModelos"
        Me.gridModelos.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.gridModelos.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvModelos, Me.GridView2})
        '
        'bindingSourceModelos
        '
        Me.bindingSourceModelos.DataMember = "Modelos"
        Me.bindingSourceModelos.DataSource = Me.bindingSourceTipoRevision
        '
        'gvModelos
        '
        resources.ApplyResources(Me.gvModelos, "gvModelos")
        Me.gvModelos.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colIsSelected, Me.colMarca, Me.colModelo})
        Me.gvModelos.GridControl = Me.gridModelos
        Me.gvModelos.Name = "gvModelos"
        Me.gvModelos.OptionsDetail.AllowZoomDetail = False
        Me.gvModelos.OptionsDetail.EnableMasterViewMode = False
        Me.gvModelos.OptionsDetail.ShowDetailTabs = False
        Me.gvModelos.OptionsView.ShowDetailButtons = False
        Me.gvModelos.OptionsView.ShowGroupPanel = False
        '
        'colIsSelected
        '
        resources.ApplyResources(Me.colIsSelected, "colIsSelected")
        Me.colIsSelected.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.colIsSelected.FieldName = "IsSelected"
        Me.colIsSelected.Name = "colIsSelected"
        Me.colIsSelected.OptionsColumn.AllowMove = False
        Me.colIsSelected.OptionsColumn.AllowSize = False
        Me.colIsSelected.OptionsColumn.FixedWidth = True
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AccessibleDescription = Nothing
        Me.RepositoryItemCheckEdit2.AccessibleName = Nothing
        resources.ApplyResources(Me.RepositoryItemCheckEdit2, "RepositoryItemCheckEdit2")
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'colMarca
        '
        resources.ApplyResources(Me.colMarca, "colMarca")
        Me.colMarca.FieldName = "Marca"
        Me.colMarca.Name = "colMarca"
        Me.colMarca.OptionsColumn.ReadOnly = True
        '
        'colModelo
        '
        resources.ApplyResources(Me.colModelo, "colModelo")
        Me.colModelo.FieldName = "Modelo"
        Me.colModelo.Name = "colModelo"
        Me.colModelo.OptionsColumn.ReadOnly = True
        '
        'GridView2
        '
        resources.ApplyResources(Me.GridView2, "GridView2")
        Me.GridView2.GridControl = Me.gridModelos
        Me.GridView2.Name = "GridView2"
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
        'btnSave
        '
        Me.btnSave.AccessibleDescription = Nothing
        Me.btnSave.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.BackgroundImage = Nothing
        Me.btnSave.Name = "btnSave"
        Me.btnSave.StyleController = Me.LayoutControl1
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
        'iNumPeriodos
        '
        resources.ApplyResources(Me.iNumPeriodos, "iNumPeriodos")
        Me.iNumPeriodos.BackgroundImage = Nothing
        Me.iNumPeriodos.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "PeriodosProximaRevision", True))
        Me.iNumPeriodos.Name = "iNumPeriodos"
        Me.iNumPeriodos.Properties.AccessibleDescription = Nothing
        Me.iNumPeriodos.Properties.AccessibleName = Nothing
        Me.iNumPeriodos.Properties.AutoHeight = CType(resources.GetObject("iNumPeriodos.Properties.AutoHeight"), Boolean)
        Me.iNumPeriodos.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iNumPeriodos.Properties.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.iNumPeriodos.Properties.IsFloatValue = False
        Me.iNumPeriodos.Properties.Mask.AutoComplete = CType(resources.GetObject("iNumPeriodos.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iNumPeriodos.Properties.Mask.BeepOnError = CType(resources.GetObject("iNumPeriodos.Properties.Mask.BeepOnError"), Boolean)
        Me.iNumPeriodos.Properties.Mask.EditMask = resources.GetString("iNumPeriodos.Properties.Mask.EditMask")
        Me.iNumPeriodos.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iNumPeriodos.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iNumPeriodos.Properties.Mask.MaskType = CType(resources.GetObject("iNumPeriodos.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iNumPeriodos.Properties.Mask.PlaceHolder = CType(resources.GetObject("iNumPeriodos.Properties.Mask.PlaceHolder"), Char)
        Me.iNumPeriodos.Properties.Mask.SaveLiteral = CType(resources.GetObject("iNumPeriodos.Properties.Mask.SaveLiteral"), Boolean)
        Me.iNumPeriodos.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iNumPeriodos.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iNumPeriodos.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iNumPeriodos.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iNumPeriodos.Properties.NullValuePrompt = resources.GetString("iNumPeriodos.Properties.NullValuePrompt")
        Me.iNumPeriodos.StyleController = Me.LayoutControl1
        '
        'iDistancia
        '
        resources.ApplyResources(Me.iDistancia, "iDistancia")
        Me.iDistancia.BackgroundImage = Nothing
        Me.iDistancia.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "KmProximaRevision", True))
        Me.iDistancia.Name = "iDistancia"
        Me.iDistancia.Properties.AccessibleDescription = Nothing
        Me.iDistancia.Properties.AccessibleName = Nothing
        Me.iDistancia.Properties.AutoHeight = CType(resources.GetObject("iDistancia.Properties.AutoHeight"), Boolean)
        Me.iDistancia.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDistancia.Properties.DisplayFormat.FormatString = "N00"
        Me.iDistancia.Properties.DisplayFormat.FormatType = Global.DevExpress.Utils.FormatType.Numeric
        Me.iDistancia.Properties.EditFormat.FormatString = "N00"
        Me.iDistancia.Properties.EditFormat.FormatType = Global.DevExpress.Utils.FormatType.Numeric
        Me.iDistancia.Properties.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.iDistancia.Properties.IsFloatValue = False
        Me.iDistancia.Properties.Mask.AutoComplete = CType(resources.GetObject("iDistancia.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDistancia.Properties.Mask.BeepOnError = CType(resources.GetObject("iDistancia.Properties.Mask.BeepOnError"), Boolean)
        Me.iDistancia.Properties.Mask.EditMask = resources.GetString("iDistancia.Properties.Mask.EditMask")
        Me.iDistancia.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDistancia.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDistancia.Properties.Mask.MaskType = CType(resources.GetObject("iDistancia.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDistancia.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDistancia.Properties.Mask.PlaceHolder"), Char)
        Me.iDistancia.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDistancia.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDistancia.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDistancia.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDistancia.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDistancia.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDistancia.Properties.NullValuePrompt = resources.GetString("iDistancia.Properties.NullValuePrompt")
        Me.iDistancia.StyleController = Me.LayoutControl1
        '
        'iTiposPeriodo
        '
        resources.ApplyResources(Me.iTiposPeriodo, "iTiposPeriodo")
        Me.iTiposPeriodo.BackgroundImage = Nothing
        Me.iTiposPeriodo.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "Periodo", True))
        Me.iTiposPeriodo.EditValue = Nothing
        Me.iTiposPeriodo.Name = "iTiposPeriodo"
        Me.iTiposPeriodo.Properties.AccessibleDescription = Nothing
        Me.iTiposPeriodo.Properties.AccessibleName = Nothing
        Me.iTiposPeriodo.Properties.AutoHeight = CType(resources.GetObject("iTiposPeriodo.Properties.AutoHeight"), Boolean)
        Me.iTiposPeriodo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iTiposPeriodo.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iTiposPeriodo.Properties.GlyphAlignment = CType(resources.GetObject("iTiposPeriodo.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iTiposPeriodo.Properties.NullValuePrompt = resources.GetString("iTiposPeriodo.Properties.NullValuePrompt")
        Me.iTiposPeriodo.StyleController = Me.LayoutControl1
        '
        'ckTiempo
        '
        resources.ApplyResources(Me.ckTiempo, "ckTiempo")
        Me.ckTiempo.BackgroundImage = Nothing
        Me.ckTiempo.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "ActivarRevisionPorTiempo", True))
        Me.ckTiempo.Name = "ckTiempo"
        Me.ckTiempo.Properties.AccessibleDescription = Nothing
        Me.ckTiempo.Properties.AccessibleName = Nothing
        Me.ckTiempo.Properties.AutoHeight = CType(resources.GetObject("ckTiempo.Properties.AutoHeight"), Boolean)
        Me.ckTiempo.Properties.Caption = resources.GetString("ckTiempo.Properties.Caption")
        Me.ckTiempo.Properties.DisplayValueChecked = resources.GetString("ckTiempo.Properties.DisplayValueChecked")
        Me.ckTiempo.Properties.DisplayValueGrayed = resources.GetString("ckTiempo.Properties.DisplayValueGrayed")
        Me.ckTiempo.Properties.DisplayValueUnchecked = resources.GetString("ckTiempo.Properties.DisplayValueUnchecked")
        Me.ckTiempo.StyleController = Me.LayoutControl1
        '
        'ckDistancia
        '
        resources.ApplyResources(Me.ckDistancia, "ckDistancia")
        Me.ckDistancia.BackgroundImage = Nothing
        Me.ckDistancia.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "ActivarRevisionPorDistancia", True))
        Me.ckDistancia.Name = "ckDistancia"
        Me.ckDistancia.Properties.AccessibleDescription = Nothing
        Me.ckDistancia.Properties.AccessibleName = Nothing
        Me.ckDistancia.Properties.AutoHeight = CType(resources.GetObject("ckDistancia.Properties.AutoHeight"), Boolean)
        Me.ckDistancia.Properties.Caption = resources.GetString("ckDistancia.Properties.Caption")
        Me.ckDistancia.Properties.DisplayValueChecked = resources.GetString("ckDistancia.Properties.DisplayValueChecked")
        Me.ckDistancia.Properties.DisplayValueGrayed = resources.GetString("ckDistancia.Properties.DisplayValueGrayed")
        Me.ckDistancia.Properties.DisplayValueUnchecked = resources.GetString("ckDistancia.Properties.DisplayValueUnchecked")
        Me.ckDistancia.StyleController = Me.LayoutControl1
        '
        'MemoEdit1
        '
        resources.ApplyResources(Me.MemoEdit1, "MemoEdit1")
        Me.MemoEdit1.BackgroundImage = Nothing
        Me.MemoEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "Descripcion", True))
        Me.MemoEdit1.EditValue = Nothing
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Properties.AccessibleDescription = Nothing
        Me.MemoEdit1.Properties.AccessibleName = Nothing
        Me.MemoEdit1.Properties.NullValuePrompt = resources.GetString("MemoEdit1.Properties.NullValuePrompt")
        Me.MemoEdit1.StyleController = Me.LayoutControl1
        '
        'TextEdit1
        '
        resources.ApplyResources(Me.TextEdit1, "TextEdit1")
        Me.TextEdit1.BackgroundImage = Nothing
        Me.TextEdit1.DataBindings.Add(New System.Windows.Forms.Binding("EditValue", Me.bindingSourceTipoRevision, "Nombre", True))
        Me.TextEdit1.EditValue = Nothing
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.AccessibleDescription = Nothing
        Me.TextEdit1.Properties.AccessibleName = Nothing
        Me.TextEdit1.Properties.AutoHeight = CType(resources.GetObject("TextEdit1.Properties.AutoHeight"), Boolean)
        Me.TextEdit1.Properties.Mask.AutoComplete = CType(resources.GetObject("TextEdit1.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.TextEdit1.Properties.Mask.BeepOnError = CType(resources.GetObject("TextEdit1.Properties.Mask.BeepOnError"), Boolean)
        Me.TextEdit1.Properties.Mask.EditMask = resources.GetString("TextEdit1.Properties.Mask.EditMask")
        Me.TextEdit1.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("TextEdit1.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.TextEdit1.Properties.Mask.MaskType = CType(resources.GetObject("TextEdit1.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.TextEdit1.Properties.Mask.PlaceHolder = CType(resources.GetObject("TextEdit1.Properties.Mask.PlaceHolder"), Char)
        Me.TextEdit1.Properties.Mask.SaveLiteral = CType(resources.GetObject("TextEdit1.Properties.Mask.SaveLiteral"), Boolean)
        Me.TextEdit1.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("TextEdit1.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.TextEdit1.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("TextEdit1.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.TextEdit1.Properties.NullValuePrompt = resources.GetString("TextEdit1.Properties.NullValuePrompt")
        Me.TextEdit1.StyleController = Me.LayoutControl1
        '
        'cboTiposRevision
        '
        resources.ApplyResources(Me.cboTiposRevision, "cboTiposRevision")
        Me.cboTiposRevision.BackgroundImage = Nothing
        Me.cboTiposRevision.EditValue = Nothing
        Me.cboTiposRevision.Name = "cboTiposRevision"
        Me.cboTiposRevision.Properties.AccessibleDescription = Nothing
        Me.cboTiposRevision.Properties.AccessibleName = Nothing
        Me.cboTiposRevision.Properties.Appearance.BackColor = System.Drawing.Color.LemonChiffon
        Me.cboTiposRevision.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTiposRevision.Properties.Appearance.Options.UseBackColor = True
        Me.cboTiposRevision.Properties.Appearance.Options.UseFont = True
        Me.cboTiposRevision.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.LemonChiffon
        Me.cboTiposRevision.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTiposRevision.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.cboTiposRevision.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cboTiposRevision.Properties.AutoHeight = CType(resources.GetObject("cboTiposRevision.Properties.AutoHeight"), Boolean)
        Me.cboTiposRevision.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cboTiposRevision.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cboTiposRevision.Properties.GlyphAlignment = CType(resources.GetObject("cboTiposRevision.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.cboTiposRevision.Properties.NullValuePrompt = resources.GetString("cboTiposRevision.Properties.NullValuePrompt")
        Me.cboTiposRevision.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.EmptySpaceItem5, Me.LayoutControlItem12, Me.LayoutControlGroup5, Me.LayoutControlGroup3, Me.LayoutControlGroup6, Me.LayoutControlGroup7, Me.LayoutControlGroup2, Me.LayoutControlItem13, Me.LayoutBtnDelete, Me.LayoutControlGroup8, Me.EmptySpaceItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(917, 642)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnCancel
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(747, 589)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(150, 0)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem5
        '
        resources.ApplyResources(Me.EmptySpaceItem5, "EmptySpaceItem5")
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(300, 589)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(297, 33)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.btnSave
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(597, 589)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlGroup5
        '
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlItem1})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(897, 77)
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(477, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(396, 33)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.DimGray
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.Control = Me.cboTiposRevision
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(477, 33)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(477, 33)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(477, 33)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(198, 16)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem7, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem18})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 224)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(508, 121)
        '
        'EmptySpaceItem7
        '
        resources.ApplyResources(Me.EmptySpaceItem7, "EmptySpaceItem7")
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(230, 0)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(254, 24)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(50, 0)
        Me.EmptySpaceItem7.TextVisible = True
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.iTiposPeriodo
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(230, 24)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(254, 31)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(254, 31)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(254, 31)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(112, 13)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.iDistancia
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(108, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(122, 24)
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iNumPeriodos
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(108, 24)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(122, 31)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(122, 31)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(122, 31)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ckTiempo
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(106, 30)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(106, 30)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(108, 31)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ckDistancia
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(108, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.chkEnviarAviso
        resources.ApplyResources(Me.LayoutControlItem18, "LayoutControlItem18")
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 55)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(484, 22)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlGroup6
        '
        resources.ApplyResources(Me.LayoutControlGroup6, "LayoutControlGroup6")
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem17})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 345)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(447, 244)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.gridModelos
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(423, 178)
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ckSoloRevisionesActivas
        resources.ApplyResources(Me.LayoutControlItem17, "LayoutControlItem17")
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(423, 22)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlGroup7
        '
        resources.ApplyResources(Me.LayoutControlGroup7, "LayoutControlGroup7")
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10, Me.LayoutControlItem16})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(447, 345)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(450, 244)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.gridVehiculos
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(426, 178)
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ckVerSoloVehiculosMarcaSeleccionada
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(426, 22)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 77)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(897, 147)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.TextEdit1
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(873, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(50, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem3.AppearanceItemCaption.TextOptions.VAlignment = Global.DevExpress.Utils.VertAlignment.Top
        Me.LayoutControlItem3.Control = Me.MemoEdit1
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(0, 79)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(84, 79)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(873, 79)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(50, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.btnAdd
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 589)
        Me.LayoutControlItem13.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutBtnDelete
        '
        Me.LayoutBtnDelete.AllowHide = False
        Me.LayoutBtnDelete.Control = Me.btnDelete
        resources.ApplyResources(Me.LayoutBtnDelete, "LayoutBtnDelete")
        Me.LayoutBtnDelete.Location = New System.Drawing.Point(150, 589)
        Me.LayoutBtnDelete.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutBtnDelete.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutBtnDelete.Name = "LayoutBtnDelete"
        Me.LayoutBtnDelete.ShowInCustomizationForm = False
        Me.LayoutBtnDelete.Size = New System.Drawing.Size(150, 33)
        Me.LayoutBtnDelete.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutBtnDelete.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutBtnDelete.TextToControlDistance = 0
        Me.LayoutBtnDelete.TextVisible = False
        '
        'LayoutControlGroup8
        '
        resources.ApplyResources(Me.LayoutControlGroup8, "LayoutControlGroup8")
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.LayoutControlItem15})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(508, 224)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(209, 121)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.iKmPreaviso
        resources.ApplyResources(Me.LayoutControlItem14, "LayoutControlItem14")
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(185, 31)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(185, 31)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(185, 31)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(50, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.iDiasPreaviso
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(185, 31)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(185, 31)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(185, 46)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(50, 13)
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(717, 224)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(180, 121)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'defaultLookAndFeel
        '
        Me.defaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'mantTiposRevision
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "mantTiposRevision"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkEnviarAviso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceTipoRevision, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSoloRevisionesActivas.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckVerSoloVehiculosMarcaSeleccionada.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iKmPreaviso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDiasPreaviso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridVehiculos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceVehiculos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvVehiculos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridModelos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceModelos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvModelos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iNumPeriodos.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDistancia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iTiposPeriodo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckTiempo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckDistancia.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTiposRevision.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutBtnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents iTiposPeriodo As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents ckTiempo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckDistancia As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents MemoEdit1 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboTiposRevision As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iNumPeriodos As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents iDistancia As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutBtnDelete As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents gridVehiculos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvVehiculos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gridModelos As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvModelos As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colIsSelectedV As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colMatricula As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colExternalCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMarca As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colModelo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIsSelected As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents bindingSourceTipoRevision As System.Windows.Forms.BindingSource
    Friend WithEvents bindingSourceVehiculos As System.Windows.Forms.BindingSource
    Friend WithEvents bindingSourceModelos As System.Windows.Forms.BindingSource
    Friend WithEvents iKmPreaviso As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents iDiasPreaviso As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents colNombreMarca As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ckVerSoloVehiculosMarcaSeleccionada As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckSoloRevisionesActivas As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents defaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkEnviarAviso As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
End Class
