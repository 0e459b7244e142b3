<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateEnvioContent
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
    'Se puede modificar mediante el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateEnvioContent))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iText = New DevExpress.XtraEditors.MemoEdit
        Me.iUsedCharacters = New DevExpress.XtraEditors.LabelControl
        Me.gridDescriptors = New DevExpress.XtraGrid.GridControl
        Me.DescriptorBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gridViewDescriptors = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colValue = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMaxLen = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHotKey = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colVisualHotKey = New DevExpress.XtraGrid.Columns.GridColumn
        Me.btnKo = New DevExpress.XtraEditors.SimpleButton
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.btnInsertContent = New DevExpress.XtraEditors.SimpleButton
        Me.layoutBase = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridDescriptors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptorBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewDescriptors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.iText)
        Me.LayoutControl1.Controls.Add(Me.iUsedCharacters)
        Me.LayoutControl1.Controls.Add(Me.gridDescriptors)
        Me.LayoutControl1.Controls.Add(Me.btnKo)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Controls.Add(Me.btnInsertContent)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.layoutBase
        '
        'iText
        '
        resources.ApplyResources(Me.iText, "iText")
        Me.iText.BackgroundImage = Nothing
        Me.iText.EditValue = Nothing
        Me.iText.Name = "iText"
        Me.iText.Properties.AccessibleDescription = Nothing
        Me.iText.Properties.AccessibleName = Nothing
        Me.iText.Properties.NullValuePrompt = resources.GetString("iText.Properties.NullValuePrompt")
        Me.iText.StyleController = Me.LayoutControl1
        '
        'iUsedCharacters
        '
        Me.iUsedCharacters.AccessibleDescription = Nothing
        Me.iUsedCharacters.AccessibleName = Nothing
        resources.ApplyResources(Me.iUsedCharacters, "iUsedCharacters")
        Me.iUsedCharacters.Name = "iUsedCharacters"
        Me.iUsedCharacters.StyleController = Me.LayoutControl1
        '
        'gridDescriptors
        '
        Me.gridDescriptors.AccessibleDescription = Nothing
        Me.gridDescriptors.AccessibleName = Nothing
        resources.ApplyResources(Me.gridDescriptors, "gridDescriptors")
        Me.gridDescriptors.BackgroundImage = Nothing
        Me.gridDescriptors.DataSource = Me.DescriptorBindingSource
        '
        'gridDescriptors.EmbeddedNavigator
        '
        Me.gridDescriptors.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridDescriptors.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridDescriptors.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridDescriptors.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridDescriptors.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridDescriptors.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridDescriptors.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridDescriptors.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridDescriptors.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridDescriptors.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridDescriptors.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridDescriptors.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridDescriptors.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridDescriptors.EmbeddedNavigator.ToolTip = resources.GetString("gridDescriptors.EmbeddedNavigator.ToolTip")
        Me.gridDescriptors.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridDescriptors.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridDescriptors.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridDescriptors.EmbeddedNavigator.ToolTipTitle")
        Me.gridDescriptors.Font = Nothing
        Me.gridDescriptors.MainView = Me.gridViewDescriptors
        Me.gridDescriptors.Name = "gridDescriptors"
        Me.gridDescriptors.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridViewDescriptors})
        '
        'DescriptorBindingSource
        '
        Me.DescriptorBindingSource.DataSource = GetType(Obrator.ReplacementField)
        '
        'gridViewDescriptors
        '
        resources.ApplyResources(Me.gridViewDescriptors, "gridViewDescriptors")
        Me.gridViewDescriptors.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colValue, Me.colDescription, Me.colMaxLen, Me.colHotKey, Me.colVisualHotKey})
        Me.gridViewDescriptors.GridControl = Me.gridDescriptors
        Me.gridViewDescriptors.Name = "gridViewDescriptors"
        Me.gridViewDescriptors.OptionsBehavior.Editable = False
        Me.gridViewDescriptors.OptionsNavigation.UseTabKey = False
        Me.gridViewDescriptors.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gridViewDescriptors.OptionsView.ShowColumnHeaders = False
        Me.gridViewDescriptors.OptionsView.ShowDetailButtons = False
        Me.gridViewDescriptors.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.gridViewDescriptors.OptionsView.ShowGroupPanel = False
        Me.gridViewDescriptors.OptionsView.ShowHorzLines = False
        Me.gridViewDescriptors.OptionsView.ShowIndicator = False
        Me.gridViewDescriptors.OptionsView.ShowPreviewLines = False
        Me.gridViewDescriptors.OptionsView.ShowVertLines = False
        '
        'colValue
        '
        resources.ApplyResources(Me.colValue, "colValue")
        Me.colValue.FieldName = "Value"
        Me.colValue.Name = "colValue"
        Me.colValue.OptionsColumn.AllowEdit = False
        Me.colValue.OptionsColumn.AllowFocus = False
        Me.colValue.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colValue.OptionsColumn.AllowMove = False
        Me.colValue.OptionsColumn.AllowSize = False
        Me.colValue.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.colValue.OptionsColumn.ReadOnly = True
        '
        'colDescription
        '
        resources.ApplyResources(Me.colDescription, "colDescription")
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.OptionsColumn.AllowEdit = False
        Me.colDescription.OptionsColumn.AllowFocus = False
        Me.colDescription.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colDescription.OptionsColumn.AllowMove = False
        Me.colDescription.OptionsColumn.AllowSize = False
        Me.colDescription.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.colDescription.OptionsColumn.ReadOnly = True
        '
        'colMaxLen
        '
        resources.ApplyResources(Me.colMaxLen, "colMaxLen")
        Me.colMaxLen.FieldName = "MaxLen"
        Me.colMaxLen.Name = "colMaxLen"
        Me.colMaxLen.OptionsColumn.AllowEdit = False
        Me.colMaxLen.OptionsColumn.AllowFocus = False
        Me.colMaxLen.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colMaxLen.OptionsColumn.AllowMove = False
        Me.colMaxLen.OptionsColumn.AllowSize = False
        Me.colMaxLen.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.colMaxLen.OptionsColumn.ReadOnly = True
        '
        'colHotKey
        '
        resources.ApplyResources(Me.colHotKey, "colHotKey")
        Me.colHotKey.FieldName = "HotKey"
        Me.colHotKey.MaxWidth = 80
        Me.colHotKey.MinWidth = 80
        Me.colHotKey.Name = "colHotKey"
        Me.colHotKey.OptionsColumn.AllowEdit = False
        Me.colHotKey.OptionsColumn.AllowFocus = False
        Me.colHotKey.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[True]
        Me.colHotKey.OptionsColumn.AllowMove = False
        Me.colHotKey.OptionsColumn.AllowSize = False
        Me.colHotKey.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.colHotKey.OptionsColumn.ReadOnly = True
        '
        'colVisualHotKey
        '
        resources.ApplyResources(Me.colVisualHotKey, "colVisualHotKey")
        Me.colVisualHotKey.FieldName = "VisualHotKey"
        Me.colVisualHotKey.MaxWidth = 50
        Me.colVisualHotKey.MinWidth = 50
        Me.colVisualHotKey.Name = "colVisualHotKey"
        Me.colVisualHotKey.OptionsColumn.AllowEdit = False
        Me.colVisualHotKey.OptionsColumn.AllowFocus = False
        Me.colVisualHotKey.OptionsColumn.AllowIncrementalSearch = False
        Me.colVisualHotKey.OptionsColumn.AllowMove = False
        Me.colVisualHotKey.OptionsColumn.AllowShowHide = False
        Me.colVisualHotKey.OptionsColumn.AllowSize = False
        Me.colVisualHotKey.OptionsColumn.FixedWidth = True
        Me.colVisualHotKey.OptionsColumn.ReadOnly = True
        Me.colVisualHotKey.OptionsColumn.ShowCaption = False
        Me.colVisualHotKey.OptionsColumn.ShowInCustomizationForm = False
        '
        'btnKo
        '
        Me.btnKo.AccessibleDescription = Nothing
        Me.btnKo.AccessibleName = Nothing
        resources.ApplyResources(Me.btnKo, "btnKo")
        Me.btnKo.BackgroundImage = Nothing
        Me.btnKo.Name = "btnKo"
        Me.btnKo.StyleController = Me.LayoutControl1
        '
        'btnOk
        '
        Me.btnOk.AccessibleDescription = Nothing
        Me.btnOk.AccessibleName = Nothing
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.BackgroundImage = Nothing
        Me.btnOk.Name = "btnOk"
        Me.btnOk.StyleController = Me.LayoutControl1
        '
        'btnInsertContent
        '
        Me.btnInsertContent.AccessibleDescription = Nothing
        Me.btnInsertContent.AccessibleName = Nothing
        resources.ApplyResources(Me.btnInsertContent, "btnInsertContent")
        Me.btnInsertContent.BackgroundImage = Nothing
        Me.btnInsertContent.Name = "btnInsertContent"
        Me.btnInsertContent.StyleController = Me.LayoutControl1
        '
        'layoutBase
        '
        resources.ApplyResources(Me.layoutBase, "layoutBase")
        Me.layoutBase.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.layoutBase.GroupBordersVisible = False
        Me.layoutBase.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.EmptySpaceItem1, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem1, Me.LayoutControlItem7})
        Me.layoutBase.Location = New System.Drawing.Point(0, 0)
        Me.layoutBase.Name = "layoutBase"
        Me.layoutBase.Size = New System.Drawing.Size(614, 339)
        Me.layoutBase.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.layoutBase.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnOk
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(294, 293)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(91, 293)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(203, 26)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnKo
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(444, 293)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(150, 26)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnInsertContent
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(385, 267)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(209, 26)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.gridDescriptors
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(385, 0)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(209, 0)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(209, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(209, 267)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iUsedCharacters
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 293)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(91, 26)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.iText
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(385, 293)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'frmCreateEnvioContent
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmCreateEnvioContent"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridDescriptors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptorBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewDescriptors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutBase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents layoutBase As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnKo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnInsertContent As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gridDescriptors As DevExpress.XtraGrid.GridControl
    Friend WithEvents DescriptorBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gridViewDescriptors As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colValue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMaxLen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colHotKey As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iUsedCharacters As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colVisualHotKey As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iText As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem

End Class
