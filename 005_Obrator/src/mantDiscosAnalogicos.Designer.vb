Partial Class mantDiscosAnalogicos
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantDiscosAnalogicos))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.btnVeh = New DevExpress.XtraEditors.SimpleButton
        Me.btnXof = New DevExpress.XtraEditors.SimpleButton
        Me.btnContinueDisk = New DevExpress.XtraEditors.SimpleButton
        Me.btnCleanForm = New DevExpress.XtraEditors.SimpleButton
        Me.btnGrabar = New DevExpress.XtraEditors.SimpleButton
        Me.btnCancelar = New DevExpress.XtraEditors.SimpleButton
        Me.btnObtenerDatos = New DevExpress.XtraEditors.SimpleButton
        Me.gridActividades = New DevExpress.XtraGrid.GridControl
        Me.ActivityReceivedEventArgsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GridViewActividades = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colActivityType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ImageComboActivitats = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
        Me.colStartTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemTimeEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
        Me.colHoraLocal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDuracion = New DevExpress.XtraGrid.Columns.GridColumn
        Me.imgDisc = New DevExpress.XtraEditors.PictureEdit
        Me.iRegionFinal = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iPaisFinal = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iKmsFinales = New DevExpress.XtraEditors.SpinEdit
        Me.iRegionInicial = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iPaisInicial = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iKmsIniciales = New DevExpress.XtraEditors.SpinEdit
        Me.iVehiculo = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iFechaDisco = New DevExpress.XtraEditors.DateEdit
        Me.iXofer = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem
        Me.LayoutLimpiar = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutContinuar = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.myErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.gridActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActivityReceivedEventArgsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageComboActivitats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTimeEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDisc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iRegionFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPaisFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iKmsFinales.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iRegionInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iPaisInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iKmsIniciales.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFechaDisco.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFechaDisco.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iXofer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutLimpiar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutContinuar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.btnVeh)
        Me.LayoutControl1.Controls.Add(Me.btnXof)
        Me.LayoutControl1.Controls.Add(Me.btnContinueDisk)
        Me.LayoutControl1.Controls.Add(Me.btnCleanForm)
        Me.LayoutControl1.Controls.Add(Me.btnGrabar)
        Me.LayoutControl1.Controls.Add(Me.btnCancelar)
        Me.LayoutControl1.Controls.Add(Me.btnObtenerDatos)
        Me.LayoutControl1.Controls.Add(Me.gridActividades)
        Me.LayoutControl1.Controls.Add(Me.imgDisc)
        Me.LayoutControl1.Controls.Add(Me.iRegionFinal)
        Me.LayoutControl1.Controls.Add(Me.iPaisFinal)
        Me.LayoutControl1.Controls.Add(Me.iKmsFinales)
        Me.LayoutControl1.Controls.Add(Me.iRegionInicial)
        Me.LayoutControl1.Controls.Add(Me.iPaisInicial)
        Me.LayoutControl1.Controls.Add(Me.iKmsIniciales)
        Me.LayoutControl1.Controls.Add(Me.iVehiculo)
        Me.LayoutControl1.Controls.Add(Me.iFechaDisco)
        Me.LayoutControl1.Controls.Add(Me.iXofer)
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'btnVeh
        '
        Me.btnVeh.AccessibleDescription = Nothing
        Me.btnVeh.AccessibleName = Nothing
        resources.ApplyResources(Me.btnVeh, "btnVeh")
        Me.btnVeh.BackgroundImage = Nothing
        Me.btnVeh.Name = "btnVeh"
        Me.btnVeh.StyleController = Me.LayoutControl1
        '
        'btnXof
        '
        Me.btnXof.AccessibleDescription = Nothing
        Me.btnXof.AccessibleName = Nothing
        resources.ApplyResources(Me.btnXof, "btnXof")
        Me.btnXof.BackgroundImage = Nothing
        Me.btnXof.Name = "btnXof"
        Me.btnXof.StyleController = Me.LayoutControl1
        '
        'btnContinueDisk
        '
        Me.btnContinueDisk.AccessibleDescription = Nothing
        Me.btnContinueDisk.AccessibleName = Nothing
        resources.ApplyResources(Me.btnContinueDisk, "btnContinueDisk")
        Me.btnContinueDisk.BackgroundImage = Nothing
        Me.btnContinueDisk.Name = "btnContinueDisk"
        Me.btnContinueDisk.StyleController = Me.LayoutControl1
        '
        'btnCleanForm
        '
        Me.btnCleanForm.AccessibleDescription = Nothing
        Me.btnCleanForm.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCleanForm, "btnCleanForm")
        Me.btnCleanForm.BackgroundImage = Nothing
        Me.btnCleanForm.Name = "btnCleanForm"
        Me.btnCleanForm.StyleController = Me.LayoutControl1
        '
        'btnGrabar
        '
        Me.btnGrabar.AccessibleDescription = Nothing
        Me.btnGrabar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnGrabar, "btnGrabar")
        Me.btnGrabar.BackgroundImage = Nothing
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.StyleController = Me.LayoutControl1
        '
        'btnCancelar
        '
        Me.btnCancelar.AccessibleDescription = Nothing
        Me.btnCancelar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnCancelar, "btnCancelar")
        Me.btnCancelar.BackgroundImage = Nothing
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.StyleController = Me.LayoutControl1
        '
        'btnObtenerDatos
        '
        Me.btnObtenerDatos.AccessibleDescription = Nothing
        Me.btnObtenerDatos.AccessibleName = Nothing
        resources.ApplyResources(Me.btnObtenerDatos, "btnObtenerDatos")
        Me.btnObtenerDatos.BackgroundImage = Nothing
        Me.btnObtenerDatos.Name = "btnObtenerDatos"
        Me.btnObtenerDatos.StyleController = Me.LayoutControl1
        '
        'gridActividades
        '
        Me.gridActividades.AccessibleDescription = Nothing
        Me.gridActividades.AccessibleName = Nothing
        resources.ApplyResources(Me.gridActividades, "gridActividades")
        Me.gridActividades.BackgroundImage = Nothing
        Me.gridActividades.DataSource = Me.ActivityReceivedEventArgsBindingSource
        '
        'gridActividades.EmbeddedNavigator
        '
        Me.gridActividades.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridActividades.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridActividades.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridActividades.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridActividades.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridActividades.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridActividades.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridActividades.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridActividades.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridActividades.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridActividades.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridActividades.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridActividades.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridActividades.EmbeddedNavigator.ToolTip = resources.GetString("gridActividades.EmbeddedNavigator.ToolTip")
        Me.gridActividades.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridActividades.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridActividades.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridActividades.EmbeddedNavigator.ToolTipTitle")
        Me.gridActividades.Font = Nothing
        Me.gridActividades.MainView = Me.GridViewActividades
        Me.gridActividades.Name = "gridActividades"
        Me.gridActividades.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTimeEdit1, Me.ImageComboActivitats})
        Me.gridActividades.TabStop = False
        Me.gridActividades.UseEmbeddedNavigator = True
        Me.gridActividades.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewActividades})
        '
        'ActivityReceivedEventArgsBindingSource
        '
        Me.ActivityReceivedEventArgsBindingSource.AllowNew = True
        Me.ActivityReceivedEventArgsBindingSource.DataSource = GetType(AnalogReader.ActivityReceivedEventArgs)
        '
        'GridViewActividades
        '
        resources.ApplyResources(Me.GridViewActividades, "GridViewActividades")
        Me.GridViewActividades.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colActivityType, Me.colStartTime, Me.colHoraLocal, Me.colDuracion})
        Me.GridViewActividades.GridControl = Me.gridActividades
        Me.GridViewActividades.Name = "GridViewActividades"
        Me.GridViewActividades.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewActividades.OptionsDetail.AllowZoomDetail = False
        Me.GridViewActividades.OptionsDetail.EnableMasterViewMode = False
        Me.GridViewActividades.OptionsDetail.ShowDetailTabs = False
        Me.GridViewActividades.OptionsMenu.EnableColumnMenu = False
        Me.GridViewActividades.OptionsNavigation.AutoFocusNewRow = True
        Me.GridViewActividades.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridViewActividades.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.GridViewActividades.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.GridViewActividades.OptionsView.ShowDetailButtons = False
        Me.GridViewActividades.OptionsView.ShowGroupPanel = False
        '
        'colActivityType
        '
        resources.ApplyResources(Me.colActivityType, "colActivityType")
        Me.colActivityType.ColumnEdit = Me.ImageComboActivitats
        Me.colActivityType.FieldName = "ActivityType"
        Me.colActivityType.Name = "colActivityType"
        '
        'ImageComboActivitats
        '
        Me.ImageComboActivitats.AccessibleDescription = Nothing
        Me.ImageComboActivitats.AccessibleName = Nothing
        resources.ApplyResources(Me.ImageComboActivitats, "ImageComboActivitats")
        Me.ImageComboActivitats.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("ImageComboActivitats.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ImageComboActivitats.Name = "ImageComboActivitats"
        '
        'colStartTime
        '
        resources.ApplyResources(Me.colStartTime, "colStartTime")
        Me.colStartTime.ColumnEdit = Me.RepositoryItemTimeEdit1
        Me.colStartTime.DisplayFormat.FormatString = "g"
        Me.colStartTime.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colStartTime.FieldName = "StartTime"
        Me.colStartTime.GroupFormat.FormatString = "g"
        Me.colStartTime.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colStartTime.MinWidth = 100
        Me.colStartTime.Name = "colStartTime"
        '
        'RepositoryItemTimeEdit1
        '
        Me.RepositoryItemTimeEdit1.AccessibleDescription = Nothing
        Me.RepositoryItemTimeEdit1.AccessibleName = Nothing
        resources.ApplyResources(Me.RepositoryItemTimeEdit1, "RepositoryItemTimeEdit1")
        Me.RepositoryItemTimeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemTimeEdit1.EditFormat.FormatString = "g"
        Me.RepositoryItemTimeEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepositoryItemTimeEdit1.Mask.AutoComplete = CType(resources.GetObject("RepositoryItemTimeEdit1.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.RepositoryItemTimeEdit1.Mask.BeepOnError = CType(resources.GetObject("RepositoryItemTimeEdit1.Mask.BeepOnError"), Boolean)
        Me.RepositoryItemTimeEdit1.Mask.EditMask = resources.GetString("RepositoryItemTimeEdit1.Mask.EditMask")
        Me.RepositoryItemTimeEdit1.Mask.IgnoreMaskBlank = CType(resources.GetObject("RepositoryItemTimeEdit1.Mask.IgnoreMaskBlank"), Boolean)
        Me.RepositoryItemTimeEdit1.Mask.MaskType = CType(resources.GetObject("RepositoryItemTimeEdit1.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.RepositoryItemTimeEdit1.Mask.PlaceHolder = CType(resources.GetObject("RepositoryItemTimeEdit1.Mask.PlaceHolder"), Char)
        Me.RepositoryItemTimeEdit1.Mask.SaveLiteral = CType(resources.GetObject("RepositoryItemTimeEdit1.Mask.SaveLiteral"), Boolean)
        Me.RepositoryItemTimeEdit1.Mask.ShowPlaceHolders = CType(resources.GetObject("RepositoryItemTimeEdit1.Mask.ShowPlaceHolders"), Boolean)
        Me.RepositoryItemTimeEdit1.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("RepositoryItemTimeEdit1.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.RepositoryItemTimeEdit1.Name = "RepositoryItemTimeEdit1"
        '
        'colHoraLocal
        '
        resources.ApplyResources(Me.colHoraLocal, "colHoraLocal")
        Me.colHoraLocal.DisplayFormat.FormatString = "g"
        Me.colHoraLocal.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraLocal.FieldName = "colHoraLocal"
        Me.colHoraLocal.GroupFormat.FormatString = "g"
        Me.colHoraLocal.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraLocal.MinWidth = 100
        Me.colHoraLocal.Name = "colHoraLocal"
        Me.colHoraLocal.OptionsColumn.ReadOnly = True
        Me.colHoraLocal.UnboundType = DevExpress.Data.UnboundColumnType.DateTime
        '
        'colDuracion
        '
        resources.ApplyResources(Me.colDuracion, "colDuracion")
        Me.colDuracion.FieldName = "Duracion"
        Me.colDuracion.Name = "colDuracion"
        Me.colDuracion.OptionsColumn.ReadOnly = True
        Me.colDuracion.UnboundType = DevExpress.Data.UnboundColumnType.String
        '
        'imgDisc
        '
        resources.ApplyResources(Me.imgDisc, "imgDisc")
        Me.imgDisc.BackgroundImage = Nothing
        Me.imgDisc.EditValue = Nothing
        Me.imgDisc.Name = "imgDisc"
        Me.imgDisc.Properties.AccessibleDescription = Nothing
        Me.imgDisc.Properties.AccessibleName = Nothing
        Me.imgDisc.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.imgDisc.StyleController = Me.LayoutControl1
        '
        'iRegionFinal
        '
        resources.ApplyResources(Me.iRegionFinal, "iRegionFinal")
        Me.iRegionFinal.BackgroundImage = Nothing
        Me.iRegionFinal.EditValue = Nothing
        Me.iRegionFinal.Name = "iRegionFinal"
        Me.iRegionFinal.Properties.AccessibleDescription = Nothing
        Me.iRegionFinal.Properties.AccessibleName = Nothing
        Me.iRegionFinal.Properties.AutoHeight = CType(resources.GetObject("iRegionFinal.Properties.AutoHeight"), Boolean)
        Me.iRegionFinal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iRegionFinal.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iRegionFinal.Properties.GlyphAlignment = CType(resources.GetObject("iRegionFinal.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iRegionFinal.Properties.NullValuePrompt = resources.GetString("iRegionFinal.Properties.NullValuePrompt")
        Me.iRegionFinal.StyleController = Me.LayoutControl1
        '
        'iPaisFinal
        '
        resources.ApplyResources(Me.iPaisFinal, "iPaisFinal")
        Me.iPaisFinal.BackgroundImage = Nothing
        Me.iPaisFinal.EditValue = Nothing
        Me.iPaisFinal.Name = "iPaisFinal"
        Me.iPaisFinal.Properties.AccessibleDescription = Nothing
        Me.iPaisFinal.Properties.AccessibleName = Nothing
        Me.iPaisFinal.Properties.AutoHeight = CType(resources.GetObject("iPaisFinal.Properties.AutoHeight"), Boolean)
        Me.iPaisFinal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iPaisFinal.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iPaisFinal.Properties.GlyphAlignment = CType(resources.GetObject("iPaisFinal.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iPaisFinal.Properties.NullValuePrompt = resources.GetString("iPaisFinal.Properties.NullValuePrompt")
        Me.iPaisFinal.StyleController = Me.LayoutControl1
        '
        'iKmsFinales
        '
        resources.ApplyResources(Me.iKmsFinales, "iKmsFinales")
        Me.iKmsFinales.BackgroundImage = Nothing
        Me.iKmsFinales.Name = "iKmsFinales"
        Me.iKmsFinales.Properties.AccessibleDescription = Nothing
        Me.iKmsFinales.Properties.AccessibleName = Nothing
        Me.iKmsFinales.Properties.Appearance.Options.UseTextOptions = True
        Me.iKmsFinales.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.iKmsFinales.Properties.AutoHeight = CType(resources.GetObject("iKmsFinales.Properties.AutoHeight"), Boolean)
        Me.iKmsFinales.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iKmsFinales.Properties.DisplayFormat.FormatString = "n0"
        Me.iKmsFinales.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.iKmsFinales.Properties.EditFormat.FormatString = "n0"
        Me.iKmsFinales.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.iKmsFinales.Properties.IsFloatValue = False
        Me.iKmsFinales.Properties.Mask.AutoComplete = CType(resources.GetObject("iKmsFinales.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iKmsFinales.Properties.Mask.BeepOnError = CType(resources.GetObject("iKmsFinales.Properties.Mask.BeepOnError"), Boolean)
        Me.iKmsFinales.Properties.Mask.EditMask = resources.GetString("iKmsFinales.Properties.Mask.EditMask")
        Me.iKmsFinales.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iKmsFinales.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iKmsFinales.Properties.Mask.MaskType = CType(resources.GetObject("iKmsFinales.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iKmsFinales.Properties.Mask.PlaceHolder = CType(resources.GetObject("iKmsFinales.Properties.Mask.PlaceHolder"), Char)
        Me.iKmsFinales.Properties.Mask.SaveLiteral = CType(resources.GetObject("iKmsFinales.Properties.Mask.SaveLiteral"), Boolean)
        Me.iKmsFinales.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iKmsFinales.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iKmsFinales.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iKmsFinales.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iKmsFinales.Properties.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.iKmsFinales.Properties.NullValuePrompt = resources.GetString("iKmsFinales.Properties.NullValuePrompt")
        Me.iKmsFinales.StyleController = Me.LayoutControl1
        '
        'iRegionInicial
        '
        resources.ApplyResources(Me.iRegionInicial, "iRegionInicial")
        Me.iRegionInicial.BackgroundImage = Nothing
        Me.iRegionInicial.EditValue = Nothing
        Me.iRegionInicial.Name = "iRegionInicial"
        Me.iRegionInicial.Properties.AccessibleDescription = Nothing
        Me.iRegionInicial.Properties.AccessibleName = Nothing
        Me.iRegionInicial.Properties.AutoHeight = CType(resources.GetObject("iRegionInicial.Properties.AutoHeight"), Boolean)
        Me.iRegionInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iRegionInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iRegionInicial.Properties.GlyphAlignment = CType(resources.GetObject("iRegionInicial.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iRegionInicial.Properties.NullValuePrompt = resources.GetString("iRegionInicial.Properties.NullValuePrompt")
        Me.iRegionInicial.StyleController = Me.LayoutControl1
        '
        'iPaisInicial
        '
        resources.ApplyResources(Me.iPaisInicial, "iPaisInicial")
        Me.iPaisInicial.BackgroundImage = Nothing
        Me.iPaisInicial.EditValue = Nothing
        Me.iPaisInicial.Name = "iPaisInicial"
        Me.iPaisInicial.Properties.AccessibleDescription = Nothing
        Me.iPaisInicial.Properties.AccessibleName = Nothing
        Me.iPaisInicial.Properties.AutoHeight = CType(resources.GetObject("iPaisInicial.Properties.AutoHeight"), Boolean)
        Me.iPaisInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iPaisInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iPaisInicial.Properties.GlyphAlignment = CType(resources.GetObject("iPaisInicial.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iPaisInicial.Properties.NullValuePrompt = resources.GetString("iPaisInicial.Properties.NullValuePrompt")
        Me.iPaisInicial.StyleController = Me.LayoutControl1
        '
        'iKmsIniciales
        '
        resources.ApplyResources(Me.iKmsIniciales, "iKmsIniciales")
        Me.iKmsIniciales.BackgroundImage = Nothing
        Me.iKmsIniciales.Name = "iKmsIniciales"
        Me.iKmsIniciales.Properties.AccessibleDescription = Nothing
        Me.iKmsIniciales.Properties.AccessibleName = Nothing
        Me.iKmsIniciales.Properties.Appearance.Options.UseTextOptions = True
        Me.iKmsIniciales.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.iKmsIniciales.Properties.AutoHeight = CType(resources.GetObject("iKmsIniciales.Properties.AutoHeight"), Boolean)
        Me.iKmsIniciales.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iKmsIniciales.Properties.DisplayFormat.FormatString = "n0"
        Me.iKmsIniciales.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.iKmsIniciales.Properties.EditFormat.FormatString = "n0"
        Me.iKmsIniciales.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.iKmsIniciales.Properties.IsFloatValue = False
        Me.iKmsIniciales.Properties.Mask.AutoComplete = CType(resources.GetObject("iKmsIniciales.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iKmsIniciales.Properties.Mask.BeepOnError = CType(resources.GetObject("iKmsIniciales.Properties.Mask.BeepOnError"), Boolean)
        Me.iKmsIniciales.Properties.Mask.EditMask = resources.GetString("iKmsIniciales.Properties.Mask.EditMask")
        Me.iKmsIniciales.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iKmsIniciales.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iKmsIniciales.Properties.Mask.MaskType = CType(resources.GetObject("iKmsIniciales.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iKmsIniciales.Properties.Mask.PlaceHolder = CType(resources.GetObject("iKmsIniciales.Properties.Mask.PlaceHolder"), Char)
        Me.iKmsIniciales.Properties.Mask.SaveLiteral = CType(resources.GetObject("iKmsIniciales.Properties.Mask.SaveLiteral"), Boolean)
        Me.iKmsIniciales.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iKmsIniciales.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iKmsIniciales.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iKmsIniciales.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iKmsIniciales.Properties.MaxValue = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.iKmsIniciales.Properties.NullValuePrompt = resources.GetString("iKmsIniciales.Properties.NullValuePrompt")
        Me.iKmsIniciales.StyleController = Me.LayoutControl1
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
        Me.iVehiculo.StyleController = Me.LayoutControl1
        '
        'iFechaDisco
        '
        resources.ApplyResources(Me.iFechaDisco, "iFechaDisco")
        Me.iFechaDisco.BackgroundImage = Nothing
        Me.iFechaDisco.EditValue = Nothing
        Me.iFechaDisco.Name = "iFechaDisco"
        Me.iFechaDisco.Properties.AccessibleDescription = Nothing
        Me.iFechaDisco.Properties.AccessibleName = Nothing
        Me.iFechaDisco.Properties.AutoHeight = CType(resources.GetObject("iFechaDisco.Properties.AutoHeight"), Boolean)
        Me.iFechaDisco.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFechaDisco.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFechaDisco.Properties.Mask.AutoComplete = CType(resources.GetObject("iFechaDisco.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaDisco.Properties.Mask.BeepOnError = CType(resources.GetObject("iFechaDisco.Properties.Mask.BeepOnError"), Boolean)
        Me.iFechaDisco.Properties.Mask.EditMask = resources.GetString("iFechaDisco.Properties.Mask.EditMask")
        Me.iFechaDisco.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaDisco.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaDisco.Properties.Mask.MaskType = CType(resources.GetObject("iFechaDisco.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaDisco.Properties.Mask.PlaceHolder = CType(resources.GetObject("iFechaDisco.Properties.Mask.PlaceHolder"), Char)
        Me.iFechaDisco.Properties.Mask.SaveLiteral = CType(resources.GetObject("iFechaDisco.Properties.Mask.SaveLiteral"), Boolean)
        Me.iFechaDisco.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaDisco.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaDisco.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaDisco.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaDisco.Properties.NullValuePrompt = resources.GetString("iFechaDisco.Properties.NullValuePrompt")
        Me.iFechaDisco.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iFechaDisco.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iFechaDisco.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iFechaDisco.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iFechaDisco.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iFechaDisco.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iFechaDisco.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iFechaDisco.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iFechaDisco.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iFechaDisco.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iFechaDisco.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iFechaDisco.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iFechaDisco.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iFechaDisco.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iFechaDisco.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iFechaDisco.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iFechaDisco.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iFechaDisco.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iFechaDisco.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iFechaDisco.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iFechaDisco.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iFechaDisco.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iFechaDisco.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iFechaDisco.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iFechaDisco.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iFechaDisco.StyleController = Me.LayoutControl1
        '
        'iXofer
        '
        resources.ApplyResources(Me.iXofer, "iXofer")
        Me.iXofer.BackgroundImage = Nothing
        Me.iXofer.EditValue = Nothing
        Me.iXofer.Name = "iXofer"
        Me.iXofer.Properties.AccessibleDescription = Nothing
        Me.iXofer.Properties.AccessibleName = Nothing
        Me.iXofer.Properties.AutoHeight = CType(resources.GetObject("iXofer.Properties.AutoHeight"), Boolean)
        Me.iXofer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iXofer.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iXofer.Properties.GlyphAlignment = CType(resources.GetObject("iXofer.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iXofer.Properties.NullValuePrompt = resources.GetString("iXofer.Properties.NullValuePrompt")
        Me.iXofer.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12, Me.LayoutControlItem15, Me.SplitterItem1, Me.LayoutLimpiar, Me.LayoutContinuar, Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.EmptySpaceItem3, Me.EmptySpaceItem2, Me.LayoutControlItem16, Me.LayoutControlItem14})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(951, 698)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.imgDisc
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 247)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(519, 398)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.btnCancelar
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(777, 645)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(154, 33)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(154, 33)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(154, 33)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        resources.ApplyResources(Me.SplitterItem1, "SplitterItem1")
        Me.SplitterItem1.Location = New System.Drawing.Point(519, 0)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(6, 645)
        '
        'LayoutLimpiar
        '
        Me.LayoutLimpiar.Control = Me.btnCleanForm
        resources.ApplyResources(Me.LayoutLimpiar, "LayoutLimpiar")
        Me.LayoutLimpiar.Location = New System.Drawing.Point(0, 645)
        Me.LayoutLimpiar.MaxSize = New System.Drawing.Size(153, 33)
        Me.LayoutLimpiar.MinSize = New System.Drawing.Size(153, 33)
        Me.LayoutLimpiar.Name = "LayoutLimpiar"
        Me.LayoutLimpiar.Size = New System.Drawing.Size(153, 33)
        Me.LayoutLimpiar.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutLimpiar.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutLimpiar.TextToControlDistance = 0
        Me.LayoutLimpiar.TextVisible = False
        '
        'LayoutContinuar
        '
        Me.LayoutContinuar.Control = Me.btnContinueDisk
        resources.ApplyResources(Me.LayoutContinuar, "LayoutContinuar")
        Me.LayoutContinuar.Location = New System.Drawing.Point(153, 645)
        Me.LayoutContinuar.MaxSize = New System.Drawing.Size(151, 33)
        Me.LayoutContinuar.MinSize = New System.Drawing.Size(151, 33)
        Me.LayoutContinuar.Name = "LayoutContinuar"
        Me.LayoutContinuar.Size = New System.Drawing.Size(151, 33)
        Me.LayoutContinuar.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutContinuar.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutContinuar.TextToControlDistance = 0
        Me.LayoutContinuar.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem8})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(519, 78)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iXofer
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(131, 31)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(255, 33)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnXof
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(255, 0)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(36, 33)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(36, 33)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(36, 33)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iVehiculo
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(291, 0)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(132, 31)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(168, 33)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(43, 13)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.btnVeh
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(459, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(36, 33)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(36, 33)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(36, 33)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem2, Me.EmptySpaceItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(519, 169)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iKmsIniciales
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(132, 31)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(253, 31)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iPaisInicial
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(132, 31)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(253, 31)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.iRegionInicial
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(132, 31)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(253, 31)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.iKmsFinales
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(253, 31)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(132, 31)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(242, 31)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.iPaisFinal
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(253, 62)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(132, 31)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(242, 31)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.iRegionFinal
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(253, 93)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(132, 31)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(242, 31)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iFechaDisco
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(132, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(253, 31)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(90, 13)
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(253, 0)
        Me.EmptySpaceItem1.MaxSize = New System.Drawing.Size(0, 31)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(10, 31)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(242, 31)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup4
        '
        resources.ApplyResources(Me.LayoutControlGroup4, "LayoutControlGroup4")
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(525, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(406, 645)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.gridActividades
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(382, 601)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'EmptySpaceItem3
        '
        resources.ApplyResources(Me.EmptySpaceItem3, "EmptySpaceItem3")
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(670, 645)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(107, 33)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        resources.ApplyResources(Me.EmptySpaceItem2, "EmptySpaceItem2")
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(304, 645)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(17, 33)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.btnGrabar
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(519, 645)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(151, 33)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(151, 33)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(151, 33)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.btnObtenerDatos
        resources.ApplyResources(Me.LayoutControlItem14, "LayoutControlItem14")
        Me.LayoutControlItem14.Location = New System.Drawing.Point(321, 645)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(198, 33)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(198, 33)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(198, 33)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'myErrorProvider
        '
        Me.myErrorProvider.ContainerControl = Me
        '
        'mantDiscosAnalogicos
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = Nothing
        Me.Name = "mantDiscosAnalogicos"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.gridActividades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActivityReceivedEventArgsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewActividades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageComboActivitats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTimeEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDisc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iRegionFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPaisFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iKmsFinales.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iRegionInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iPaisInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iKmsIniciales.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFechaDisco.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFechaDisco.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iXofer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutLimpiar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutContinuar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
