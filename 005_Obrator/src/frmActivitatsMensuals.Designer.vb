<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActivitatsMensuals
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
        Dim GanttDiagram1 As DevExpress.XtraCharts.GanttDiagram = New DevExpress.XtraCharts.GanttDiagram
        Dim RectangleGradientFillOptions1 As DevExpress.XtraCharts.RectangleGradientFillOptions = New DevExpress.XtraCharts.RectangleGradientFillOptions
        Dim RectangleGradientFillOptions2 As DevExpress.XtraCharts.RectangleGradientFillOptions = New DevExpress.XtraCharts.RectangleGradientFillOptions
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel1 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView1 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim RegressionLine1 As DevExpress.XtraCharts.RegressionLine = New DevExpress.XtraCharts.RegressionLine
        Dim Series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel2 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView2 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim Series3 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel3 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView3 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim Series4 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel4 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView4 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim RangeBarSeriesLabel5 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView5 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActivitatsMensuals))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iFlota = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.iHasta = New DevExpress.XtraEditors.DateEdit
        Me.btnBuscar = New DevExpress.XtraEditors.SimpleButton
        Me.grafico = New DevExpress.XtraCharts.ChartControl
        Me.btnImprimir = New DevExpress.XtraEditors.SimpleButton
        Me.iDesde = New DevExpress.XtraEditors.DateEdit
        Me.iExternalCodi = New DevExpress.XtraEditors.TextEdit
        Me.iResponsable = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblDesde = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblHasta = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iHasta.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iHasta.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grafico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GanttDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RegressionLine1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDesde.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDesde.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iExternalCodi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDesde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblHasta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Controls.Add(Me.iFlota)
        Me.LayoutControl1.Controls.Add(Me.iConductor)
        Me.LayoutControl1.Controls.Add(Me.iHasta)
        Me.LayoutControl1.Controls.Add(Me.btnBuscar)
        Me.LayoutControl1.Controls.Add(Me.grafico)
        Me.LayoutControl1.Controls.Add(Me.btnImprimir)
        Me.LayoutControl1.Controls.Add(Me.iDesde)
        Me.LayoutControl1.Controls.Add(Me.iExternalCodi)
        Me.LayoutControl1.Controls.Add(Me.iResponsable)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iFlota
        '
        resources.ApplyResources(Me.iFlota, "iFlota")
        Me.iFlota.Name = "iFlota"
        Me.iFlota.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iFlota.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iFlota.StyleController = Me.LayoutControl1
        '
        'iConductor
        '
        resources.ApplyResources(Me.iConductor, "iConductor")
        Me.iConductor.Name = "iConductor"
        Me.iConductor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iConductor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iConductor.StyleController = Me.LayoutControl1
        '
        'iHasta
        '
        Me.iHasta.EditValue = Nothing
        resources.ApplyResources(Me.iHasta, "iHasta")
        Me.iHasta.Name = "iHasta"
        Me.iHasta.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iHasta.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iHasta.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iHasta.StyleController = Me.LayoutControl1
        '
        'btnBuscar
        '
        resources.ApplyResources(Me.btnBuscar, "btnBuscar")
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.StyleController = Me.LayoutControl1
        '
        'grafico
        '
        resources.ApplyResources(Me.grafico, "grafico")
        Me.grafico.BackColor = System.Drawing.Color.FloralWhite
        Me.grafico.BorderOptions.Color = System.Drawing.Color.LightSteelBlue
        Me.grafico.BorderOptions.Thickness = 2
        GanttDiagram1.AxisX.GridSpacingAuto = False
        GanttDiagram1.AxisX.Label.Antialiasing = True
        GanttDiagram1.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        GanttDiagram1.AxisX.Range.SideMarginsEnabled = True
        GanttDiagram1.AxisX.Tickmarks.CrossAxis = True
        GanttDiagram1.AxisX.Tickmarks.MinorLength = 1
        GanttDiagram1.AxisX.Tickmarks.MinorVisible = False
        GanttDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        GanttDiagram1.AxisY.DateTimeGridAlignment = DevExpress.XtraCharts.DateTimeMeasurementUnit.Week
        GanttDiagram1.AxisY.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Minute
        GanttDiagram1.AxisY.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.Custom
        GanttDiagram1.AxisY.DateTimeOptions.FormatString = resources.GetString("resource.FormatString")
        GanttDiagram1.AxisY.Label.Antialiasing = True
        GanttDiagram1.AxisY.MinorCount = 1
        GanttDiagram1.AxisY.Range.Auto = False
        GanttDiagram1.AxisY.Range.MaxValueSerializable = "24"
        GanttDiagram1.AxisY.Range.MinValueSerializable = "0"
        GanttDiagram1.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        GanttDiagram1.AxisY.Range.SideMarginsEnabled = True
        GanttDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        GanttDiagram1.DefaultPane.BackColor = System.Drawing.Color.FloralWhite
        GanttDiagram1.DefaultPane.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        RectangleGradientFillOptions1.Color2 = System.Drawing.Color.WhiteSmoke
        RectangleGradientFillOptions1.GradientMode = DevExpress.XtraCharts.RectangleGradientMode.BottomToTop
        GanttDiagram1.DefaultPane.FillStyle.Options = RectangleGradientFillOptions1
        Me.grafico.Diagram = GanttDiagram1
        Me.grafico.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        RectangleGradientFillOptions2.Color2 = System.Drawing.Color.WhiteSmoke
        RectangleGradientFillOptions2.GradientMode = DevExpress.XtraCharts.RectangleGradientMode.BottomToTop
        Me.grafico.FillStyle.Options = RectangleGradientFillOptions2
        Me.grafico.Legend.AlignmentHorizontal = CType(resources.GetObject("grafico.Legend.AlignmentHorizontal"), DevExpress.XtraCharts.LegendAlignmentHorizontal)
        Me.grafico.Name = "grafico"
        Me.grafico.PaletteName = "Concourse"
        Series1.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel1.Visible = False
        Series1.Label = RangeBarSeriesLabel1
        resources.ApplyResources(Series1, "Series1")
        OverlappedGanttSeriesView1.BarWidth = 0.8
        OverlappedGanttSeriesView1.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        OverlappedGanttSeriesView1.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        RegressionLine1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        RegressionLine1.LineStyle.Thickness = 9
        RegressionLine1.ValueLevel = DevExpress.XtraCharts.ValueLevel.Value_1
        OverlappedGanttSeriesView1.RegressionLines.LinesSerializable.Add(RegressionLine1)
        Series1.View = OverlappedGanttSeriesView1
        Series2.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel2.Visible = False
        Series2.Label = RangeBarSeriesLabel2
        resources.ApplyResources(Series2, "Series2")
        OverlappedGanttSeriesView2.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        OverlappedGanttSeriesView2.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        Series2.View = OverlappedGanttSeriesView2
        Series3.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel3.Visible = False
        Series3.Label = RangeBarSeriesLabel3
        resources.ApplyResources(Series3, "Series3")
        OverlappedGanttSeriesView3.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        OverlappedGanttSeriesView3.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        Series3.View = OverlappedGanttSeriesView3
        Series4.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        RangeBarSeriesLabel4.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        RangeBarSeriesLabel4.Kind = CType(2, DevExpress.XtraCharts.RangeBarLabelKind)
        RangeBarSeriesLabel4.Position = CType(1, DevExpress.XtraCharts.RangeBarLabelPosition)
        RangeBarSeriesLabel4.Shadow.Size = 3
        RangeBarSeriesLabel4.Shadow.Visible = True
        RangeBarSeriesLabel4.Visible = False
        Series4.Label = RangeBarSeriesLabel4
        resources.ApplyResources(Series4, "Series4")
        OverlappedGanttSeriesView4.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        OverlappedGanttSeriesView4.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        Series4.View = OverlappedGanttSeriesView4
        Me.grafico.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1, Series2, Series3, Series4}
        Me.grafico.SeriesTemplate.Label = RangeBarSeriesLabel5
        Me.grafico.SeriesTemplate.View = OverlappedGanttSeriesView5
        '
        'btnImprimir
        '
        resources.ApplyResources(Me.btnImprimir, "btnImprimir")
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.StyleController = Me.LayoutControl1
        '
        'iDesde
        '
        Me.iDesde.EditValue = Nothing
        resources.ApplyResources(Me.iDesde, "iDesde")
        Me.iDesde.Name = "iDesde"
        Me.iDesde.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDesde.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDesde.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDesde.StyleController = Me.LayoutControl1
        '
        'iExternalCodi
        '
        resources.ApplyResources(Me.iExternalCodi, "iExternalCodi")
        Me.iExternalCodi.Name = "iExternalCodi"
        Me.iExternalCodi.StyleController = Me.LayoutControl1
        '
        'iResponsable
        '
        resources.ApplyResources(Me.iResponsable, "iResponsable")
        Me.iResponsable.Name = "iResponsable"
        Me.iResponsable.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iResponsable.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iResponsable.StyleController = Me.LayoutControl1
        '
        'LayoutControlGroup1
        '
        resources.ApplyResources(Me.LayoutControlGroup1, "LayoutControlGroup1")
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem8, Me.LayoutControlItem6, Me.lblDesde, Me.lblHasta, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem2, Me.LayoutControlItem9})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1131, 542)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grafico
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(1111, 470)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(896, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(81, 52)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.btnBuscar
        resources.ApplyResources(Me.LayoutControlItem8, "LayoutControlItem8")
        Me.LayoutControlItem8.Location = New System.Drawing.Point(977, 0)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(134, 26)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(134, 26)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(134, 26)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnImprimir
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(977, 26)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(134, 26)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(134, 26)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(134, 26)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'lblDesde
        '
        Me.lblDesde.Control = Me.iDesde
        resources.ApplyResources(Me.lblDesde, "lblDesde")
        Me.lblDesde.Location = New System.Drawing.Point(720, 0)
        Me.lblDesde.Name = "lblDesde"
        Me.lblDesde.Size = New System.Drawing.Size(176, 24)
        Me.lblDesde.TextSize = New System.Drawing.Size(65, 13)
        '
        'lblHasta
        '
        Me.lblHasta.Control = Me.iHasta
        resources.ApplyResources(Me.lblHasta, "lblHasta")
        Me.lblHasta.Location = New System.Drawing.Point(720, 24)
        Me.lblHasta.Name = "lblHasta"
        Me.lblHasta.Size = New System.Drawing.Size(176, 28)
        Me.lblHasta.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.iFlota
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(284, 28)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.iExternalCodi
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(284, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(155, 52)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iConductor
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(439, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(281, 52)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.iResponsable
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(284, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem4
        '
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(368, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(195, 31)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(34, 13)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnImprimir
        resources.ApplyResources(Me.LayoutControlItem7, "LayoutControlItem7")
        Me.LayoutControlItem7.Location = New System.Drawing.Point(339, 306)
        Me.LayoutControlItem7.Name = "LayoutControlItem6"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(340, 26)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'frmActivitatsMensuals
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmActivitatsMensuals"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iFlota.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iHasta.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iHasta.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GanttDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RegressionLine1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(OverlappedGanttSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(OverlappedGanttSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(OverlappedGanttSeriesView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(OverlappedGanttSeriesView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(OverlappedGanttSeriesView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grafico, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDesde.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDesde.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iExternalCodi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iResponsable.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDesde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblHasta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grafico As DevExpress.XtraCharts.ChartControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iDesde As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblDesde As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iHasta As DevExpress.XtraEditors.DateEdit
    Friend WithEvents btnBuscar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnImprimir As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblHasta As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iConductor As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iExternalCodi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iFlota As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iResponsable As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
End Class
