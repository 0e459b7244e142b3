Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repHoresTreballEfectives
        Inherits repBase

        Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
        Friend WithEvents lblTitulo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupHeader As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents GroupConductor As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents lblTexto1 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFlota As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblCIF As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto3 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblWorkplace As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto4 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblCCC As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto5 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblConductor As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto6 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblNIFXof As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto7 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblAfiliacio As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto8 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblAnyMes As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto9 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto10 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto11 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto12 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents lblData As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dBeginTime As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dEndTime As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotal As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupFooter As DevExpress.XtraReports.UI.GroupFooterBand
        Friend WithEvents lblTexto13 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTotalMes As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Name = "repHoresTreballEfectives"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloHoresTreballEfectives)
            Me.PageHeader.Name = "PageHeader"
            'GroupHeader
            Me.GroupHeader = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupHeader.Name = "GroupHeader"
            Me.GroupHeader.Height = 2
            Me.GroupHeader.Level = 1
            Me.GroupHeader.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("FlotaNom", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            Me.GroupHeader.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("Conductor", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            Me.GroupHeader.Visible = False
            'GroupConductor
            Me.GroupConductor = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupConductor.Name = "GroupConductor"
            Me.lblTexto1 = Etiqueta("lblTexto1", resReports.Empresa, 0, 4, 110, 18, FuenteCabecera)
            Me.lblFlota = Campo("lblFlota", 110, 4, 300)
            Me.lblTexto2 = Etiqueta("lblTexto2", resReports.CIF, 420, 4, 60, 18)
            Me.lblCIF = Campo("lblCIF", 480, 4, 227)
            Me.lblTexto3 = Etiqueta("lblTexto3", resReports.CentroTrabajo, 0, 24, 110, 18)
            Me.lblWorkplace = Campo("lblWorkplace", 110, 24, 300)
            Me.lblTexto4 = Etiqueta("lblTexto4", resReports.CCC, 420, 24, 60, 18)
            Me.lblCCC = Campo("lblCCC", 480, 24, 227)
            Me.lblTexto5 = Etiqueta("lblTexto5", resReports.Conductor, 0, 48, 110, 18, FuenteCabecera)
            Me.lblConductor = Campo("lblConductor", 110, 48, 300, Nothing, Nothing, FuenteCabecera)
            Me.lblTexto6 = Etiqueta("lblTexto6", resReports.NIF, 420, 48, 60, 18)
            Me.lblNIFXof = Campo("lblNIFXof", 480, 48, 227)
            Me.lblTexto7 = Etiqueta("lblTexto7", resReports.Afiliacion, 0, 68, 110, 18)
            Me.lblAfiliacio = Campo("lblAfiliacio", 110, 68, 300)
            Me.lblTexto8 = Etiqueta("lblTexto8", resReports.Mes, 420, 68, 60, 18)
            Me.lblAnyMes = Campo("lblAnyMes", 480, 68, 227, Nothing, Nothing, FuenteCabecera)
            Me.lblTexto9 = Titulo("lblTexto9", resReports.Fecha, 0, 92, 250, 30)
            Me.lblTexto10 = Titulo("lblTexto10", resReports.HoraInicio, 250, 92, 150, 30)
            Me.lblTexto11 = Titulo("lblTexto11", resReports.HoraFin, 400, 92, 150, 30)
            Me.lblTexto12 = Titulo("lblTexto12", resReports.Total, 550, 92, 157, 30)
            Me.lblTexto12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.GroupConductor.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto1, Me.lblFlota, Me.lblTexto2, Me.lblCIF, Me.lblTexto3, Me.lblWorkplace, Me.lblTexto4, Me.lblCCC, Me.lblTexto5, Me.lblConductor, Me.lblTexto6, Me.lblNIFXof, Me.lblTexto7, Me.lblAfiliacio, Me.lblTexto8, Me.lblAnyMes, Me.lblTexto9, Me.lblTexto10, Me.lblTexto11, Me.lblTexto12})
            Me.GroupConductor.Height = 124
            Me.GroupConductor.Level = 0
            Me.GroupConductor.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("FlotaConductorAndAnyMes", DevExpress.XtraReports.UI.XRColumnSortOrder.None))
            Me.GroupConductor.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
            'Detail
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand
            Me.Detail.Name = "Detail"
            Me.lblData = Campo("lblData", 0, 0, 250)
            Me.dBeginTime = Campo("dBeginTime", 250, 0, 150)
            Me.dEndTime = Campo("dEndTime", 400, 0, 150)
            Me.dTotal = Campo("dTotal", 550, 0, 157)
            Me.dTotal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblData, Me.dBeginTime, Me.dEndTime, Me.dTotal})
            Me.Detail.Height = 18
            'GroupFooter
            Me.GroupFooter = New DevExpress.XtraReports.UI.GroupFooterBand
            Me.GroupFooter.Name = "GroupFooter"
            Me.lblTexto13 = Etiqueta("lblTexto13", resReports.TotalMes, 0, 2, 550, 18, FuenteCabecera)
            Me.lblTotalMes = Sumario("lblTotalMes", 550, 2, 157, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.lblTotalMes.Summary.FormatString = resReports.FormatoMinutos
            Me.GroupFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto13, Me.lblTotalMes})
            Me.GroupFooter.Height = 24
            Me.GroupFooter.Level = 0
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.GroupHeader, Me.GroupConductor, Me.Detail, Me.GroupFooter, Me.PageFooter})
        End Sub

    End Class

End Namespace
