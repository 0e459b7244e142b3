Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repHistoricoRevisiones
        Inherits repBase

        Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
        Friend WithEvents lblTitulo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto1 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto3 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto4 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto5 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents lblVehiculo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTipoRevision As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFechaUltimaRevision As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblKmsUltimaRevision As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblObservaciones As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Name = "repHistoricoRevisiones"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloHistoricoRevisiones)
            Me.PageHeader.Name = "PageHeader"
            Me.lblTexto1 = Titulo("lblTexto1", resReports.Matricula, 0, 40, 120, 30)
            Me.lblTexto2 = Titulo("lblTexto2", resReports.TipoRevision, 120, 40, 160, 30)
            Me.lblTexto3 = Titulo("lblTexto3", resReports.FechaUltima, 280, 40, 100, 30)
            Me.lblTexto4 = Titulo("lblTexto4", resReports.KmsUltima, 380, 40, 90, 30)
            Me.lblTexto4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto5 = Titulo("lblTexto5", resReports.Observaciones, 470, 40, 237, 30)
            Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto1, Me.lblTexto2, Me.lblTexto3, Me.lblTexto4, Me.lblTexto5})
            Me.PageHeader.Height = 72
            'Detail
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand
            Me.Detail.Name = "Detail"
            Me.lblVehiculo = Campo("lblVehiculo", 0, 0, 120)
            Me.lblTipoRevision = Campo("lblTipoRevision", 120, 0, 160)
            Me.lblFechaUltimaRevision = Campo("lblFechaUltimaRevision", 280, 0, 100, "FechaUltimaRevision", "{0:dd/MM/yyyy}")
            Me.lblKmsUltimaRevision = Campo("lblKmsUltimaRevision", 380, 0, 90, "KmsUltimaRevision", Nothing)
            Me.lblKmsUltimaRevision.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblObservaciones = Campo("lblObservaciones", 470, 0, 237, "Observaciones", Nothing)
            Me.lblObservaciones.CanGrow = True
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblVehiculo, Me.lblTipoRevision, Me.lblFechaUltimaRevision, Me.lblKmsUltimaRevision, Me.lblObservaciones})
            Me.Detail.Height = 18
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.Detail, Me.PageFooter})
        End Sub

    End Class

End Namespace
