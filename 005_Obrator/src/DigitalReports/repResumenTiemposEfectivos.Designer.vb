Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repResumenTiemposEfectivos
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
        Friend WithEvents lblTexto21 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto22 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto23 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto24 As DevExpress.XtraReports.UI.XRLabel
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
        Friend WithEvents dTotalCT As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalDriveNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalPauseNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalWorkNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalAvailableNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents dTotalCTNight As DevExpress.XtraReports.UI.XRLabel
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
        Friend WithEvents WeekCT As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekCTSum As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekDis As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekDisSum As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekDriveNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekPauseNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekWorkNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekAvailableNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekCTNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents WeekDisNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents panWeekNightTot As DevExpress.XtraReports.UI.XRPanel
        Friend WithEvents GroupFooterConductor As DevExpress.XtraReports.UI.GroupFooterBand
        Friend WithEvents lblTexto25 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFDrive As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFPause As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFWork As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFAvailable As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFCT As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFCTSum As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFDis As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFDisSum As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFDriveNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFPauseNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFWorkNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFAvailableNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFCTNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents XOFDisNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents panTotNightTot As DevExpress.XtraReports.UI.XRPanel
        Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
        Friend WithEvents lblTexto26 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTotalKms As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalDrive As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalPause As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalWork As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalAvailable As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalCT As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalCTSum As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalDis As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalDSum As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalDriveNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalPauseNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalWorkNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalAvailableNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalCTNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents TotalDNight As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents panRepNightTot As DevExpress.XtraReports.UI.XRPanel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Landscape = True
            Me.Name = "repResumenTiemposEfectivos"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloResumenTiemposEfectivos)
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
            Me.lblTexto4 = Titulo("lblTexto4", resReports.Fecha, 0, 40, 100, 30)
            Me.lblTexto5 = Titulo("lblTexto5", resReports.FechaInicio, 100, 40, 45, 30)
            Me.lblTexto6 = Titulo("lblTexto6", resReports.FechaFin, 145, 40, 45, 30)
            Me.lblTexto7 = Titulo("lblTexto7", resReports.PaisIni, 190, 40, 40, 30)
            Me.lblTexto8 = Titulo("lblTexto8", resReports.PaisFin, 230, 40, 40, 30)
            Me.lblTexto9 = Titulo("lblTexto9", resReports.Km, 270, 40, 50, 30)
            Me.lblTexto9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto10 = Titulo("lblTexto10", resReports.Cond, 320, 40, 55, 30)
            Me.lblTexto10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto11 = Titulo("lblTexto11", resReports.Pausa, 375, 40, 55, 30)
            Me.lblTexto11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto12 = Titulo("lblTexto12", resReports.Trab, 430, 40, 55, 30)
            Me.lblTexto12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto13 = Titulo("lblTexto13", resReports.Disp, 485, 40, 55, 30)
            Me.lblTexto13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto14 = Titulo("lblTexto14", resReports.CT, 540, 40, 55, 30)
            Me.lblTexto14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto15 = Titulo("lblTexto15", resReports.CTPausas, 595, 40, 55, 30)
            Me.lblTexto15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto16 = Titulo("lblTexto16", resReports.Dis, 650, 40, 55, 30)
            Me.lblTexto16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto17 = Titulo("lblTexto17", resReports.DisPausas, 705, 40, 55, 30)
            Me.lblTexto17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto18 = Etiqueta("lblTexto18", resReports.Nocturno, 0, 0, 282, 18, FuenteCabecera)
            Me.lblTexto19 = Titulo("lblTexto19", resReports.Cond, 0, 18, 47, 30)
            Me.lblTexto19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto20 = Titulo("lblTexto20", resReports.Pausa, 47, 18, 47, 30)
            Me.lblTexto20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto21 = Titulo("lblTexto21", resReports.Trab, 94, 18, 47, 30)
            Me.lblTexto21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto22 = Titulo("lblTexto22", resReports.Disp, 141, 18, 47, 30)
            Me.lblTexto22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto23 = Titulo("lblTexto23", resReports.CT, 188, 18, 47, 30)
            Me.lblTexto23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.lblTexto24 = Titulo("lblTexto24", resReports.Dis, 235, 18, 47, 30)
            Me.lblTexto24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.PanNightTit = Panel("PanNightTit", 765, 22, 282, 48, Me.lblTexto18, Me.lblTexto19, Me.lblTexto20, Me.lblTexto21, Me.lblTexto22, Me.lblTexto23, Me.lblTexto24)
            Me.GroupConductor.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto1, Me.lblConductor, Me.lblTexto2, Me.lblCardNumber, Me.lblTexto3, Me.lblCountryXof, Me.lblTexto4, Me.lblTexto5, Me.lblTexto6, Me.lblTexto7, Me.lblTexto8, Me.lblTexto9, Me.lblTexto10, Me.lblTexto11, Me.lblTexto12, Me.lblTexto13, Me.lblTexto14, Me.lblTexto15, Me.lblTexto16, Me.lblTexto17, Me.PanNightTit})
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
            Me.lblData = Campo("lblData", 0, 0, 100)
            Me.dBeginTime = Campo("dBeginTime", 100, 0, 45)
            Me.dEndTime = Campo("dEndTime", 145, 0, 45)
            Me.lblPaisIniDetail = Campo("lblPaisIniDetail", 190, 0, 40)
            Me.lblPaisFiDetail = Campo("lblPaisFiDetail", 230, 0, 40)
            Me.dTotalKms = Campo("dTotalKms", 270, 0, 50)
            Me.dTotalKms.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalDrive = Campo("dTotalDrive", 320, 0, 55)
            Me.dTotalDrive.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalPause = Campo("dTotalPause", 375, 0, 55)
            Me.dTotalPause.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalWork = Campo("dTotalWork", 430, 0, 55)
            Me.dTotalWork.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalAvailable = Campo("dTotalAvailable", 485, 0, 55)
            Me.dTotalAvailable.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalCT = Campo("dTotalCT", 540, 0, 55)
            Me.dTotalCT.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalDriveNight = Campo("dTotalDriveNight", 0, 0, 47)
            Me.dTotalDriveNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalPauseNight = Campo("dTotalPauseNight", 47, 0, 47)
            Me.dTotalPauseNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalWorkNight = Campo("dTotalWorkNight", 94, 0, 47)
            Me.dTotalWorkNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalAvailableNight = Campo("dTotalAvailableNight", 141, 0, 47)
            Me.dTotalAvailableNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.dTotalCTNight = Campo("dTotalCTNight", 188, 0, 47)
            Me.dTotalCTNight.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            Me.panNight = Panel("panNight", 765, 0, 282, 18, Me.dTotalDriveNight, Me.dTotalPauseNight, Me.dTotalWorkNight, Me.dTotalAvailableNight, Me.dTotalCTNight)
            Me.dIsSimulateEndDate = Campo("dIsSimulateEndDate", 0, 0, 10)
            Me.dIsSimulateEndDate.Visible = False
            Me.dIsSimulateKmsBegin = Campo("dIsSimulateKmsBegin", 0, 0, 10)
            Me.dIsSimulateKmsBegin.Visible = False
            Me.dIsSimulateKmsEnd = Campo("dIsSimulateKmsEnd", 0, 0, 10)
            Me.dIsSimulateKmsEnd.Visible = False
            Me.dIdDisk = Campo("dIdDisk", 0, 0, 10)
            Me.dIdDisk.Visible = False
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblData, Me.dBeginTime, Me.dEndTime, Me.lblPaisIniDetail, Me.lblPaisFiDetail, Me.dTotalKms, Me.dTotalDrive, Me.dTotalPause, Me.dTotalWork, Me.dTotalAvailable, Me.dTotalCT, Me.panNight, Me.dIsSimulateEndDate, Me.dIsSimulateKmsBegin, Me.dIsSimulateKmsEnd, Me.dIdDisk})
            Me.Detail.Height = 18
            'GroupFooter
            Me.GroupFooter = New DevExpress.XtraReports.UI.GroupFooterBand
            Me.GroupFooter.Name = "GroupFooter"
            Me.txtSetmana = Etiqueta("txtSetmana", resReports.Semana, 0, 2, 50, 18, FuenteCabecera)
            Me.lblSetmana = Campo("lblSetmana", 50, 2, 60, Nothing, Nothing, FuenteCabecera)
            Me.lblMonth = Campo("lblMonth", 0, 2, 110, Nothing, Nothing, FuenteCabecera)
            Me.lblBeginTime = Sumario("lblBeginTime", 100, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.lblBeginTime.Visible = False
            Me.lblEndTime = Sumario("lblEndTime", 145, 2, 45, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.lblEndTime.Visible = False
            Me.lblPaisIni = Campo("lblPaisIni", 190, 2, 40)
            Me.lblPaisFi = Campo("lblPaisFi", 230, 2, 40)
            Me.lblWeekKms = Sumario("lblWeekKms", 270, 2, 50, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekDrive = Sumario("WeekDrive", 320, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekPause = Sumario("WeekPause", 375, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekWork = Sumario("WeekWork", 430, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekAvailable = Sumario("WeekAvailable", 485, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekCT = Sumario("WeekCT", 540, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekCTSum = Sumario("WeekCTSum", 595, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekDis = Sumario("WeekDis", 650, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekDisSum = Sumario("WeekDisSum", 705, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekDriveNight = Sumario("WeekDriveNight", 0, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekPauseNight = Sumario("WeekPauseNight", 47, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekWorkNight = Sumario("WeekWorkNight", 94, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekAvailableNight = Sumario("WeekAvailableNight", 141, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekCTNight = Sumario("WeekCTNight", 188, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.WeekDisNight = Sumario("WeekDisNight", 235, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.panWeekNightTot = Panel("panWeekNightTot", 765, 2, 282, 18, Me.WeekDriveNight, Me.WeekPauseNight, Me.WeekWorkNight, Me.WeekAvailableNight, Me.WeekCTNight, Me.WeekDisNight)
            Me.GroupFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.txtSetmana, Me.lblSetmana, Me.lblMonth, Me.lblBeginTime, Me.lblEndTime, Me.lblPaisIni, Me.lblPaisFi, Me.lblWeekKms, Me.WeekDrive, Me.WeekPause, Me.WeekWork, Me.WeekAvailable, Me.WeekCT, Me.WeekCTSum, Me.WeekDis, Me.WeekDisSum, Me.panWeekNightTot})
            Me.GroupFooter.Height = 22
            Me.GroupFooter.Level = 0
            'GroupFooterConductor
            Me.GroupFooterConductor = New DevExpress.XtraReports.UI.GroupFooterBand
            Me.GroupFooterConductor.Name = "GroupFooterConductor"
            Me.lblTexto25 = Etiqueta("lblTexto25", resReports.TotalConductor, 0, 2, 270, 18, FuenteCabecera)
            Me.XOFKms = Sumario("XOFKms", 270, 2, 50, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFDrive = Sumario("XOFDrive", 320, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFPause = Sumario("XOFPause", 375, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFWork = Sumario("XOFWork", 430, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFAvailable = Sumario("XOFAvailable", 485, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFCT = Sumario("XOFCT", 540, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFCTSum = Sumario("XOFCTSum", 595, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFDis = Sumario("XOFDis", 650, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFDisSum = Sumario("XOFDisSum", 705, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFDriveNight = Sumario("XOFDriveNight", 0, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFPauseNight = Sumario("XOFPauseNight", 47, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFWorkNight = Sumario("XOFWorkNight", 94, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFAvailableNight = Sumario("XOFAvailableNight", 141, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFCTNight = Sumario("XOFCTNight", 188, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.XOFDisNight = Sumario("XOFDisNight", 235, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Group)
            Me.panTotNightTot = Panel("panTotNightTot", 765, 2, 282, 18, Me.XOFDriveNight, Me.XOFPauseNight, Me.XOFWorkNight, Me.XOFAvailableNight, Me.XOFCTNight, Me.XOFDisNight)
            Me.GroupFooterConductor.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto25, Me.XOFKms, Me.XOFDrive, Me.XOFPause, Me.XOFWork, Me.XOFAvailable, Me.XOFCT, Me.XOFCTSum, Me.XOFDis, Me.XOFDisSum, Me.panTotNightTot})
            Me.GroupFooterConductor.Height = 26
            Me.GroupFooterConductor.Level = 1
            'ReportFooter
            Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
            Me.ReportFooter.Name = "ReportFooter"
            Me.lblTexto26 = Etiqueta("lblTexto26", resReports.TotalGeneral, 0, 2, 270, 18, FuenteCabecera)
            Me.lblTotalKms = Sumario("lblTotalKms", 270, 2, 50, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalDrive = Sumario("TotalDrive", 320, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalPause = Sumario("TotalPause", 375, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalWork = Sumario("TotalWork", 430, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalAvailable = Sumario("TotalAvailable", 485, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalCT = Sumario("TotalCT", 540, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalCTSum = Sumario("TotalCTSum", 595, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalDis = Sumario("TotalDis", 650, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalDSum = Sumario("TotalDSum", 705, 2, 55, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalDriveNight = Sumario("TotalDriveNight", 0, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalPauseNight = Sumario("TotalPauseNight", 47, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalWorkNight = Sumario("TotalWorkNight", 94, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalAvailableNight = Sumario("TotalAvailableNight", 141, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalCTNight = Sumario("TotalCTNight", 188, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.TotalDNight = Sumario("TotalDNight", 235, 0, 47, DevExpress.XtraReports.UI.SummaryRunning.Report)
            Me.panRepNightTot = Panel("panRepNightTot", 765, 2, 282, 18, Me.TotalDriveNight, Me.TotalPauseNight, Me.TotalWorkNight, Me.TotalAvailableNight, Me.TotalCTNight, Me.TotalDNight)
            Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto26, Me.lblTotalKms, Me.TotalDrive, Me.TotalPause, Me.TotalWork, Me.TotalAvailable, Me.TotalCT, Me.TotalCTSum, Me.TotalDis, Me.TotalDSum, Me.panRepNightTot})
            Me.ReportFooter.Height = 26
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.GroupConductor, Me.GroupHeader, Me.Detail, Me.GroupFooter, Me.GroupFooterConductor, Me.ReportFooter, Me.PageFooter})
        End Sub

    End Class

End Namespace
