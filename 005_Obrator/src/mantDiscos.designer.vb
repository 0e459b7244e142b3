Partial Class mantDiscos
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mantDiscos))
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim SeriesPoint3 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("aa", New Object() {CType(10, Object)}, 0)
        Dim SeriesPoint4 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("vv", New Object() {CType(25, Object)}, 1)
        Dim SeriesPoint5 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("cc", New Object() {CType(40, Object)}, 2)
        Dim SeriesPoint6 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("55", New Object() {CType(19, Object)}, 3)
        Dim SeriesPoint7 As DevExpress.XtraCharts.SeriesPoint = New DevExpress.XtraCharts.SeriesPoint("dd", New Object() {CType(85, Object)}, 4)
        Dim RectangleGradientFillOptions1 As DevExpress.XtraCharts.RectangleGradientFillOptions = New DevExpress.XtraCharts.RectangleGradientFillOptions
        Dim Pie3DSeriesLabel1 As DevExpress.XtraCharts.Pie3DSeriesLabel = New DevExpress.XtraCharts.Pie3DSeriesLabel
        Dim Pie3DSeriesLabel2 As DevExpress.XtraCharts.Pie3DSeriesLabel = New DevExpress.XtraCharts.Pie3DSeriesLabel
        Dim PiePointOptions1 As DevExpress.XtraCharts.PiePointOptions = New DevExpress.XtraCharts.PiePointOptions
        Dim Pie3DSeriesView1 As DevExpress.XtraCharts.Pie3DSeriesView = New DevExpress.XtraCharts.Pie3DSeriesView(New Integer() {4})
        Dim Pie3DSeriesView2 As DevExpress.XtraCharts.Pie3DSeriesView = New DevExpress.XtraCharts.Pie3DSeriesView
        Dim SimpleDiagram3D1 As DevExpress.XtraCharts.SimpleDiagram3D = New DevExpress.XtraCharts.SimpleDiagram3D
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl
        Me.ckJoinDisk = New DevExpress.XtraEditors.CheckEdit
        Me.gridDies = New DevExpress.XtraGrid.GridControl
        Me.GridViewDies = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Conductor = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Matricula = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Semana = New DevExpress.XtraGrid.Columns.GridColumn
        Me.DateDiskVisual = New DevExpress.XtraGrid.Columns.GridColumn
        Me.DateDisk = New DevExpress.XtraGrid.Columns.GridColumn
        Me.HoraInicial = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colId = New DevExpress.XtraGrid.Columns.GridColumn
        Me.HoraFinal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.BeginSeconds = New DevExpress.XtraGrid.Columns.GridColumn
        Me.EndSeconds = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalKms = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalTempsDrive = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalTempsPause = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalTempsWork = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalTempsAvailable = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesDrive = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesAvailable = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesPause = New DevExpress.XtraGrid.Columns.GridColumn
        Me.TotalMinutesWork = New DevExpress.XtraGrid.Columns.GridColumn
        Me.IsSimulateKmsBegin = New DevExpress.XtraGrid.Columns.GridColumn
        Me.IsSimulateKmsEnd = New DevExpress.XtraGrid.Columns.GridColumn
        Me.IdXOF = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Mes = New DevExpress.XtraGrid.Columns.GridColumn
        Me.IsSimulateEndDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ckMergeCells = New DevExpress.XtraEditors.CheckEdit
        Me.btnPrintDay = New DevExpress.XtraEditors.SimpleButton
        Me.ckShowVehicle = New DevExpress.XtraEditors.CheckEdit
        Me.ckShowDriver = New DevExpress.XtraEditors.CheckEdit
        Me.RadioGroup = New DevExpress.XtraEditors.RadioGroup
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.TabControl = New DevExpress.XtraTab.XtraTabControl
        Me.tabDisc = New DevExpress.XtraTab.XtraTabPage
        Me.btnDeleteDisk = New DevExpress.XtraEditors.SimpleButton
        Me.btnEditDisk = New DevExpress.XtraEditors.SimpleButton
        Me.imgDisc = New System.Windows.Forms.PictureBox
        Me.tabDades = New DevExpress.XtraTab.XtraTabPage
        Me.gridActividades = New DevExpress.XtraGrid.GridControl
        Me.GridViewActividades = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Activitat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colHoraIniciBounded = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Tiempo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.IdActivitat = New DevExpress.XtraGrid.Columns.GridColumn
        Me.tabGrafic = New DevExpress.XtraTab.XtraTabPage
        Me.mChartControl = New DevExpress.XtraCharts.ChartControl
        Me.tabMap = New DevExpress.XtraTab.XtraTabPage
        Me.WebBrowserMap = New System.Windows.Forms.WebBrowser
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iResponsable = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iDataFinal = New DevExpress.XtraEditors.DateEdit
        Me.iExternalCodeD = New DevExpress.XtraEditors.TextEdit
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.layoutResponsable = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.PrintingSystem1 = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.PrintableComponentLink1 = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.ckJoinDisk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridDies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewDies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckMergeCells.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckShowVehicle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckShowDriver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadioGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.tabDisc.SuspendLayout()
        CType(Me.imgDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDades.SuspendLayout()
        CType(Me.gridActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewActividades, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGrafic.SuspendLayout()
        CType(Me.mChartControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SimpleDiagram3D1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Pie3DSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Pie3DSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Pie3DSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Pie3DSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMap.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutResponsable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintableComponentLink1.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        resources.ApplyResources(Me.SplitContainerControl1, "SplitContainerControl1")
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LayoutControl2)
        resources.ApplyResources(Me.SplitContainerControl1.Panel1, "SplitContainerControl1.Panel1")
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.TabControl)
        resources.ApplyResources(Me.SplitContainerControl1.Panel2, "SplitContainerControl1.Panel2")
        Me.SplitContainerControl1.SplitterPosition = 485
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.ckJoinDisk)
        Me.LayoutControl2.Controls.Add(Me.gridDies)
        Me.LayoutControl2.Controls.Add(Me.ckMergeCells)
        Me.LayoutControl2.Controls.Add(Me.btnPrintDay)
        Me.LayoutControl2.Controls.Add(Me.ckShowVehicle)
        Me.LayoutControl2.Controls.Add(Me.ckShowDriver)
        Me.LayoutControl2.Controls.Add(Me.RadioGroup)
        Me.LayoutControl2.Controls.Add(Me.LabelControl1)
        Me.LayoutControl2.Controls.Add(Me.btnPrint)
        Me.LayoutControl2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.LayoutControl2, "LayoutControl2")
        Me.LayoutControl2.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup3
        '
        'ckJoinDisk
        '
        Me.ckJoinDisk.AllowDrop = True
        resources.ApplyResources(Me.ckJoinDisk, "ckJoinDisk")
        Me.ckJoinDisk.Name = "ckJoinDisk"
        Me.ckJoinDisk.Properties.Caption = resources.GetString("ckJoinDisk.Properties.Caption")
        Me.ckJoinDisk.StyleController = Me.LayoutControl2
        '
        'gridDies
        '
        resources.ApplyResources(Me.gridDies, "gridDies")
        Me.gridDies.MainView = Me.GridViewDies
        Me.gridDies.Name = "gridDies"
        Me.gridDies.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewDies})
        '
        'GridViewDies
        '
        Me.GridViewDies.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GridViewDies.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.GridViewDies.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.GridViewDies.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewDies.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GridViewDies.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewDies.Appearance.Preview.ForeColor = System.Drawing.Color.Gray
        Me.GridViewDies.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewDies.Appearance.Row.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GridViewDies.Appearance.Row.Options.UseForeColor = True
        Me.GridViewDies.AppearancePrint.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridViewDies.AppearancePrint.FooterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewDies.AppearancePrint.FooterPanel.Options.UseBackColor = True
        Me.GridViewDies.AppearancePrint.FooterPanel.Options.UseForeColor = True
        Me.GridViewDies.AppearancePrint.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(166, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.GridViewDies.AppearancePrint.GroupFooter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridViewDies.AppearancePrint.GroupFooter.ForeColor = System.Drawing.Color.White
        Me.GridViewDies.AppearancePrint.GroupFooter.Options.UseBackColor = True
        Me.GridViewDies.AppearancePrint.GroupFooter.Options.UseFont = True
        Me.GridViewDies.AppearancePrint.GroupFooter.Options.UseForeColor = True
        Me.GridViewDies.AppearancePrint.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GridViewDies.AppearancePrint.GroupRow.Options.UseBackColor = True
        Me.GridViewDies.AppearancePrint.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.GridViewDies.AppearancePrint.HeaderPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewDies.AppearancePrint.HeaderPanel.Options.UseBackColor = True
        Me.GridViewDies.AppearancePrint.HeaderPanel.Options.UseForeColor = True
        Me.GridViewDies.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Conductor, Me.Matricula, Me.Semana, Me.DateDiskVisual, Me.DateDisk, Me.HoraInicial, Me.colId, Me.HoraFinal, Me.BeginSeconds, Me.EndSeconds, Me.GridColumn4, Me.GridColumn5, Me.TotalKms, Me.TotalTempsDrive, Me.TotalTempsPause, Me.TotalTempsWork, Me.TotalTempsAvailable, Me.TotalMinutesDrive, Me.TotalMinutesAvailable, Me.TotalMinutesPause, Me.TotalMinutesWork, Me.IsSimulateKmsBegin, Me.IsSimulateKmsEnd, Me.IdXOF, Me.Mes, Me.IsSimulateEndDate})
        Me.GridViewDies.GridControl = Me.gridDies
        Me.GridViewDies.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridViewDies.GroupSummary"), DevExpress.Data.SummaryItemType), resources.GetString("GridViewDies.GroupSummary1"), Me.TotalKms, resources.GetString("GridViewDies.GroupSummary2")), New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridViewDies.GroupSummary3"), DevExpress.Data.SummaryItemType), resources.GetString("GridViewDies.GroupSummary4"), Me.TotalTempsDrive, resources.GetString("GridViewDies.GroupSummary5"), resources.GetObject("GridViewDies.GroupSummary6")), New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridViewDies.GroupSummary7"), DevExpress.Data.SummaryItemType), resources.GetString("GridViewDies.GroupSummary8"), Me.TotalTempsWork, resources.GetString("GridViewDies.GroupSummary9"), resources.GetObject("GridViewDies.GroupSummary10")), New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridViewDies.GroupSummary11"), DevExpress.Data.SummaryItemType), resources.GetString("GridViewDies.GroupSummary12"), Me.TotalTempsPause, resources.GetString("GridViewDies.GroupSummary13"), resources.GetObject("GridViewDies.GroupSummary14")), New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridViewDies.GroupSummary15"), DevExpress.Data.SummaryItemType), resources.GetString("GridViewDies.GroupSummary16"), Me.TotalTempsAvailable, resources.GetString("GridViewDies.GroupSummary17"), resources.GetObject("GridViewDies.GroupSummary18"))})
        Me.GridViewDies.Name = "GridViewDies"
        Me.GridViewDies.OptionsBehavior.Editable = False
        Me.GridViewDies.OptionsPrint.PrintPreview = True
        Me.GridViewDies.OptionsPrint.PrintVertLines = False
        Me.GridViewDies.OptionsPrint.UsePrintStyles = True
        Me.GridViewDies.OptionsView.ColumnAutoWidth = False
        Me.GridViewDies.OptionsView.ShowFooter = True
        Me.GridViewDies.OptionsView.ShowGroupPanel = False
        '
        'Conductor
        '
        resources.ApplyResources(Me.Conductor, "Conductor")
        Me.Conductor.FieldName = "VisualNameXOF"
        Me.Conductor.Name = "Conductor"
        '
        'Matricula
        '
        resources.ApplyResources(Me.Matricula, "Matricula")
        Me.Matricula.FieldName = "VisualMatricula"
        Me.Matricula.MinWidth = 65
        Me.Matricula.Name = "Matricula"
        '
        'Semana
        '
        resources.ApplyResources(Me.Semana, "Semana")
        Me.Semana.FieldName = "Semana"
        Me.Semana.Name = "Semana"
        Me.Semana.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'DateDiskVisual
        '
        resources.ApplyResources(Me.DateDiskVisual, "DateDiskVisual")
        Me.DateDiskVisual.DisplayFormat.FormatString = "ddd, d/MM/yyyy"
        Me.DateDiskVisual.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DateDiskVisual.FieldName = "DateDisk"
        Me.DateDiskVisual.Name = "DateDiskVisual"
        '
        'DateDisk
        '
        resources.ApplyResources(Me.DateDisk, "DateDisk")
        Me.DateDisk.FieldName = "DateDisk"
        Me.DateDisk.MinWidth = 65
        Me.DateDisk.Name = "DateDisk"
        '
        'HoraInicial
        '
        Me.HoraInicial.AppearanceCell.Options.UseTextOptions = True
        Me.HoraInicial.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.HoraInicial, "HoraInicial")
        Me.HoraInicial.FieldName = "HoraInicial"
        Me.HoraInicial.MinWidth = 45
        Me.HoraInicial.Name = "HoraInicial"
        Me.HoraInicial.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'colId
        '
        resources.ApplyResources(Me.colId, "colId")
        Me.colId.FieldName = "Id"
        Me.colId.Name = "colId"
        Me.colId.OptionsColumn.ShowInCustomizationForm = False
        '
        'HoraFinal
        '
        Me.HoraFinal.AppearanceCell.Options.UseTextOptions = True
        Me.HoraFinal.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.HoraFinal, "HoraFinal")
        Me.HoraFinal.FieldName = "HoraFinal"
        Me.HoraFinal.MinWidth = 40
        Me.HoraFinal.Name = "HoraFinal"
        Me.HoraFinal.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'BeginSeconds
        '
        resources.ApplyResources(Me.BeginSeconds, "BeginSeconds")
        Me.BeginSeconds.FieldName = "BeginSeconds"
        Me.BeginSeconds.Name = "BeginSeconds"
        Me.BeginSeconds.OptionsColumn.ShowInCustomizationForm = False
        '
        'EndSeconds
        '
        resources.ApplyResources(Me.EndSeconds, "EndSeconds")
        Me.EndSeconds.FieldName = "EndSeconds"
        Me.EndSeconds.Name = "EndSeconds"
        Me.EndSeconds.OptionsColumn.ShowInCustomizationForm = False
        '
        'GridColumn4
        '
        resources.ApplyResources(Me.GridColumn4, "GridColumn4")
        Me.GridColumn4.FieldName = "BeginKms"
        Me.GridColumn4.Name = "GridColumn4"
        '
        'GridColumn5
        '
        resources.ApplyResources(Me.GridColumn5, "GridColumn5")
        Me.GridColumn5.FieldName = "EndKms"
        Me.GridColumn5.Name = "GridColumn5"
        '
        'TotalKms
        '
        resources.ApplyResources(Me.TotalKms, "TotalKms")
        Me.TotalKms.DisplayFormat.FormatString = "n0"
        Me.TotalKms.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TotalKms.FieldName = "TotalKms"
        Me.TotalKms.MinWidth = 45
        Me.TotalKms.Name = "TotalKms"
        Me.TotalKms.SummaryItem.DisplayFormat = resources.GetString("TotalKms.SummaryItem.DisplayFormat")
        Me.TotalKms.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.TotalKms.UnboundType = DevExpress.Data.UnboundColumnType.[Integer]
        '
        'TotalTempsDrive
        '
        Me.TotalTempsDrive.AppearanceCell.Options.UseTextOptions = True
        Me.TotalTempsDrive.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.TotalTempsDrive, "TotalTempsDrive")
        Me.TotalTempsDrive.FieldName = "TotalTempsDrive"
        Me.TotalTempsDrive.MinWidth = 50
        Me.TotalTempsDrive.Name = "TotalTempsDrive"
        Me.TotalTempsDrive.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.TotalTempsDrive.SummaryItem.FieldName = "TotalMinutesDrive"
        Me.TotalTempsDrive.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Max
        '
        'TotalTempsPause
        '
        Me.TotalTempsPause.AppearanceCell.Options.UseTextOptions = True
        Me.TotalTempsPause.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.TotalTempsPause, "TotalTempsPause")
        Me.TotalTempsPause.FieldName = "TotalTempsPause"
        Me.TotalTempsPause.MinWidth = 48
        Me.TotalTempsPause.Name = "TotalTempsPause"
        Me.TotalTempsPause.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.TotalTempsPause.SummaryItem.FieldName = "TotalMinutesPause"
        Me.TotalTempsPause.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        '
        'TotalTempsWork
        '
        Me.TotalTempsWork.AppearanceCell.Options.UseTextOptions = True
        Me.TotalTempsWork.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.TotalTempsWork, "TotalTempsWork")
        Me.TotalTempsWork.FieldName = "TotalTempsWork"
        Me.TotalTempsWork.MinWidth = 48
        Me.TotalTempsWork.Name = "TotalTempsWork"
        Me.TotalTempsWork.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.TotalTempsWork.SummaryItem.FieldName = "TotalMinutesWork"
        Me.TotalTempsWork.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        '
        'TotalTempsAvailable
        '
        Me.TotalTempsAvailable.AppearanceCell.Options.UseTextOptions = True
        Me.TotalTempsAvailable.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        resources.ApplyResources(Me.TotalTempsAvailable, "TotalTempsAvailable")
        Me.TotalTempsAvailable.FieldName = "TotalTempsAvailable"
        Me.TotalTempsAvailable.MinWidth = 48
        Me.TotalTempsAvailable.Name = "TotalTempsAvailable"
        Me.TotalTempsAvailable.SortMode = DevExpress.XtraGrid.ColumnSortMode.Custom
        Me.TotalTempsAvailable.SummaryItem.FieldName = "TotalMinutesAvailable"
        Me.TotalTempsAvailable.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Custom
        '
        'TotalMinutesDrive
        '
        resources.ApplyResources(Me.TotalMinutesDrive, "TotalMinutesDrive")
        Me.TotalMinutesDrive.FieldName = "TotalMinutesDrive"
        Me.TotalMinutesDrive.Name = "TotalMinutesDrive"
        Me.TotalMinutesDrive.OptionsColumn.ShowInCustomizationForm = False
        '
        'TotalMinutesAvailable
        '
        resources.ApplyResources(Me.TotalMinutesAvailable, "TotalMinutesAvailable")
        Me.TotalMinutesAvailable.FieldName = "TotalMinutesAvailable"
        Me.TotalMinutesAvailable.Name = "TotalMinutesAvailable"
        Me.TotalMinutesAvailable.OptionsColumn.ShowInCustomizationForm = False
        '
        'TotalMinutesPause
        '
        resources.ApplyResources(Me.TotalMinutesPause, "TotalMinutesPause")
        Me.TotalMinutesPause.FieldName = "TotalMinutesPause"
        Me.TotalMinutesPause.Name = "TotalMinutesPause"
        Me.TotalMinutesPause.OptionsColumn.ShowInCustomizationForm = False
        '
        'TotalMinutesWork
        '
        resources.ApplyResources(Me.TotalMinutesWork, "TotalMinutesWork")
        Me.TotalMinutesWork.FieldName = "TotalMinutesWork"
        Me.TotalMinutesWork.Name = "TotalMinutesWork"
        Me.TotalMinutesWork.OptionsColumn.ShowInCustomizationForm = False
        '
        'IsSimulateKmsBegin
        '
        resources.ApplyResources(Me.IsSimulateKmsBegin, "IsSimulateKmsBegin")
        Me.IsSimulateKmsBegin.FieldName = "IsSimulateKmsBegin"
        Me.IsSimulateKmsBegin.Name = "IsSimulateKmsBegin"
        Me.IsSimulateKmsBegin.OptionsColumn.ShowInCustomizationForm = False
        '
        'IsSimulateKmsEnd
        '
        resources.ApplyResources(Me.IsSimulateKmsEnd, "IsSimulateKmsEnd")
        Me.IsSimulateKmsEnd.FieldName = "IsSimulateKmsEnd"
        Me.IsSimulateKmsEnd.Name = "IsSimulateKmsEnd"
        Me.IsSimulateKmsEnd.OptionsColumn.ShowInCustomizationForm = False
        '
        'IdXOF
        '
        resources.ApplyResources(Me.IdXOF, "IdXOF")
        Me.IdXOF.FieldName = "IdXOF"
        Me.IdXOF.Name = "IdXOF"
        Me.IdXOF.OptionsColumn.ShowInCustomizationForm = False
        '
        'Mes
        '
        resources.ApplyResources(Me.Mes, "Mes")
        Me.Mes.FieldName = "Mes"
        Me.Mes.Name = "Mes"
        Me.Mes.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'IsSimulateEndDate
        '
        resources.ApplyResources(Me.IsSimulateEndDate, "IsSimulateEndDate")
        Me.IsSimulateEndDate.FieldName = "IsSimulateEndDate"
        Me.IsSimulateEndDate.Name = "IsSimulateEndDate"
        Me.IsSimulateEndDate.OptionsColumn.ShowInCustomizationForm = False
        '
        'ckMergeCells
        '
        resources.ApplyResources(Me.ckMergeCells, "ckMergeCells")
        Me.ckMergeCells.Name = "ckMergeCells"
        Me.ckMergeCells.Properties.Caption = resources.GetString("ckMergeCells.Properties.Caption")
        Me.ckMergeCells.StyleController = Me.LayoutControl2
        '
        'btnPrintDay
        '
        resources.ApplyResources(Me.btnPrintDay, "btnPrintDay")
        Me.btnPrintDay.Name = "btnPrintDay"
        Me.btnPrintDay.StyleController = Me.LayoutControl2
        '
        'ckShowVehicle
        '
        resources.ApplyResources(Me.ckShowVehicle, "ckShowVehicle")
        Me.ckShowVehicle.Name = "ckShowVehicle"
        Me.ckShowVehicle.Properties.Caption = resources.GetString("ckShowVehicle.Properties.Caption")
        Me.ckShowVehicle.StyleController = Me.LayoutControl2
        '
        'ckShowDriver
        '
        resources.ApplyResources(Me.ckShowDriver, "ckShowDriver")
        Me.ckShowDriver.Name = "ckShowDriver"
        Me.ckShowDriver.Properties.Caption = resources.GetString("ckShowDriver.Properties.Caption")
        Me.ckShowDriver.StyleController = Me.LayoutControl2
        '
        'RadioGroup
        '
        resources.ApplyResources(Me.RadioGroup, "RadioGroup")
        Me.RadioGroup.MaximumSize = New System.Drawing.Size(0, 40)
        Me.RadioGroup.Name = "RadioGroup"
        Me.RadioGroup.Properties.Columns = 5
        Me.RadioGroup.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadioGroup.Properties.Items"), resources.GetString("RadioGroup.Properties.Items1")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadioGroup.Properties.Items2"), resources.GetString("RadioGroup.Properties.Items3")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadioGroup.Properties.Items4"), resources.GetString("RadioGroup.Properties.Items5")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadioGroup.Properties.Items6"), resources.GetString("RadioGroup.Properties.Items7")), New DevExpress.XtraEditors.Controls.RadioGroupItem(resources.GetObject("RadioGroup.Properties.Items8"), resources.GetString("RadioGroup.Properties.Items9"))})
        Me.RadioGroup.StyleController = Me.LayoutControl2
        '
        'LabelControl1
        '
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.StyleController = Me.LayoutControl2
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.StyleController = Me.LayoutControl2
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ckMergeCells
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(293, 33)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(293, 33)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(293, 33)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlGroup4, Me.LayoutControlItem11, Me.EmptySpaceItem7})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(485, 582)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.gridDies
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 217)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(465, 312)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlGroup4
        '
        resources.ApplyResources(Me.LayoutControlGroup4, "LayoutControlGroup4")
        Me.LayoutControlGroup4.ExpandButtonVisible = True
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlGroup5, Me.LayoutControlItem15})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(465, 217)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.LabelControl1
        resources.ApplyResources(Me.LayoutControlItem10, "LayoutControlItem10")
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 126)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(422, 46)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(422, 46)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(441, 46)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ckShowDriver
        resources.ApplyResources(Me.LayoutControlItem12, "LayoutControlItem12")
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(291, 22)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ckShowVehicle
        resources.ApplyResources(Me.LayoutControlItem13, "LayoutControlItem13")
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 44)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(291, 22)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.RadioGroup
        resources.ApplyResources(Me.LayoutControlItem14, "LayoutControlItem14")
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 66)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(441, 60)
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(62, 13)
        '
        'LayoutControlGroup5
        '
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.GroupBordersVisible = False
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem4, Me.LayoutControlItem2})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(291, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(150, 66)
        Me.LayoutControlGroup5.TextVisible = False
        '
        'EmptySpaceItem4
        '
        resources.ApplyResources(Me.EmptySpaceItem4, "EmptySpaceItem4")
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 33)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(150, 33)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnPrint
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ckJoinDisk
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem15")
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(291, 22)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnPrintDay
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 529)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(150, 33)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem7
        '
        resources.ApplyResources(Me.EmptySpaceItem7, "EmptySpaceItem7")
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(150, 529)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(315, 33)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabControl
        '
        resources.ApplyResources(Me.TabControl, "TabControl")
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedTabPage = Me.tabDisc
        Me.TabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabDisc, Me.tabDades, Me.tabGrafic, Me.tabMap})
        '
        'tabDisc
        '
        Me.tabDisc.Controls.Add(Me.btnDeleteDisk)
        Me.tabDisc.Controls.Add(Me.btnEditDisk)
        Me.tabDisc.Controls.Add(Me.imgDisc)
        Me.tabDisc.Name = "tabDisc"
        resources.ApplyResources(Me.tabDisc, "tabDisc")
        '
        'btnDeleteDisk
        '
        resources.ApplyResources(Me.btnDeleteDisk, "btnDeleteDisk")
        Me.btnDeleteDisk.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteDisk.Appearance.ForeColor = System.Drawing.Color.Firebrick
        Me.btnDeleteDisk.Appearance.Options.UseFont = True
        Me.btnDeleteDisk.Appearance.Options.UseForeColor = True
        Me.btnDeleteDisk.Name = "btnDeleteDisk"
        '
        'btnEditDisk
        '
        resources.ApplyResources(Me.btnEditDisk, "btnEditDisk")
        Me.btnEditDisk.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditDisk.Appearance.ForeColor = System.Drawing.Color.Firebrick
        Me.btnEditDisk.Appearance.Options.UseFont = True
        Me.btnEditDisk.Appearance.Options.UseForeColor = True
        Me.btnEditDisk.Name = "btnEditDisk"
        '
        'imgDisc
        '
        resources.ApplyResources(Me.imgDisc, "imgDisc")
        Me.imgDisc.Name = "imgDisc"
        Me.imgDisc.TabStop = False
        '
        'tabDades
        '
        Me.tabDades.Controls.Add(Me.gridActividades)
        Me.tabDades.Name = "tabDades"
        resources.ApplyResources(Me.tabDades, "tabDades")
        '
        'gridActividades
        '
        resources.ApplyResources(Me.gridActividades, "gridActividades")
        Me.gridActividades.MainView = Me.GridViewActividades
        Me.gridActividades.Name = "gridActividades"
        Me.gridActividades.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewActividades})
        '
        'GridViewActividades
        '
        Me.GridViewActividades.Appearance.Empty.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.GridViewActividades.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.GridViewActividades.Appearance.Empty.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.GridViewActividades.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewActividades.Appearance.FocusedCell.BackColor = System.Drawing.Color.Transparent
        Me.GridViewActividades.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewActividades.Appearance.FocusedRow.BackColor = System.Drawing.Color.Transparent
        Me.GridViewActividades.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewActividades.Appearance.SelectedRow.BackColor = System.Drawing.Color.Transparent
        Me.GridViewActividades.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewActividades.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Activitat, Me.colHoraIniciBounded, Me.Tiempo, Me.IdActivitat})
        Me.GridViewActividades.GridControl = Me.gridActividades
        Me.GridViewActividades.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(CType(resources.GetObject("GridViewActividades.GroupSummary"), DevExpress.Data.SummaryItemType), resources.GetString("GridViewActividades.GroupSummary1"), Nothing, resources.GetString("GridViewActividades.GroupSummary2"))})
        Me.GridViewActividades.Name = "GridViewActividades"
        Me.GridViewActividades.OptionsBehavior.Editable = False
        '
        'Activitat
        '
        resources.ApplyResources(Me.Activitat, "Activitat")
        Me.Activitat.FieldName = "DescripcioActivitat"
        Me.Activitat.Name = "Activitat"
        '
        'colHoraIniciBounded
        '
        resources.ApplyResources(Me.colHoraIniciBounded, "colHoraIniciBounded")
        Me.colHoraIniciBounded.DisplayFormat.FormatString = "HH:mm"
        Me.colHoraIniciBounded.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colHoraIniciBounded.FieldName = "HoraInici"
        Me.colHoraIniciBounded.Name = "colHoraIniciBounded"
        '
        'Tiempo
        '
        resources.ApplyResources(Me.Tiempo, "Tiempo")
        Me.Tiempo.FieldName = "Temps"
        Me.Tiempo.Name = "Tiempo"
        '
        'IdActivitat
        '
        resources.ApplyResources(Me.IdActivitat, "IdActivitat")
        Me.IdActivitat.FieldName = "IdActivitat"
        Me.IdActivitat.Name = "IdActivitat"
        Me.IdActivitat.OptionsColumn.ShowInCustomizationForm = False
        '
        'tabGrafic
        '
        Me.tabGrafic.Controls.Add(Me.mChartControl)
        Me.tabGrafic.Name = "tabGrafic"
        resources.ApplyResources(Me.tabGrafic, "tabGrafic")
        '
        'mChartControl
        '
        Me.mChartControl.AppearanceName = "Pastel Kit"
        Me.mChartControl.BackColor = System.Drawing.Color.SteelBlue
        SimpleDiagram3D1.RotationMatrixSerializable = "0.731353998184204;-2.38640325278539E-07;-0.681998312473297;0;0;1.00000023841858;-1" & _
            ".48552658174594E-07;0;0.681998491287231;8.87557405349071E-08;0.731353580951691;0;" & _
            "0;0;0;1"
        SimpleDiagram3D1.RotationType = DevExpress.XtraCharts.RotationType.UseAngles
        SimpleDiagram3D1.RuntimeRotation = True
        SimpleDiagram3D1.RuntimeZooming = True
        Me.mChartControl.Diagram = SimpleDiagram3D1
        resources.ApplyResources(Me.mChartControl, "mChartControl")
        Me.mChartControl.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        RectangleGradientFillOptions1.Color2 = System.Drawing.Color.Azure
        RectangleGradientFillOptions1.GradientMode = DevExpress.XtraCharts.RectangleGradientMode.ToCenterVertical
        Me.mChartControl.FillStyle.Options = RectangleGradientFillOptions1
        Me.mChartControl.Name = "mChartControl"
        Pie3DSeriesLabel1.LineVisible = True
        Pie3DSeriesLabel1.Position = DevExpress.XtraCharts.PieSeriesLabelPosition.Inside
        Series1.Label = Pie3DSeriesLabel1
        resources.ApplyResources(Series1, "Series1")
        Series1.Points.AddRange(New DevExpress.XtraCharts.SeriesPoint() {SeriesPoint3, SeriesPoint4, SeriesPoint5, SeriesPoint6, SeriesPoint7})
        Pie3DSeriesView1.ExplodeMode = DevExpress.XtraCharts.PieExplodeMode.UsePoints
        Series1.View = Pie3DSeriesView1
        Me.mChartControl.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        Pie3DSeriesLabel2.LineVisible = True
        Me.mChartControl.SeriesTemplate.Label = Pie3DSeriesLabel2
        PiePointOptions1.PointView = DevExpress.XtraCharts.PointView.ArgumentAndValues
        Me.mChartControl.SeriesTemplate.PointOptions = PiePointOptions1
        Me.mChartControl.SeriesTemplate.View = Pie3DSeriesView2
        '
        'tabMap
        '
        Me.tabMap.Controls.Add(Me.WebBrowserMap)
        Me.tabMap.Name = "tabMap"
        Me.tabMap.PageVisible = False
        resources.ApplyResources(Me.tabMap, "tabMap")
        '
        'WebBrowserMap
        '
        resources.ApplyResources(Me.WebBrowserMap, "WebBrowserMap")
        Me.WebBrowserMap.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserMap.Name = "WebBrowserMap"
        Me.WebBrowserMap.ScriptErrorsSuppressed = True
        Me.WebBrowserMap.ScrollBarsEnabled = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.iResponsable)
        Me.LayoutControl1.Controls.Add(Me.SplitContainerControl1)
        Me.LayoutControl1.Controls.Add(Me.iConductor)
        Me.LayoutControl1.Controls.Add(Me.iFlota)
        Me.LayoutControl1.Controls.Add(Me.iDataFinal)
        Me.LayoutControl1.Controls.Add(Me.iExternalCodeD)
        Me.LayoutControl1.Controls.Add(Me.iDataInicial)
        Me.LayoutControl1.Controls.Add(Me.btnOk)
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsFocus.MoveFocusDirection = DevExpress.XtraLayout.MoveFocusDirection.DownThenAcross
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iResponsable
        '
        resources.ApplyResources(Me.iResponsable, "iResponsable")
        Me.iResponsable.Name = "iResponsable"
        Me.iResponsable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iResponsable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iResponsable.StyleController = Me.LayoutControl1
        '
        'iConductor
        '
        resources.ApplyResources(Me.iConductor, "iConductor")
        Me.iConductor.Name = "iConductor"
        Me.iConductor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iConductor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iConductor.StyleController = Me.LayoutControl1
        '
        'iFlota
        '
        resources.ApplyResources(Me.iFlota, "iFlota")
        Me.iFlota.Name = "iFlota"
        Me.iFlota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFlota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFlota.StyleController = Me.LayoutControl1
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
        Me.iDataFinal.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDataFinal.StyleController = Me.LayoutControl1
        '
        'iExternalCodeD
        '
        resources.ApplyResources(Me.iExternalCodeD, "iExternalCodeD")
        Me.iExternalCodeD.Name = "iExternalCodeD"
        Me.iExternalCodeD.Properties.MaxLength = 15
        Me.iExternalCodeD.StyleController = Me.LayoutControl1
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
        Me.iDataInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDataInicial.StyleController = Me.LayoutControl1
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        Me.btnOk.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlItem7})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1170, 698)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem5, Me.LayoutControlItem1, Me.LayoutControlItem16, Me.LayoutItem8, Me.layoutResponsable})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1150, 92)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iDataInicial
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(624, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iDataFinal
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(624, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(257, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iConductor
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(213, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(411, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnOk
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(1002, 20)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(60, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(124, 28)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem5
        '
        resources.ApplyResources(Me.EmptySpaceItem5, "EmptySpaceItem5")
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(881, 0)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(121, 48)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.iFlota
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(320, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(28, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.iExternalCodeD
        resources.ApplyResources(Me.LayoutControlItem16, "LayoutControlItem16")
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(213, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutItem8
        '
        resources.ApplyResources(Me.LayoutItem8, "LayoutItem8")
        Me.LayoutItem8.Location = New System.Drawing.Point(1002, 0)
        Me.LayoutItem8.Name = "LayoutItem8"
        Me.LayoutItem8.Size = New System.Drawing.Size(124, 20)
        Me.LayoutItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutResponsable
        '
        Me.layoutResponsable.Control = Me.iResponsable
        resources.ApplyResources(Me.layoutResponsable, "layoutResponsable")
        Me.layoutResponsable.Location = New System.Drawing.Point(0, 0)
        Me.layoutResponsable.Name = "layoutResponsable"
        Me.layoutResponsable.Size = New System.Drawing.Size(320, 24)
        Me.layoutResponsable.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.SplitContainerControl1
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 92)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(1150, 586)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'PrintingSystem1
        '
        Me.PrintingSystem1.Links.AddRange(New Object() {Me.PrintableComponentLink1})
        '
        'PrintableComponentLink1
        '
        Me.PrintableComponentLink1.Component = Me.gridDies
        Me.PrintableComponentLink1.ImageCollection.ImageStream = CType(resources.GetObject("PrintableComponentLink1.ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.PrintableComponentLink1.PrintingSystem = Me.PrintingSystem1
        Me.PrintableComponentLink1.PrintingSystemBase = Me.PrintingSystem1
        '
        'mantDiscos
        '
        Me.AcceptButton = Me.btnOk
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "mantDiscos"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.ckJoinDisk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridDies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewDies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckMergeCells.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckShowVehicle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckShowDriver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadioGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.tabDisc.ResumeLayout(False)
        CType(Me.imgDisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDades.ResumeLayout(False)
        CType(Me.gridActividades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewActividades, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGrafic.ResumeLayout(False)
        CType(SimpleDiagram3D1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Pie3DSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Pie3DSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Pie3DSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Pie3DSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mChartControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMap.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataFinal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutResponsable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintableComponentLink1.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
