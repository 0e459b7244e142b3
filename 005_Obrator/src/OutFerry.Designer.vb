<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OutFerry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OutFerry))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.iResponsable = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.iExternalCodeD = New DevExpress.XtraEditors.TextEdit()
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.gridForm = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.VisualName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CardNumber14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.FlotaName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.VisualSpecificConditionType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Inici = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Fi = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Time = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.iDataFinal = New DevExpress.XtraEditors.DateEdit()
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.localPrintingSystem = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.localPrintableComponentLink = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.localPrintingSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.localPrintableComponentLink.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.iResponsable)
        Me.LayoutControl1.Controls.Add(Me.iExternalCodeD)
        Me.LayoutControl1.Controls.Add(Me.iFlota)
        Me.LayoutControl1.Controls.Add(Me.gridForm)
        Me.LayoutControl1.Controls.Add(Me.iDataFinal)
        Me.LayoutControl1.Controls.Add(Me.iConductor)
        Me.LayoutControl1.Controls.Add(Me.iDataInicial)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iResponsable
        '
        resources.ApplyResources(Me.iResponsable, "iResponsable")
        Me.iResponsable.Name = "iResponsable"
        Me.iResponsable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iResponsable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iResponsable.StyleController = Me.LayoutControl1
        '
        'iExternalCodeD
        '
        resources.ApplyResources(Me.iExternalCodeD, "iExternalCodeD")
        Me.iExternalCodeD.Name = "iExternalCodeD"
        Me.iExternalCodeD.Properties.MaxLength = 15
        Me.iExternalCodeD.StyleController = Me.LayoutControl1
        '
        'iFlota
        '
        resources.ApplyResources(Me.iFlota, "iFlota")
        Me.iFlota.Name = "iFlota"
        Me.iFlota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFlota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFlota.StyleController = Me.LayoutControl1
        '
        'gridForm
        '
        resources.ApplyResources(Me.gridForm, "gridForm")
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
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.VisualName, Me.CardNumber14, Me.FlotaName, Me.VisualSpecificConditionType, Me.Inici, Me.Fi, Me.Time})
        Me.GridView1.CustomizationFormBounds = New System.Drawing.Rectangle(576, 345, 208, 170)
        Me.GridView1.GridControl = Me.gridForm
        Me.GridView1.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridView1.GroupSummary"), DevExpress.Data.SummaryItemType), resources.GetString("GridView1.GroupSummary1"), Me.Time, resources.GetString("GridView1.GroupSummary2"))})
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsPrint.PrintFilterInfo = True
        Me.GridView1.OptionsPrint.PrintVertLines = False
        Me.GridView1.OptionsPrint.UsePrintStyles = True
        Me.GridView1.OptionsView.ShowFooter = True
        '
        'VisualName
        '
        resources.ApplyResources(Me.VisualName, "VisualName")
        Me.VisualName.FieldName = "VisualName"
        Me.VisualName.GroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Value
        Me.VisualName.Name = "VisualName"
        '
        'CardNumber14
        '
        resources.ApplyResources(Me.CardNumber14, "CardNumber14")
        Me.CardNumber14.FieldName = "CardNumber14"
        Me.CardNumber14.Name = "CardNumber14"
        '
        'FlotaName
        '
        resources.ApplyResources(Me.FlotaName, "FlotaName")
        Me.FlotaName.FieldName = "FlotaName"
        Me.FlotaName.Name = "FlotaName"
        '
        'VisualSpecificConditionType
        '
        resources.ApplyResources(Me.VisualSpecificConditionType, "VisualSpecificConditionType")
        Me.VisualSpecificConditionType.FieldName = "VisualSpecificConditionType"
        Me.VisualSpecificConditionType.Name = "VisualSpecificConditionType"
        '
        'Inici
        '
        resources.ApplyResources(Me.Inici, "Inici")
        Me.Inici.DisplayFormat.FormatString = "G"
        Me.Inici.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Inici.FieldName = "BeginDateWithSeconds"
        Me.Inici.Name = "Inici"
        '
        'Fi
        '
        resources.ApplyResources(Me.Fi, "Fi")
        Me.Fi.DisplayFormat.FormatString = "G"
        Me.Fi.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Fi.FieldName = "EndDateWithSeconds"
        Me.Fi.Name = "Fi"
        '
        'Time
        '
        resources.ApplyResources(Me.Time, "Time")
        Me.Time.FieldName = "Time"
        Me.Time.Name = "Time"
        Me.Time.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        '
        'iDataFinal
        '
        Me.iDataFinal.EditValue = Nothing
        resources.ApplyResources(Me.iDataFinal, "iDataFinal")
        Me.iDataFinal.Name = "iDataFinal"
        Me.iDataFinal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataFinal.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataFinal.Properties.DisplayFormat.FormatString = "g"
        Me.iDataFinal.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataFinal.Properties.EditFormat.FormatString = "g"
        Me.iDataFinal.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataFinal.Properties.Mask.EditMask = resources.GetString("iDataFinal.Properties.Mask.EditMask")
        Me.iDataFinal.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iDataFinal.StyleController = Me.LayoutControl1
        '
        'iConductor
        '
        resources.ApplyResources(Me.iConductor, "iConductor")
        Me.iConductor.Name = "iConductor"
        Me.iConductor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iConductor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iConductor.StyleController = Me.LayoutControl1
        '
        'iDataInicial
        '
        Me.iDataInicial.EditValue = Nothing
        resources.ApplyResources(Me.iDataInicial, "iDataInicial")
        Me.iDataInicial.Name = "iDataInicial"
        Me.iDataInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataInicial.Properties.DisplayFormat.FormatString = "g"
        Me.iDataInicial.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataInicial.Properties.EditFormat.FormatString = "g"
        Me.iDataInicial.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.iDataInicial.Properties.Mask.EditMask = resources.GetString("iDataInicial.Properties.Mask.EditMask")
        Me.iDataInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.iDataInicial.StyleController = Me.LayoutControl1
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        Me.btnOk.StyleController = Me.LayoutControl1
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1211, 632)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.gridForm
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(1191, 519)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.LayoutControlItem8, Me.LayoutControlItem7, Me.LayoutControlItem1, Me.LayoutControlItem5, Me.EmptySpaceItem4, Me.EmptySpaceItem6})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1191, 93)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.iExternalCodeD
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(208, 24)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iConductor
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(208, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(420, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iDataFinal
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(628, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(62, 13)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnOk
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(941, 17)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.iResponsable
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(330, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnPrint
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(1054, 17)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(113, 31)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iFlota
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(330, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(298, 24)
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(28, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iDataInicial
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(628, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(64, 13)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(941, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(226, 17)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        resources.ApplyResources(Me.EmptySpaceItem6, "EmptySpaceItem6")
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(860, 0)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(81, 48)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'localPrintingSystem
        '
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
        'OutFerry
        '
        Me.AcceptButton = Me.btnOk
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "OutFerry"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents CardNumber14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Inici As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Fi As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Time As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents iConductor As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents VisualName As DevExpress.XtraGrid.Columns.GridColumn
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
    Friend WithEvents iExternalCodeD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents VisualSpecificConditionType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FlotaName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem

End Class
