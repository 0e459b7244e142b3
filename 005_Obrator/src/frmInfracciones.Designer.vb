<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfracciones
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfracciones))
        Dim GanttDiagram1 As DevExpress.XtraCharts.GanttDiagram = New DevExpress.XtraCharts.GanttDiagram
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel1 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView1 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim Series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel2 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView2 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim Series3 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel3 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView3 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim Series4 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel4 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView4 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim Series5 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel5 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView5 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim HatchFillOptions1 As DevExpress.XtraCharts.HatchFillOptions = New DevExpress.XtraCharts.HatchFillOptions
        Dim Series6 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel6 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView6 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim HatchFillOptions2 As DevExpress.XtraCharts.HatchFillOptions = New DevExpress.XtraCharts.HatchFillOptions
        Dim Series7 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel7 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView7 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim HatchFillOptions3 As DevExpress.XtraCharts.HatchFillOptions = New DevExpress.XtraCharts.HatchFillOptions
        Dim Series8 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim RangeBarSeriesLabel8 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView8 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Dim HatchFillOptions4 As DevExpress.XtraCharts.HatchFillOptions = New DevExpress.XtraCharts.HatchFillOptions
        Dim RangeBarSeriesLabel9 As DevExpress.XtraCharts.RangeBarSeriesLabel = New DevExpress.XtraCharts.RangeBarSeriesLabel
        Dim OverlappedGanttSeriesView9 As DevExpress.XtraCharts.OverlappedGanttSeriesView = New DevExpress.XtraCharts.OverlappedGanttSeriesView
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.iExternalCodeD = New DevExpress.XtraEditors.TextEdit
        Me.gridInfracciones = New DevExpress.XtraGrid.GridControl
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvInfracciones = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colDescripcionNivel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFechaInicio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colFechaFin = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNombre = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colResum = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colValorLimite = New DevExpress.XtraGrid.Columns.GridColumn
        Me.coltipo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colPorcentaje = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDescripcion = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colMatricula = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colCategoria = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colArticuloInfringido = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colValorActual = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colDuracion = New DevExpress.XtraGrid.Columns.GridColumn
        Me.iConductor = New DevExpress.XtraEditors.ImageComboBoxEdit
        Me.VScrollBar1 = New DevExpress.XtraEditors.VScrollBar
        Me.GraficHores = New DevExpress.XtraCharts.ChartControl
        Me.btnAnalize = New DevExpress.XtraEditors.SimpleButton
        Me.iDataInicial = New DevExpress.XtraEditors.DateEdit
        Me.iTrackBar = New DevExpress.XtraEditors.TrackBarControl
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.iDiasSeleccion = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem
        Me.mDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.colNivel = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridInfracciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvInfracciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraficHores, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GanttDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RangeBarSeriesLabel9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(OverlappedGanttSeriesView9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iTrackBar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.iDiasSeleccion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.iExternalCodeD)
        Me.LayoutControl1.Controls.Add(Me.gridInfracciones)
        Me.LayoutControl1.Controls.Add(Me.iConductor)
        Me.LayoutControl1.Controls.Add(Me.VScrollBar1)
        Me.LayoutControl1.Controls.Add(Me.GraficHores)
        Me.LayoutControl1.Controls.Add(Me.btnAnalize)
        Me.LayoutControl1.Controls.Add(Me.iDataInicial)
        Me.LayoutControl1.Controls.Add(Me.iTrackBar)
        Me.LayoutControl1.Controls.Add(Me.btnPrint)
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'iExternalCodeD
        '
        resources.ApplyResources(Me.iExternalCodeD, "iExternalCodeD")
        Me.iExternalCodeD.Name = "iExternalCodeD"
        Me.iExternalCodeD.Properties.MaxLength = 15
        Me.iExternalCodeD.StyleController = Me.LayoutControl1
        '
        'gridInfracciones
        '
        Me.gridInfracciones.DataSource = Me.BindingSource1
        resources.ApplyResources(Me.gridInfracciones, "gridInfracciones")
        Me.gridInfracciones.MainView = Me.gvInfracciones
        Me.gridInfracciones.Name = "gridInfracciones"
        Me.gridInfracciones.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvInfracciones})
        '
        'gvInfracciones
        '
        Me.gvInfracciones.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colNivel, Me.colDescripcionNivel, Me.colFechaInicio, Me.colFechaFin, Me.colNombre, Me.colResum, Me.colValorLimite, Me.coltipo, Me.colPorcentaje, Me.colDescripcion, Me.colMatricula, Me.colCategoria, Me.colArticuloInfringido, Me.colValorActual, Me.colDuracion})
        Me.gvInfracciones.GridControl = Me.gridInfracciones
        Me.gvInfracciones.GroupCount = 1
        Me.gvInfracciones.Name = "gvInfracciones"
        Me.gvInfracciones.OptionsBehavior.AutoExpandAllGroups = True
        Me.gvInfracciones.OptionsDetail.EnableMasterViewMode = False
        Me.gvInfracciones.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colCategoria, DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colFechaFin, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colDescripcionNivel
        '
        resources.ApplyResources(Me.colDescripcionNivel, "colDescripcionNivel")
        Me.colDescripcionNivel.FieldName = "DescripcionNivel"
        Me.colDescripcionNivel.Name = "colDescripcionNivel"
        Me.colDescripcionNivel.OptionsColumn.ReadOnly = True
        '
        'colFechaInicio
        '
        resources.ApplyResources(Me.colFechaInicio, "colFechaInicio")
        Me.colFechaInicio.DisplayFormat.FormatString = "g"
        Me.colFechaInicio.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colFechaInicio.FieldName = "FechaInicio"
        Me.colFechaInicio.Name = "colFechaInicio"
        '
        'colFechaFin
        '
        resources.ApplyResources(Me.colFechaFin, "colFechaFin")
        Me.colFechaFin.DisplayFormat.FormatString = "g"
        Me.colFechaFin.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colFechaFin.FieldName = "FechaFin"
        Me.colFechaFin.Name = "colFechaFin"
        '
        'colNombre
        '
        resources.ApplyResources(Me.colNombre, "colNombre")
        Me.colNombre.FieldName = "Nombre"
        Me.colNombre.Name = "colNombre"
        '
        'colResum
        '
        resources.ApplyResources(Me.colResum, "colResum")
        Me.colResum.FieldName = "Resum"
        Me.colResum.Name = "colResum"
        Me.colResum.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        '
        'colValorLimite
        '
        resources.ApplyResources(Me.colValorLimite, "colValorLimite")
        Me.colValorLimite.FieldName = "ValorLimite"
        Me.colValorLimite.Name = "colValorLimite"
        '
        'coltipo
        '
        resources.ApplyResources(Me.coltipo, "coltipo")
        Me.coltipo.FieldName = "tipo"
        Me.coltipo.Name = "coltipo"
        '
        'colPorcentaje
        '
        resources.ApplyResources(Me.colPorcentaje, "colPorcentaje")
        Me.colPorcentaje.FieldName = "Porcentaje"
        Me.colPorcentaje.Name = "colPorcentaje"
        Me.colPorcentaje.OptionsColumn.ReadOnly = True
        '
        'colDescripcion
        '
        resources.ApplyResources(Me.colDescripcion, "colDescripcion")
        Me.colDescripcion.FieldName = "Descripcion"
        Me.colDescripcion.Name = "colDescripcion"
        '
        'colMatricula
        '
        resources.ApplyResources(Me.colMatricula, "colMatricula")
        Me.colMatricula.FieldName = "Matricula"
        Me.colMatricula.Name = "colMatricula"
        '
        'colCategoria
        '
        resources.ApplyResources(Me.colCategoria, "colCategoria")
        Me.colCategoria.FieldName = "Categoria"
        Me.colCategoria.Name = "colCategoria"
        '
        'colArticuloInfringido
        '
        resources.ApplyResources(Me.colArticuloInfringido, "colArticuloInfringido")
        Me.colArticuloInfringido.FieldName = "ArticuloInfringido"
        Me.colArticuloInfringido.Name = "colArticuloInfringido"
        '
        'colValorActual
        '
        resources.ApplyResources(Me.colValorActual, "colValorActual")
        Me.colValorActual.FieldName = "ValorActual"
        Me.colValorActual.Name = "colValorActual"
        '
        'colDuracion
        '
        resources.ApplyResources(Me.colDuracion, "colDuracion")
        Me.colDuracion.FieldName = "Duracion"
        Me.colDuracion.Name = "colDuracion"
        Me.colDuracion.OptionsColumn.ReadOnly = True
        '
        'iConductor
        '
        resources.ApplyResources(Me.iConductor, "iConductor")
        Me.iConductor.Name = "iConductor"
        Me.iConductor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iConductor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iConductor.StyleController = Me.LayoutControl1
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        resources.ApplyResources(Me.VScrollBar1, "VScrollBar1")
        Me.VScrollBar1.Maximum = 3
        Me.VScrollBar1.Value = 2
        Me.VScrollBar1.Minimum = 1
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.ToolTipController1.SetToolTip(Me.VScrollBar1, resources.GetString("VScrollBar1.ToolTip"))
        '
        'GraficHores
        '
        Me.GraficHores.AppearanceName = "Pastel Kit"
        GanttDiagram1.AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.[Custom]
        GanttDiagram1.AxisX.DateTimeOptions.FormatString = resources.GetString("resource.FormatString")
        GanttDiagram1.AxisX.GridSpacingAuto = False
        GanttDiagram1.AxisX.MinorCount = 1
        GanttDiagram1.AxisX.Range.ScrollingRange.SideMarginsEnabled = True
        GanttDiagram1.AxisX.Range.SideMarginsEnabled = True
        GanttDiagram1.AxisX.Title.Text = resources.GetString("resource.Text")
        GanttDiagram1.AxisX.Title.Visible = True
        GanttDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        GanttDiagram1.AxisY.Interlaced = True
        GanttDiagram1.AxisY.Range.Auto = False
        GanttDiagram1.AxisY.Range.MaxValueSerializable = "24"
        GanttDiagram1.AxisY.Range.MinValueSerializable = "0"
        GanttDiagram1.AxisY.Range.ScrollingRange.SideMarginsEnabled = True
        GanttDiagram1.AxisY.Range.SideMarginsEnabled = True
        GanttDiagram1.AxisY.Title.Text = resources.GetString("resource.Text1")
        GanttDiagram1.AxisY.Title.Visible = True
        GanttDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.GraficHores.Diagram = GanttDiagram1
        resources.ApplyResources(Me.GraficHores, "GraficHores")
        Me.GraficHores.Name = "GraficHores"
        Series1.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel1.Visible = False
        Series1.Label = RangeBarSeriesLabel1
        OverlappedGanttSeriesView1.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        Series1.View = OverlappedGanttSeriesView1
        Series2.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel2.Visible = False
        Series2.Label = RangeBarSeriesLabel2
        OverlappedGanttSeriesView2.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        Series2.View = OverlappedGanttSeriesView2
        Series3.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel3.Visible = False
        Series3.Label = RangeBarSeriesLabel3
        OverlappedGanttSeriesView3.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        Series3.View = OverlappedGanttSeriesView3
        Series4.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel4.Visible = False
        Series4.Label = RangeBarSeriesLabel4
        OverlappedGanttSeriesView4.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Gradient
        Series4.View = OverlappedGanttSeriesView4
        Series5.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel5.Visible = False
        Series5.Label = RangeBarSeriesLabel5
        OverlappedGanttSeriesView5.BarWidth = 0.8
        OverlappedGanttSeriesView5.Border.Color = System.Drawing.Color.RoyalBlue
        OverlappedGanttSeriesView5.Border.Thickness = 2
        OverlappedGanttSeriesView5.Color = System.Drawing.Color.RoyalBlue
        OverlappedGanttSeriesView5.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Hatch
        HatchFillOptions1.Color2 = System.Drawing.Color.Transparent
        HatchFillOptions1.HatchStyle = System.Drawing.Drawing2D.HatchStyle.WideUpwardDiagonal
        OverlappedGanttSeriesView5.FillStyle.Options = HatchFillOptions1
        Series5.View = OverlappedGanttSeriesView5
        Series6.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel6.Visible = False
        Series6.Label = RangeBarSeriesLabel6
        OverlappedGanttSeriesView6.BarWidth = 0.8
        OverlappedGanttSeriesView6.Border.Color = System.Drawing.Color.Orange
        OverlappedGanttSeriesView6.Border.Thickness = 2
        OverlappedGanttSeriesView6.Color = System.Drawing.Color.Orange
        OverlappedGanttSeriesView6.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Hatch
        HatchFillOptions2.Color2 = System.Drawing.Color.Transparent
        HatchFillOptions2.HatchStyle = System.Drawing.Drawing2D.HatchStyle.WideUpwardDiagonal
        OverlappedGanttSeriesView6.FillStyle.Options = HatchFillOptions2
        Series6.View = OverlappedGanttSeriesView6
        Series7.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel7.Visible = False
        Series7.Label = RangeBarSeriesLabel7
        OverlappedGanttSeriesView7.BarWidth = 0.8
        OverlappedGanttSeriesView7.Border.Color = System.Drawing.Color.Crimson
        OverlappedGanttSeriesView7.Border.Thickness = 2
        OverlappedGanttSeriesView7.Color = System.Drawing.Color.Crimson
        OverlappedGanttSeriesView7.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Hatch
        HatchFillOptions3.Color2 = System.Drawing.Color.Transparent
        HatchFillOptions3.HatchStyle = System.Drawing.Drawing2D.HatchStyle.WideUpwardDiagonal
        OverlappedGanttSeriesView7.FillStyle.Options = HatchFillOptions3
        Series7.View = OverlappedGanttSeriesView7
        Series8.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
        RangeBarSeriesLabel8.Visible = False
        Series8.Label = RangeBarSeriesLabel8
        OverlappedGanttSeriesView8.BarWidth = 0.8
        OverlappedGanttSeriesView8.Border.Color = System.Drawing.Color.Purple
        OverlappedGanttSeriesView8.Border.Thickness = 2
        OverlappedGanttSeriesView8.Color = System.Drawing.Color.Purple
        OverlappedGanttSeriesView8.FillStyle.FillMode = DevExpress.XtraCharts.FillMode.Hatch
        HatchFillOptions4.Color2 = System.Drawing.Color.Transparent
        HatchFillOptions4.HatchStyle = System.Drawing.Drawing2D.HatchStyle.OutlinedDiamond
        OverlappedGanttSeriesView8.FillStyle.Options = HatchFillOptions4
        Series8.View = OverlappedGanttSeriesView8
        Me.GraficHores.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1, Series2, Series3, Series4, Series5, Series6, Series7, Series8}
        Me.GraficHores.SeriesTemplate.Label = RangeBarSeriesLabel9
        Me.GraficHores.SeriesTemplate.View = OverlappedGanttSeriesView9
        '
        'btnAnalize
        '
        resources.ApplyResources(Me.btnAnalize, "btnAnalize")
        Me.btnAnalize.Name = "btnAnalize"
        Me.btnAnalize.StyleController = Me.LayoutControl1
        '
        'iDataInicial
        '
        resources.ApplyResources(Me.iDataInicial, "iDataInicial")
        Me.iDataInicial.Name = "iDataInicial"
        Me.iDataInicial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("iDataInicial.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.iDataInicial.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.iDataInicial.StyleController = Me.LayoutControl1
        '
        'iTrackBar
        '
        Me.iTrackBar.AllowDrop = True
        resources.ApplyResources(Me.iTrackBar, "iTrackBar")
        Me.iTrackBar.Name = "iTrackBar"
        Me.iTrackBar.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.iTrackBar.Properties.Appearance.Options.UseBackColor = True
        Me.iTrackBar.Properties.Maximum = 21
        Me.iTrackBar.Properties.Minimum = 1
        Me.iTrackBar.Properties.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.iTrackBar.ShowToolTips = False
        Me.iTrackBar.StyleController = Me.LayoutControl1
        Me.iTrackBar.Value = 21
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
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlItem11, Me.SplitterItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(975, 676)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.GraficHores
        resources.ApplyResources(Me.LayoutControlItem4, "LayoutControlItem4")
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 141)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(933, 243)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlGroup2
        '
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 390)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(955, 266)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.gridInfracciones
        resources.ApplyResources(Me.LayoutControlItem1, "LayoutControlItem1")
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(931, 221)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup3
        '
        resources.ApplyResources(Me.LayoutControlGroup3, "LayoutControlGroup3")
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5, Me.LayoutControlGroup6})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(955, 141)
        '
        'LayoutControlGroup5
        '
        resources.ApplyResources(Me.LayoutControlGroup5, "LayoutControlGroup5")
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem5})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(793, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(138, 96)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnAnalize
        resources.ApplyResources(Me.LayoutControlItem3, "LayoutControlItem3")
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(114, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnPrint
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(114, 26)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlGroup6
        '
        resources.ApplyResources(Me.LayoutControlGroup6, "LayoutControlGroup6")
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.iDiasSeleccion, Me.LayoutControlItem9, Me.EmptySpaceItem1, Me.LayoutControlItem6})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(793, 96)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.iDataInicial
        resources.ApplyResources(Me.LayoutControlItem2, "LayoutControlItem2")
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(177, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(63, 13)
        '
        'iDiasSeleccion
        '
        Me.iDiasSeleccion.Control = Me.iTrackBar
        resources.ApplyResources(Me.iDiasSeleccion, "iDiasSeleccion")
        Me.iDiasSeleccion.Location = New System.Drawing.Point(413, 0)
        Me.iDiasSeleccion.Name = "iDiasSeleccion"
        Me.iDiasSeleccion.Size = New System.Drawing.Size(356, 52)
        Me.iDiasSeleccion.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.iDiasSeleccion.TextSize = New System.Drawing.Size(63, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.iConductor
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.Location = New System.Drawing.Point(178, 24)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(235, 28)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'EmptySpaceItem1
        '
        resources.ApplyResources(Me.EmptySpaceItem1, "EmptySpaceItem1")
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(177, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(236, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.iExternalCodeD
        resources.ApplyResources(Me.LayoutControlItem6, "LayoutControlItem6")
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(178, 28)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(63, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.VScrollBar1
        resources.ApplyResources(Me.LayoutControlItem11, "LayoutControlItem11")
        Me.LayoutControlItem11.Location = New System.Drawing.Point(933, 141)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(22, 0)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(22, 10)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(22, 243)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        resources.ApplyResources(Me.SplitterItem1, "SplitterItem1")
        Me.SplitterItem1.Location = New System.Drawing.Point(0, 384)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(955, 6)
        '
        'mDefaultLookAndFeel
        '
        Me.mDefaultLookAndFeel.LookAndFeel.SkinName = "Blue"
        '
        'colNivel
        '
        Me.colNivel.FieldName = "Nivel"
        Me.colNivel.Name = "colNivel"
        '
        'frmInfracciones
        '
        Me.AcceptButton = Me.btnAnalize
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "frmInfracciones"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.iExternalCodeD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridInfracciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvInfracciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iConductor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GanttDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Series5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(OverlappedGanttSeriesView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(OverlappedGanttSeriesView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(OverlappedGanttSeriesView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RangeBarSeriesLabel9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(OverlappedGanttSeriesView9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraficHores, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDataInicial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iTrackBar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.iDiasSeleccion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents btnAnalize As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents iDataInicial As DevExpress.XtraEditors.DateEdit
    Friend WithEvents mDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GraficHores As DevExpress.XtraCharts.ChartControl
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iTrackBar As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iDiasSeleccion As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents iConductor As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SplitterItem1 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents VScrollBar1 As DevExpress.XtraEditors.VScrollBar
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents gridInfracciones As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvInfracciones As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colFechaInicio As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFechaFin As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colValorLimite As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents coltipo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNombre As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPorcentaje As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescripcion As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMatricula As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescripcionNivel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCategoria As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colArticuloInfringido As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colValorActual As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDuracion As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colResum As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents iExternalCodeD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colNivel As DevExpress.XtraGrid.Columns.GridColumn
End Class
