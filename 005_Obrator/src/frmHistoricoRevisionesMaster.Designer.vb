<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistoricoRevisionesMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHistoricoRevisionesMaster))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.btnAceptar = New DevExpress.XtraEditors.SimpleButton
        Me.iFechaFinal = New DevExpress.XtraEditors.DateEdit
        Me.iVehiculo = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iFechaInicial = New DevExpress.XtraEditors.DateEdit
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.gridRevisiones = New DevExpress.XtraGrid.GridControl
        Me.bindingSourceRevisiones = New System.Windows.Forms.BindingSource(Me.components)
        Me.gridViewRevisiones = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colVehiculo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTipoRevision = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colObservaciones = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFechaUltimaRevision = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colKmsUltimaRevision = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colEdit = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iFechaFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFechaFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFechaInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFechaInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridRevisiones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindingSourceRevisiones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewRevisiones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.btnAceptar)
        Me.LayoutControl1.Controls.Add(Me.iFechaFinal)
        Me.LayoutControl1.Controls.Add(Me.iVehiculo)
        Me.LayoutControl1.Controls.Add(Me.iFechaInicial)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Controls.Add(Me.gridRevisiones)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'btnAceptar
        '
        Me.btnAceptar.AccessibleDescription = Nothing
        Me.btnAceptar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnAceptar, "btnAceptar")
        Me.btnAceptar.BackgroundImage = Nothing
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.StyleController = Me.LayoutControl1
        '
        'iFechaFinal
        '
        resources.ApplyResources(Me.iFechaFinal, "iFechaFinal")
        Me.iFechaFinal.BackgroundImage = Nothing
        Me.iFechaFinal.EditValue = Nothing
        Me.iFechaFinal.Name = "iFechaFinal"
        Me.iFechaFinal.Properties.AccessibleDescription = Nothing
        Me.iFechaFinal.Properties.AccessibleName = Nothing
        Me.iFechaFinal.Properties.AutoHeight = CType(resources.GetObject("iFechaFinal.Properties.AutoHeight"), Boolean)
        Me.iFechaFinal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFechaFinal.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFechaFinal.Properties.DisplayFormat.FormatString = "g"
        Me.iFechaFinal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iFechaFinal.Properties.EditFormat.FormatString = "g"
        Me.iFechaFinal.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iFechaFinal.Properties.Mask.AutoComplete = CType(resources.GetObject("iFechaFinal.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaFinal.Properties.Mask.BeepOnError = CType(resources.GetObject("iFechaFinal.Properties.Mask.BeepOnError"), Boolean)
        Me.iFechaFinal.Properties.Mask.EditMask = resources.GetString("iFechaFinal.Properties.Mask.EditMask")
        Me.iFechaFinal.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaFinal.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaFinal.Properties.Mask.MaskType = CType(resources.GetObject("iFechaFinal.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaFinal.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFechaFinal.Properties.Mask.PlaceHolder"), Char)
        Me.iFechaFinal.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFechaFinal.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFechaFinal.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaFinal.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaFinal.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaFinal.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaFinal.Properties.NullValuePrompt = resources.GetString("iFechaFinal.Properties.NullValuePrompt")
        Me.iFechaFinal.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iFechaFinal.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iFechaFinal.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iFechaFinal.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iFechaFinal.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iFechaFinal.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iFechaFinal.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaFinal.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iFechaFinal.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iFechaFinal.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iFechaFinal.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iFechaFinal.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaFinal.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaFinal.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iFechaFinal.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaFinal.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iFechaFinal.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iFechaFinal.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iFechaFinal.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iFechaFinal.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaFinal.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaFinal.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaFinal.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaFinal.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iFechaFinal.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iFechaFinal.StyleController = Me.LayoutControl1
        '
        'iVehiculo
        '
        resources.ApplyResources(Me.iVehiculo, "iVehiculo")
        Me.iVehiculo.BackgroundImage = Nothing
        Me.iVehiculo.EditValue = Nothing
        Me.iVehiculo.Name = "iVehiculo"
        Me.iVehiculo.Properties.AccessibleDescription = Nothing
        Me.iVehiculo.Properties.AccessibleName = Nothing
        Me.iVehiculo.Properties.AutoHeight = CType(resources.GetObject("iVehiculo.Properties.AutoHeight"), Boolean)
        Me.iVehiculo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iVehiculo.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iVehiculo.Properties.GlyphAlignment = CType(resources.GetObject("iVehiculo.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iVehiculo.Properties.NullValuePrompt = resources.GetString("iVehiculo.Properties.NullValuePrompt")
        Me.iVehiculo.Properties.Sorted = True
        Me.iVehiculo.StyleController = Me.LayoutControl1
        '
        'iFechaInicial
        '
        resources.ApplyResources(Me.iFechaInicial, "iFechaInicial")
        Me.iFechaInicial.BackgroundImage = Nothing
        Me.iFechaInicial.EditValue = Nothing
        Me.iFechaInicial.Name = "iFechaInicial"
        Me.iFechaInicial.Properties.AccessibleDescription = Nothing
        Me.iFechaInicial.Properties.AccessibleName = Nothing
        Me.iFechaInicial.Properties.AutoHeight = CType(resources.GetObject("iFechaInicial.Properties.AutoHeight"), Boolean)
        Me.iFechaInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFechaInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFechaInicial.Properties.DisplayFormat.FormatString = "g"
        Me.iFechaInicial.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iFechaInicial.Properties.EditFormat.FormatString = "g"
        Me.iFechaInicial.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iFechaInicial.Properties.Mask.AutoComplete = CType(resources.GetObject("iFechaInicial.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaInicial.Properties.Mask.BeepOnError = CType(resources.GetObject("iFechaInicial.Properties.Mask.BeepOnError"), Boolean)
        Me.iFechaInicial.Properties.Mask.EditMask = resources.GetString("iFechaInicial.Properties.Mask.EditMask")
        Me.iFechaInicial.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaInicial.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaInicial.Properties.Mask.MaskType = CType(resources.GetObject("iFechaInicial.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaInicial.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFechaInicial.Properties.Mask.PlaceHolder"), Char)
        Me.iFechaInicial.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFechaInicial.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFechaInicial.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaInicial.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaInicial.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaInicial.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaInicial.Properties.NullValuePrompt = resources.GetString("iFechaInicial.Properties.NullValuePrompt")
        Me.iFechaInicial.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iFechaInicial.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iFechaInicial.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iFechaInicial.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaInicial.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaInicial.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iFechaInicial.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iFechaInicial.StyleController = Me.LayoutControl1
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
        'btnOk
        '
        Me.btnOk.AccessibleDescription = Nothing
        Me.btnOk.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.BackgroundImage = Nothing
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Name = "btnOk"
        Me.btnOk.StyleController = Me.LayoutControl1
        '
        'gridRevisiones
        '
        Me.gridRevisiones.AccessibleDescription = Nothing
        Me.gridRevisiones.AccessibleName = Nothing
        resources.ApplyResources(Me.gridRevisiones, "gridRevisiones")
        Me.gridRevisiones.BackgroundImage = Nothing
        Me.gridRevisiones.DataSource = Me.bindingSourceRevisiones
        '
        '
        '
        Me.gridRevisiones.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridRevisiones.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridRevisiones.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridRevisiones.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridRevisiones.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridRevisiones.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridRevisiones.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridRevisiones.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridRevisiones.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridRevisiones.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridRevisiones.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridRevisiones.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridRevisiones.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridRevisiones.EmbeddedNavigator.ToolTip = resources.GetString("gridRevisiones.EmbeddedNavigator.ToolTip")
        Me.gridRevisiones.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridRevisiones.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridRevisiones.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridRevisiones.EmbeddedNavigator.ToolTipTitle")
        Me.gridRevisiones.Font = Nothing
        Me.gridRevisiones.MainView = Me.gridViewRevisiones
        Me.gridRevisiones.Name = "gridRevisiones"
        Me.gridRevisiones.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1})
        Me.gridRevisiones.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewRevisiones})
        '
        'gridViewRevisiones
        '
        Me.gridViewRevisiones.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.gridViewRevisiones.Appearance.Preview.Options.UseForeColor = True
        resources.ApplyResources(Me.gridViewRevisiones, "gridViewRevisiones")
        Me.gridViewRevisiones.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colVehiculo, Me.colTipoRevision, Me.colObservaciones, Me.colFechaUltimaRevision, Me.colKmsUltimaRevision, Me.colEdit})
        Me.gridViewRevisiones.GridControl = Me.gridRevisiones
        Me.gridViewRevisiones.Name = "gridViewRevisiones"
        Me.gridViewRevisiones.OptionsBehavior.AutoExpandAllGroups = True
        Me.gridViewRevisiones.OptionsView.AllowCellMerge = True
        Me.gridViewRevisiones.OptionsView.AutoCalcPreviewLineCount = True
        Me.gridViewRevisiones.OptionsView.RowAutoHeight = True
        Me.gridViewRevisiones.PreviewFieldName = "Observaciones"
        Me.gridViewRevisiones.PreviewIndent = 20
        Me.gridViewRevisiones.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colVehiculo, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colKmsUltimaRevision, DevExpress.Data.ColumnSortOrder.Descending)})
        '
        'colVehiculo
        '
        resources.ApplyResources(Me.colVehiculo, "colVehiculo")
        Me.colVehiculo.FieldName = "colVehiculo"
        Me.colVehiculo.Name = "colVehiculo"
        Me.colVehiculo.OptionsColumn.AllowEdit = False
        Me.colVehiculo.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'colTipoRevision
        '
        resources.ApplyResources(Me.colTipoRevision, "colTipoRevision")
        Me.colTipoRevision.FieldName = "colTipoRevision"
        Me.colTipoRevision.Name = "colTipoRevision"
        Me.colTipoRevision.OptionsColumn.AllowEdit = False
        Me.colTipoRevision.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTipoRevision.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'colObservaciones
        '
        resources.ApplyResources(Me.colObservaciones, "colObservaciones")
        Me.colObservaciones.FieldName = "Observaciones"
        Me.colObservaciones.Name = "colObservaciones"
        Me.colObservaciones.OptionsColumn.AllowEdit = False
        Me.colObservaciones.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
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
        Me.colFechaUltimaRevision.OptionsColumn.AllowEdit = False
        Me.colFechaUltimaRevision.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        '
        'colKmsUltimaRevision
        '
        Me.colKmsUltimaRevision.AppearanceHeader.Options.UseTextOptions = True
        Me.colKmsUltimaRevision.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colKmsUltimaRevision, "colKmsUltimaRevision")
        Me.colKmsUltimaRevision.DisplayFormat.FormatString = "N00"
        Me.colKmsUltimaRevision.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKmsUltimaRevision.FieldName = "KmsUltimaRevision"
        Me.colKmsUltimaRevision.Name = "colKmsUltimaRevision"
        Me.colKmsUltimaRevision.OptionsColumn.AllowEdit = False
        Me.colKmsUltimaRevision.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        '
        'colEdit
        '
        Me.colEdit.AppearanceCell.BackColor = System.Drawing.Color.YellowGreen
        Me.colEdit.AppearanceCell.Options.UseBackColor = True
        resources.ApplyResources(Me.colEdit, "colEdit")
        Me.colEdit.ColumnEdit = Me.RepositoryItemButtonEdit1
        Me.colEdit.MaxWidth = 43
        Me.colEdit.MinWidth = 43
        Me.colEdit.Name = "colEdit"
        Me.colEdit.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colEdit.OptionsColumn.AllowSize = False
        Me.colEdit.OptionsColumn.FixedWidth = True
        Me.colEdit.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AccessibleDescription = Nothing
        Me.RepositoryItemButtonEdit1.AccessibleName = Nothing
        resources.ApplyResources(Me.RepositoryItemButtonEdit1, "RepositoryItemButtonEdit1")
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), String.Empty, CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons1"), Integer), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons2"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons3"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons4"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons5"), DevExpress.XtraEditors.ImageLocation), Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, String.Empty, Nothing, Nothing, CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons6"), Boolean))})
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
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.EmptySpaceItem2, Me.LayoutControlGroup2, Me.LayoutControlItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(934, 614)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnOk
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(775, 561)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(139, 33)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(139, 33)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(139, 33)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(144, 561)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(631, 33)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnPrint
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 561)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(144, 33)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(144, 33)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(144, 33)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(333, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(581, 140)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem3, Me.EmptySpaceItem4})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(333, 140)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iVehiculo
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(0, 33)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(127, 33)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(192, 33)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(68, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.iFechaInicial
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(127, 31)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(192, 31)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(68, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iFechaFinal
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(127, 31)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(192, 31)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(68, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnAceptar
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(192, 62)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(117, 33)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(117, 33)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(117, 33)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(192, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(117, 31)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(192, 31)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(117, 31)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.gridRevisiones
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(914, 421)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'frmHistoricoRevisionesMaster
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmHistoricoRevisionesMaster"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iFechaFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFechaFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFechaInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFechaInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridRevisiones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindingSourceRevisiones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewRevisiones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gridRevisiones As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewRevisiones As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents bindingSourceRevisiones As System.Windows.Forms.BindingSource
    Friend WithEvents colFechaUltimaRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKmsUltimaRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colVehiculo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTipoRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iVehiculo As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iFechaInicial As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents iFechaFinal As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnAceptar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colObservaciones As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents colEdit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
End Class
