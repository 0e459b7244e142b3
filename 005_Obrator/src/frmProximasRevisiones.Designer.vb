<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProximasRevisiones
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProximasRevisiones))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iProximasRevisiones = New DevExpress.XtraEditors.CheckEdit
        Me.btnSelectAll = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.btnManTipoRevision = New DevExpress.XtraEditors.SimpleButton
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.gridRevisiones = New DevExpress.XtraGrid.GridControl
        Me.RevisionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gridViewRevisiones = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colVehiculo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colModelo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTipoRevision = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFechaUltimaRevision = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colKmsUltimaRevision = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFechaProximaRevision = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colKmsProximaRevision = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFechaPreaviso = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colKmsPreaviso = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFechaActual = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colKmActual = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colEdit = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.iTipoRevision = New DevExpress.XtraEditors.CheckedComboBoxEdit
        Me.iModeloVehiculo = New DevExpress.XtraEditors.CheckedComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iProximasRevisiones.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridRevisiones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RevisionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewRevisiones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iTipoRevision.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iModeloVehiculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LayoutControl1.Controls.Add(Me.iFlota)
        Me.LayoutControl1.Controls.Add(Me.iProximasRevisiones)
        Me.LayoutControl1.Controls.Add(Me.btnSelectAll)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton2)
        Me.LayoutControl1.Controls.Add(Me.btnManTipoRevision)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.gridRevisiones)
        Me.LayoutControl1.Controls.Add(Me.iTipoRevision)
        Me.LayoutControl1.Controls.Add(Me.iModeloVehiculo)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iFlota
        '
        resources.ApplyResources(Me.iFlota, "iFlota")
        Me.iFlota.BackgroundImage = Nothing
        Me.iFlota.EditValue = Nothing
        Me.iFlota.Name = "iFlota"
        Me.iFlota.Properties.AccessibleDescription = Nothing
        Me.iFlota.Properties.AccessibleName = Nothing
        Me.iFlota.Properties.AutoHeight = CType(resources.GetObject("iFlota.Properties.AutoHeight"), Boolean)
        Me.iFlota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFlota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFlota.Properties.GlyphAlignment = CType(resources.GetObject("iFlota.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iFlota.Properties.NullValuePrompt = resources.GetString("iFlota.Properties.NullValuePrompt")
        Me.iFlota.StyleController = Me.LayoutControl1
        '
        'iProximasRevisiones
        '
        resources.ApplyResources(Me.iProximasRevisiones, "iProximasRevisiones")
        Me.iProximasRevisiones.BackgroundImage = Nothing
        Me.iProximasRevisiones.Name = "iProximasRevisiones"
        Me.iProximasRevisiones.Properties.AccessibleDescription = Nothing
        Me.iProximasRevisiones.Properties.AccessibleName = Nothing
        Me.iProximasRevisiones.Properties.AutoHeight = CType(resources.GetObject("iProximasRevisiones.Properties.AutoHeight"), Boolean)
        Me.iProximasRevisiones.Properties.Caption = resources.GetString("iProximasRevisiones.Properties.Caption")
        Me.iProximasRevisiones.Properties.DisplayValueChecked = resources.GetString("iProximasRevisiones.Properties.DisplayValueChecked")
        Me.iProximasRevisiones.Properties.DisplayValueGrayed = resources.GetString("iProximasRevisiones.Properties.DisplayValueGrayed")
        Me.iProximasRevisiones.Properties.DisplayValueUnchecked = resources.GetString("iProximasRevisiones.Properties.DisplayValueUnchecked")
        Me.iProximasRevisiones.Properties.GlyphAlignment = CType(resources.GetObject("iProximasRevisiones.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iProximasRevisiones.StyleController = Me.LayoutControl1
        '
        'btnSelectAll
        '
        Me.btnSelectAll.AccessibleDescription = Nothing
        Me.btnSelectAll.AccessibleName = Nothing
        resources.ApplyResources(Me.btnSelectAll, "btnSelectAll")
        Me.btnSelectAll.BackgroundImage = Nothing
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.StyleController = Me.LayoutControl1
        '
        'SimpleButton2
        '
        Me.SimpleButton2.AccessibleDescription = Nothing
        Me.SimpleButton2.AccessibleName = Nothing
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.BackgroundImage = Nothing
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.StyleController = Me.LayoutControl1
        '
        'btnManTipoRevision
        '
        Me.btnManTipoRevision.AccessibleDescription = Nothing
        Me.btnManTipoRevision.AccessibleName = Nothing
        resources.ApplyResources(Me.btnManTipoRevision, "btnManTipoRevision")
        Me.btnManTipoRevision.BackgroundImage = Nothing
        Me.btnManTipoRevision.Name = "btnManTipoRevision"
        Me.btnManTipoRevision.StyleController = Me.LayoutControl1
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
        'gridRevisiones
        '
        Me.gridRevisiones.AccessibleDescription = Nothing
        Me.gridRevisiones.AccessibleName = Nothing
        resources.ApplyResources(Me.gridRevisiones, "gridRevisiones")
        Me.gridRevisiones.BackgroundImage = Nothing
        Me.gridRevisiones.DataSource = Me.RevisionBindingSource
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
        'RevisionBindingSource
        '
        Me.RevisionBindingSource.AllowNew = False
        '
        'gridViewRevisiones
        '
        Me.gridViewRevisiones.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gridViewRevisiones.Appearance.FocusedRow.Options.UseBackColor = True
        resources.ApplyResources(Me.gridViewRevisiones, "gridViewRevisiones")
        Me.gridViewRevisiones.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colVehiculo, Me.colModelo, Me.colTipoRevision, Me.colFechaUltimaRevision, Me.colKmsUltimaRevision, Me.colFechaProximaRevision, Me.colKmsProximaRevision, Me.colFechaPreaviso, Me.colKmsPreaviso, Me.colFechaActual, Me.colKmActual, Me.colEdit})
        Me.gridViewRevisiones.GridControl = Me.gridRevisiones
        Me.gridViewRevisiones.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("gridViewRevisiones.GroupSummary"), DevExpress.Data.SummaryItemType), resources.GetString("gridViewRevisiones.GroupSummary1"), Nothing, My.Resources.resmantConductores.Apellido)})
        Me.gridViewRevisiones.Name = "gridViewRevisiones"
        Me.gridViewRevisiones.OptionsView.AllowCellMerge = True
        Me.gridViewRevisiones.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colVehiculo, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colVehiculo
        '
        resources.ApplyResources(Me.colVehiculo, "colVehiculo")
        Me.colVehiculo.FieldName = "colVehiculo"
        Me.colVehiculo.Name = "colVehiculo"
        Me.colVehiculo.OptionsColumn.ReadOnly = True
        Me.colVehiculo.UnboundType = DevExpress.Data.UnboundColumnType.String
        '
        'colModelo
        '
        resources.ApplyResources(Me.colModelo, "colModelo")
        Me.colModelo.FieldName = "colModelo"
        Me.colModelo.Name = "colModelo"
        Me.colModelo.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colModelo.OptionsColumn.ReadOnly = True
        Me.colModelo.UnboundType = DevExpress.Data.UnboundColumnType.String
        '
        'colTipoRevision
        '
        resources.ApplyResources(Me.colTipoRevision, "colTipoRevision")
        Me.colTipoRevision.FieldName = "colTipoRevision"
        Me.colTipoRevision.Name = "colTipoRevision"
        Me.colTipoRevision.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colTipoRevision.OptionsColumn.ReadOnly = True
        Me.colTipoRevision.UnboundType = DevExpress.Data.UnboundColumnType.String
        '
        'colFechaUltimaRevision
        '
        Me.colFechaUltimaRevision.AppearanceCell.BackColor = System.Drawing.Color.GhostWhite
        Me.colFechaUltimaRevision.AppearanceCell.Options.UseBackColor = True
        Me.colFechaUltimaRevision.AppearanceCell.Options.UseTextOptions = True
        Me.colFechaUltimaRevision.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colFechaUltimaRevision.AppearanceHeader.Options.UseTextOptions = True
        Me.colFechaUltimaRevision.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colFechaUltimaRevision, "colFechaUltimaRevision")
        Me.colFechaUltimaRevision.DisplayFormat.FormatString = "d"
        Me.colFechaUltimaRevision.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colFechaUltimaRevision.FieldName = "FechaUltimaRevision"
        Me.colFechaUltimaRevision.Name = "colFechaUltimaRevision"
        Me.colFechaUltimaRevision.OptionsColumn.AllowEdit = False
        Me.colFechaUltimaRevision.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFechaUltimaRevision.OptionsColumn.AllowSize = False
        Me.colFechaUltimaRevision.OptionsColumn.FixedWidth = True
        Me.colFechaUltimaRevision.OptionsColumn.ReadOnly = True
        '
        'colKmsUltimaRevision
        '
        Me.colKmsUltimaRevision.AppearanceCell.BackColor = System.Drawing.Color.GhostWhite
        Me.colKmsUltimaRevision.AppearanceCell.Options.UseBackColor = True
        Me.colKmsUltimaRevision.AppearanceHeader.Options.UseTextOptions = True
        Me.colKmsUltimaRevision.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colKmsUltimaRevision, "colKmsUltimaRevision")
        Me.colKmsUltimaRevision.DisplayFormat.FormatString = "N00"
        Me.colKmsUltimaRevision.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKmsUltimaRevision.FieldName = "KmsUltimaRevision"
        Me.colKmsUltimaRevision.Name = "colKmsUltimaRevision"
        Me.colKmsUltimaRevision.OptionsColumn.AllowEdit = False
        Me.colKmsUltimaRevision.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colKmsUltimaRevision.OptionsColumn.AllowSize = False
        Me.colKmsUltimaRevision.OptionsColumn.FixedWidth = True
        Me.colKmsUltimaRevision.OptionsColumn.ReadOnly = True
        '
        'colFechaProximaRevision
        '
        Me.colFechaProximaRevision.AppearanceCell.Options.UseTextOptions = True
        Me.colFechaProximaRevision.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colFechaProximaRevision.AppearanceHeader.Options.UseTextOptions = True
        Me.colFechaProximaRevision.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colFechaProximaRevision, "colFechaProximaRevision")
        Me.colFechaProximaRevision.DisplayFormat.FormatString = "d"
        Me.colFechaProximaRevision.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colFechaProximaRevision.FieldName = "FechaProximaRevision"
        Me.colFechaProximaRevision.Name = "colFechaProximaRevision"
        Me.colFechaProximaRevision.OptionsColumn.AllowEdit = False
        Me.colFechaProximaRevision.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFechaProximaRevision.OptionsColumn.AllowSize = False
        Me.colFechaProximaRevision.OptionsColumn.FixedWidth = True
        Me.colFechaProximaRevision.OptionsColumn.ReadOnly = True
        '
        'colKmsProximaRevision
        '
        Me.colKmsProximaRevision.AppearanceHeader.Options.UseTextOptions = True
        Me.colKmsProximaRevision.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colKmsProximaRevision, "colKmsProximaRevision")
        Me.colKmsProximaRevision.DisplayFormat.FormatString = "N00"
        Me.colKmsProximaRevision.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKmsProximaRevision.FieldName = "KmsProximaRevision"
        Me.colKmsProximaRevision.Name = "colKmsProximaRevision"
        Me.colKmsProximaRevision.OptionsColumn.AllowEdit = False
        Me.colKmsProximaRevision.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colKmsProximaRevision.OptionsColumn.AllowSize = False
        Me.colKmsProximaRevision.OptionsColumn.FixedWidth = True
        Me.colKmsProximaRevision.OptionsColumn.ReadOnly = True
        '
        'colFechaPreaviso
        '
        Me.colFechaPreaviso.AppearanceCell.BackColor = System.Drawing.Color.GhostWhite
        Me.colFechaPreaviso.AppearanceCell.Options.UseBackColor = True
        Me.colFechaPreaviso.AppearanceCell.Options.UseTextOptions = True
        Me.colFechaPreaviso.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colFechaPreaviso.AppearanceHeader.Options.UseTextOptions = True
        Me.colFechaPreaviso.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colFechaPreaviso, "colFechaPreaviso")
        Me.colFechaPreaviso.DisplayFormat.FormatString = "d"
        Me.colFechaPreaviso.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colFechaPreaviso.FieldName = "FechaPreaviso"
        Me.colFechaPreaviso.Name = "colFechaPreaviso"
        Me.colFechaPreaviso.OptionsColumn.AllowEdit = False
        Me.colFechaPreaviso.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFechaPreaviso.OptionsColumn.AllowSize = False
        Me.colFechaPreaviso.OptionsColumn.FixedWidth = True
        Me.colFechaPreaviso.OptionsColumn.ReadOnly = True
        '
        'colKmsPreaviso
        '
        Me.colKmsPreaviso.AppearanceCell.BackColor = System.Drawing.Color.GhostWhite
        Me.colKmsPreaviso.AppearanceCell.Options.UseBackColor = True
        Me.colKmsPreaviso.AppearanceCell.Options.UseTextOptions = True
        Me.colKmsPreaviso.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colKmsPreaviso.AppearanceHeader.Options.UseTextOptions = True
        Me.colKmsPreaviso.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colKmsPreaviso, "colKmsPreaviso")
        Me.colKmsPreaviso.DisplayFormat.FormatString = "N00"
        Me.colKmsPreaviso.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKmsPreaviso.FieldName = "KmsPreaviso"
        Me.colKmsPreaviso.Name = "colKmsPreaviso"
        Me.colKmsPreaviso.OptionsColumn.AllowEdit = False
        Me.colKmsPreaviso.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colKmsPreaviso.OptionsColumn.AllowSize = False
        Me.colKmsPreaviso.OptionsColumn.FixedWidth = True
        Me.colKmsPreaviso.OptionsColumn.ReadOnly = True
        '
        'colFechaActual
        '
        Me.colFechaActual.AppearanceCell.Options.UseTextOptions = True
        Me.colFechaActual.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colFechaActual.AppearanceHeader.Options.UseTextOptions = True
        Me.colFechaActual.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colFechaActual, "colFechaActual")
        Me.colFechaActual.FieldName = "colFechaActual"
        Me.colFechaActual.Name = "colFechaActual"
        Me.colFechaActual.OptionsColumn.AllowEdit = False
        Me.colFechaActual.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colFechaActual.OptionsColumn.AllowSize = False
        Me.colFechaActual.OptionsColumn.FixedWidth = True
        Me.colFechaActual.OptionsColumn.ReadOnly = True
        Me.colFechaActual.UnboundType = DevExpress.Data.UnboundColumnType.DateTime
        '
        'colKmActual
        '
        Me.colKmActual.AppearanceCell.Options.UseTextOptions = True
        Me.colKmActual.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.colKmActual.AppearanceHeader.Options.UseTextOptions = True
        Me.colKmActual.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.colKmActual, "colKmActual")
        Me.colKmActual.DisplayFormat.FormatString = "N00"
        Me.colKmActual.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colKmActual.FieldName = "colKmActual"
        Me.colKmActual.Name = "colKmActual"
        Me.colKmActual.OptionsColumn.AllowEdit = False
        Me.colKmActual.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colKmActual.OptionsColumn.AllowSize = False
        Me.colKmActual.OptionsColumn.FixedWidth = True
        Me.colKmActual.OptionsColumn.ReadOnly = True
        Me.colKmActual.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        '
        'colEdit
        '
        Me.colEdit.AppearanceCell.BackColor = System.Drawing.Color.LemonChiffon
        Me.colEdit.AppearanceCell.Options.UseBackColor = True
        resources.ApplyResources(Me.colEdit, "colEdit")
        Me.colEdit.ColumnEdit = Me.RepositoryItemButtonEdit1
        Me.colEdit.Name = "colEdit"
        Me.colEdit.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.colEdit.OptionsColumn.AllowMove = False
        Me.colEdit.OptionsColumn.AllowSize = False
        Me.colEdit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.colEdit.OptionsColumn.FixedWidth = True
        Me.colEdit.OptionsColumn.ShowCaption = False
        Me.colEdit.OptionsColumn.ShowInCustomizationForm = False
        Me.colEdit.OptionsFilter.AllowAutoFilter = False
        Me.colEdit.OptionsFilter.AllowFilter = False
        Me.colEdit.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowAlways
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AccessibleDescription = Nothing
        Me.RepositoryItemButtonEdit1.AccessibleName = Nothing
        Me.RepositoryItemButtonEdit1.AllowFocused = False
        Me.RepositoryItemButtonEdit1.Appearance.BackColor = System.Drawing.Color.LemonChiffon
        Me.RepositoryItemButtonEdit1.Appearance.Options.UseBackColor = True
        resources.ApplyResources(Me.RepositoryItemButtonEdit1, "RepositoryItemButtonEdit1")
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), My.Resources.resmantConductores.Apellido, CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons1"), Integer), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons2"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons3"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons4"), Boolean), CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons5"), DevExpress.XtraEditors.ImageLocation), Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, My.Resources.resmantConductores.Apellido, Nothing, Nothing, CType(resources.GetObject("RepositoryItemButtonEdit1.Buttons6"), Boolean))})
        Me.RepositoryItemButtonEdit1.HideSelection = False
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
        'iTipoRevision
        '
        resources.ApplyResources(Me.iTipoRevision, "iTipoRevision")
        Me.iTipoRevision.BackgroundImage = Nothing
        Me.iTipoRevision.EditValue = My.Resources.resmantConductores.Apellido
        Me.iTipoRevision.Name = "iTipoRevision"
        Me.iTipoRevision.Properties.AccessibleDescription = Nothing
        Me.iTipoRevision.Properties.AccessibleName = Nothing
        Me.iTipoRevision.Properties.AutoHeight = CType(resources.GetObject("iTipoRevision.Properties.AutoHeight"), Boolean)
        Me.iTipoRevision.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iTipoRevision.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iTipoRevision.Properties.Mask.AutoComplete = CType(resources.GetObject("iTipoRevision.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iTipoRevision.Properties.Mask.BeepOnError = CType(resources.GetObject("iTipoRevision.Properties.Mask.BeepOnError"), Boolean)
        Me.iTipoRevision.Properties.Mask.EditMask = resources.GetString("iTipoRevision.Properties.Mask.EditMask")
        Me.iTipoRevision.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iTipoRevision.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iTipoRevision.Properties.Mask.MaskType = CType(resources.GetObject("iTipoRevision.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iTipoRevision.Properties.Mask.PlaceHolder = CType(resources.GetObject("iTipoRevision.Properties.Mask.PlaceHolder"), Char)
        Me.iTipoRevision.Properties.Mask.SaveLiteral = CType(resources.GetObject("iTipoRevision.Properties.Mask.SaveLiteral"), Boolean)
        Me.iTipoRevision.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iTipoRevision.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iTipoRevision.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iTipoRevision.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iTipoRevision.Properties.NullValuePrompt = resources.GetString("iTipoRevision.Properties.NullValuePrompt")
        Me.iTipoRevision.StyleController = Me.LayoutControl1
        '
        'iModeloVehiculo
        '
        resources.ApplyResources(Me.iModeloVehiculo, "iModeloVehiculo")
        Me.iModeloVehiculo.BackgroundImage = Nothing
        Me.iModeloVehiculo.EditValue = Nothing
        Me.iModeloVehiculo.Name = "iModeloVehiculo"
        Me.iModeloVehiculo.Properties.AccessibleDescription = Nothing
        Me.iModeloVehiculo.Properties.AccessibleName = Nothing
        Me.iModeloVehiculo.Properties.AutoHeight = CType(resources.GetObject("iModeloVehiculo.Properties.AutoHeight"), Boolean)
        Me.iModeloVehiculo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iModeloVehiculo.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iModeloVehiculo.Properties.Mask.AutoComplete = CType(resources.GetObject("iModeloVehiculo.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iModeloVehiculo.Properties.Mask.BeepOnError = CType(resources.GetObject("iModeloVehiculo.Properties.Mask.BeepOnError"), Boolean)
        Me.iModeloVehiculo.Properties.Mask.EditMask = resources.GetString("iModeloVehiculo.Properties.Mask.EditMask")
        Me.iModeloVehiculo.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iModeloVehiculo.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iModeloVehiculo.Properties.Mask.MaskType = CType(resources.GetObject("iModeloVehiculo.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iModeloVehiculo.Properties.Mask.PlaceHolder = CType(resources.GetObject("iModeloVehiculo.Properties.Mask.PlaceHolder"), Char)
        Me.iModeloVehiculo.Properties.Mask.SaveLiteral = CType(resources.GetObject("iModeloVehiculo.Properties.Mask.SaveLiteral"), Boolean)
        Me.iModeloVehiculo.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iModeloVehiculo.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iModeloVehiculo.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iModeloVehiculo.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iModeloVehiculo.Properties.NullValuePrompt = resources.GetString("iModeloVehiculo.Properties.NullValuePrompt")
        Me.iModeloVehiculo.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.EmptySpaceItem1, Me.LayoutControlGroup2, Me.LayoutControlItem4, Me.EmptySpaceItem2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(934, 614)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.gridRevisiones
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 149)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(914, 412)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(571, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(343, 149)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem1, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.EmptySpaceItem3, Me.LayoutControlItem11})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(381, 149)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iTipoRevision
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(357, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(89, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iModeloVehiculo
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(357, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(89, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.btnSelectAll
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(233, 72)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(124, 33)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(124, 33)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(124, 33)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.iProximasRevisiones
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(179, 29)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(179, 29)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(179, 33)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(179, 72)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(54, 33)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.iFlota
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(357, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(89, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnPrint
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 561)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(156, 33)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(156, 33)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(156, 33)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(156, 561)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(758, 33)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem7, Me.EmptySpaceItem4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(381, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(190, 149)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.SimpleButton2
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 33)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(166, 33)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(166, 33)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(166, 33)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnManTipoRevision
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(166, 33)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(166, 33)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(166, 33)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 66)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(166, 39)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'frmProximasRevisiones
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmProximasRevisiones"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iProximasRevisiones.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridRevisiones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RevisionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewRevisiones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iTipoRevision.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iModeloVehiculo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents gridRevisiones As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewRevisiones As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents iTipoRevision As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents iModeloVehiculo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents RevisionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colVehiculo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTipoRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFechaUltimaRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKmsUltimaRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFechaProximaRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKmsProximaRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colModelo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnManTipoRevision As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents colEdit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnSelectAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iProximasRevisiones As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents colFechaPreaviso As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKmsPreaviso As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFechaActual As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colKmActual As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
End Class
