Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repKmsPerConductor
        Inherits repBase

        Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
        Friend WithEvents lblTitulo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupFlota As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents lblFlotaGrup As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupConductor As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents lblTexto1 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblConductor As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFlota As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto3 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto4 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto5 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto6 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto7 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto8 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto9 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto10 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupHeader As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents txtSetmana As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblSetmana As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblMonth As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblYear As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblDay As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents lblDia As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblMatricula As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents xBKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents xBNation As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents xEKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents xENation As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblKmsDriver As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblKmsCodriver As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupFooter As DevExpress.XtraReports.UI.GroupFooterBand
        Friend WithEvents lblTexto11 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalKmsCodriver As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupFooterConductor As DevExpress.XtraReports.UI.GroupFooterBand
        Friend WithEvents lblTexto12 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFKmsCodriver As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Name = "repKmsPerConductor"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloKmsPerConductor)
            Me.PageHeader.Name = "PageHeader"
            'GroupFlota
            Me.GroupFlota = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupFlota.Name = "GroupFlota"
            Me.lblFlotaGrup = Campo("lblFlotaGrup", 0, 2, 707, Nothing, Nothing, FuenteCabecera)
            Me.GroupFlota.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblFlotaGrup})
            Me.GroupFlota.Height = 24
            Me.GroupFlota.Level = 2
            Me.GroupFlota.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Flota", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            'GroupConductor
            Me.GroupConductor = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupConductor.Name = "GroupConductor"
            Me.lblTexto1 = Etiqueta("lblTexto1", resReports.Conductor, 0, 2, 90, 18, FuenteCabecera)
            Me.lblConductor = Campo("lblConductor", 90, 2, 350, Nothing, Nothing, FuenteCabecera)
            Me.lblTexto2 = Etiqueta("lblTexto2", resReports.Flota, 450, 2, 60, 18)
            Me.lblFlota = Campo("lblFlota", 510, 2, 197)
            Me.lblTexto3 = Titulo("lblTexto3", resReports.Dia, 0, 24, 100, 30)
            Me.lblTexto4 = Titulo("lblTexto4", resReports.Matricula, 100, 24, 100, 30)
            Me.lblTexto5 = Titulo("lblTexto5", resReports.KmInicio, 200, 24, 80, 30)
            Me.lblTexto5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto6 = Titulo("lblTexto6", resReports.PaisIni, 280, 24, 60, 30)
            Me.lblTexto7 = Titulo("lblTexto7", resReports.KmFin, 340, 24, 80, 30)
            Me.lblTexto7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto8 = Titulo("lblTexto8", resReports.PaisFin, 420, 24, 60, 30)
            Me.lblTexto9 = Titulo("lblTexto9", resReports.KmConductor, 480, 24, 110, 30)
            Me.lblTexto9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto10 = Titulo("lblTexto10", resReports.KmSegundoConductor, 590, 24, 117, 30)
            Me.lblTexto10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.GroupConductor.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto1, Me.lblConductor, Me.lblTexto2, Me.lblFlota, Me.lblTexto3, Me.lblTexto4, Me.lblTexto5, Me.lblTexto6, Me.lblTexto7, Me.lblTexto8, Me.lblTexto9, Me.lblTexto10})
            Me.GroupConductor.Height = 56
            Me.GroupConductor.Level = 1
            Me.GroupConductor.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Conductor", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            'GroupHeader
            Me.GroupHeader = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupHeader.Name = "GroupHeader"
            Me.txtSetmana = Etiqueta("txtSetmana", resReports.Semana, 0, 2, 60, 18, FuenteCabecera)
            Me.lblSetmana = Campo("lblSetmana", 60, 2, 200, Nothing, Nothing, FuenteCabecera)
            Me.lblMonth = Campo("lblMonth", 0, 2, 260, Nothing, Nothing, FuenteCabecera)
            Me.lblYear = Campo("lblYear", 0, 2, 260, Nothing, Nothing, FuenteCabecera)
            Me.lblDay = Campo("lblDay", 0, 2, 260, Nothing, Nothing, FuenteCabecera)
            Me.GroupHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.txtSetmana, Me.lblSetmana, Me.lblMonth, Me.lblYear, Me.lblDay})
            Me.GroupHeader.Height = 22
            Me.GroupHeader.Level = 0
            'Detail
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand
            Me.Detail.Name = "Detail"
            Me.lblDia = Campo("lblDia", 0, 0, 100)
            Me.lblMatricula = Campo("lblMatricula", 100, 0, 100)
            Me.xBKms = Campo("xBKms", 200, 0, 80)
            Me.xBKms.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.xBNation = Campo("xBNation", 280, 0, 60)
            Me.xEKms = Campo("xEKms", 340, 0, 80)
            Me.xEKms.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.xENation = Campo("xENation", 420, 0, 60)
            Me.lblKmsDriver = Campo("lblKmsDriver", 480, 0, 110)
            Me.lblKmsDriver.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblKmsCodriver = Campo("lblKmsCodriver", 590, 0, 117)
            Me.lblKmsCodriver.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblDia, Me.lblMatricula, Me.xBKms, Me.xBNation, Me.xEKms, Me.xENation, Me.lblKmsDriver, Me.lblKmsCodriver})
            Me.Detail.Height = 18
            'GroupFooter
            Me.GroupFooter = New DevExpress.XtraReports.UI.GroupFooterBand
            Me.GroupFooter.Name = "GroupFooter"
            Me.lblTexto11 = Etiqueta("lblTexto11", resReports.TotalSemana, 0, 2, 480, 18, FuenteCabecera)
            Me.TotalKms = Sumario("TotalKms", 480, 2, 110, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.TotalKmsCodriver = Sumario("TotalKmsCodriver", 590, 2, 117, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.GroupFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto11, Me.TotalKms, Me.TotalKmsCodriver})
            Me.GroupFooter.Height = 22
            Me.GroupFooter.Level = 0
            'GroupFooterConductor
            Me.GroupFooterConductor = New DevExpress.XtraReports.UI.GroupFooterBand
            Me.GroupFooterConductor.Name = "GroupFooterConductor"
            Me.lblTexto12 = Etiqueta("lblTexto12", resReports.TotalConductor, 0, 2, 480, 18, FuenteCabecera)
            Me.XOFKms = Sumario("XOFKms", 480, 2, 110, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFKmsCodriver = Sumario("XOFKmsCodriver", 590, 2, 117, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.GroupFooterConductor.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto12, Me.XOFKms, Me.XOFKmsCodriver})
            Me.GroupFooterConductor.Height = 26
            Me.GroupFooterConductor.Level = 1
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.GroupFlota, Me.GroupConductor, Me.GroupHeader, Me.Detail, Me.GroupFooter, Me.GroupFooterConductor, Me.PageFooter})
        End Sub

    End Class

End Namespace
