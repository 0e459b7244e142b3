<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecepcion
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

    '''<summary>
    '''Método necesario para admitir el Diseñador. No se puede modificar
    '''el contenido del método con el editor de código.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecepcion))
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iCarpetaDesti = New DevExpress.XtraEditors.TextEdit
        Me.iOpcioAccio = New DevExpress.XtraEditors.RadioGroup
        Me.ProgressBar = New DevExpress.XtraEditors.ProgressBarControl
        Me.iServerFTP = New DevExpress.XtraEditors.TextEdit
        Me.btnDescarregar = New DevExpress.XtraEditors.SimpleButton
        Me.btnActualitzar = New DevExpress.XtraEditors.SimpleButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.linkParametres = New DevExpress.XtraEditors.LabelControl
        Me.lblAvis = New DevExpress.XtraEditors.LabelControl
        Me.GridFilesFTP = New DevExpress.XtraGrid.GridControl
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.FullName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Ubicacio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.StatusName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.statusEnd = New DevExpress.XtraGrid.Columns.GridColumn
        Me.StatusUbicacio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.layoutAvis = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblAccio = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iCarpetaDesti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iOpcioAccio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iServerFTP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.GridFilesFTP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutAvis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAccio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.iCarpetaDesti)
        Me.LayoutControl1.Controls.Add(Me.iOpcioAccio)
        Me.LayoutControl1.Controls.Add(Me.ProgressBar)
        Me.LayoutControl1.Controls.Add(Me.iServerFTP)
        Me.LayoutControl1.Controls.Add(Me.btnDescarregar)
        Me.LayoutControl1.Controls.Add(Me.btnActualitzar)
        Me.LayoutControl1.Controls.Add(Me.Panel2)
        Me.LayoutControl1.Controls.Add(Me.GridFilesFTP)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iCarpetaDesti
        '
        resources.ApplyResources(Me.iCarpetaDesti, "iCarpetaDesti")
        Me.iCarpetaDesti.BackgroundImage = Nothing
        Me.iCarpetaDesti.EditValue = Nothing
        Me.iCarpetaDesti.Name = "iCarpetaDesti"
        Me.iCarpetaDesti.Properties.AccessibleDescription = Nothing
        Me.iCarpetaDesti.Properties.AccessibleName = Nothing
        Me.iCarpetaDesti.Properties.AutoHeight = CType(resources.GetObject("iCarpetaDesti.Properties.AutoHeight"), Boolean)
        Me.iCarpetaDesti.Properties.Mask.AutoComplete = CType(resources.GetObject("iCarpetaDesti.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iCarpetaDesti.Properties.Mask.BeepOnError = CType(resources.GetObject("iCarpetaDesti.Properties.Mask.BeepOnError"), Boolean)
        Me.iCarpetaDesti.Properties.Mask.EditMask = resources.GetString("iCarpetaDesti.Properties.Mask.EditMask")
        Me.iCarpetaDesti.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iCarpetaDesti.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iCarpetaDesti.Properties.Mask.MaskType = CType(resources.GetObject("iCarpetaDesti.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iCarpetaDesti.Properties.Mask.PlaceHolder = CType(resources.GetObject("iCarpetaDesti.Properties.Mask.PlaceHolder"), Char)
        Me.iCarpetaDesti.Properties.Mask.SaveLiteral = CType(resources.GetObject("iCarpetaDesti.Properties.Mask.SaveLiteral"), Boolean)
        Me.iCarpetaDesti.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iCarpetaDesti.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iCarpetaDesti.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iCarpetaDesti.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iCarpetaDesti.Properties.NullValuePrompt = resources.GetString("iCarpetaDesti.Properties.NullValuePrompt")
        Me.iCarpetaDesti.StyleController = Me.LayoutControl1
        '
        'iOpcioAccio
        '
        resources.ApplyResources(Me.iOpcioAccio, "iOpcioAccio")
        Me.iOpcioAccio.AutoSizeInLayoutControl = True
        Me.iOpcioAccio.BackgroundImage = Nothing
        Me.iOpcioAccio.Name = "iOpcioAccio"
        Me.iOpcioAccio.Properties.AccessibleDescription = Nothing
        Me.iOpcioAccio.Properties.AccessibleName = Nothing
        Me.iOpcioAccio.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iOpcioAccio.Properties.Items"), resources.GetString("iOpcioAccio.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iOpcioAccio.Properties.Items2"), resources.GetString("iOpcioAccio.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("iOpcioAccio.Properties.Items4"), resources.GetString("iOpcioAccio.Properties.Items5"))})
        Me.iOpcioAccio.StyleController = Me.LayoutControl1
        '
        'ProgressBar
        '
        resources.ApplyResources(Me.ProgressBar, "ProgressBar")
        Me.ProgressBar.BackgroundImage = Nothing
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Properties.AccessibleDescription = Nothing
        Me.ProgressBar.Properties.AccessibleName = Nothing
        CType(Me.ProgressBar.Properties, DevExpress.XtraEditors.Repository.RepositoryItemBaseProgressBar).AutoHeight = CType(resources.GetObject("ProgressBar.Properties.AutoHeight"), Boolean)
        Me.ProgressBar.StyleController = Me.LayoutControl1
        '
        'iServerFTP
        '
        resources.ApplyResources(Me.iServerFTP, "iServerFTP")
        Me.iServerFTP.BackgroundImage = Nothing
        Me.iServerFTP.EditValue = Nothing
        Me.iServerFTP.Name = "iServerFTP"
        Me.iServerFTP.Properties.AccessibleDescription = Nothing
        Me.iServerFTP.Properties.AccessibleName = Nothing
        Me.iServerFTP.Properties.AutoHeight = CType(resources.GetObject("iServerFTP.Properties.AutoHeight"), Boolean)
        Me.iServerFTP.Properties.Mask.AutoComplete = CType(resources.GetObject("iServerFTP.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iServerFTP.Properties.Mask.BeepOnError = CType(resources.GetObject("iServerFTP.Properties.Mask.BeepOnError"), Boolean)
        Me.iServerFTP.Properties.Mask.EditMask = resources.GetString("iServerFTP.Properties.Mask.EditMask")
        Me.iServerFTP.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iServerFTP.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iServerFTP.Properties.Mask.MaskType = CType(resources.GetObject("iServerFTP.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iServerFTP.Properties.Mask.PlaceHolder = CType(resources.GetObject("iServerFTP.Properties.Mask.PlaceHolder"), Char)
        Me.iServerFTP.Properties.Mask.SaveLiteral = CType(resources.GetObject("iServerFTP.Properties.Mask.SaveLiteral"), Boolean)
        Me.iServerFTP.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iServerFTP.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iServerFTP.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iServerFTP.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iServerFTP.Properties.NullValuePrompt = resources.GetString("iServerFTP.Properties.NullValuePrompt")
        Me.iServerFTP.StyleController = Me.LayoutControl1
        '
        'btnDescarregar
        '
        Me.btnDescarregar.AccessibleDescription = Nothing
        Me.btnDescarregar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnDescarregar, "btnDescarregar")
        Me.btnDescarregar.BackgroundImage = Nothing
        Me.btnDescarregar.Name = "btnDescarregar"
        Me.btnDescarregar.StyleController = Me.LayoutControl1
        '
        'btnActualitzar
        '
        Me.btnActualitzar.AccessibleDescription = Nothing
        Me.btnActualitzar.AccessibleName = Nothing
        resources.ApplyResources(Me.btnActualitzar, "btnActualitzar")
        Me.btnActualitzar.BackgroundImage = Nothing
        Me.btnActualitzar.Name = "btnActualitzar"
        Me.btnActualitzar.StyleController = Me.LayoutControl1
        '
        'Panel2
        '
        Me.Panel2.AccessibleDescription = Nothing
        Me.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = Nothing
        Me.Panel2.Controls.Add(Me.linkParametres)
        Me.Panel2.Controls.Add(Me.lblAvis)
        Me.Panel2.Font = Nothing
        Me.Panel2.Name = "Panel2"
        '
        'linkParametres
        '
        Me.linkParametres.AccessibleDescription = Nothing
        Me.linkParametres.AccessibleName = Nothing
        resources.ApplyResources(Me.linkParametres, "linkParametres")
        Me.linkParametres.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkParametres.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.linkParametres.Appearance.Options.UseFont = True
        Me.linkParametres.Appearance.Options.UseForeColor = True
        Me.linkParametres.Appearance.Options.UseTextOptions = True
        Me.linkParametres.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.linkParametres.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linkParametres.Name = "linkParametres"
        '
        'lblAvis
        '
        Me.lblAvis.AccessibleDescription = Nothing
        Me.lblAvis.AccessibleName = Nothing
        resources.ApplyResources(Me.lblAvis, "lblAvis")
        Me.lblAvis.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblAvis.Appearance.Options.UseFont = True
        Me.lblAvis.Appearance.Options.UseTextOptions = True
        Me.lblAvis.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblAvis.Name = "lblAvis"
        '
        'GridFilesFTP
        '
        Me.GridFilesFTP.AccessibleDescription = Nothing
        Me.GridFilesFTP.AccessibleName = Nothing
        resources.ApplyResources(Me.GridFilesFTP, "GridFilesFTP")
        Me.GridFilesFTP.BackgroundImage = Nothing
        Me.GridFilesFTP.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.GridFilesFTP.EmbeddedNavigator.AccessibleName = Nothing
        Me.GridFilesFTP.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("GridFilesFTP.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.GridFilesFTP.EmbeddedNavigator.Anchor = CType(resources.GetObject("GridFilesFTP.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.GridFilesFTP.EmbeddedNavigator.BackgroundImage = Nothing
        Me.GridFilesFTP.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("GridFilesFTP.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.GridFilesFTP.EmbeddedNavigator.ImeMode = CType(resources.GetObject("GridFilesFTP.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.GridFilesFTP.EmbeddedNavigator.TextLocation = CType(resources.GetObject("GridFilesFTP.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.GridFilesFTP.EmbeddedNavigator.ToolTip = resources.GetString("GridFilesFTP.EmbeddedNavigator.ToolTip")
        Me.GridFilesFTP.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("GridFilesFTP.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.GridFilesFTP.EmbeddedNavigator.ToolTipTitle = resources.GetString("GridFilesFTP.EmbeddedNavigator.ToolTipTitle")
        Me.GridFilesFTP.Font = Nothing
        Me.GridFilesFTP.MainView = Me.GridView2
        Me.GridFilesFTP.Name = "GridFilesFTP"
        Me.GridFilesFTP.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.GridFilesFTP.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        resources.ApplyResources(Me.GridView2, "GridView2")
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.FullName, Me.Ubicacio, Me.StatusName, Me.statusEnd, Me.StatusUbicacio})
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        StyleFormatCondition2.Appearance.BackColor = System.Drawing.Color.Crimson
        StyleFormatCondition2.Appearance.BackColor2 = System.Drawing.Color.White
        StyleFormatCondition2.Appearance.Options.UseBackColor = True
        Me.GridView2.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition2})
        Me.GridView2.GridControl = Me.GridFilesFTP
        Me.GridView2.Name = "GridView2"
        Me.GridView2.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.FullName, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'FullName
        '
        resources.ApplyResources(Me.FullName, "FullName")
        Me.FullName.FieldName = "VisualPathFile"
        Me.FullName.Name = "FullName"
        '
        'Ubicacio
        '
        resources.ApplyResources(Me.Ubicacio, "Ubicacio")
        Me.Ubicacio.FieldName = "UbicacioText"
        Me.Ubicacio.Name = "Ubicacio"
        '
        'StatusName
        '
        resources.ApplyResources(Me.StatusName, "StatusName")
        Me.StatusName.FieldName = "Resultat"
        Me.StatusName.Name = "StatusName"
        Me.StatusName.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        '
        'statusEnd
        '
        resources.ApplyResources(Me.statusEnd, "statusEnd")
        Me.statusEnd.FieldName = "statusEnd"
        Me.statusEnd.Name = "statusEnd"
        '
        'StatusUbicacio
        '
        resources.ApplyResources(Me.StatusUbicacio, "StatusUbicacio")
        Me.StatusUbicacio.FieldName = "StatusUbicacio"
        Me.StatusUbicacio.Name = "StatusUbicacio"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AccessibleDescription = Nothing
        Me.RepositoryItemCheckEdit1.AccessibleName = Nothing
        resources.ApplyResources(Me.RepositoryItemCheckEdit1, "RepositoryItemCheckEdit1")
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlItem4, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1011, 458)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layoutAvis, Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.lblAccio, Me.LayoutControlItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(991, 177)
        '
        'layoutAvis
        '
        Me.layoutAvis.Control = Me.Panel2
        resources.ApplyResources(Me.layoutAvis, "layoutAvis")
        Me.layoutAvis.Location = New System.Drawing.Point(0, 76)
        Me.layoutAvis.MaxSize = New System.Drawing.Size(0, 56)
        Me.layoutAvis.MinSize = New System.Drawing.Size(104, 56)
        Me.layoutAvis.Name = "layoutAvis"
        Me.layoutAvis.Size = New System.Drawing.Size(756, 56)
        Me.layoutAvis.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutAvis.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutAvis.TextToControlDistance = 0
        Me.layoutAvis.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.btnActualitzar
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(756, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(211, 39)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(211, 39)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(211, 39)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnDescarregar
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(756, 39)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(211, 39)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(211, 39)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(211, 93)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iServerFTP
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(756, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(80, 13)
        '
        'lblAccio
        '
        Me.lblAccio.Control = Me.iOpcioAccio
        resources.ApplyResources(Me.lblAccio, "lblAccio")
        Me.lblAccio.Location = New System.Drawing.Point(0, 48)
        Me.lblAccio.MaxSize = New System.Drawing.Size(0, 28)
        Me.lblAccio.MinSize = New System.Drawing.Size(581, 28)
        Me.lblAccio.Name = "lblAccio"
        Me.lblAccio.Size = New System.Drawing.Size(756, 28)
        Me.lblAccio.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lblAccio.TextLocation = DevExpress.Utils.Locations.[Default]
        Me.lblAccio.TextSize = New System.Drawing.Size(80, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iCarpetaDesti
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(756, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(80, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.GridFilesFTP
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 177)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(104, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(991, 236)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ProgressBar
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 413)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(0, 25)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(54, 25)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(991, 25)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'frmRecepcion
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmRecepcion"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iCarpetaDesti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iOpcioAccio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iServerFTP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.GridFilesFTP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutAvis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAccio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents layoutAvis As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblAvis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents linkParametres As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnActualitzar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridFilesFTP As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FullName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StatusName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents statusEnd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents btnDescarregar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iServerFTP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ProgressBar As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iOpcioAccio As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lblAccio As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Ubicacio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StatusUbicacio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iCarpetaDesti As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem

End Class
