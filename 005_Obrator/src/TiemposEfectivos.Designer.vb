<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TiemposEfectivos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TiemposEfectivos))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iExternalCodeD = New DevExpress.XtraEditors.TextEdit
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.iDataFinal = New DevExpress.XtraEditors.DateEdit
        Me.iResponsable = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.gridForm = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.CardDriver = New DevExpress.XtraGrid.Columns.GridColumn
        Me.NomConductor = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Matricula = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Day = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Inici = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Fi = New DevExpress.XtraGrid.Columns.GridColumn
        Me.KmsDriver = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesDriveDay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesPauseDay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesWorkDay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesDispDay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesTEDay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesTPDay = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesDriveNight = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesPauseNight = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesWorkNight = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesDispNight = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesTENight = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesTPNight = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesTE = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesTP = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.localPrintingSystem = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.localPrintableComponentLink = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.localPrintableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AccessibleDescription = Nothing
        Me.LayoutControl1.AccessibleName = Nothing
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.BackgroundImage = Nothing
        Me.LayoutControl1.Controls.Add(Me.iExternalCodeD)
        Me.LayoutControl1.Controls.Add(Me.iFlota)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.iDataFinal)
        Me.LayoutControl1.Controls.Add(Me.iResponsable)
        Me.LayoutControl1.Controls.Add(Me.iConductor)
        Me.LayoutControl1.Controls.Add(Me.iDataInicial)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Controls.Add(Me.gridForm)
        Me.LayoutControl1.Font = Nothing
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11})
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iExternalCodeD
        '
        resources.ApplyResources(Me.iExternalCodeD, "iExternalCodeD")
        Me.iExternalCodeD.BackgroundImage = Nothing
        Me.iExternalCodeD.EditValue = Nothing
        Me.iExternalCodeD.Name = "iExternalCodeD"
        Me.iExternalCodeD.Properties.AccessibleDescription = Nothing
        Me.iExternalCodeD.Properties.AccessibleName = Nothing
        Me.iExternalCodeD.Properties.AutoHeight = CType(resources.GetObject("iExternalCodeD.Properties.AutoHeight"), Boolean)
        Me.iExternalCodeD.Properties.Mask.AutoComplete = CType(resources.GetObject("iExternalCodeD.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iExternalCodeD.Properties.Mask.BeepOnError = CType(resources.GetObject("iExternalCodeD.Properties.Mask.BeepOnError"), Boolean)
        Me.iExternalCodeD.Properties.Mask.EditMask = resources.GetString("iExternalCodeD.Properties.Mask.EditMask")
        Me.iExternalCodeD.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iExternalCodeD.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iExternalCodeD.Properties.Mask.MaskType = CType(resources.GetObject("iExternalCodeD.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iExternalCodeD.Properties.Mask.PlaceHolder = CType(resources.GetObject("iExternalCodeD.Properties.Mask.PlaceHolder"), Char)
        Me.iExternalCodeD.Properties.Mask.SaveLiteral = CType(resources.GetObject("iExternalCodeD.Properties.Mask.SaveLiteral"), Boolean)
        Me.iExternalCodeD.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iExternalCodeD.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iExternalCodeD.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iExternalCodeD.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iExternalCodeD.Properties.MaxLength = 15
        Me.iExternalCodeD.Properties.NullValuePrompt = resources.GetString("iExternalCodeD.Properties.NullValuePrompt")
        Me.iExternalCodeD.StyleController = Me.LayoutControl1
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
        'btnPrint
        '
        Me.btnPrint.AccessibleDescription = Nothing
        Me.btnPrint.AccessibleName = Nothing
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.BackgroundImage = Nothing
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.StyleController = Me.LayoutControl1
        '
        'iDataFinal
        '
        resources.ApplyResources(Me.iDataFinal, "iDataFinal")
        Me.iDataFinal.BackgroundImage = Nothing
        Me.iDataFinal.EditValue = Nothing
        Me.iDataFinal.Name = "iDataFinal"
        Me.iDataFinal.Properties.AccessibleDescription = Nothing
        Me.iDataFinal.Properties.AccessibleName = Nothing
        Me.iDataFinal.Properties.AutoHeight = CType(resources.GetObject("iDataFinal.Properties.AutoHeight"), Boolean)
        Me.iDataFinal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataFinal.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataFinal.Properties.DisplayFormat.FormatString = "g"
        Me.iDataFinal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataFinal.Properties.EditFormat.FormatString = "g"
        Me.iDataFinal.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataFinal.Properties.Mask.AutoComplete = CType(resources.GetObject("iDataFinal.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDataFinal.Properties.Mask.BeepOnError = CType(resources.GetObject("iDataFinal.Properties.Mask.BeepOnError"), Boolean)
        Me.iDataFinal.Properties.Mask.EditMask = resources.GetString("iDataFinal.Properties.Mask.EditMask")
        Me.iDataFinal.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataFinal.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataFinal.Properties.Mask.MaskType = CType(resources.GetObject("iDataFinal.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataFinal.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDataFinal.Properties.Mask.PlaceHolder"), Char)
        Me.iDataFinal.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDataFinal.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDataFinal.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataFinal.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataFinal.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDataFinal.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDataFinal.Properties.NullValuePrompt = resources.GetString("iDataFinal.Properties.NullValuePrompt")
        Me.iDataFinal.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iDataFinal.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iDataFinal.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iDataFinal.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDataFinal.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDataFinal.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iDataFinal.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iDataFinal.StyleController = Me.LayoutControl1
        '
        'iResponsable
        '
        resources.ApplyResources(Me.iResponsable, "iResponsable")
        Me.iResponsable.BackgroundImage = Nothing
        Me.iResponsable.EditValue = Nothing
        Me.iResponsable.Name = "iResponsable"
        Me.iResponsable.Properties.AccessibleDescription = Nothing
        Me.iResponsable.Properties.AccessibleName = Nothing
        Me.iResponsable.Properties.AutoHeight = CType(resources.GetObject("iResponsable.Properties.AutoHeight"), Boolean)
        Me.iResponsable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iResponsable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iResponsable.Properties.GlyphAlignment = CType(resources.GetObject("iResponsable.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iResponsable.Properties.NullValuePrompt = resources.GetString("iResponsable.Properties.NullValuePrompt")
        Me.iResponsable.StyleController = Me.LayoutControl1
        '
        'iConductor
        '
        resources.ApplyResources(Me.iConductor, "iConductor")
        Me.iConductor.BackgroundImage = Nothing
        Me.iConductor.EditValue = Nothing
        Me.iConductor.Name = "iConductor"
        Me.iConductor.Properties.AccessibleDescription = Nothing
        Me.iConductor.Properties.AccessibleName = Nothing
        Me.iConductor.Properties.AutoHeight = CType(resources.GetObject("iConductor.Properties.AutoHeight"), Boolean)
        Me.iConductor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iConductor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iConductor.Properties.GlyphAlignment = CType(resources.GetObject("iConductor.Properties.GlyphAlignment"), DevExpress.Utils.HorzAlignment)
        Me.iConductor.Properties.NullValuePrompt = resources.GetString("iConductor.Properties.NullValuePrompt")
        Me.iConductor.StyleController = Me.LayoutControl1
        '
        'iDataInicial
        '
        resources.ApplyResources(Me.iDataInicial, "iDataInicial")
        Me.iDataInicial.BackgroundImage = Nothing
        Me.iDataInicial.EditValue = Nothing
        Me.iDataInicial.Name = "iDataInicial"
        Me.iDataInicial.Properties.AccessibleDescription = Nothing
        Me.iDataInicial.Properties.AccessibleName = Nothing
        Me.iDataInicial.Properties.AutoHeight = CType(resources.GetObject("iDataInicial.Properties.AutoHeight"), Boolean)
        Me.iDataInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataInicial.Properties.DisplayFormat.FormatString = "g"
        Me.iDataInicial.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataInicial.Properties.EditFormat.FormatString = "g"
        Me.iDataInicial.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataInicial.Properties.Mask.AutoComplete = CType(resources.GetObject("iDataInicial.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDataInicial.Properties.Mask.BeepOnError = CType(resources.GetObject("iDataInicial.Properties.Mask.BeepOnError"), Boolean)
        Me.iDataInicial.Properties.Mask.EditMask = resources.GetString("iDataInicial.Properties.Mask.EditMask")
        Me.iDataInicial.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataInicial.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataInicial.Properties.Mask.MaskType = CType(resources.GetObject("iDataInicial.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataInicial.Properties.Mask.PlaceHolder = CType(resources.GetObject("iDataInicial.Properties.Mask.PlaceHolder"), Char)
        Me.iDataInicial.Properties.Mask.SaveLiteral = CType(resources.GetObject("iDataInicial.Properties.Mask.SaveLiteral"), Boolean)
        Me.iDataInicial.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataInicial.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataInicial.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDataInicial.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDataInicial.Properties.NullValuePrompt = resources.GetString("iDataInicial.Properties.NullValuePrompt")
        Me.iDataInicial.Properties.VistaTimeProperties.AccessibleDescription = Nothing
        Me.iDataInicial.Properties.VistaTimeProperties.AccessibleName = Nothing
        Me.iDataInicial.Properties.VistaTimeProperties.AutoHeight = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.AutoHeight"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.AutoComplete = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.BeepOnError = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.BeepOnError"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.EditMask = resources.GetString("iDataInicial.Properties.VistaTimeProperties.Mask.EditMask")
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.MaskType = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.PlaceHolder = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.PlaceHolder"), Char)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.SaveLiteral = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.SaveLiteral"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.ShowPlaceHolders = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.ShowPlaceHolders"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iDataInicial.Properties.VistaTimeProperties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iDataInicial.Properties.VistaTimeProperties.NullValuePrompt = resources.GetString("iDataInicial.Properties.VistaTimeProperties.NullValuePrompt")
        Me.iDataInicial.StyleController = Me.LayoutControl1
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
        'gridForm
        '
        Me.gridForm.AccessibleDescription = Nothing
        Me.gridForm.AccessibleName = Nothing
        resources.ApplyResources(Me.gridForm, "gridForm")
        Me.gridForm.BackgroundImage = Nothing
        Me.gridForm.EmbeddedNavigator.AccessibleDescription = Nothing
        Me.gridForm.EmbeddedNavigator.AccessibleName = Nothing
        Me.gridForm.EmbeddedNavigator.AllowHtmlTextInToolTip = CType(resources.GetObject("gridForm.EmbeddedNavigator.AllowHtmlTextInToolTip"), DevExpress.Utils.DefaultBoolean)
        Me.gridForm.EmbeddedNavigator.Anchor = CType(resources.GetObject("gridForm.EmbeddedNavigator.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gridForm.EmbeddedNavigator.BackgroundImage = Nothing
        Me.gridForm.EmbeddedNavigator.BackgroundImageLayout = CType(resources.GetObject("gridForm.EmbeddedNavigator.BackgroundImageLayout"), System.Windows.Forms.ImageLayout)
        Me.gridForm.EmbeddedNavigator.ImeMode = CType(resources.GetObject("gridForm.EmbeddedNavigator.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gridForm.EmbeddedNavigator.TextLocation = CType(resources.GetObject("gridForm.EmbeddedNavigator.TextLocation"), DevExpress.XtraEditors.NavigatorButtonsTextLocation)
        Me.gridForm.EmbeddedNavigator.ToolTip = resources.GetString("gridForm.EmbeddedNavigator.ToolTip")
        Me.gridForm.EmbeddedNavigator.ToolTipIconType = CType(resources.GetObject("gridForm.EmbeddedNavigator.ToolTipIconType"), DevExpress.Utils.ToolTipIconType)
        Me.gridForm.EmbeddedNavigator.ToolTipTitle = resources.GetString("gridForm.EmbeddedNavigator.ToolTipTitle")
        Me.gridForm.Font = Nothing
        Me.gridForm.MainView = Me.GridView1
        Me.gridForm.Name = "gridForm"
        Me.gridForm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.AppearancePrint.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridView1.AppearancePrint.FilterPanel.Options.UseBackColor = True
        Me.GridView1.AppearancePrint.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridView1.AppearancePrint.FooterPanel.ForeColor = System.Drawing.Color.White
        Me.GridView1.AppearancePrint.FooterPanel.Options.UseBackColor = True
        Me.GridView1.AppearancePrint.FooterPanel.Options.UseForeColor = True
        Me.GridView1.AppearancePrint.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.GridView1.AppearancePrint.GroupFooter.Options.UseBackColor = True
        Me.GridView1.AppearancePrint.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GridView1.AppearancePrint.GroupRow.Options.UseBackColor = True
        Me.GridView1.AppearancePrint.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridView1.AppearancePrint.HeaderPanel.BorderColor = System.Drawing.Color.White
        Me.GridView1.AppearancePrint.HeaderPanel.ForeColor = System.Drawing.Color.White
        Me.GridView1.AppearancePrint.HeaderPanel.Options.UseBackColor = True
        Me.GridView1.AppearancePrint.HeaderPanel.Options.UseBorderColor = True
        Me.GridView1.AppearancePrint.HeaderPanel.Options.UseForeColor = True
        resources.ApplyResources(Me.GridView1, "GridView1")
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CardDriver, Me.NomConductor, Me.Matricula, Me.Day, Me.Inici, Me.Fi, Me.KmsDriver, Me.TotalMinutesDriveDay, Me.TotalMinutesPauseDay, Me.TotalMinutesWorkDay, Me.TotalMinutesDispDay, Me.TotalMinutesTEDay, Me.TotalMinutesTPDay, Me.TotalMinutesDriveNight, Me.TotalMinutesPauseNight, Me.TotalMinutesWorkNight, Me.TotalMinutesDispNight, Me.TotalMinutesTENight, Me.TotalMinutesTPNight, Me.TotalMinutesTE, Me.TotalMinutesTP})
        Me.GridView1.CustomizationFormBounds = New System.Drawing.Rectangle(576, 345, 208, 170)
        Me.GridView1.GridControl = Me.gridForm
        Me.GridView1.GroupCount = 1
        Me.GridView1.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.AutoExpandAllGroups = True
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsPrint.PrintFilterInfo = True
        Me.GridView1.OptionsPrint.PrintVertLines = False
        Me.GridView1.OptionsPrint.UsePrintStyles = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.NomConductor, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'CardDriver
        '
        resources.ApplyResources(Me.CardDriver, "CardDriver")
        Me.CardDriver.FieldName = "CardDriver"
        Me.CardDriver.Name = "CardDriver"
        Me.CardDriver.OptionsColumn.FixedWidth = True
        Me.CardDriver.OptionsFilter.AllowFilter = False
        '
        'NomConductor
        '
        resources.ApplyResources(Me.NomConductor, "NomConductor")
        Me.NomConductor.FieldName = "VisualConductor"
        Me.NomConductor.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.NomConductor.Name = "NomConductor"
        '
        'Matricula
        '
        resources.ApplyResources(Me.Matricula, "Matricula")
        Me.Matricula.FieldName = "Matricula"
        Me.Matricula.Name = "Matricula"
        '
        'Day
        '
        resources.ApplyResources(Me.Day, "Day")
        Me.Day.DisplayFormat.FormatString = "d"
        Me.Day.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Day.FieldName = "Day"
        Me.Day.GroupFormat.FormatString = "d"
        Me.Day.GroupFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Day.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Date
        Me.Day.Name = "Day"
        '
        'Inici
        '
        resources.ApplyResources(Me.Inici, "Inici")
        Me.Inici.DisplayFormat.FormatString = "t"
        Me.Inici.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Inici.FieldName = "BeginDate"
        Me.Inici.Name = "Inici"
        '
        'Fi
        '
        resources.ApplyResources(Me.Fi, "Fi")
        Me.Fi.DisplayFormat.FormatString = "t"
        Me.Fi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Fi.FieldName = "EndDate"
        Me.Fi.Name = "Fi"
        '
        'KmsDriver
        '
        Me.KmsDriver.AppearanceCell.Options.UseTextOptions = True
        Me.KmsDriver.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.KmsDriver.AppearanceHeader.Options.UseTextOptions = True
        Me.KmsDriver.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.KmsDriver, "KmsDriver")
        Me.KmsDriver.DisplayFormat.FormatString = "n0"
        Me.KmsDriver.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.KmsDriver.FieldName = "TotalKmsDriver"
        Me.KmsDriver.Name = "KmsDriver"
        Me.KmsDriver.SummaryItem.DisplayFormat = resources.GetString("KmsDriver.SummaryItem.DisplayFormat")
        Me.KmsDriver.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        '
        'TotalMinutesDriveDay
        '
        resources.ApplyResources(Me.TotalMinutesDriveDay, "TotalMinutesDriveDay")
        Me.TotalMinutesDriveDay.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesDriveDay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesDriveDay.FieldName = "TotalMinutesDriveDay"
        Me.TotalMinutesDriveDay.Name = "TotalMinutesDriveDay"
        Me.TotalMinutesDriveDay.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesDriveDay.SummaryItem.DisplayFormat")
        Me.TotalMinutesDriveDay.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesDriveDay.SummaryItem.Tag = "1"
        '
        'TotalMinutesPauseDay
        '
        resources.ApplyResources(Me.TotalMinutesPauseDay, "TotalMinutesPauseDay")
        Me.TotalMinutesPauseDay.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesPauseDay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesPauseDay.FieldName = "TotalMinutesPauseDay"
        Me.TotalMinutesPauseDay.Name = "TotalMinutesPauseDay"
        Me.TotalMinutesPauseDay.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesPauseDay.SummaryItem.DisplayFormat")
        Me.TotalMinutesPauseDay.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesPauseDay.SummaryItem.Tag = "2"
        '
        'TotalMinutesWorkDay
        '
        resources.ApplyResources(Me.TotalMinutesWorkDay, "TotalMinutesWorkDay")
        Me.TotalMinutesWorkDay.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesWorkDay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesWorkDay.FieldName = "TotalTempsWorkDay"
        Me.TotalMinutesWorkDay.Name = "TotalMinutesWorkDay"
        Me.TotalMinutesWorkDay.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesWorkDay.SummaryItem.DisplayFormat")
        Me.TotalMinutesWorkDay.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesWorkDay.SummaryItem.Tag = "3"
        '
        'TotalMinutesDispDay
        '
        resources.ApplyResources(Me.TotalMinutesDispDay, "TotalMinutesDispDay")
        Me.TotalMinutesDispDay.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesDispDay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesDispDay.FieldName = "TotalMinutesDispDay"
        Me.TotalMinutesDispDay.Name = "TotalMinutesDispDay"
        Me.TotalMinutesDispDay.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesDispDay.SummaryItem.DisplayFormat")
        Me.TotalMinutesDispDay.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesDispDay.SummaryItem.Tag = "4"
        '
        'TotalMinutesTEDay
        '
        resources.ApplyResources(Me.TotalMinutesTEDay, "TotalMinutesTEDay")
        Me.TotalMinutesTEDay.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesTEDay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesTEDay.FieldName = "TotalMinutesTEDay"
        Me.TotalMinutesTEDay.Name = "TotalMinutesTEDay"
        Me.TotalMinutesTEDay.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesTEDay.SummaryItem.DisplayFormat")
        Me.TotalMinutesTEDay.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesTEDay.SummaryItem.Tag = "5"
        '
        'TotalMinutesTPDay
        '
        resources.ApplyResources(Me.TotalMinutesTPDay, "TotalMinutesTPDay")
        Me.TotalMinutesTPDay.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesTPDay.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesTPDay.FieldName = "TotalMinutesTPDay"
        Me.TotalMinutesTPDay.Name = "TotalMinutesTPDay"
        Me.TotalMinutesTPDay.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesTPDay.SummaryItem.DisplayFormat")
        Me.TotalMinutesTPDay.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesTPDay.SummaryItem.Tag = "6"
        '
        'TotalMinutesDriveNight
        '
        resources.ApplyResources(Me.TotalMinutesDriveNight, "TotalMinutesDriveNight")
        Me.TotalMinutesDriveNight.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesDriveNight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesDriveNight.FieldName = "TotalMinutesDriveNight"
        Me.TotalMinutesDriveNight.Name = "TotalMinutesDriveNight"
        Me.TotalMinutesDriveNight.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesDriveNight.SummaryItem.DisplayFormat")
        Me.TotalMinutesDriveNight.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesDriveNight.SummaryItem.Tag = "7"
        '
        'TotalMinutesPauseNight
        '
        resources.ApplyResources(Me.TotalMinutesPauseNight, "TotalMinutesPauseNight")
        Me.TotalMinutesPauseNight.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesPauseNight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesPauseNight.FieldName = "TotalMinutesPauseNight"
        Me.TotalMinutesPauseNight.Name = "TotalMinutesPauseNight"
        Me.TotalMinutesPauseNight.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesPauseNight.SummaryItem.DisplayFormat")
        Me.TotalMinutesPauseNight.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesPauseNight.SummaryItem.Tag = "8"
        '
        'TotalMinutesWorkNight
        '
        resources.ApplyResources(Me.TotalMinutesWorkNight, "TotalMinutesWorkNight")
        Me.TotalMinutesWorkNight.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesWorkNight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesWorkNight.FieldName = "TotalTempsWorkNight"
        Me.TotalMinutesWorkNight.Name = "TotalMinutesWorkNight"
        Me.TotalMinutesWorkNight.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesWorkNight.SummaryItem.DisplayFormat")
        Me.TotalMinutesWorkNight.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesWorkNight.SummaryItem.Tag = "9"
        '
        'TotalMinutesDispNight
        '
        resources.ApplyResources(Me.TotalMinutesDispNight, "TotalMinutesDispNight")
        Me.TotalMinutesDispNight.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesDispNight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesDispNight.FieldName = "TotalMinutesDispNight"
        Me.TotalMinutesDispNight.Name = "TotalMinutesDispNight"
        Me.TotalMinutesDispNight.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesDispNight.SummaryItem.DisplayFormat")
        Me.TotalMinutesDispNight.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesDispNight.SummaryItem.Tag = "10"
        '
        'TotalMinutesTENight
        '
        resources.ApplyResources(Me.TotalMinutesTENight, "TotalMinutesTENight")
        Me.TotalMinutesTENight.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesTENight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesTENight.FieldName = "TotalMinutesTENight"
        Me.TotalMinutesTENight.Name = "TotalMinutesTENight"
        Me.TotalMinutesTENight.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesTENight.SummaryItem.DisplayFormat")
        Me.TotalMinutesTENight.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesTENight.SummaryItem.Tag = "11"
        '
        'TotalMinutesTPNight
        '
        resources.ApplyResources(Me.TotalMinutesTPNight, "TotalMinutesTPNight")
        Me.TotalMinutesTPNight.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesTPNight.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesTPNight.FieldName = "TotalMinutesTPNight"
        Me.TotalMinutesTPNight.Name = "TotalMinutesTPNight"
        Me.TotalMinutesTPNight.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesTPNight.SummaryItem.DisplayFormat")
        Me.TotalMinutesTPNight.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesTPNight.SummaryItem.Tag = "12"
        '
        'TotalMinutesTE
        '
        resources.ApplyResources(Me.TotalMinutesTE, "TotalMinutesTE")
        Me.TotalMinutesTE.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesTE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesTE.FieldName = "TotalMinutesTE"
        Me.TotalMinutesTE.Name = "TotalMinutesTE"
        Me.TotalMinutesTE.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesTE.SummaryItem.DisplayFormat")
        Me.TotalMinutesTE.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesTE.SummaryItem.Tag = "13"
        '
        'TotalMinutesTP
        '
        resources.ApplyResources(Me.TotalMinutesTP, "TotalMinutesTP")
        Me.TotalMinutesTP.DisplayFormat.FormatString = "HH:mm"
        Me.TotalMinutesTP.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.TotalMinutesTP.FieldName = "TotalMinutesTP"
        Me.TotalMinutesTP.Name = "TotalMinutesTP"
        Me.TotalMinutesTP.SummaryItem.DisplayFormat = resources.GetString("TotalMinutesTP.SummaryItem.DisplayFormat")
        Me.TotalMinutesTP.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        Me.TotalMinutesTP.SummaryItem.Tag = "14"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.iExternalCodeD
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(190, 31)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(921, 632)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.gridForm
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 107)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(901, 505)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.EmptySpaceItem6, Me.EmptySpaceItem5, Me.LayoutControlItem3, Me.EmptySpaceItem7, Me.LayoutControlItem8, Me.LayoutControlItem1, Me.LayoutControlItem5})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(901, 107)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iDataFinal
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(451, 31)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(185, 31)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnOk
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(764, 0)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnPrint
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(764, 31)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem6
        '
        resources.ApplyResources(Me.EmptySpaceItem6, "EmptySpaceItem6")
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(636, 31)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(128, 31)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        resources.ApplyResources(Me.EmptySpaceItem5, "EmptySpaceItem5")
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(635, 0)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(104, 24)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(129, 31)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iConductor
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(190, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(263, 31)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(65, 13)
        '
        'EmptySpaceItem7
        '
        resources.ApplyResources(Me.EmptySpaceItem7, "EmptySpaceItem7")
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(190, 31)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(261, 31)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.iResponsable
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(190, 31)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iFlota
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(190, 31)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iDataInicial
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(453, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(182, 31)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(65, 13)
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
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
        Me.localPrintingSystem.Links.AddRange(New Object() {Me.localPrintableComponentLink})
        '
        'localPrintableComponentLink
        '
        Me.localPrintableComponentLink.Component = Me.gridForm
        Me.localPrintableComponentLink.ImageCollection.ImageStream = CType(resources.GetObject("localPrintableComponentLink.ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.localPrintableComponentLink.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.localPrintableComponentLink.PrintingSystem = Me.localPrintingSystem
        Me.localPrintableComponentLink.PrintingSystemBase = Me.localPrintingSystem
        '
        'TiemposEfectivos
        '
        Me.AcceptButton = Me.btnOk
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "TiemposEfectivos"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.localPrintableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents iDataFinal As DevExpress.XtraEditors.DateEdit
    Friend WithEvents iDataInicial As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents gridForm As DevExpress.XtraGrid.GridControl
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iConductor As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton

    Friend WithEvents localPrintingSystem As DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents localPrintableComponentLink As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents iExternalCodeD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CardDriver As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NomConductor As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Matricula As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Day As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Inici As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Fi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents KmsDriver As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesDriveDay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesPauseDay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesWorkDay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesDispDay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesTEDay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesTPDay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesDriveNight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesPauseNight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesWorkNight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesDispNight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesTENight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesTPNight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesTE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TotalMinutesTP As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
End Class
