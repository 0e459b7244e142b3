<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfraccionesDetail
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


        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfraccionesDetail))
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.xSancion = New DevExpress.XtraEditors.MemoEdit
        Me.xNorma = New DevExpress.XtraEditors.MemoEdit
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl
        Me.gridActividades = New DevExpress.XtraGrid.GridControl
        Me.gvActividades = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colDescripcioActivitat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraInici = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraFi = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTemps = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colIdActivitat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem
        Me.xLegislacio = New DevExpress.XtraEditors.MemoEdit
        Me.xImporte = New DevExpress.XtraEditors.TextEdit
        Me.xFechaIni = New DevExpress.XtraEditors.TextEdit
        Me.xReglamento = New DevExpress.XtraEditors.TextEdit
        Me.xNivel = New DevExpress.XtraEditors.TextEdit
        Me.xNombre = New DevExpress.XtraEditors.TextEdit
        Me.xDescripcio = New DevExpress.XtraEditors.MemoEdit
        Me.xFechaFin = New DevExpress.XtraEditors.TextEdit
        Me.xLinia1 = New DevExpress.XtraEditors.TextEdit
        Me.xLinia3 = New DevExpress.XtraEditors.TextEdit
        Me.xLinia2 = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layPorcentage = New DevExpress.XtraLayout.LayoutControlItem
        Me.layActual = New DevExpress.XtraLayout.LayoutControlItem
        Me.layLimite = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutBaremo = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.xSancion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNorma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.gridActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xLegislacio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xImporte.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xFechaIni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xReglamento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNivel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xNombre.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xDescripcio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xFechaFin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xLinia1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xLinia3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xLinia2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layPorcentage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layActual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layLimite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutBaremo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LayoutControl1.Controls.Add(Me.xSancion)
        Me.LayoutControl1.Controls.Add(Me.xNorma)
        Me.LayoutControl1.Controls.Add(Me.LayoutControl3)
        Me.LayoutControl1.Controls.Add(Me.xLegislacio)
        Me.LayoutControl1.Controls.Add(Me.xImporte)
        Me.LayoutControl1.Controls.Add(Me.xFechaIni)
        Me.LayoutControl1.Controls.Add(Me.xReglamento)
        Me.LayoutControl1.Controls.Add(Me.xNivel)
        Me.LayoutControl1.Controls.Add(Me.xNombre)
        Me.LayoutControl1.Controls.Add(Me.xDescripcio)
        Me.LayoutControl1.Controls.Add(Me.xFechaFin)
        Me.LayoutControl1.Controls.Add(Me.xLinia1)
        Me.LayoutControl1.Controls.Add(Me.xLinia3)
        Me.LayoutControl1.Controls.Add(Me.xLinia2)
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'xSancion
        '
        resources.ApplyResources(Me.xSancion, "xSancion")
        Me.xSancion.BackgroundImage = Nothing
        Me.xSancion.EditValue = Nothing
        Me.xSancion.Name = "xSancion"
        Me.xSancion.Properties.AccessibleDescription = Nothing
        Me.xSancion.Properties.AccessibleName = Nothing
        Me.xSancion.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xSancion.Properties.Appearance.Options.UseBackColor = True
        Me.xSancion.Properties.NullValuePrompt = resources.GetString("xSancion.Properties.NullValuePrompt")
        Me.xSancion.Properties.ReadOnly = True
        Me.xSancion.StyleController = Me.LayoutControl1
        '
        'xNorma
        '
        resources.ApplyResources(Me.xNorma, "xNorma")
        Me.xNorma.BackgroundImage = Nothing
        Me.xNorma.EditValue = Nothing
        Me.xNorma.Name = "xNorma"
        Me.xNorma.Properties.AccessibleDescription = Nothing
        Me.xNorma.Properties.AccessibleName = Nothing
        Me.xNorma.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xNorma.Properties.Appearance.Options.UseBackColor = True
        Me.xNorma.Properties.NullValuePrompt = resources.GetString("xNorma.Properties.NullValuePrompt")
        Me.xNorma.Properties.ReadOnly = True
        Me.xNorma.StyleController = Me.LayoutControl1
        '
        'LayoutControl3
        '
        Me.LayoutControl3.AccessibleDescription = Nothing
        Me.LayoutControl3.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl3, "LayoutControl3")
        Me.LayoutControl3.BackgroundImage = Nothing
        Me.LayoutControl3.Controls.Add(Me.gridActividades)
        Me.LayoutControl3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl3.Font = Nothing
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.Root = Me.LayoutControlGroup5
        '
        'gridActividades
        '
        Me.gridActividades.AccessibleDescription = Nothing
        Me.gridActividades.AccessibleName = Nothing
        resources.ApplyResources(Me.gridActividades, "gridActividades")
        Me.gridActividades.BackgroundImage = Nothing
        '
        '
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
        Me.gridActividades.MainView = Me.gvActividades
        Me.gridActividades.Name = "gridActividades"
        Me.gridActividades.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvActividades})
        '
        'gvActividades
        '
        resources.ApplyResources(Me.gvActividades, "gvActividades")
        Me.gvActividades.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colDescripcioActivitat, Me.colHoraInici, Me.colHoraFi, Me.colTemps, Me.colIdActivitat})
        Me.gvActividades.GridControl = Me.gridActividades
        Me.gvActividades.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("gvActividades.GroupSummary"), DevExpress.Data.SummaryItemType), resources.GetString("gvActividades.GroupSummary1"), Me.colTemps, String.Empty)})
        Me.gvActividades.Name = "gvActividades"
        Me.gvActividades.OptionsView.ShowGroupPanel = False
        '
        'colDescripcioActivitat
        '
        resources.ApplyResources(Me.colDescripcioActivitat, "colDescripcioActivitat")
        Me.colDescripcioActivitat.FieldName = "DescripcioActivitat"
        Me.colDescripcioActivitat.Name = "colDescripcioActivitat"
        '
        'colHoraInici
        '
        resources.ApplyResources(Me.colHoraInici, "colHoraInici")
        Me.colHoraInici.DisplayFormat.FormatString = "g"
        Me.colHoraInici.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraInici.FieldName = "HoraInici"
        Me.colHoraInici.Name = "colHoraInici"
        '
        'colHoraFi
        '
        resources.ApplyResources(Me.colHoraFi, "colHoraFi")
        Me.colHoraFi.DisplayFormat.FormatString = "g"
        Me.colHoraFi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraFi.FieldName = "HoraFi"
        Me.colHoraFi.Name = "colHoraFi"
        '
        'colTemps
        '
        resources.ApplyResources(Me.colTemps, "colTemps")
        Me.colTemps.FieldName = "Temps"
        Me.colTemps.Name = "colTemps"
        '
        'colIdActivitat
        '
        resources.ApplyResources(Me.colIdActivitat, "colIdActivitat")
        Me.colIdActivitat.FieldName = "IdActivitat"
        Me.colIdActivitat.Name = "colIdActivitat"
        '
        'LayoutControlGroup5
        '
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.SplitterItem1})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(301, 291)
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.gridActividades
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(275, 271)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        resources.ApplyResources(Me.SplitterItem1, "SplitterItem1")
        Me.SplitterItem1.Location = New System.Drawing.Point(275, 0)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(6, 271)
        '
        'xLegislacio
        '
        resources.ApplyResources(Me.xLegislacio, "xLegislacio")
        Me.xLegislacio.BackgroundImage = Nothing
        Me.xLegislacio.EditValue = Nothing
        Me.xLegislacio.Name = "xLegislacio"
        Me.xLegislacio.Properties.AccessibleDescription = Nothing
        Me.xLegislacio.Properties.AccessibleName = Nothing
        Me.xLegislacio.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xLegislacio.Properties.Appearance.Options.UseBackColor = True
        Me.xLegislacio.Properties.NullValuePrompt = resources.GetString("xLegislacio.Properties.NullValuePrompt")
        Me.xLegislacio.Properties.ReadOnly = True
        Me.xLegislacio.StyleController = Me.LayoutControl1
        '
        'xImporte
        '
        resources.ApplyResources(Me.xImporte, "xImporte")
        Me.xImporte.BackgroundImage = Nothing
        Me.xImporte.EditValue = Nothing
        Me.xImporte.Name = "xImporte"
        Me.xImporte.Properties.AccessibleDescription = Nothing
        Me.xImporte.Properties.AccessibleName = Nothing
        Me.xImporte.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xImporte.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.xImporte.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.xImporte.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.xImporte.Properties.AutoHeight = CType(resources.GetObject("xImporte.Properties.AutoHeight"), Boolean)
        Me.xImporte.Properties.Mask.AutoComplete = CType(resources.GetObject("xImporte.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.xImporte.Properties.Mask.BeepOnError = CType(resources.GetObject("xImporte.Properties.Mask.BeepOnError"), Boolean)
        Me.xImporte.Properties.Mask.EditMask = resources.GetString("xImporte.Properties.Mask.EditMask")
        Me.xImporte.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("xImporte.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.xImporte.Properties.Mask.MaskType = CType(resources.GetObject("xImporte.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.xImporte.Properties.Mask.PlaceHolder = CType(resources.GetObject("xImporte.Properties.Mask.PlaceHolder"), Char)
        Me.xImporte.Properties.Mask.SaveLiteral = CType(resources.GetObject("xImporte.Properties.Mask.SaveLiteral"), Boolean)
        Me.xImporte.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("xImporte.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.xImporte.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("xImporte.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.xImporte.Properties.NullValuePrompt = resources.GetString("xImporte.Properties.NullValuePrompt")
        Me.xImporte.Properties.ReadOnly = True
        Me.xImporte.StyleController = Me.LayoutControl1
        '
        'xFechaIni
        '
        resources.ApplyResources(Me.xFechaIni, "xFechaIni")
        Me.xFechaIni.BackgroundImage = Nothing
        Me.xFechaIni.EditValue = Nothing
        Me.xFechaIni.Name = "xFechaIni"
        Me.xFechaIni.Properties.AccessibleDescription = Nothing
        Me.xFechaIni.Properties.AccessibleName = Nothing
        Me.xFechaIni.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xFechaIni.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.xFechaIni.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.xFechaIni.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.xFechaIni.Properties.AutoHeight = CType(resources.GetObject("xFechaIni.Properties.AutoHeight"), Boolean)
        Me.xFechaIni.Properties.Mask.AutoComplete = CType(resources.GetObject("xFechaIni.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.xFechaIni.Properties.Mask.BeepOnError = CType(resources.GetObject("xFechaIni.Properties.Mask.BeepOnError"), Boolean)
        Me.xFechaIni.Properties.Mask.EditMask = resources.GetString("xFechaIni.Properties.Mask.EditMask")
        Me.xFechaIni.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("xFechaIni.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.xFechaIni.Properties.Mask.MaskType = CType(resources.GetObject("xFechaIni.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.xFechaIni.Properties.Mask.PlaceHolder = CType(resources.GetObject("xFechaIni.Properties.Mask.PlaceHolder"), Char)
        Me.xFechaIni.Properties.Mask.SaveLiteral = CType(resources.GetObject("xFechaIni.Properties.Mask.SaveLiteral"), Boolean)
        Me.xFechaIni.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("xFechaIni.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.xFechaIni.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("xFechaIni.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.xFechaIni.Properties.NullValuePrompt = resources.GetString("xFechaIni.Properties.NullValuePrompt")
        Me.xFechaIni.Properties.ReadOnly = True
        Me.xFechaIni.StyleController = Me.LayoutControl1
        '
        'xReglamento
        '
        resources.ApplyResources(Me.xReglamento, "xReglamento")
        Me.xReglamento.BackgroundImage = Nothing
        Me.xReglamento.EditValue = Nothing
        Me.xReglamento.Name = "xReglamento"
        Me.xReglamento.Properties.AccessibleDescription = Nothing
        Me.xReglamento.Properties.AccessibleName = Nothing
        Me.xReglamento.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xReglamento.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.xReglamento.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.xReglamento.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.xReglamento.Properties.AutoHeight = CType(resources.GetObject("xReglamento.Properties.AutoHeight"), Boolean)
        Me.xReglamento.Properties.Mask.AutoComplete = CType(resources.GetObject("xReglamento.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.xReglamento.Properties.Mask.BeepOnError = CType(resources.GetObject("xReglamento.Properties.Mask.BeepOnError"), Boolean)
        Me.xReglamento.Properties.Mask.EditMask = resources.GetString("xReglamento.Properties.Mask.EditMask")
        Me.xReglamento.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("xReglamento.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.xReglamento.Properties.Mask.MaskType = CType(resources.GetObject("xReglamento.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.xReglamento.Properties.Mask.PlaceHolder = CType(resources.GetObject("xReglamento.Properties.Mask.PlaceHolder"), Char)
        Me.xReglamento.Properties.Mask.SaveLiteral = CType(resources.GetObject("xReglamento.Properties.Mask.SaveLiteral"), Boolean)
        Me.xReglamento.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("xReglamento.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.xReglamento.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("xReglamento.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.xReglamento.Properties.NullValuePrompt = resources.GetString("xReglamento.Properties.NullValuePrompt")
        Me.xReglamento.Properties.ReadOnly = True
        Me.xReglamento.StyleController = Me.LayoutControl1
        '
        'xNivel
        '
        resources.ApplyResources(Me.xNivel, "xNivel")
        Me.xNivel.BackgroundImage = Nothing
        Me.xNivel.EditValue = Nothing
        Me.xNivel.Name = "xNivel"
        Me.xNivel.Properties.AccessibleDescription = Nothing
        Me.xNivel.Properties.AccessibleName = Nothing
        Me.xNivel.Properties.Appearance.ForeColor = System.Drawing.Color.White
        Me.xNivel.Properties.Appearance.Options.UseForeColor = True
        Me.xNivel.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.White
        Me.xNivel.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.xNivel.Properties.AutoHeight = CType(resources.GetObject("xNivel.Properties.AutoHeight"), Boolean)
        Me.xNivel.Properties.Mask.AutoComplete = CType(resources.GetObject("xNivel.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.xNivel.Properties.Mask.BeepOnError = CType(resources.GetObject("xNivel.Properties.Mask.BeepOnError"), Boolean)
        Me.xNivel.Properties.Mask.EditMask = resources.GetString("xNivel.Properties.Mask.EditMask")
        Me.xNivel.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("xNivel.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.xNivel.Properties.Mask.MaskType = CType(resources.GetObject("xNivel.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.xNivel.Properties.Mask.PlaceHolder = CType(resources.GetObject("xNivel.Properties.Mask.PlaceHolder"), Char)
        Me.xNivel.Properties.Mask.SaveLiteral = CType(resources.GetObject("xNivel.Properties.Mask.SaveLiteral"), Boolean)
        Me.xNivel.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("xNivel.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.xNivel.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("xNivel.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.xNivel.Properties.NullValuePrompt = resources.GetString("xNivel.Properties.NullValuePrompt")
        Me.xNivel.Properties.ReadOnly = True
        Me.xNivel.StyleController = Me.LayoutControl1
        '
        'xNombre
        '
        resources.ApplyResources(Me.xNombre, "xNombre")
        Me.xNombre.BackgroundImage = Nothing
        Me.xNombre.EditValue = Nothing
        Me.xNombre.Name = "xNombre"
        Me.xNombre.Properties.AccessibleDescription = Nothing
        Me.xNombre.Properties.AccessibleName = Nothing
        Me.xNombre.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xNombre.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.xNombre.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.xNombre.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.xNombre.Properties.AppearanceDisabled.Options.UseFont = True
        Me.xNombre.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.xNombre.Properties.AutoHeight = CType(resources.GetObject("xNombre.Properties.AutoHeight"), Boolean)
        Me.xNombre.Properties.Mask.AutoComplete = CType(resources.GetObject("xNombre.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.xNombre.Properties.Mask.BeepOnError = CType(resources.GetObject("xNombre.Properties.Mask.BeepOnError"), Boolean)
        Me.xNombre.Properties.Mask.EditMask = resources.GetString("xNombre.Properties.Mask.EditMask")
        Me.xNombre.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("xNombre.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.xNombre.Properties.Mask.MaskType = CType(resources.GetObject("xNombre.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.xNombre.Properties.Mask.PlaceHolder = CType(resources.GetObject("xNombre.Properties.Mask.PlaceHolder"), Char)
        Me.xNombre.Properties.Mask.SaveLiteral = CType(resources.GetObject("xNombre.Properties.Mask.SaveLiteral"), Boolean)
        Me.xNombre.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("xNombre.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.xNombre.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("xNombre.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.xNombre.Properties.NullValuePrompt = resources.GetString("xNombre.Properties.NullValuePrompt")
        Me.xNombre.Properties.ReadOnly = True
        Me.xNombre.StyleController = Me.LayoutControl1
        '
        'xDescripcio
        '
        resources.ApplyResources(Me.xDescripcio, "xDescripcio")
        Me.xDescripcio.BackgroundImage = Nothing
        Me.xDescripcio.EditValue = Nothing
        Me.xDescripcio.Name = "xDescripcio"
        Me.xDescripcio.Properties.AccessibleDescription = Nothing
        Me.xDescripcio.Properties.AccessibleName = Nothing
        Me.xDescripcio.Properties.AllowFocused = False
        Me.xDescripcio.Properties.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xDescripcio.Properties.Appearance.Options.UseBackColor = True
        Me.xDescripcio.Properties.NullValuePrompt = resources.GetString("xDescripcio.Properties.NullValuePrompt")
        Me.xDescripcio.Properties.ReadOnly = True
        Me.xDescripcio.Properties.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.xDescripcio.StyleController = Me.LayoutControl1
        '
        'xFechaFin
        '
        resources.ApplyResources(Me.xFechaFin, "xFechaFin")
        Me.xFechaFin.BackgroundImage = Nothing
        Me.xFechaFin.EditValue = Nothing
        Me.xFechaFin.Name = "xFechaFin"
        Me.xFechaFin.Properties.AccessibleDescription = Nothing
        Me.xFechaFin.Properties.AccessibleName = Nothing
        Me.xFechaFin.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xFechaFin.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.xFechaFin.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.xFechaFin.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.xFechaFin.Properties.AutoHeight = CType(resources.GetObject("xFechaFin.Properties.AutoHeight"), Boolean)
        Me.xFechaFin.Properties.Mask.AutoComplete = CType(resources.GetObject("xFechaFin.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.xFechaFin.Properties.Mask.BeepOnError = CType(resources.GetObject("xFechaFin.Properties.Mask.BeepOnError"), Boolean)
        Me.xFechaFin.Properties.Mask.EditMask = resources.GetString("xFechaFin.Properties.Mask.EditMask")
        Me.xFechaFin.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("xFechaFin.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.xFechaFin.Properties.Mask.MaskType = CType(resources.GetObject("xFechaFin.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.xFechaFin.Properties.Mask.PlaceHolder = CType(resources.GetObject("xFechaFin.Properties.Mask.PlaceHolder"), Char)
        Me.xFechaFin.Properties.Mask.SaveLiteral = CType(resources.GetObject("xFechaFin.Properties.Mask.SaveLiteral"), Boolean)
        Me.xFechaFin.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("xFechaFin.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.xFechaFin.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("xFechaFin.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.xFechaFin.Properties.NullValuePrompt = resources.GetString("xFechaFin.Properties.NullValuePrompt")
        Me.xFechaFin.Properties.ReadOnly = True
        Me.xFechaFin.StyleController = Me.LayoutControl1
        '
        'xLinia1
        '
        resources.ApplyResources(Me.xLinia1, "xLinia1")
        Me.xLinia1.BackgroundImage = Nothing
        Me.xLinia1.EditValue = Nothing
        Me.xLinia1.Name = "xLinia1"
        Me.xLinia1.Properties.AccessibleDescription = Nothing
        Me.xLinia1.Properties.AccessibleName = Nothing
        Me.xLinia1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xLinia1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.xLinia1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.xLinia1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.xLinia1.Properties.AutoHeight = CType(resources.GetObject("xLinia1.Properties.AutoHeight"), Boolean)
        Me.xLinia1.Properties.Mask.AutoComplete = CType(resources.GetObject("xLinia1.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.xLinia1.Properties.Mask.BeepOnError = CType(resources.GetObject("xLinia1.Properties.Mask.BeepOnError"), Boolean)
        Me.xLinia1.Properties.Mask.EditMask = resources.GetString("xLinia1.Properties.Mask.EditMask")
        Me.xLinia1.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("xLinia1.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.xLinia1.Properties.Mask.MaskType = CType(resources.GetObject("xLinia1.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.xLinia1.Properties.Mask.PlaceHolder = CType(resources.GetObject("xLinia1.Properties.Mask.PlaceHolder"), Char)
        Me.xLinia1.Properties.Mask.SaveLiteral = CType(resources.GetObject("xLinia1.Properties.Mask.SaveLiteral"), Boolean)
        Me.xLinia1.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("xLinia1.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.xLinia1.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("xLinia1.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.xLinia1.Properties.NullValuePrompt = resources.GetString("xLinia1.Properties.NullValuePrompt")
        Me.xLinia1.Properties.ReadOnly = True
        Me.xLinia1.StyleController = Me.LayoutControl1
        '
        'xLinia3
        '
        resources.ApplyResources(Me.xLinia3, "xLinia3")
        Me.xLinia3.BackgroundImage = Nothing
        Me.xLinia3.EditValue = Nothing
        Me.xLinia3.Name = "xLinia3"
        Me.xLinia3.Properties.AccessibleDescription = Nothing
        Me.xLinia3.Properties.AccessibleName = Nothing
        Me.xLinia3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xLinia3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.xLinia3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.xLinia3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.xLinia3.Properties.AutoHeight = CType(resources.GetObject("xLinia3.Properties.AutoHeight"), Boolean)
        Me.xLinia3.Properties.Mask.AutoComplete = CType(resources.GetObject("xLinia3.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.xLinia3.Properties.Mask.BeepOnError = CType(resources.GetObject("xLinia3.Properties.Mask.BeepOnError"), Boolean)
        Me.xLinia3.Properties.Mask.EditMask = resources.GetString("xLinia3.Properties.Mask.EditMask")
        Me.xLinia3.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("xLinia3.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.xLinia3.Properties.Mask.MaskType = CType(resources.GetObject("xLinia3.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.xLinia3.Properties.Mask.PlaceHolder = CType(resources.GetObject("xLinia3.Properties.Mask.PlaceHolder"), Char)
        Me.xLinia3.Properties.Mask.SaveLiteral = CType(resources.GetObject("xLinia3.Properties.Mask.SaveLiteral"), Boolean)
        Me.xLinia3.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("xLinia3.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.xLinia3.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("xLinia3.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.xLinia3.Properties.NullValuePrompt = resources.GetString("xLinia3.Properties.NullValuePrompt")
        Me.xLinia3.Properties.ReadOnly = True
        Me.xLinia3.StyleController = Me.LayoutControl1
        '
        'xLinia2
        '
        resources.ApplyResources(Me.xLinia2, "xLinia2")
        Me.xLinia2.BackgroundImage = Nothing
        Me.xLinia2.EditValue = Nothing
        Me.xLinia2.Name = "xLinia2"
        Me.xLinia2.Properties.AccessibleDescription = Nothing
        Me.xLinia2.Properties.AccessibleName = Nothing
        Me.xLinia2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.WhiteSmoke
        Me.xLinia2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.xLinia2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.xLinia2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.xLinia2.Properties.AutoHeight = CType(resources.GetObject("xLinia2.Properties.AutoHeight"), Boolean)
        Me.xLinia2.Properties.Mask.AutoComplete = CType(resources.GetObject("xLinia2.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.xLinia2.Properties.Mask.BeepOnError = CType(resources.GetObject("xLinia2.Properties.Mask.BeepOnError"), Boolean)
        Me.xLinia2.Properties.Mask.EditMask = resources.GetString("xLinia2.Properties.Mask.EditMask")
        Me.xLinia2.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("xLinia2.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.xLinia2.Properties.Mask.MaskType = CType(resources.GetObject("xLinia2.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.xLinia2.Properties.Mask.PlaceHolder = CType(resources.GetObject("xLinia2.Properties.Mask.PlaceHolder"), Char)
        Me.xLinia2.Properties.Mask.SaveLiteral = CType(resources.GetObject("xLinia2.Properties.Mask.SaveLiteral"), Boolean)
        Me.xLinia2.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("xLinia2.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.xLinia2.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("xLinia2.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.xLinia2.Properties.NullValuePrompt = resources.GetString("xLinia2.Properties.NullValuePrompt")
        Me.xLinia2.Properties.ReadOnly = True
        Me.xLinia2.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutBaremo})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(722, 656)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem10, Me.layPorcentage, Me.layActual, Me.layLimite, Me.LayoutControlItem12})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(702, 297)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.xNombre
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(168, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(678, 31)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.xFechaIni
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(0, 31)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(168, 31)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(338, 31)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.xFechaFin
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(338, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.xDescripcio
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 86)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(0, 43)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(128, 43)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(678, 43)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.xReglamento
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(338, 31)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(340, 31)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.xImporte
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(338, 62)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(340, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.xNivel
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(339, 129)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(339, 31)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(97, 13)
        '
        'layPorcentage
        '
        Me.layPorcentage.Control = Me.xLinia3
        resources.ApplyResources(Me.layPorcentage, "layPorcentage")
        Me.layPorcentage.Location = New System.Drawing.Point(339, 160)
        Me.layPorcentage.MaxSize = New System.Drawing.Size(0, 31)
        Me.layPorcentage.MinSize = New System.Drawing.Size(168, 31)
        Me.layPorcentage.Name = "layPorcentage"
        Me.layPorcentage.Size = New System.Drawing.Size(339, 31)
        Me.layPorcentage.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layPorcentage.TextSize = New System.Drawing.Size(97, 13)
        '
        'layActual
        '
        Me.layActual.Control = Me.xLinia1
        resources.ApplyResources(Me.layActual, "layActual")
        Me.layActual.Location = New System.Drawing.Point(0, 129)
        Me.layActual.MaxSize = New System.Drawing.Size(0, 31)
        Me.layActual.MinSize = New System.Drawing.Size(168, 31)
        Me.layActual.Name = "layActual"
        Me.layActual.Size = New System.Drawing.Size(339, 31)
        Me.layActual.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layActual.TextSize = New System.Drawing.Size(97, 13)
        '
        'layLimite
        '
        Me.layLimite.Control = Me.xLinia2
        resources.ApplyResources(Me.layLimite, "layLimite")
        Me.layLimite.Location = New System.Drawing.Point(0, 160)
        Me.layLimite.MaxSize = New System.Drawing.Size(0, 31)
        Me.layLimite.MinSize = New System.Drawing.Size(168, 31)
        Me.layLimite.Name = "layLimite"
        Me.layLimite.Size = New System.Drawing.Size(339, 31)
        Me.layLimite.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layLimite.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.xLegislacio
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 191)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(0, 61)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(128, 61)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(678, 61)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(373, 297)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(329, 339)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.LayoutControl3
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(305, 295)
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutBaremo
        '
        Me.LayoutBaremo.AllowCustomizeChildren = False
        resources.ApplyResources(Me.LayoutBaremo, "LayoutBaremo")
        Me.LayoutBaremo.ExpandButtonVisible = True
        Me.LayoutBaremo.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7})
        Me.LayoutBaremo.Location = New System.Drawing.Point(0, 297)
        Me.LayoutBaremo.Name = "LayoutBaremo"
        Me.LayoutBaremo.Size = New System.Drawing.Size(373, 339)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.xNorma
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(349, 147)
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(97, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.xSancion
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 147)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(349, 147)
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(97, 13)
        '
        'frmInfraccionesDetail
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmInfraccionesDetail"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.xSancion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNorma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.gridActividades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvActividades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xLegislacio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xImporte.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xFechaIni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xReglamento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNivel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xNombre.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xDescripcio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xFechaFin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xLinia1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xLinia3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xLinia2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layPorcentage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layActual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layLimite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutBaremo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents gridActividades As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvActividades As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents xFechaIni As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xNombre As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xDescripcio As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents xFechaFin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents xLegislacio As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents xLinia2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xLinia3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xLinia1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xNivel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xReglamento As DevExpress.XtraEditors.TextEdit
    Friend WithEvents xImporte As DevExpress.XtraEditors.TextEdit
    Friend WithEvents colDescripcioActivitat As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraInici As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHoraFi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTemps As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterItem1 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layPorcentage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layActual As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layLimite As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colIdActivitat As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents xSancion As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents xNorma As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutBaremo As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
End Class
