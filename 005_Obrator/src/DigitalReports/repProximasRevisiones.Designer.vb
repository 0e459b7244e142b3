Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repProximasRevisiones
        Inherits repBase

        Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
        Friend WithEvents lblTitulo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto1 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto3 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto4 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto5 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto6 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto7 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto8 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto9 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto10 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents lblVehiculo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblModelo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTipoRevision As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFechaUltimaRevision As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblKmsUltimaRevision As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFechaProximaRevision As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblKmsProximaRevision As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFechaPreaviso As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblKmsPreaviso As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblKmActual As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Landscape = True
            Me.Name = "repProximasRevisiones"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloProximasRevisiones)
            Me.PageHeader.Name = "PageHeader"
            Me.lblTexto1 = Titulo("lblTexto1", resReports.Matricula, 0, 40, 110, 30)
            Me.lblTexto2 = Titulo("lblTexto2", resReports.Modelo, 110, 40, 130, 30)
            Me.lblTexto3 = Titulo("lblTexto3", resReports.TipoRevision, 240, 40, 150, 30)
            Me.lblTexto4 = Titulo("lblTexto4", resReports.FechaUltima, 390, 40, 90, 30)
            Me.lblTexto5 = Titulo("lblTexto5", resReports.KmsUltima, 480, 40, 80, 30)
            Me.lblTexto5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto6 = Titulo("lblTexto6", resReports.FechaProxima, 560, 40, 90, 30)
            Me.lblTexto7 = Titulo("lblTexto7", resReports.KmsProxima, 650, 40, 80, 30)
            Me.lblTexto7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto8 = Titulo("lblTexto8", resReports.FechaPreaviso, 730, 40, 90, 30)
            Me.lblTexto9 = Titulo("lblTexto9", resReports.KmsPreaviso, 820, 40, 80, 30)
            Me.lblTexto9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto10 = Titulo("lblTexto10", resReports.KmActual, 900, 40, 149, 30)
            Me.lblTexto10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto1, Me.lblTexto2, Me.lblTexto3, Me.lblTexto4, Me.lblTexto5, Me.lblTexto6, Me.lblTexto7, Me.lblTexto8, Me.lblTexto9, Me.lblTexto10})
            Me.PageHeader.Height = 72
            'Detail
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand
            Me.Detail.Name = "Detail"
            Me.lblVehiculo = Campo("lblVehiculo", 0, 0, 110)
            Me.lblModelo = Campo("lblModelo", 110, 0, 130)
            Me.lblTipoRevision = Campo("lblTipoRevision", 240, 0, 150)
            Me.lblFechaUltimaRevision = Campo("lblFechaUltimaRevision", 390, 0, 90, "FechaUltimaRevision", "{0:dd/MM/yyyy}")
            Me.lblKmsUltimaRevision = Campo("lblKmsUltimaRevision", 480, 0, 80, "KmsUltimaRevision", Nothing)
            Me.lblKmsUltimaRevision.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblFechaProximaRevision = Campo("lblFechaProximaRevision", 560, 0, 90)
            Me.lblKmsProximaRevision = Campo("lblKmsProximaRevision", 650, 0, 80)
            Me.lblKmsProximaRevision.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblFechaPreaviso = Campo("lblFechaPreaviso", 730, 0, 90)
            Me.lblKmsPreaviso = Campo("lblKmsPreaviso", 820, 0, 80)
            Me.lblKmsPreaviso.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblKmActual = Campo("lblKmActual", 900, 0, 149)
            Me.lblKmActual.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblVehiculo, Me.lblModelo, Me.lblTipoRevision, Me.lblFechaUltimaRevision, Me.lblKmsUltimaRevision, Me.lblFechaProximaRevision, Me.lblKmsProximaRevision, Me.lblFechaPreaviso, Me.lblKmsPreaviso, Me.lblKmActual})
            Me.Detail.Height = 18
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.Detail, Me.PageFooter})
        End Sub

    End Class

End Namespace
