Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repKmsAnuales
        Inherits repBase

        Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
        Friend WithEvents lblTitulo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Grup As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents LabelGrupAny As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents LabelGrupFlota As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto1 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto3 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto4 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto5 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto6 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents Matricula As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents DataIni As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents DataFi As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents BeginKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents EndKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Total As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Name = "repKmsAnuales"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloKmsAnuales)
            Me.PageHeader.Name = "PageHeader"
            'Grup
            Me.Grup = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.Grup.Name = "Grup"
            Me.LabelGrupAny = Campo("LabelGrupAny", 0, 2, 200, Nothing, Nothing, FuenteCabecera)
            Me.LabelGrupFlota = Campo("LabelGrupFlota", 200, 2, 507, Nothing, Nothing, FuenteCabecera)
            Me.lblTexto1 = Titulo("lblTexto1", resReports.Matricula, 0, 24, 150, 30)
            Me.lblTexto2 = Titulo("lblTexto2", resReports.DesdeFecha, 150, 24, 120, 30)
            Me.lblTexto3 = Titulo("lblTexto3", resReports.HastaFecha, 270, 24, 120, 30)
            Me.lblTexto4 = Titulo("lblTexto4", resReports.KmInicio, 390, 24, 100, 30)
            Me.lblTexto4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto5 = Titulo("lblTexto5", resReports.KmFin, 490, 24, 100, 30)
            Me.lblTexto5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto6 = Titulo("lblTexto6", resReports.KmTotal, 590, 24, 117, 30)
            Me.lblTexto6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.Grup.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LabelGrupAny, Me.LabelGrupFlota, Me.lblTexto1, Me.lblTexto2, Me.lblTexto3, Me.lblTexto4, Me.lblTexto5, Me.lblTexto6})
            Me.Grup.Height = 56
            Me.Grup.Level = 0
            'Detail
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand
            Me.Detail.Name = "Detail"
            Me.Matricula = Campo("Matricula", 0, 0, 150)
            Me.DataIni = Campo("DataIni", 150, 0, 120)
            Me.DataFi = Campo("DataFi", 270, 0, 120)
            Me.BeginKms = Campo("BeginKms", 390, 0, 100)
            Me.BeginKms.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.EndKms = Campo("EndKms", 490, 0, 100)
            Me.EndKms.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.Total = Campo("Total", 590, 0, 117)
            Me.Total.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Matricula, Me.DataIni, Me.DataFi, Me.BeginKms, Me.EndKms, Me.Total})
            Me.Detail.Height = 18
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.Grup, Me.Detail, Me.PageFooter})
        End Sub

    End Class

End Namespace
