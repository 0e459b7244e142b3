<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class repAnalisisDisco
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(repAnalisisDisco))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
        Me.XrPanel11 = New DevExpress.XtraReports.UI.XRPanel
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo
        Me.imageGrafica = New DevExpress.XtraReports.UI.XRPictureBox
        Me.imageDisco = New DevExpress.XtraReports.UI.XRPictureBox
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrPanel3 = New DevExpress.XtraReports.UI.XRPanel
        Me.labDescanso = New DevExpress.XtraReports.UI.XRLabel
        Me.labDisponibilidad = New DevExpress.XtraReports.UI.XRLabel
        Me.labTrabajo = New DevExpress.XtraReports.UI.XRLabel
        Me.labConduccion = New DevExpress.XtraReports.UI.XRLabel
        Me.labKms = New DevExpress.XtraReports.UI.XRLabel
        Me.labFin = New DevExpress.XtraReports.UI.XRLabel
        Me.labInicio = New DevExpress.XtraReports.UI.XRLabel
        Me.labFecha = New DevExpress.XtraReports.UI.XRLabel
        Me.XrPanel2 = New DevExpress.XtraReports.UI.XRPanel
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrPanel10 = New DevExpress.XtraReports.UI.XRPanel
        Me.labTitulo = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel
        Me.bindingSourceActivitat = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.bindingSourceActivitat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel22, Me.XrLabel21, Me.XrLabel20})
        Me.Detail.Dpi = 254.0!
        Me.Detail.Height = 42
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        resources.ApplyResources(Me.Detail, "Detail")
        '
        'XrLabel22
        '
        Me.XrLabel22.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Temps")})
        Me.XrLabel22.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel22, "XrLabel22")
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel22.StylePriority.UseFont = False
        '
        'XrLabel21
        '
        Me.XrLabel21.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "HoraInici", "{0:HH:mm}")})
        Me.XrLabel21.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel21, "XrLabel21")
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel21.StylePriority.UseFont = False
        '
        'XrLabel20
        '
        Me.XrLabel20.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "DescripcioActivitat")})
        Me.XrLabel20.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel20, "XrLabel20")
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel20.StylePriority.UseFont = False
        '
        'XrPanel1
        '
        resources.ApplyResources(Me.XrPanel1, "XrPanel1")
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel3, Me.XrLabel8, Me.XrLabel2})
        Me.XrPanel1.Dpi = 254.0!
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        '
        'XrLabel3
        '
        Me.XrLabel3.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel3, "XrLabel3")
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel3.StylePriority.UseFont = False
        '
        'XrLabel8
        '
        Me.XrLabel8.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel8, "XrLabel8")
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        '
        'XrLabel2
        '
        Me.XrLabel2.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel2, "XrLabel2")
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel2.StylePriority.UseFont = False
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel11})
        Me.PageFooter.Dpi = 254.0!
        Me.PageFooter.Height = 69
        Me.PageFooter.Name = "PageFooter"
        Me.PageFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        resources.ApplyResources(Me.PageFooter, "PageFooter")
        '
        'XrPanel11
        '
        resources.ApplyResources(Me.XrPanel11, "XrPanel11")
        Me.XrPanel11.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1, Me.XrPageInfo2})
        Me.XrPanel11.Dpi = 254.0!
        Me.XrPanel11.Name = "XrPanel11"
        Me.XrPanel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Dpi = 254.0!
        resources.ApplyResources(Me.XrPageInfo1, "XrPageInfo1")
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Dpi = 254.0!
        resources.ApplyResources(Me.XrPageInfo2, "XrPageInfo2")
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        '
        'imageGrafica
        '
        Me.imageGrafica.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.imageGrafica.Dpi = 254.0!
        resources.ApplyResources(Me.imageGrafica, "imageGrafica")
        Me.imageGrafica.Name = "imageGrafica"
        Me.imageGrafica.Sizing = DevExpress.XtraPrinting.ImageSizeMode.ZoomImage
        Me.imageGrafica.StylePriority.UseBorders = False
        '
        'imageDisco
        '
        Me.imageDisco.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.imageDisco.Dpi = 254.0!
        resources.ApplyResources(Me.imageDisco, "imageDisco")
        Me.imageDisco.Name = "imageDisco"
        Me.imageDisco.Sizing = DevExpress.XtraPrinting.ImageSizeMode.ZoomImage
        Me.imageDisco.StylePriority.UseBorders = False
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel3, Me.XrPanel10, Me.XrPanel1})
        Me.ReportHeader.Dpi = 254.0!
        Me.ReportHeader.Height = 356
        Me.ReportHeader.Name = "ReportHeader"
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        '
        'XrPanel3
        '
        resources.ApplyResources(Me.XrPanel3, "XrPanel3")
        Me.XrPanel3.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrPanel3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.labDescanso, Me.labDisponibilidad, Me.labTrabajo, Me.labConduccion, Me.labKms, Me.labFin, Me.labInicio, Me.labFecha, Me.XrPanel2})
        Me.XrPanel3.Dpi = 254.0!
        Me.XrPanel3.Name = "XrPanel3"
        Me.XrPanel3.StylePriority.UseBorderColor = False
        Me.XrPanel3.StylePriority.UseBorders = False
        '
        'labDescanso
        '
        Me.labDescanso.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.labDescanso.Dpi = 254.0!
        resources.ApplyResources(Me.labDescanso, "labDescanso")
        Me.labDescanso.Name = "labDescanso"
        Me.labDescanso.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.labDescanso.StylePriority.UseBorders = False
        Me.labDescanso.StylePriority.UseFont = False
        Me.labDescanso.StylePriority.UseTextAlignment = False
        '
        'labDisponibilidad
        '
        Me.labDisponibilidad.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.labDisponibilidad.Dpi = 254.0!
        resources.ApplyResources(Me.labDisponibilidad, "labDisponibilidad")
        Me.labDisponibilidad.Name = "labDisponibilidad"
        Me.labDisponibilidad.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.labDisponibilidad.StylePriority.UseBorders = False
        Me.labDisponibilidad.StylePriority.UseFont = False
        Me.labDisponibilidad.StylePriority.UseTextAlignment = False
        '
        'labTrabajo
        '
        Me.labTrabajo.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.labTrabajo.Dpi = 254.0!
        resources.ApplyResources(Me.labTrabajo, "labTrabajo")
        Me.labTrabajo.Name = "labTrabajo"
        Me.labTrabajo.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.labTrabajo.StylePriority.UseBorders = False
        Me.labTrabajo.StylePriority.UseFont = False
        Me.labTrabajo.StylePriority.UseTextAlignment = False
        '
        'labConduccion
        '
        Me.labConduccion.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.labConduccion.Dpi = 254.0!
        resources.ApplyResources(Me.labConduccion, "labConduccion")
        Me.labConduccion.Name = "labConduccion"
        Me.labConduccion.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.labConduccion.StylePriority.UseBorders = False
        Me.labConduccion.StylePriority.UseFont = False
        Me.labConduccion.StylePriority.UseTextAlignment = False
        '
        'labKms
        '
        Me.labKms.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.labKms.Dpi = 254.0!
        resources.ApplyResources(Me.labKms, "labKms")
        Me.labKms.Name = "labKms"
        Me.labKms.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.labKms.StylePriority.UseBorders = False
        Me.labKms.StylePriority.UseFont = False
        '
        'labFin
        '
        Me.labFin.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.labFin.Dpi = 254.0!
        resources.ApplyResources(Me.labFin, "labFin")
        Me.labFin.Name = "labFin"
        Me.labFin.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.labFin.StylePriority.UseBorders = False
        Me.labFin.StylePriority.UseFont = False
        '
        'labInicio
        '
        Me.labInicio.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.labInicio.Dpi = 254.0!
        resources.ApplyResources(Me.labInicio, "labInicio")
        Me.labInicio.Name = "labInicio"
        Me.labInicio.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.labInicio.StylePriority.UseBorders = False
        Me.labInicio.StylePriority.UseFont = False
        '
        'labFecha
        '
        Me.labFecha.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.labFecha.Dpi = 254.0!
        resources.ApplyResources(Me.labFecha, "labFecha")
        Me.labFecha.Name = "labFecha"
        Me.labFecha.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.labFecha.StylePriority.UseBorders = False
        Me.labFecha.StylePriority.UseFont = False
        '
        'XrPanel2
        '
        resources.ApplyResources(Me.XrPanel2, "XrPanel2")
        Me.XrPanel2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrPanel2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel12, Me.XrLabel10, Me.XrLabel9, Me.XrLabel7, Me.XrLabel1, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6})
        Me.XrPanel2.Dpi = 254.0!
        Me.XrPanel2.Name = "XrPanel2"
        Me.XrPanel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        Me.XrPanel2.StylePriority.UseBorders = False
        '
        'XrLabel12
        '
        Me.XrLabel12.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel12, "XrLabel12")
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        '
        'XrLabel10
        '
        Me.XrLabel10.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel10, "XrLabel10")
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        '
        'XrLabel9
        '
        Me.XrLabel9.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel9, "XrLabel9")
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        '
        'XrLabel7
        '
        Me.XrLabel7.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel7, "XrLabel7")
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel7.StylePriority.UseFont = False
        '
        'XrLabel1
        '
        Me.XrLabel1.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel1, "XrLabel1")
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel1.StylePriority.UseFont = False
        '
        'XrLabel4
        '
        Me.XrLabel4.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel4, "XrLabel4")
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel4.StylePriority.UseFont = False
        '
        'XrLabel5
        '
        Me.XrLabel5.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel5, "XrLabel5")
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        '
        'XrLabel6
        '
        Me.XrLabel6.Dpi = 254.0!
        resources.ApplyResources(Me.XrLabel6, "XrLabel6")
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel6.StylePriority.UseFont = False
        '
        'XrPanel10
        '
        resources.ApplyResources(Me.XrPanel10, "XrPanel10")
        Me.XrPanel10.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.labTitulo})
        Me.XrPanel10.Dpi = 254.0!
        Me.XrPanel10.Name = "XrPanel10"
        Me.XrPanel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        '
        'labTitulo
        '
        Me.labTitulo.CanGrow = False
        Me.labTitulo.Dpi = 254.0!
        resources.ApplyResources(Me.labTitulo, "labTitulo")
        Me.labTitulo.Name = "labTitulo"
        Me.labTitulo.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.labTitulo.StylePriority.UseFont = False
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel24, Me.XrLabel23, Me.imageGrafica, Me.imageDisco})
        Me.ReportFooter.Dpi = 254.0!
        Me.ReportFooter.Height = 1082
        Me.ReportFooter.KeepTogether = True
        Me.ReportFooter.Name = "ReportFooter"
        resources.ApplyResources(Me.ReportFooter, "ReportFooter")
        '
        'XrLabel24
        '
        resources.ApplyResources(Me.XrLabel24, "XrLabel24")
        Me.XrLabel24.Dpi = 254.0!
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel24.StylePriority.UseBackColor = False
        Me.XrLabel24.StylePriority.UseFont = False
        '
        'XrLabel23
        '
        resources.ApplyResources(Me.XrLabel23, "XrLabel23")
        Me.XrLabel23.Dpi = 254.0!
        Me.XrLabel23.Name = "XrLabel23"
        Me.XrLabel23.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel23.StylePriority.UseBackColor = False
        Me.XrLabel23.StylePriority.UseFont = False
        '
        'bindingSourceActivitat
        '
        Me.bindingSourceActivitat.DataSource = GetType(Obrator.Activitat)
        '
        'repAnalisisDisco
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageFooter, Me.ReportHeader, Me.ReportFooter})
        Me.DataSource = Me.bindingSourceActivitat
        Me.Dpi = 254.0!
        Me.ExportOptions.Csv.EncodingType = CType(resources.GetObject("repAnalisisDisco.ExportOptions.Csv.EncodingType"), DevExpress.XtraPrinting.EncodingType)
        Me.ExportOptions.Html.CharacterSet = resources.GetString("repAnalisisDisco.ExportOptions.Html.CharacterSet")
        Me.ExportOptions.Html.Title = resources.GetString("repAnalisisDisco.ExportOptions.Html.Title")
        Me.ExportOptions.Mht.CharacterSet = resources.GetString("repAnalisisDisco.ExportOptions.Mht.CharacterSet")
        Me.ExportOptions.Mht.Title = resources.GetString("repAnalisisDisco.ExportOptions.Mht.Title")
        Me.ExportOptions.Pdf.DocumentOptions.Application = resources.GetString("repAnalisisDisco.ExportOptions.Pdf.DocumentOptions.Application")
        Me.ExportOptions.Pdf.DocumentOptions.Author = resources.GetString("repAnalisisDisco.ExportOptions.Pdf.DocumentOptions.Author")
        Me.ExportOptions.Pdf.DocumentOptions.Keywords = resources.GetString("repAnalisisDisco.ExportOptions.Pdf.DocumentOptions.Keywords")
        Me.ExportOptions.Pdf.DocumentOptions.Subject = resources.GetString("repAnalisisDisco.ExportOptions.Pdf.DocumentOptions.Subject")
        Me.ExportOptions.Pdf.DocumentOptions.Title = resources.GetString("repAnalisisDisco.ExportOptions.Pdf.DocumentOptions.Title")
        Me.ExportOptions.Text.EncodingType = CType(resources.GetObject("repAnalisisDisco.ExportOptions.Text.EncodingType"), DevExpress.XtraPrinting.EncodingType)
        Me.ExportOptions.Xls.SheetName = resources.GetString("repAnalisisDisco.ExportOptions.Xls.SheetName")
        Me.ExportOptions.Xlsx.SheetName = resources.GetString("repAnalisisDisco.ExportOptions.Xlsx.SheetName")
        Me.PageHeight = 2969
        Me.PageWidth = 2101
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter
        Me.Version = "8.2"
        resources.ApplyResources(Me, "$this")
        CType(Me.bindingSourceActivitat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents imageDisco As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents imageGrafica As DevExpress.XtraReports.UI.XRPictureBox
    Public WithEvents XrPanel1 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Public WithEvents XrPanel10 As DevExpress.XtraReports.UI.XRPanel
    Public WithEvents labTitulo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel23 As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents XrPanel11 As DevExpress.XtraReports.UI.XRPanel
    Public WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Public WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPanel3 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents labDescanso As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents labDisponibilidad As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents labTrabajo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents labConduccion As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents labKms As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents labFin As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents labInicio As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents labFecha As DevExpress.XtraReports.UI.XRLabel
    Public WithEvents XrPanel2 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents bindingSourceActivitat As System.Windows.Forms.BindingSource
End Class
