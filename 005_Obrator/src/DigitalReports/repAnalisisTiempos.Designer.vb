Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repAnalisisTiempos
        Inherits repBase

        Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
        Friend WithEvents lblTitulo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupConductor As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents lblTexto1 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblConductor As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblCardNumber As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto3 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblCountryXof As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupConductorSemana As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents lblTexto4 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblSetmana As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto5 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto6 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto7 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto8 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto9 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto10 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto11 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto12 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto13 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto14 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto15 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto16 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto17 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto18 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto19 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto20 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto21 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto22 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto23 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto24 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto25 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto26 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents dBeginTime As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dEndTime As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dHP As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dCond As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dCondP As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTrab As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTrabP As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dDisp As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dDispP As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTP As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTPD As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dHNP As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dCondLost As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dMaxC As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTPC As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTUC As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTNP As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dFechaLimite As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dHoresPerPausa As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTDD As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTiempoCondExtDiariaNoRealizada As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTNPTotal As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupFooter As DevExpress.XtraReports.UI.GroupFooterBand
        Friend WithEvents lblTexto27 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dHPSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dCondSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTrabSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dDispSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTPSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTPDSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dHNPSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dCondLostSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTPCSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTUCSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTNPSem As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Landscape = True
            Me.Name = "repAnalisisTiempos"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloAnalisisTiempos)
            Me.PageHeader.Name = "PageHeader"
            'GroupConductor
            Me.GroupConductor = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupConductor.Name = "GroupConductor"
            Me.lblTexto1 = Etiqueta("lblTexto1", resReports.Conductor, 0, 4, 90, 18, FuenteCabecera)
            Me.lblConductor = Campo("lblConductor", 90, 4, 400, Nothing, Nothing, FuenteCabecera)
            Me.lblTexto2 = Etiqueta("lblTexto2", resReports.NumTarjeta, 500, 4, 80, 18)
            Me.lblCardNumber = Campo("lblCardNumber", 580, 4, 180)
            Me.lblTexto3 = Etiqueta("lblTexto3", resReports.Pais, 770, 4, 50, 18)
            Me.lblCountryXof = Campo("lblCountryXof", 820, 4, 200)
            Me.GroupConductor.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto1, Me.lblConductor, Me.lblTexto2, Me.lblCardNumber, Me.lblTexto3, Me.lblCountryXof})
            Me.GroupConductor.Height = 26
            Me.GroupConductor.Level = 1
            Me.GroupConductor.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("ConductorCodi", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            'GroupConductorSemana
            Me.GroupConductorSemana = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupConductorSemana.Name = "GroupConductorSemana"
            Me.lblTexto4 = Etiqueta("lblTexto4", resReports.Semana, 0, 2, 60, 18, FuenteCabecera)
            Me.lblSetmana = Campo("lblSetmana", 60, 2, 400, Nothing, Nothing, FuenteCabecera)
            Me.lblTexto5 = Titulo("lblTexto5", resReports.FechaInicio, 0, 24, 70, 30)
            Me.lblTexto5.Font = FuentePequena
            Me.lblTexto6 = Titulo("lblTexto6", resReports.FechaFin, 70, 24, 70, 30)
            Me.lblTexto6.Font = FuentePequena
            Me.lblTexto7 = Titulo("lblTexto7", resReports.Jornada, 140, 24, 45, 30)
            Me.lblTexto7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto7.Font = FuentePequena
            Me.lblTexto8 = Titulo("lblTexto8", resReports.Cond, 185, 24, 45, 30)
            Me.lblTexto8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto8.Font = FuentePequena
            Me.lblTexto9 = Titulo("lblTexto9", resReports.PorcCond, 230, 24, 45, 30)
            Me.lblTexto9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto9.Font = FuentePequena
            Me.lblTexto10 = Titulo("lblTexto10", resReports.Trab, 275, 24, 45, 30)
            Me.lblTexto10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto10.Font = FuentePequena
            Me.lblTexto11 = Titulo("lblTexto11", resReports.PorcTrab, 320, 24, 45, 30)
            Me.lblTexto11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto11.Font = FuentePequena
            Me.lblTexto12 = Titulo("lblTexto12", resReports.Disp, 365, 24, 45, 30)
            Me.lblTexto12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto12.Font = FuentePequena
            Me.lblTexto13 = Titulo("lblTexto13", resReports.PorcDisp, 410, 24, 45, 30)
            Me.lblTexto13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto13.Font = FuentePequena
            Me.lblTexto14 = Titulo("lblTexto14", resReports.TProductivo, 455, 24, 45, 30)
            Me.lblTexto14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto14.Font = FuentePequena
            Me.lblTexto15 = Titulo("lblTexto15", resReports.TNoAprovechado, 500, 24, 45, 30)
            Me.lblTexto15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto15.Font = FuentePequena
            Me.lblTexto16 = Titulo("lblTexto16", resReports.HorasMuertas, 545, 24, 45, 30)
            Me.lblTexto16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto16.Font = FuentePequena
            Me.lblTexto17 = Titulo("lblTexto17", resReports.CondPerdida, 590, 24, 45, 30)
            Me.lblTexto17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto17.Font = FuentePequena
            Me.lblTexto18 = Titulo("lblTexto18", resReports.MaxCond, 635, 24, 45, 30)
            Me.lblTexto18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto18.Font = FuentePequena
            Me.lblTexto19 = Titulo("lblTexto19", resReports.HastaPrimeraCond, 680, 24, 45, 30)
            Me.lblTexto19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto19.Font = FuentePequena
            Me.lblTexto20 = Titulo("lblTexto20", resReports.DesdeUltimaCond, 725, 24, 45, 30)
            Me.lblTexto20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto20.Font = FuentePequena
            Me.lblTexto21 = Titulo("lblTexto21", resReports.TNoProductivo, 770, 24, 45, 30)
            Me.lblTexto21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto21.Font = FuentePequena
            Me.lblTexto22 = Titulo("lblTexto22", resReports.FinLimite, 815, 24, 45, 30)
            Me.lblTexto22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto22.Font = FuentePequena
            Me.lblTexto23 = Titulo("lblTexto23", resReports.HorasPorPausa, 860, 24, 45, 30)
            Me.lblTexto23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto23.Font = FuentePequena
            Me.lblTexto24 = Titulo("lblTexto24", resReports.DescansoMinimo, 905, 24, 45, 30)
            Me.lblTexto24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto24.Font = FuentePequena
            Me.lblTexto25 = Titulo("lblTexto25", resReports.CondExtNoRealizada, 950, 24, 45, 30)
            Me.lblTexto25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto25.Font = FuentePequena
            Me.lblTexto26 = Titulo("lblTexto26", resReports.TNoProdSemana, 995, 24, 45, 30)
            Me.lblTexto26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto26.Font = FuentePequena
            Me.GroupConductorSemana.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto4, Me.lblSetmana, Me.lblTexto5, Me.lblTexto6, Me.lblTexto7, Me.lblTexto8, Me.lblTexto9, Me.lblTexto10, Me.lblTexto11, Me.lblTexto12, Me.lblTexto13, Me.lblTexto14, Me.lblTexto15, Me.lblTexto16, Me.lblTexto17, Me.lblTexto18, Me.lblTexto19, Me.lblTexto20, Me.lblTexto21, Me.lblTexto22, Me.lblTexto23, Me.lblTexto24, Me.lblTexto25, Me.lblTexto26})
            Me.GroupConductorSemana.Height = 58
            Me.GroupConductorSemana.Level = 0
            'Detail
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand
            Me.Detail.Name = "Detail"
            Me.dBeginTime = Campo("dBeginTime", 0, 0, 70, Nothing, Nothing, FuentePequena)
            Me.dEndTime = Campo("dEndTime", 70, 0, 70, Nothing, Nothing, FuentePequena)
            Me.dHP = Campo("dHP", 140, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dHP.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dCond = Campo("dCond", 185, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dCond.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dCondP = Campo("dCondP", 230, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dCondP.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTrab = Campo("dTrab", 275, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTrab.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTrabP = Campo("dTrabP", 320, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTrabP.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dDisp = Campo("dDisp", 365, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dDisp.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dDispP = Campo("dDispP", 410, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dDispP.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTP = Campo("dTP", 455, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTP.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTPD = Campo("dTPD", 500, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTPD.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dHNP = Campo("dHNP", 545, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dHNP.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dCondLost = Campo("dCondLost", 590, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dCondLost.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dMaxC = Campo("dMaxC", 635, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dMaxC.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTPC = Campo("dTPC", 680, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTPC.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTUC = Campo("dTUC", 725, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTUC.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTNP = Campo("dTNP", 770, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTNP.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dFechaLimite = Campo("dFechaLimite", 815, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dFechaLimite.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dHoresPerPausa = Campo("dHoresPerPausa", 860, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dHoresPerPausa.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTDD = Campo("dTDD", 905, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTDD.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTiempoCondExtDiariaNoRealizada = Campo("dTiempoCondExtDiariaNoRealizada", 950, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTiempoCondExtDiariaNoRealizada.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTNPTotal = Campo("dTNPTotal", 995, 0, 45, Nothing, Nothing, FuentePequena)
            Me.dTNPTotal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.dBeginTime, Me.dEndTime, Me.dHP, Me.dCond, Me.dCondP, Me.dTrab, Me.dTrabP, Me.dDisp, Me.dDispP, Me.dTP, Me.dTPD, Me.dHNP, Me.dCondLost, Me.dMaxC, Me.dTPC, Me.dTUC, Me.dTNP, Me.dFechaLimite, Me.dHoresPerPausa, Me.dTDD, Me.dTiempoCondExtDiariaNoRealizada, Me.dTNPTotal})
            Me.Detail.Height = 16
            'GroupFooter
            Me.GroupFooter = New DevExpress.XtraReports.UI.GroupFooterBand
            Me.GroupFooter.Name = "GroupFooter"
            Me.lblTexto27 = Etiqueta("lblTexto27", resReports.TotalSemana, 0, 2, 140, 18, FuenteCabecera)
            Me.dHPSem = Sumario("dHPSem", 140, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dCondSem = Sumario("dCondSem", 185, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dTrabSem = Sumario("dTrabSem", 275, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dDispSem = Sumario("dDispSem", 365, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dTPSem = Sumario("dTPSem", 455, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dTPDSem = Sumario("dTPDSem", 500, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dHNPSem = Sumario("dHNPSem", 545, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dCondLostSem = Sumario("dCondLostSem", 590, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dTPCSem = Sumario("dTPCSem", 680, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dTUCSem = Sumario("dTUCSem", 725, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.dTNPSem = Sumario("dTNPSem", 770, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group, FuentePequena)
            Me.GroupFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto27, Me.dHPSem, Me.dCondSem, Me.dTrabSem, Me.dDispSem, Me.dTPSem, Me.dTPDSem, Me.dHNPSem, Me.dCondLostSem, Me.dTPCSem, Me.dTUCSem, Me.dTNPSem})
            Me.GroupFooter.Height = 22
            Me.GroupFooter.Level = 0
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.GroupConductor, Me.GroupConductorSemana, Me.Detail, Me.GroupFooter, Me.PageFooter})
        End Sub

    End Class

End Namespace
