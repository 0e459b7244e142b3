Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repResumenTiempos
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
        Friend WithEvents lblTexto4 As DevExpress.XtraReports.UI.XRLabel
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
        Friend WithEvents PanNightTit As DevExpress.XtraReports.UI.XRPanel
        Friend WithEvents GroupHeader As DevExpress.XtraReports.UI.GroupHeaderBand
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents lblData As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dBeginTime As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dEndTime As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblPaisIniDetail As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblPaisFiDetail As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalDrive As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalPause As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalWork As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalAvailable As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalCTD As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalDriveNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalPauseNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalWorkNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalAvailableNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalCTDNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents panNight As DevExpress.XtraReports.UI.XRPanel
        Friend WithEvents dIsSimulateEndDate As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dIsSimulateKmsBegin As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dIsSimulateKmsEnd As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dIdDisk As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents GroupFooter As DevExpress.XtraReports.UI.GroupFooterBand
        Friend WithEvents txtSetmana As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblSetmana As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblMonth As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblBeginTime As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblEndTime As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblPaisIni As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblPaisFi As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblWeekKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekDrive As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekPause As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekWork As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekAvailable As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekCTD As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekDriveNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekPauseNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekWorkNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekAvailableNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekCTDNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents panWeekNightTot As DevExpress.XtraReports.UI.XRPanel
        Friend WithEvents GroupFooterConductor As DevExpress.XtraReports.UI.GroupFooterBand
        Friend WithEvents lblTexto21 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFDrive As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFPause As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFWork As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFAvailable As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFCTD As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFDriveNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFPauseNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFWorkNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFAvailableNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFCTDNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents panTotNightTot As DevExpress.XtraReports.UI.XRPanel
        Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
        Friend WithEvents lblTexto22 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTotalKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalDrive As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalPause As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalWork As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalAvailable As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalCTD As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalDriveNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalPauseNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalWorkNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalAvailableNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalCTDNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents panRepNightTot As DevExpress.XtraReports.UI.XRPanel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Landscape = True
            Me.Name = "repResumenTiempos"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloResumenTiempos)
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
            Me.lblTexto4 = Titulo("lblTexto4", resReports.Fecha, 0, 40, 110, 30)
            Me.lblTexto5 = Titulo("lblTexto5", resReports.FechaInicio, 110, 40, 50, 30)
            Me.lblTexto6 = Titulo("lblTexto6", resReports.FechaFin, 160, 40, 50, 30)
            Me.lblTexto7 = Titulo("lblTexto7", resReports.PaisIni, 210, 40, 45, 30)
            Me.lblTexto8 = Titulo("lblTexto8", resReports.PaisFin, 255, 40, 45, 30)
            Me.lblTexto9 = Titulo("lblTexto9", resReports.Km, 300, 40, 60, 30)
            Me.lblTexto9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto10 = Titulo("lblTexto10", resReports.Cond, 360, 40, 65, 30)
            Me.lblTexto10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto11 = Titulo("lblTexto11", resReports.Pausa, 425, 40, 65, 30)
            Me.lblTexto11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto12 = Titulo("lblTexto12", resReports.Trab, 490, 40, 65, 30)
            Me.lblTexto12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto13 = Titulo("lblTexto13", resReports.Disp, 555, 40, 65, 30)
            Me.lblTexto13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto14 = Titulo("lblTexto14", resReports.CTD, 620, 40, 65, 30)
            Me.lblTexto14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto15 = Etiqueta("lblTexto15", resReports.Nocturno, 0, 0, 345, 18, FuenteCabecera)
            Me.lblTexto16 = Titulo("lblTexto16", resReports.Cond, 0, 18, 69, 30)
            Me.lblTexto16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto17 = Titulo("lblTexto17", resReports.Pausa, 69, 18, 69, 30)
            Me.lblTexto17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto18 = Titulo("lblTexto18", resReports.Trab, 138, 18, 69, 30)
            Me.lblTexto18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto19 = Titulo("lblTexto19", resReports.Disp, 207, 18, 69, 30)
            Me.lblTexto19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto20 = Titulo("lblTexto20", resReports.CTD, 276, 18, 69, 30)
            Me.lblTexto20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.PanNightTit = Panel("PanNightTit", 700, 22, 345, 48, Me.lblTexto15, Me.lblTexto16, Me.lblTexto17, Me.lblTexto18, Me.lblTexto19, Me.lblTexto20)
            Me.GroupConductor.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto1, Me.lblConductor, Me.lblTexto2, Me.lblCardNumber, Me.lblTexto3, Me.lblCountryXof, Me.lblTexto4, Me.lblTexto5, Me.lblTexto6, Me.lblTexto7, Me.lblTexto8, Me.lblTexto9, Me.lblTexto10, Me.lblTexto11, Me.lblTexto12, Me.lblTexto13, Me.lblTexto14, Me.PanNightTit})
            Me.GroupConductor.Height = 72
            Me.GroupConductor.Level = 1
            Me.GroupConductor.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("VisualNameXofAndExternalCode", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending))
            'GroupHeader
            Me.GroupHeader = New DevExpress.XtraReports.UI.GroupHeaderBand
            Me.GroupHeader.Name = "GroupHeader"
            Me.GroupHeader.Height = 2
            Me.GroupHeader.Level = 0
            'Detail
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand
            Me.Detail.Name = "Detail"
            Me.lblData = Campo("lblData", 0, 0, 110)
            Me.dBeginTime = Campo("dBeginTime", 110, 0, 50)
            Me.dEndTime = Campo("dEndTime", 160, 0, 50)
            Me.lblPaisIniDetail = Campo("lblPaisIniDetail", 210, 0, 45)
            Me.lblPaisFiDetail = Campo("lblPaisFiDetail", 255, 0, 45)
            Me.dTotalKms = Campo("dTotalKms", 300, 0, 60)
            Me.dTotalKms.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalDrive = Campo("dTotalDrive", 360, 0, 65)
            Me.dTotalDrive.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalPause = Campo("dTotalPause", 425, 0, 65)
            Me.dTotalPause.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalWork = Campo("dTotalWork", 490, 0, 65)
            Me.dTotalWork.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalAvailable = Campo("dTotalAvailable", 555, 0, 65)
            Me.dTotalAvailable.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalCTD = Campo("dTotalCTD", 620, 0, 65)
            Me.dTotalCTD.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalDriveNight = Campo("dTotalDriveNight", 0, 0, 69)
            Me.dTotalDriveNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalPauseNight = Campo("dTotalPauseNight", 69, 0, 69)
            Me.dTotalPauseNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalWorkNight = Campo("dTotalWorkNight", 138, 0, 69)
            Me.dTotalWorkNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalAvailableNight = Campo("dTotalAvailableNight", 207, 0, 69)
            Me.dTotalAvailableNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalCTDNight = Campo("dTotalCTDNight", 276, 0, 69)
            Me.dTotalCTDNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.panNight = Panel("panNight", 700, 0, 345, 18, Me.dTotalDriveNight, Me.dTotalPauseNight, Me.dTotalWorkNight, Me.dTotalAvailableNight, Me.dTotalCTDNight)
            Me.dIsSimulateEndDate = Campo("dIsSimulateEndDate", 0, 0, 10)
            Me.dIsSimulateEndDate.Visible = False
            Me.dIsSimulateKmsBegin = Campo("dIsSimulateKmsBegin", 0, 0, 10)
            Me.dIsSimulateKmsBegin.Visible = False
            Me.dIsSimulateKmsEnd = Campo("dIsSimulateKmsEnd", 0, 0, 10)
            Me.dIsSimulateKmsEnd.Visible = False
            Me.dIdDisk = Campo("dIdDisk", 0, 0, 10)
            Me.dIdDisk.Visible = False
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblData, Me.dBeginTime, Me.dEndTime, Me.lblPaisIniDetail, Me.lblPaisFiDetail, Me.dTotalKms, Me.dTotalDrive, Me.dTotalPause, Me.dTotalWork, Me.dTotalAvailable, Me.dTotalCTD, Me.panNight, Me.dIsSimulateEndDate, Me.dIsSimulateKmsBegin, Me.dIsSimulateKmsEnd, Me.dIdDisk})
            Me.Detail.Height = 18
            'GroupFooter
            Me.GroupFooter = New DevExpress.XtraReports.UI.GroupFooterBand
            Me.GroupFooter.Name = "GroupFooter"
            Me.txtSetmana = Etiqueta("txtSetmana", resReports.Semana, 0, 2, 50, 18, FuenteCabecera)
            Me.lblSetmana = Campo("lblSetmana", 50, 2, 60, Nothing, Nothing, FuenteCabecera)
            Me.lblMonth = Campo("lblMonth", 0, 2, 110, Nothing, Nothing, FuenteCabecera)
            Me.lblBeginTime = Sumario("lblBeginTime", 110, 2, 50, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.lblBeginTime.Visible = False
            Me.lblEndTime = Sumario("lblEndTime", 160, 2, 50, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.lblEndTime.Visible = False
            Me.lblPaisIni = Campo("lblPaisIni", 210, 2, 45)
            Me.lblPaisFi = Campo("lblPaisFi", 255, 2, 45)
            Me.lblWeekKms = Sumario("lblWeekKms", 300, 2, 60, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekDrive = Sumario("WeekDrive", 360, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekPause = Sumario("WeekPause", 425, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekWork = Sumario("WeekWork", 490, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekAvailable = Sumario("WeekAvailable", 555, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekCTD = Sumario("WeekCTD", 620, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekDriveNight = Sumario("WeekDriveNight", 0, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekPauseNight = Sumario("WeekPauseNight", 69, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekWorkNight = Sumario("WeekWorkNight", 138, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekAvailableNight = Sumario("WeekAvailableNight", 207, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekCTDNight = Sumario("WeekCTDNight", 276, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.panWeekNightTot = Panel("panWeekNightTot", 700, 2, 345, 18, Me.WeekDriveNight, Me.WeekPauseNight, Me.WeekWorkNight, Me.WeekAvailableNight, Me.WeekCTDNight)
            Me.GroupFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.txtSetmana, Me.lblSetmana, Me.lblMonth, Me.lblBeginTime, Me.lblEndTime, Me.lblPaisIni, Me.lblPaisFi, Me.lblWeekKms, Me.WeekDrive, Me.WeekPause, Me.WeekWork, Me.WeekAvailable, Me.WeekCTD, Me.panWeekNightTot})
            Me.GroupFooter.Height = 22
            Me.GroupFooter.Level = 0
            'GroupFooterConductor
            Me.GroupFooterConductor = New DevExpress.XtraReports.UI.GroupFooterBand
            Me.GroupFooterConductor.Name = "GroupFooterConductor"
            Me.lblTexto21 = Etiqueta("lblTexto21", resReports.TotalConductor, 0, 2, 300, 18, FuenteCabecera)
            Me.XOFKms = Sumario("XOFKms", 300, 2, 60, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFDrive = Sumario("XOFDrive", 360, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFPause = Sumario("XOFPause", 425, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFWork = Sumario("XOFWork", 490, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFAvailable = Sumario("XOFAvailable", 555, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFCTD = Sumario("XOFCTD", 620, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFDriveNight = Sumario("XOFDriveNight", 0, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFPauseNight = Sumario("XOFPauseNight", 69, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFWorkNight = Sumario("XOFWorkNight", 138, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFAvailableNight = Sumario("XOFAvailableNight", 207, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFCTDNight = Sumario("XOFCTDNight", 276, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.panTotNightTot = Panel("panTotNightTot", 700, 2, 345, 18, Me.XOFDriveNight, Me.XOFPauseNight, Me.XOFWorkNight, Me.XOFAvailableNight, Me.XOFCTDNight)
            Me.GroupFooterConductor.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto21, Me.XOFKms, Me.XOFDrive, Me.XOFPause, Me.XOFWork, Me.XOFAvailable, Me.XOFCTD, Me.panTotNightTot})
            Me.GroupFooterConductor.Height = 26
            Me.GroupFooterConductor.Level = 1
            'ReportFooter
            Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
            Me.ReportFooter.Name = "ReportFooter"
            Me.lblTexto22 = Etiqueta("lblTexto22", resReports.TotalGeneral, 0, 2, 300, 18, FuenteCabecera)
            Me.lblTotalKms = Sumario("lblTotalKms", 300, 2, 60, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalDrive = Sumario("TotalDrive", 360, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalPause = Sumario("TotalPause", 425, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalWork = Sumario("TotalWork", 490, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalAvailable = Sumario("TotalAvailable", 555, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalCTD = Sumario("TotalCTD", 620, 2, 65, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalDriveNight = Sumario("TotalDriveNight", 0, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalPauseNight = Sumario("TotalPauseNight", 69, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalWorkNight = Sumario("TotalWorkNight", 138, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalAvailableNight = Sumario("TotalAvailableNight", 207, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalCTDNight = Sumario("TotalCTDNight", 276, 0, 69, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.panRepNightTot = Panel("panRepNightTot", 700, 2, 345, 18, Me.TotalDriveNight, Me.TotalPauseNight, Me.TotalWorkNight, Me.TotalAvailableNight, Me.TotalCTDNight)
            Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto22, Me.lblTotalKms, Me.TotalDrive, Me.TotalPause, Me.TotalWork, Me.TotalAvailable, Me.TotalCTD, Me.panRepNightTot})
            Me.ReportFooter.Height = 26
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.GroupConductor, Me.GroupHeader, Me.Detail, Me.GroupFooter, Me.GroupFooterConductor, Me.ReportFooter, Me.PageFooter})
        End Sub

    End Class

End Namespace
