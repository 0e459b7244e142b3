<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KmsPorVehiculo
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KmsPorVehiculo))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.iExternalCodeD = New DevExpress.XtraEditors.TextEdit()
        Me.iExternalCodeV = New DevExpress.XtraEditors.TextEdit()
        Me.iVehiculo = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.ckMergeCells = New DevExpress.XtraEditors.CheckEdit()
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.gridForm = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NomConductor = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Day = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Matricula = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Inici = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Fi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RegioIni = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RegioFi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.KmsDriver = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.KmsCodriver = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.iDataFinal = New DevExpress.XtraEditors.DateEdit()
        Me.iResponsable = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.localPrintingSystem = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.localPrintableComponentLink = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iExternalCodeV.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckMergeCells.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LayoutControl1.Controls.Add(Me.iExternalCodeV)
        Me.LayoutControl1.Controls.Add(Me.iVehiculo)
        Me.LayoutControl1.Controls.Add(Me.ckMergeCells)
        Me.LayoutControl1.Controls.Add(Me.iConductor)
        Me.LayoutControl1.Controls.Add(Me.iFlota)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Controls.Add(Me.gridForm)
        Me.LayoutControl1.Controls.Add(Me.iDataFinal)
        Me.LayoutControl1.Controls.Add(Me.iResponsable)
        Me.LayoutControl1.Controls.Add(Me.iDataInicial)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Font = Nothing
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
        'iExternalCodeV
        '
        resources.ApplyResources(Me.iExternalCodeV, "iExternalCodeV")
        Me.iExternalCodeV.BackgroundImage = Nothing
        Me.iExternalCodeV.EditValue = Nothing
        Me.iExternalCodeV.Name = "iExternalCodeV"
        Me.iExternalCodeV.Properties.AccessibleDescription = Nothing
        Me.iExternalCodeV.Properties.AccessibleName = Nothing
        Me.iExternalCodeV.Properties.AutoHeight = CType(resources.GetObject("iExternalCodeV.Properties.AutoHeight"), Boolean)
        Me.iExternalCodeV.Properties.Mask.AutoComplete = CType(resources.GetObject("iExternalCodeV.Properties.Mask.AutoComplete"), DevExpress.XtraEditors.Mask.AutoCompleteType)
        Me.iExternalCodeV.Properties.Mask.BeepOnError = CType(resources.GetObject("iExternalCodeV.Properties.Mask.BeepOnError"), Boolean)
        Me.iExternalCodeV.Properties.Mask.EditMask = resources.GetString("iExternalCodeV.Properties.Mask.EditMask")
        Me.iExternalCodeV.Properties.Mask.IgnoreMaskBlank = CType(resources.GetObject("iExternalCodeV.Properties.Mask.IgnoreMaskBlank"), Boolean)
        Me.iExternalCodeV.Properties.Mask.MaskType = CType(resources.GetObject("iExternalCodeV.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.iExternalCodeV.Properties.Mask.PlaceHolder = CType(resources.GetObject("iExternalCodeV.Properties.Mask.PlaceHolder"), Char)
        Me.iExternalCodeV.Properties.Mask.SaveLiteral = CType(resources.GetObject("iExternalCodeV.Properties.Mask.SaveLiteral"), Boolean)
        Me.iExternalCodeV.Properties.Mask.ShowPlaceHolders = CType(resources.GetObject("iExternalCodeV.Properties.Mask.ShowPlaceHolders"), Boolean)
        Me.iExternalCodeV.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("iExternalCodeV.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.iExternalCodeV.Properties.MaxLength = 15
        Me.iExternalCodeV.Properties.NullValuePrompt = resources.GetString("iExternalCodeV.Properties.NullValuePrompt")
        Me.iExternalCodeV.StyleController = Me.LayoutControl1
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
        'ckMergeCells
        '
        resources.ApplyResources(Me.ckMergeCells, "ckMergeCells")
        Me.ckMergeCells.BackgroundImage = Nothing
        Me.ckMergeCells.Name = "ckMergeCells"
        Me.ckMergeCells.Properties.AccessibleDescription = Nothing
        Me.ckMergeCells.Properties.AccessibleName = Nothing
        Me.ckMergeCells.Properties.AutoHeight = CType(resources.GetObject("ckMergeCells.Properties.AutoHeight"), Boolean)
        Me.ckMergeCells.Properties.Caption = resources.GetString("ckMergeCells.Properties.Caption")
        Me.ckMergeCells.Properties.DisplayValueChecked = resources.GetString("ckMergeCells.Properties.DisplayValueChecked")
        Me.ckMergeCells.Properties.DisplayValueGrayed = resources.GetString("ckMergeCells.Properties.DisplayValueGrayed")
        Me.ckMergeCells.Properties.DisplayValueUnchecked = resources.GetString("ckMergeCells.Properties.DisplayValueUnchecked")
        Me.ckMergeCells.StyleController = Me.LayoutControl1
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
        'gridForm
        '
        Me.gridForm.AccessibleDescription = Nothing
        Me.gridForm.AccessibleName = Nothing
        resources.ApplyResources(Me.gridForm, "gridForm")
        Me.gridForm.BackgroundImage = Nothing
        '
        '
        '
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
        Me.GridView1.AppearancePrint.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridView1.AppearancePrint.FooterPanel.ForeColor = System.Drawing.Color.White
        Me.GridView1.AppearancePrint.FooterPanel.Options.UseBackColor = True
        Me.GridView1.AppearancePrint.FooterPanel.Options.UseForeColor = True
        Me.GridView1.AppearancePrint.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.GridView1.AppearancePrint.GroupFooter.Options.UseBackColor = True
        Me.GridView1.AppearancePrint.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GridView1.AppearancePrint.GroupRow.Options.UseBackColor = True
        Me.GridView1.AppearancePrint.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridView1.AppearancePrint.HeaderPanel.ForeColor = System.Drawing.Color.White
        Me.GridView1.AppearancePrint.HeaderPanel.Options.UseBackColor = True
        Me.GridView1.AppearancePrint.HeaderPanel.Options.UseForeColor = True
        resources.ApplyResources(Me.GridView1, "GridView1")
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NomConductor, Me.Day, Me.Matricula, Me.Inici, Me.Fi, Me.RegioIni, Me.RegioFi, Me.KmsDriver, Me.KmsCodriver})
        Me.GridView1.CustomizationFormBounds = New System.Drawing.Rectangle(576, 345, 208, 170)
        Me.GridView1.GridControl = Me.gridForm
        Me.GridView1.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridView1.GroupSummary"), DevExpress.Data.SummaryItemType), resources.GetString("GridView1.GroupSummary1"), Me.KmsDriver, resources.GetString("GridView1.GroupSummary2")), New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridView1.GroupSummary3"), DevExpress.Data.SummaryItemType), resources.GetString("GridView1.GroupSummary4"), Me.KmsCodriver, resources.GetString("GridView1.GroupSummary5"))})
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsPrint.PrintFilterInfo = True
        Me.GridView1.OptionsPrint.PrintVertLines = False
        Me.GridView1.OptionsPrint.UsePrintStyles = True
        Me.GridView1.OptionsView.ShowFooter = True
        '
        'NomConductor
        '
        resources.ApplyResources(Me.NomConductor, "NomConductor")
        Me.NomConductor.FieldName = "NomConductor"
        Me.NomConductor.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.NomConductor.Name = "NomConductor"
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
        'Matricula
        '
        resources.ApplyResources(Me.Matricula, "Matricula")
        Me.Matricula.FieldName = "Matricula"
        Me.Matricula.Name = "Matricula"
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
        'RegioIni
        '
        resources.ApplyResources(Me.RegioIni, "RegioIni")
        Me.RegioIni.FieldName = "BeginVisualNation"
        Me.RegioIni.Name = "RegioIni"
        '
        'RegioFi
        '
        resources.ApplyResources(Me.RegioFi, "RegioFi")
        Me.RegioFi.FieldName = "EndVisualNation"
        Me.RegioFi.Name = "RegioFi"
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
        'KmsCodriver
        '
        Me.KmsCodriver.AppearanceHeader.Options.UseTextOptions = True
        Me.KmsCodriver.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.KmsCodriver, "KmsCodriver")
        Me.KmsCodriver.DisplayFormat.FormatString = "n0"
        Me.KmsCodriver.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.KmsCodriver.FieldName = "TotalKmsCodriver"
        Me.KmsCodriver.Name = "KmsCodriver"
        Me.KmsCodriver.SummaryItem.DisplayFormat = resources.GetString("KmsCodriver.SummaryItem.DisplayFormat")
        Me.KmsCodriver.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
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
        Me.iDataFinal.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        Me.iDataInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup3, Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1189, 632)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.gridForm
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 174)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(1169, 438)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.LayoutControlItem10, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem1, Me.EmptySpaceItem4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1169, 107)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iConductor
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(465, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(258, 38)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iDataInicial
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(723, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(197, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(92, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LayoutControlItem6.Control = Me.iDataFinal
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(723, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(197, 38)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(92, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnOk
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(1032, 0)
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
        Me.LayoutControlItem7.Location = New System.Drawing.Point(1032, 31)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.iVehiculo
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(465, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(258, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.iExternalCodeV
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(255, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(210, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(92, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem11.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LayoutControlItem11.Control = Me.iExternalCodeD
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(255, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(210, 38)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(92, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.iResponsable
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(255, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(92, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem1.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LayoutControlItem1.Control = Me.iFlota
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(255, 38)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(92, 13)
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(920, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(112, 62)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 107)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1169, 67)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ckMergeCells
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(1145, 22)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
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
        'KmsPorVehiculo
        '
        Me.AcceptButton = Me.btnOk
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "KmsPorVehiculo"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iExternalCodeV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iVehiculo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckMergeCells.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Day As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Matricula As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Inici As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Fi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents KmsDriver As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iConductor As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents NomConductor As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RegioIni As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RegioFi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ckMergeCells As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents localPrintingSystem As DevExpress.XtraPrinting.PrintingSystem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents localPrintableComponentLink As DevExpress.XtraPrinting.PrintableComponentLink
    Friend WithEvents KmsCodriver As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iVehiculo As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iExternalCodeV As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iExternalCodeD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem

End Class
