Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repIncidencies
        Inherits repBase

        Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
        Friend WithEvents lblTitulo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupHeaderConductorMain As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents lblTexto1 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblConductor As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupHeaderVehiculoMain As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents lblTexto2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblMatricula As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupHeaderConductorSub As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents lblTexto3 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblConductor2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto4 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto5 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto6 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto7 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto8 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto9 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupHeaderVehiculoSub As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents lblTexto10 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblMatricula2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto11 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto12 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto13 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto14 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto15 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto16 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents lblDataIncidencia As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblHoraInici As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblHoraFi As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblDescripcio As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblVelocitatMaxima As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblVelocitatMitje As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Name = "repIncidencies"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloIncidencies)
            Me.PageHeader.Name = "PageHeader"
            'GroupHeaderConductorMain
            Me.GroupHeaderConductorMain = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupHeaderConductorMain.Name = "GroupHeaderConductorMain"
            Me.lblTexto1 = Etiqueta("lblTexto1", resReports.Conductor, 0, 2, 90, 18, FuenteCabecera)
            Me.lblConductor = Campo("lblConductor", 90, 2, 617, Nothing, Nothing, FuenteCabecera)
            Me.GroupHeaderConductorMain.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto1, Me.lblConductor})
            Me.GroupHeaderConductorMain.Height = 24
            Me.GroupHeaderConductorMain.Level = 3
            Me.GroupHeaderConductorMain.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("ConductorAndExternalCodeD", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            'GroupHeaderVehiculoMain
            Me.GroupHeaderVehiculoMain = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupHeaderVehiculoMain.Name = "GroupHeaderVehiculoMain"
            Me.lblTexto2 = Etiqueta("lblTexto2", resReports.Matricula, 0, 2, 90, 18, FuenteCabecera)
            Me.lblMatricula = Campo("lblMatricula", 90, 2, 617, Nothing, Nothing, FuenteCabecera)
            Me.GroupHeaderVehiculoMain.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto2, Me.lblMatricula})
            Me.GroupHeaderVehiculoMain.Height = 24
            Me.GroupHeaderVehiculoMain.Level = 2
            Me.GroupHeaderVehiculoMain.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("MatriculaAndExternalCodeV", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            'GroupHeaderConductorSub
            Me.GroupHeaderConductorSub = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupHeaderConductorSub.Name = "GroupHeaderConductorSub"
            Me.lblTexto3 = Etiqueta("lblTexto3", resReports.Conductor, 20, 2, 90, 18)
            Me.lblConductor2 = Campo("lblConductor2", 110, 2, 597)
            Me.lblTexto4 = Titulo("lblTexto4", resReports.Fecha, 0, 24, 90, 30)
            Me.lblTexto5 = Titulo("lblTexto5", resReports.HoraInicio, 90, 24, 70, 30)
            Me.lblTexto6 = Titulo("lblTexto6", resReports.HoraFin, 160, 24, 70, 30)
            Me.lblTexto7 = Titulo("lblTexto7", resReports.Descripcion, 230, 24, 337, 30)
            Me.lblTexto8 = Titulo("lblTexto8", resReports.VelMaxima, 567, 24, 70, 30)
            Me.lblTexto8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto9 = Titulo("lblTexto9", resReports.VelMedia, 637, 24, 70, 30)
            Me.lblTexto9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.GroupHeaderConductorSub.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto3, Me.lblConductor2, Me.lblTexto4, Me.lblTexto5, Me.lblTexto6, Me.lblTexto7, Me.lblTexto8, Me.lblTexto9})
            Me.GroupHeaderConductorSub.Height = 56
            Me.GroupHeaderConductorSub.Level = 1
            Me.GroupHeaderConductorSub.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("ConductorAndExternalCodeD", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            'GroupHeaderVehiculoSub
            Me.GroupHeaderVehiculoSub = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupHeaderVehiculoSub.Name = "GroupHeaderVehiculoSub"
            Me.lblTexto10 = Etiqueta("lblTexto10", resReports.Matricula, 20, 2, 90, 18)
            Me.lblMatricula2 = Campo("lblMatricula2", 110, 2, 597)
            Me.lblTexto11 = Titulo("lblTexto11", resReports.Fecha, 0, 24, 90, 30)
            Me.lblTexto12 = Titulo("lblTexto12", resReports.HoraInicio, 90, 24, 70, 30)
            Me.lblTexto13 = Titulo("lblTexto13", resReports.HoraFin, 160, 24, 70, 30)
            Me.lblTexto14 = Titulo("lblTexto14", resReports.Descripcion, 230, 24, 337, 30)
            Me.lblTexto15 = Titulo("lblTexto15", resReports.VelMaxima, 567, 24, 70, 30)
            Me.lblTexto15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto16 = Titulo("lblTexto16", resReports.VelMedia, 637, 24, 70, 30)
            Me.lblTexto16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.GroupHeaderVehiculoSub.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto10, Me.lblMatricula2, Me.lblTexto11, Me.lblTexto12, Me.lblTexto13, Me.lblTexto14, Me.lblTexto15, Me.lblTexto16})
            Me.GroupHeaderVehiculoSub.Height = 56
            Me.GroupHeaderVehiculoSub.Level = 0
            Me.GroupHeaderVehiculoSub.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("MatriculaAndExternalCodeV", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            'Detail
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand
            Me.Detail.Name = "Detail"
            Me.lblDataIncidencia = Campo("lblDataIncidencia", 0, 0, 90)
            Me.lblHoraInici = Campo("lblHoraInici", 90, 0, 70)
            Me.lblHoraFi = Campo("lblHoraFi", 160, 0, 70)
            Me.lblDescripcio = Campo("lblDescripcio", 230, 0, 337)
            Me.lblDescripcio.CanGrow = True
            Me.lblVelocitatMaxima = Campo("lblVelocitatMaxima", 567, 0, 70)
            Me.lblVelocitatMaxima.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblVelocitatMitje = Campo("lblVelocitatMitje", 637, 0, 70)
            Me.lblVelocitatMitje.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.XrLabel17 = Campo("XrLabel17", 0, 0, 10)
            Me.XrLabel17.Visible = False
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblDataIncidencia, Me.lblHoraInici, Me.lblHoraFi, Me.lblDescripcio, Me.lblVelocitatMaxima, Me.lblVelocitatMitje, Me.XrLabel17})
            Me.Detail.Height = 18
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.GroupHeaderConductorMain, Me.GroupHeaderVehiculoMain, Me.GroupHeaderConductorSub, Me.GroupHeaderVehiculoSub, Me.Detail, Me.PageFooter})
        End Sub

    End Class

End Namespace
