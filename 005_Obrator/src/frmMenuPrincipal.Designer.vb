Partial Class frmMenuPrincipal
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuPrincipal))
        Me.pnlEsquerra = New System.Windows.Forms.Panel()
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl()
        Me.navBar1 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.itmDetalls = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmDetallsVeh = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmDiscosAnalogicos = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.btnLicense = New DevExpress.XtraEditors.SimpleButton()
        Me.lblLicense = New DevExpress.XtraEditors.LabelControl()
        Me.navBar2 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.itmOutFerry = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmUnknownActivities = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmVehicles = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmDiario = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmHistoricoDescargas = New DevExpress.XtraNavBar.NavBarItem()
        Me.itemActivitatsMensuals = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmInfraccions = New DevExpress.XtraNavBar.NavBarItem()
        Me.itemEnviosRealizados = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmTrebEfec = New DevExpress.XtraNavBar.NavBarItem()
        Me.navBar3 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.itmKmPerConductor = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmKmsPerVehicle = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmHoresConductor = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmTempsEfectiu = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmIncidencies = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmInfraccionesPrint = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmRepInfracciones = New DevExpress.XtraNavBar.NavBarItem()
        Me.itemAvisosProximasRevisiones = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmHoresTrabajoEfectivo = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmKmsAnuals = New DevExpress.XtraNavBar.NavBarItem()
        Me.iCertificadoActividades = New DevExpress.XtraNavBar.NavBarItem()
        Me.iOptimizacionConduccion = New DevExpress.XtraNavBar.NavBarItem()
        Me.navBar4 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.itmIntegrarFitxer = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmFitxersEnviats = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmFitxersAdministracio = New DevExpress.XtraNavBar.NavBarItem()
        Me.NavBarDescarreguesRemotes = New DevExpress.XtraNavBar.NavBarGroup()
        Me.itmRecepcioDescarreguesRemotes = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmEnviamentDescarreguesRemotes = New DevExpress.XtraNavBar.NavBarItem()
        Me.navBar5 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.itmRevisionesPendientes = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmRevisionesRealizadas = New DevExpress.XtraNavBar.NavBarItem()
        Me.navBar6 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.itmmantConductores = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmMantVehicles = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmMantFlotes = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmModelosVehiculo = New DevExpress.XtraNavBar.NavBarItem()
        Me.itemModelosR = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmRevisionesMaster = New DevExpress.XtraNavBar.NavBarItem()
        Me.itemContactos = New DevExpress.XtraNavBar.NavBarItem()
        Me.navBar7 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.itmProximasDescargas = New DevExpress.XtraNavBar.NavBarItem()
        Me.itmProximasRevisiones = New DevExpress.XtraNavBar.NavBarItem()
        Me.navBarLicense = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarItem1 = New DevExpress.XtraNavBar.NavBarItem()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mSplitterControl = New DevExpress.XtraEditors.SplitterControl()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.ImageStatus = New System.Windows.Forms.ImageList(Me.components)
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.mnuCAnalisis = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuCAnalisisVeh = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuCKmsVehiculo = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuCInfracciones = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuCOutFerry = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuASalir = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuUnknownActivities = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        Me.mnuIKmsConductor = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuIKmsVehiculo = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuIIncidencias = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuIResumenTiempos = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuITiemposEfectivos = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuIRInfracciones = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem6 = New DevExpress.XtraBars.BarSubItem()
        Me.mnuFIntegrar = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuFGestion = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuFicAdministracion = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuFReintegracio = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem10 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem7 = New DevExpress.XtraBars.BarSubItem()
        Me.mnuMConductores = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuMVehiculos = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuMFlotas = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem8 = New DevExpress.XtraBars.BarSubItem()
        Me.mnuAParametros = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.itemSolicitarSaldo = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuACopias = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuACompactar = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuASend = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuAHistorial = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuUpdate = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuAAcerca = New DevExpress.XtraBars.BarButtonItem()
        Me.progressBar = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.progessBarStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.barImage = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.BarText = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem4 = New DevExpress.XtraBars.BarSubItem()
        Me.BarSubItem5 = New DevExpress.XtraBars.BarSubItem()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuCKmsConductor = New DevExpress.XtraBars.BarButtonItem()
        Me.BarSubItem9 = New DevExpress.XtraBars.BarSubItem()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.myTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LabelLicense = New DevExpress.XtraEditors.LabelControl()
        Me.pnlEsquerra.SuspendLayout()
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NavBarControl1.SuspendLayout()
        Me.NavBarGroupControlContainer1.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlEsquerra
        '
        Me.pnlEsquerra.BackColor = System.Drawing.Color.Transparent
        Me.pnlEsquerra.Controls.Add(Me.NavBarControl1)
        resources.ApplyResources(Me.pnlEsquerra, "pnlEsquerra")
        Me.pnlEsquerra.Name = "pnlEsquerra"
        '
        'NavBarControl1
        '
        Me.NavBarControl1.ActiveGroup = Me.navBar1
        Me.NavBarControl1.Appearance.Background.BackColor = System.Drawing.Color.SteelBlue
        Me.NavBarControl1.Appearance.Background.BackColor2 = System.Drawing.Color.Transparent
        Me.NavBarControl1.Appearance.Background.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.NavBarControl1.Appearance.Background.Options.UseBackColor = True
        Me.NavBarControl1.ContentButtonHint = Nothing
        Me.NavBarControl1.Controls.Add(Me.NavBarGroupControlContainer1)
        resources.ApplyResources(Me.NavBarControl1, "NavBarControl1")
        Me.NavBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.navBar1, Me.navBar2, Me.navBar3, Me.navBar4, Me.NavBarDescarreguesRemotes, Me.navBar5, Me.navBar6, Me.navBar7, Me.navBarLicense})
        Me.NavBarControl1.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.itmVehicles, Me.itmDetalls, Me.itmKmPerConductor, Me.itmFitxersEnviats, Me.itmIntegrarFitxer, Me.itmmantConductores, Me.itmMantVehicles, Me.itmMantFlotes, Me.itmKmsPerVehicle, Me.itmIncidencies, Me.itmInfraccions, Me.itmHoresConductor, Me.itmInfraccionesPrint, Me.itmRepInfracciones, Me.itmDiscosAnalogicos, Me.itmDiario, Me.itmRevisionesMaster, Me.itmRevisionesPendientes, Me.itmRevisionesRealizadas, Me.itmModelosVehiculo, Me.itmProximasDescargas, Me.itmProximasRevisiones, Me.itmHistoricoDescargas, Me.itemContactos, Me.itemModelosR, Me.itemEnviosRealizados, Me.itemAvisosProximasRevisiones, Me.itmFitxersAdministracio, Me.itemActivitatsMensuals, Me.itmHoresTrabajoEfectivo, Me.itmKmsAnuals, Me.iCertificadoActividades, Me.itmRecepcioDescarreguesRemotes, Me.itmEnviamentDescarreguesRemotes, Me.NavBarItem1, Me.itmTempsEfectiu, Me.itmDetallsVeh, Me.itmOutFerry, Me.itmTrebEfec, Me.itmUnknownActivities, Me.iOptimizacionConduccion})
        Me.NavBarControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.NavBarControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.NavBarControl1.Name = "NavBarControl1"
        Me.NavBarControl1.OptionsNavPane.ExpandedWidth = 206
        Me.NavBarControl1.View = New DevExpress.XtraNavBar.ViewInfo.AdvExplorerBarViewInfoRegistrator()
        '
        'navBar1
        '
        Me.navBar1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.navBar1.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar1.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.navBar1.Appearance.Options.UseBackColor = True
        Me.navBar1.Appearance.Options.UseForeColor = True
        Me.navBar1.AppearanceBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar1.AppearanceBackground.Options.UseBackColor = True
        resources.ApplyResources(Me.navBar1, "navBar1")
        Me.navBar1.Expanded = True
        Me.navBar1.GroupCaptionUseImage = DevExpress.XtraNavBar.NavBarImage.Large
        Me.navBar1.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navBar1.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.itmDetalls), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmDetallsVeh), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmDiscosAnalogicos)})
        Me.navBar1.LargeImage = My.Resources.Resources.Disco
        Me.navBar1.Name = "navBar1"
        '
        'itmDetalls
        '
        Me.itmDetalls.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmDetalls.Appearance.Options.UseForeColor = True
        Me.itmDetalls.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmDetalls.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmDetalls, "itmDetalls")
        Me.itmDetalls.Name = "itmDetalls"
        '
        'itmDetallsVeh
        '
        Me.itmDetallsVeh.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmDetallsVeh.Appearance.Options.UseForeColor = True
        Me.itmDetallsVeh.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmDetallsVeh.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmDetallsVeh, "itmDetallsVeh")
        Me.itmDetallsVeh.Name = "itmDetallsVeh"
        '
        'itmDiscosAnalogicos
        '
        Me.itmDiscosAnalogicos.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmDiscosAnalogicos.Appearance.Options.UseForeColor = True
        Me.itmDiscosAnalogicos.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmDiscosAnalogicos.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmDiscosAnalogicos, "itmDiscosAnalogicos")
        Me.itmDiscosAnalogicos.Name = "itmDiscosAnalogicos"
        '
        'NavBarGroupControlContainer1
        '
        Me.NavBarGroupControlContainer1.Controls.Add(Me.btnLicense)
        Me.NavBarGroupControlContainer1.Controls.Add(Me.lblLicense)
        Me.NavBarGroupControlContainer1.Name = "NavBarGroupControlContainer1"
        resources.ApplyResources(Me.NavBarGroupControlContainer1, "NavBarGroupControlContainer1")
        '
        'btnLicense
        '
        Me.btnLicense.Appearance.BackColor = System.Drawing.Color.Cornsilk
        Me.btnLicense.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnLicense.Appearance.Options.UseBackColor = True
        Me.btnLicense.Appearance.Options.UseFont = True
        resources.ApplyResources(Me.btnLicense, "btnLicense")
        Me.btnLicense.Name = "btnLicense"
        '
        'lblLicense
        '
        Me.lblLicense.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.lblLicense.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.lblLicense, "lblLicense")
        Me.lblLicense.Name = "lblLicense"
        '
        'navBar2
        '
        Me.navBar2.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.navBar2.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar2.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.navBar2.Appearance.Options.UseBackColor = True
        Me.navBar2.Appearance.Options.UseForeColor = True
        Me.navBar2.AppearanceBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar2.AppearanceBackground.Options.UseBackColor = True
        resources.ApplyResources(Me.navBar2, "navBar2")
        Me.navBar2.Expanded = True
        Me.navBar2.GroupCaptionUseImage = DevExpress.XtraNavBar.NavBarImage.Large
        Me.navBar2.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navBar2.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.itmOutFerry), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmUnknownActivities), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmVehicles), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmDiario), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmHistoricoDescargas), New DevExpress.XtraNavBar.NavBarItemLink(Me.itemActivitatsMensuals), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmInfraccions), New DevExpress.XtraNavBar.NavBarItemLink(Me.itemEnviosRealizados), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmTrebEfec)})
        Me.navBar2.Name = "navBar2"
        '
        'itmOutFerry
        '
        Me.itmOutFerry.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmOutFerry.Appearance.Options.UseForeColor = True
        Me.itmOutFerry.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmOutFerry.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmOutFerry, "itmOutFerry")
        Me.itmOutFerry.Name = "itmOutFerry"
        '
        'itmUnknownActivities
        '
        Me.itmUnknownActivities.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmUnknownActivities.Appearance.Options.UseForeColor = True
        Me.itmUnknownActivities.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmUnknownActivities.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmUnknownActivities, "itmUnknownActivities")
        Me.itmUnknownActivities.Name = "itmUnknownActivities"
        '
        'itmVehicles
        '
        Me.itmVehicles.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmVehicles.Appearance.Options.UseForeColor = True
        Me.itmVehicles.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmVehicles.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmVehicles, "itmVehicles")
        Me.itmVehicles.Name = "itmVehicles"
        '
        'itmDiario
        '
        Me.itmDiario.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmDiario.Appearance.Options.UseForeColor = True
        Me.itmDiario.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmDiario.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmDiario, "itmDiario")
        Me.itmDiario.Name = "itmDiario"
        '
        'itmHistoricoDescargas
        '
        Me.itmHistoricoDescargas.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmHistoricoDescargas.Appearance.Options.UseForeColor = True
        Me.itmHistoricoDescargas.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmHistoricoDescargas.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmHistoricoDescargas, "itmHistoricoDescargas")
        Me.itmHistoricoDescargas.Name = "itmHistoricoDescargas"
        '
        'itemActivitatsMensuals
        '
        Me.itemActivitatsMensuals.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itemActivitatsMensuals.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.itemActivitatsMensuals, "itemActivitatsMensuals")
        Me.itemActivitatsMensuals.Name = "itemActivitatsMensuals"
        '
        'itmInfraccions
        '
        Me.itmInfraccions.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmInfraccions.Appearance.Options.UseForeColor = True
        Me.itmInfraccions.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmInfraccions.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmInfraccions, "itmInfraccions")
        Me.itmInfraccions.Name = "itmInfraccions"
        '
        'itemEnviosRealizados
        '
        Me.itemEnviosRealizados.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itemEnviosRealizados.Appearance.Options.UseForeColor = True
        Me.itemEnviosRealizados.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itemEnviosRealizados.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itemEnviosRealizados, "itemEnviosRealizados")
        Me.itemEnviosRealizados.Name = "itemEnviosRealizados"
        '
        'itmTrebEfec
        '
        Me.itmTrebEfec.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmTrebEfec.Appearance.Options.UseForeColor = True
        Me.itmTrebEfec.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmTrebEfec.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmTrebEfec, "itmTrebEfec")
        Me.itmTrebEfec.Name = "itmTrebEfec"
        '
        'navBar3
        '
        Me.navBar3.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.navBar3.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar3.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.navBar3.Appearance.Options.UseBackColor = True
        Me.navBar3.Appearance.Options.UseForeColor = True
        Me.navBar3.AppearanceBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar3.AppearanceBackground.Options.UseBackColor = True
        resources.ApplyResources(Me.navBar3, "navBar3")
        Me.navBar3.Expanded = True
        Me.navBar3.GroupCaptionUseImage = DevExpress.XtraNavBar.NavBarImage.Large
        Me.navBar3.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navBar3.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.itmKmPerConductor), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmKmsPerVehicle), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmHoresConductor), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmTempsEfectiu), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmIncidencies), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmInfraccionesPrint), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmRepInfracciones), New DevExpress.XtraNavBar.NavBarItemLink(Me.itemAvisosProximasRevisiones), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmHoresTrabajoEfectivo), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmKmsAnuals), New DevExpress.XtraNavBar.NavBarItemLink(Me.iCertificadoActividades), New DevExpress.XtraNavBar.NavBarItemLink(Me.iOptimizacionConduccion)})
        Me.navBar3.Name = "navBar3"
        '
        'itmKmPerConductor
        '
        Me.itmKmPerConductor.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmKmPerConductor.Appearance.Options.UseForeColor = True
        Me.itmKmPerConductor.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmKmPerConductor.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmKmPerConductor, "itmKmPerConductor")
        Me.itmKmPerConductor.Name = "itmKmPerConductor"
        '
        'itmKmsPerVehicle
        '
        Me.itmKmsPerVehicle.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmKmsPerVehicle.Appearance.Options.UseForeColor = True
        Me.itmKmsPerVehicle.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmKmsPerVehicle.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmKmsPerVehicle, "itmKmsPerVehicle")
        Me.itmKmsPerVehicle.Name = "itmKmsPerVehicle"
        '
        'itmHoresConductor
        '
        Me.itmHoresConductor.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmHoresConductor.Appearance.Options.UseForeColor = True
        Me.itmHoresConductor.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmHoresConductor.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmHoresConductor, "itmHoresConductor")
        Me.itmHoresConductor.Name = "itmHoresConductor"
        '
        'itmTempsEfectiu
        '
        Me.itmTempsEfectiu.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmTempsEfectiu.Appearance.Options.UseForeColor = True
        Me.itmTempsEfectiu.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmTempsEfectiu.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmTempsEfectiu, "itmTempsEfectiu")
        Me.itmTempsEfectiu.Name = "itmTempsEfectiu"
        '
        'itmIncidencies
        '
        Me.itmIncidencies.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmIncidencies.Appearance.Options.UseForeColor = True
        Me.itmIncidencies.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmIncidencies.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmIncidencies, "itmIncidencies")
        Me.itmIncidencies.Name = "itmIncidencies"
        '
        'itmInfraccionesPrint
        '
        Me.itmInfraccionesPrint.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmInfraccionesPrint.Appearance.Options.UseForeColor = True
        Me.itmInfraccionesPrint.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmInfraccionesPrint.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmInfraccionesPrint, "itmInfraccionesPrint")
        Me.itmInfraccionesPrint.Name = "itmInfraccionesPrint"
        Me.itmInfraccionesPrint.Visible = False
        '
        'itmRepInfracciones
        '
        Me.itmRepInfracciones.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmRepInfracciones.Appearance.Options.UseForeColor = True
        Me.itmRepInfracciones.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmRepInfracciones.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmRepInfracciones, "itmRepInfracciones")
        Me.itmRepInfracciones.Name = "itmRepInfracciones"
        '
        'itemAvisosProximasRevisiones
        '
        Me.itemAvisosProximasRevisiones.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itemAvisosProximasRevisiones.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.itemAvisosProximasRevisiones, "itemAvisosProximasRevisiones")
        Me.itemAvisosProximasRevisiones.Name = "itemAvisosProximasRevisiones"
        '
        'itmHoresTrabajoEfectivo
        '
        Me.itmHoresTrabajoEfectivo.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmHoresTrabajoEfectivo.Appearance.Options.UseForeColor = True
        Me.itmHoresTrabajoEfectivo.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmHoresTrabajoEfectivo.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmHoresTrabajoEfectivo, "itmHoresTrabajoEfectivo")
        Me.itmHoresTrabajoEfectivo.Name = "itmHoresTrabajoEfectivo"
        '
        'itmKmsAnuals
        '
        Me.itmKmsAnuals.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmKmsAnuals.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.itmKmsAnuals, "itmKmsAnuals")
        Me.itmKmsAnuals.Name = "itmKmsAnuals"
        '
        'iCertificadoActividades
        '
        Me.iCertificadoActividades.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.iCertificadoActividades.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.iCertificadoActividades, "iCertificadoActividades")
        Me.iCertificadoActividades.Name = "iCertificadoActividades"
        '
        'iOptimizacionConduccion
        '
        Me.iOptimizacionConduccion.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.iOptimizacionConduccion.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.iOptimizacionConduccion, "iOptimizacionConduccion")
        Me.iOptimizacionConduccion.Name = "iOptimizacionConduccion"
        '
        'navBar4
        '
        Me.navBar4.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.navBar4.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar4.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.navBar4.Appearance.Options.UseBackColor = True
        Me.navBar4.Appearance.Options.UseForeColor = True
        Me.navBar4.AppearanceBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar4.AppearanceBackground.Options.UseBackColor = True
        resources.ApplyResources(Me.navBar4, "navBar4")
        Me.navBar4.Expanded = True
        Me.navBar4.GroupCaptionUseImage = DevExpress.XtraNavBar.NavBarImage.Large
        Me.navBar4.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navBar4.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.itmIntegrarFitxer), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmFitxersEnviats), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmFitxersAdministracio)})
        Me.navBar4.Name = "navBar4"
        '
        'itmIntegrarFitxer
        '
        Me.itmIntegrarFitxer.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmIntegrarFitxer.Appearance.Options.UseForeColor = True
        Me.itmIntegrarFitxer.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmIntegrarFitxer.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmIntegrarFitxer, "itmIntegrarFitxer")
        Me.itmIntegrarFitxer.Name = "itmIntegrarFitxer"
        '
        'itmFitxersEnviats
        '
        Me.itmFitxersEnviats.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmFitxersEnviats.Appearance.Options.UseForeColor = True
        Me.itmFitxersEnviats.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmFitxersEnviats.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmFitxersEnviats, "itmFitxersEnviats")
        Me.itmFitxersEnviats.Name = "itmFitxersEnviats"
        '
        'itmFitxersAdministracio
        '
        Me.itmFitxersAdministracio.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmFitxersAdministracio.Appearance.Options.UseForeColor = True
        Me.itmFitxersAdministracio.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmFitxersAdministracio.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmFitxersAdministracio, "itmFitxersAdministracio")
        Me.itmFitxersAdministracio.Name = "itmFitxersAdministracio"
        '
        'NavBarDescarreguesRemotes
        '
        Me.NavBarDescarreguesRemotes.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(254, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NavBarDescarreguesRemotes.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.NavBarDescarreguesRemotes.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.NavBarDescarreguesRemotes.Appearance.Options.UseBackColor = True
        Me.NavBarDescarreguesRemotes.Appearance.Options.UseForeColor = True
        Me.NavBarDescarreguesRemotes.AppearanceBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.NavBarDescarreguesRemotes.AppearanceBackground.Options.UseBackColor = True
        resources.ApplyResources(Me.NavBarDescarreguesRemotes, "NavBarDescarreguesRemotes")
        Me.NavBarDescarreguesRemotes.Expanded = True
        Me.NavBarDescarreguesRemotes.GroupCaptionUseImage = DevExpress.XtraNavBar.NavBarImage.Large
        Me.NavBarDescarreguesRemotes.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.NavBarDescarreguesRemotes.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.itmRecepcioDescarreguesRemotes), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmEnviamentDescarreguesRemotes)})
        Me.NavBarDescarreguesRemotes.LargeImage = My.Resources.Resources.remoteaccess
        Me.NavBarDescarreguesRemotes.Name = "NavBarDescarreguesRemotes"
        '
        'itmRecepcioDescarreguesRemotes
        '
        Me.itmRecepcioDescarreguesRemotes.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmRecepcioDescarreguesRemotes.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.itmRecepcioDescarreguesRemotes, "itmRecepcioDescarreguesRemotes")
        Me.itmRecepcioDescarreguesRemotes.Name = "itmRecepcioDescarreguesRemotes"
        '
        'itmEnviamentDescarreguesRemotes
        '
        Me.itmEnviamentDescarreguesRemotes.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmEnviamentDescarreguesRemotes.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.itmEnviamentDescarreguesRemotes, "itmEnviamentDescarreguesRemotes")
        Me.itmEnviamentDescarreguesRemotes.Name = "itmEnviamentDescarreguesRemotes"
        '
        'navBar5
        '
        Me.navBar5.Appearance.BackColor = System.Drawing.Color.White
        Me.navBar5.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar5.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.navBar5.Appearance.Options.UseBackColor = True
        Me.navBar5.Appearance.Options.UseForeColor = True
        Me.navBar5.AppearanceBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar5.AppearanceBackground.Options.UseBackColor = True
        resources.ApplyResources(Me.navBar5, "navBar5")
        Me.navBar5.Expanded = True
        Me.navBar5.GroupCaptionUseImage = DevExpress.XtraNavBar.NavBarImage.Large
        Me.navBar5.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navBar5.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.itmRevisionesPendientes), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmRevisionesRealizadas)})
        Me.navBar5.Name = "navBar5"
        '
        'itmRevisionesPendientes
        '
        Me.itmRevisionesPendientes.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmRevisionesPendientes.Appearance.Options.UseForeColor = True
        Me.itmRevisionesPendientes.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmRevisionesPendientes.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmRevisionesPendientes, "itmRevisionesPendientes")
        Me.itmRevisionesPendientes.Name = "itmRevisionesPendientes"
        '
        'itmRevisionesRealizadas
        '
        Me.itmRevisionesRealizadas.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmRevisionesRealizadas.Appearance.Options.UseForeColor = True
        Me.itmRevisionesRealizadas.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmRevisionesRealizadas.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmRevisionesRealizadas, "itmRevisionesRealizadas")
        Me.itmRevisionesRealizadas.Name = "itmRevisionesRealizadas"
        '
        'navBar6
        '
        Me.navBar6.Appearance.BackColor = System.Drawing.Color.White
        Me.navBar6.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar6.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.navBar6.Appearance.Options.UseBackColor = True
        Me.navBar6.Appearance.Options.UseForeColor = True
        Me.navBar6.AppearanceBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar6.AppearanceBackground.Options.UseBackColor = True
        resources.ApplyResources(Me.navBar6, "navBar6")
        Me.navBar6.GroupCaptionUseImage = DevExpress.XtraNavBar.NavBarImage.Large
        Me.navBar6.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navBar6.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.itmmantConductores), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmMantVehicles), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmMantFlotes), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmModelosVehiculo), New DevExpress.XtraNavBar.NavBarItemLink(Me.itemModelosR), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmRevisionesMaster), New DevExpress.XtraNavBar.NavBarItemLink(Me.itemContactos)})
        Me.navBar6.Name = "navBar6"
        '
        'itmmantConductores
        '
        Me.itmmantConductores.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmmantConductores.Appearance.Options.UseForeColor = True
        Me.itmmantConductores.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmmantConductores.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmmantConductores, "itmmantConductores")
        Me.itmmantConductores.Name = "itmmantConductores"
        '
        'itmMantVehicles
        '
        Me.itmMantVehicles.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmMantVehicles.Appearance.Options.UseForeColor = True
        Me.itmMantVehicles.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmMantVehicles.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmMantVehicles, "itmMantVehicles")
        Me.itmMantVehicles.Name = "itmMantVehicles"
        '
        'itmMantFlotes
        '
        Me.itmMantFlotes.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmMantFlotes.Appearance.Options.UseForeColor = True
        Me.itmMantFlotes.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmMantFlotes.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmMantFlotes, "itmMantFlotes")
        Me.itmMantFlotes.Name = "itmMantFlotes"
        '
        'itmModelosVehiculo
        '
        Me.itmModelosVehiculo.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmModelosVehiculo.Appearance.Options.UseForeColor = True
        Me.itmModelosVehiculo.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmModelosVehiculo.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmModelosVehiculo, "itmModelosVehiculo")
        Me.itmModelosVehiculo.Name = "itmModelosVehiculo"
        '
        'itemModelosR
        '
        Me.itemModelosR.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itemModelosR.Appearance.Options.UseForeColor = True
        Me.itemModelosR.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itemModelosR.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itemModelosR, "itemModelosR")
        Me.itemModelosR.Name = "itemModelosR"
        '
        'itmRevisionesMaster
        '
        Me.itmRevisionesMaster.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmRevisionesMaster.Appearance.Options.UseForeColor = True
        Me.itmRevisionesMaster.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itmRevisionesMaster.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itmRevisionesMaster, "itmRevisionesMaster")
        Me.itmRevisionesMaster.Name = "itmRevisionesMaster"
        '
        'itemContactos
        '
        Me.itemContactos.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itemContactos.Appearance.Options.UseForeColor = True
        Me.itemContactos.AppearanceHotTracked.ForeColor = System.Drawing.Color.Black
        Me.itemContactos.AppearanceHotTracked.Options.UseForeColor = True
        resources.ApplyResources(Me.itemContactos, "itemContactos")
        Me.itemContactos.Name = "itemContactos"
        '
        'navBar7
        '
        Me.navBar7.Appearance.BackColor = System.Drawing.Color.White
        Me.navBar7.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBar7.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.navBar7.Appearance.Options.UseBackColor = True
        Me.navBar7.Appearance.Options.UseForeColor = True
        Me.navBar7.AppearanceBackground.BackColor = System.Drawing.Color.Cornsilk
        Me.navBar7.AppearanceBackground.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.navBar7.AppearanceBackground.Options.UseBackColor = True
        resources.ApplyResources(Me.navBar7, "navBar7")
        Me.navBar7.GroupCaptionUseImage = DevExpress.XtraNavBar.NavBarImage.Large
        Me.navBar7.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.LargeIconsText
        Me.navBar7.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.itmProximasDescargas), New DevExpress.XtraNavBar.NavBarItemLink(Me.itmProximasRevisiones)})
        Me.navBar7.LargeImage = My.Resources.Resources.Informacio
        Me.navBar7.Name = "navBar7"
        '
        'itmProximasDescargas
        '
        Me.itmProximasDescargas.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itmProximasDescargas.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmProximasDescargas.Appearance.Options.UseFont = True
        Me.itmProximasDescargas.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.itmProximasDescargas, "itmProximasDescargas")
        Me.itmProximasDescargas.Name = "itmProximasDescargas"
        '
        'itmProximasRevisiones
        '
        Me.itmProximasRevisiones.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itmProximasRevisiones.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.itmProximasRevisiones.Appearance.Options.UseFont = True
        Me.itmProximasRevisiones.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me.itmProximasRevisiones, "itmProximasRevisiones")
        Me.itmProximasRevisiones.Name = "itmProximasRevisiones"
        '
        'navBarLicense
        '
        Me.navBarLicense.Appearance.BackColor = System.Drawing.Color.White
        Me.navBarLicense.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.navBarLicense.Appearance.ForeColor = System.Drawing.Color.Firebrick
        Me.navBarLicense.Appearance.Options.UseBackColor = True
        Me.navBarLicense.Appearance.Options.UseForeColor = True
        Me.navBarLicense.AppearanceBackground.BackColor = System.Drawing.Color.Cornsilk
        Me.navBarLicense.AppearanceBackground.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.navBarLicense.AppearanceBackground.Options.UseBackColor = True
        resources.ApplyResources(Me.navBarLicense, "navBarLicense")
        Me.navBarLicense.ControlContainer = Me.NavBarGroupControlContainer1
        Me.navBarLicense.Expanded = True
        Me.navBarLicense.GroupClientHeight = 119
        Me.navBarLicense.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.navBarLicense.Name = "navBarLicense"
        '
        'NavBarItem1
        '
        resources.ApplyResources(Me.NavBarItem1, "NavBarItem1")
        Me.NavBarItem1.Name = "NavBarItem1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        resources.ApplyResources(Me.ArchivoToolStripMenuItem, "ArchivoToolStripMenuItem")
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        resources.ApplyResources(Me.SalirToolStripMenuItem, "SalirToolStripMenuItem")
        '
        'EdiciónToolStripMenuItem
        '
        Me.EdiciónToolStripMenuItem.Name = "EdiciónToolStripMenuItem"
        resources.ApplyResources(Me.EdiciónToolStripMenuItem, "EdiciónToolStripMenuItem")
        '
        'VerToolStripMenuItem
        '
        Me.VerToolStripMenuItem.Name = "VerToolStripMenuItem"
        resources.ApplyResources(Me.VerToolStripMenuItem, "VerToolStripMenuItem")
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        resources.ApplyResources(Me.HerramientasToolStripMenuItem, "HerramientasToolStripMenuItem")
        '
        'mSplitterControl
        '
        resources.ApplyResources(Me.mSplitterControl, "mSplitterControl")
        Me.mSplitterControl.LookAndFeel.SkinName = "Money Twins"
        Me.mSplitterControl.Name = "mSplitterControl"
        Me.mSplitterControl.TabStop = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'ImageStatus
        '
        Me.ImageStatus.ImageStream = CType(resources.GetObject("ImageStatus.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageStatus.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageStatus.Images.SetKeyName(0, "Critical.bmp")
        Me.ImageStatus.Images.SetKeyName(1, "Warning.bmp")
        Me.ImageStatus.Images.SetKeyName(2, "Alert.bmp")
        Me.ImageStatus.Images.SetKeyName(3, "Information.bmp")
        Me.ImageStatus.Images.SetKeyName(4, "OK.bmp")
        Me.ImageStatus.Images.SetKeyName(5, "gear_2.bmp")
        Me.ImageStatus.Images.SetKeyName(6, "wi0122-16.gif")
        Me.ImageStatus.Images.SetKeyName(7, "clock.bmp")
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowMoveBarOnToolbar = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.AllowShowToolbarsPopup = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barImage, Me.BarText, Me.BarStaticItem2, Me.BarSubItem1, Me.BarSubItem2, Me.BarSubItem3, Me.BarSubItem4, Me.BarSubItem5, Me.BarStaticItem1, Me.BarButtonItem1, Me.BarSubItem6, Me.BarSubItem7, Me.BarSubItem8, Me.mnuCKmsConductor, Me.mnuCKmsVehiculo, Me.mnuCAnalisis, Me.mnuIKmsConductor, Me.mnuIKmsVehiculo, Me.mnuIIncidencias, Me.mnuIResumenTiempos, Me.mnuFGestion, Me.mnuFIntegrar, Me.mnuMConductores, Me.mnuMVehiculos, Me.mnuMFlotas, Me.mnuAParametros, Me.mnuAHistorial, Me.mnuAAcerca, Me.mnuASalir, Me.mnuACopias, Me.mnuFReintegracio, Me.mnuACompactar, Me.mnuCInfracciones, Me.mnuIRInfracciones, Me.mnuASend, Me.BarButtonItem2, Me.BarSubItem9, Me.BarButtonItem3, Me.mnuUpdate, Me.BarButtonItem4, Me.BarSubItem10, Me.BarButtonItem5, Me.BarButtonItem6, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.itemSolicitarSaldo, Me.progressBar, Me.progessBarStatus, Me.mnuFicAdministracion, Me.BarButtonItem10, Me.BarButtonItem11, Me.BarButtonItem12, Me.BarButtonItem13, Me.mnuITiemposEfectivos, Me.mnuCAnalisisVeh, Me.mnuCOutFerry, Me.mnuUnknownActivities, Me.BarButtonItem14})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 59
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemPictureEdit1, Me.RepositoryItemImageComboBox1, Me.RepositoryItemProgressBar1})
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem6), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem10), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem8), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Width, Me.progressBar, Nothing, False, True, True, 254), New DevExpress.XtraBars.LinkPersistInfo(Me.progessBarStatus)})
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        resources.ApplyResources(Me.Bar2, "Bar2")
        '
        'BarSubItem1
        '
        resources.ApplyResources(Me.BarSubItem1, "BarSubItem1")
        Me.BarSubItem1.Id = 3
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCAnalisis, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCAnalisisVeh), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem4, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCKmsVehiculo), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCInfracciones), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem10), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCOutFerry), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuASalir, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUnknownActivities)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'mnuCAnalisis
        '
        resources.ApplyResources(Me.mnuCAnalisis, "mnuCAnalisis")
        Me.mnuCAnalisis.Id = 15
        Me.mnuCAnalisis.Name = "mnuCAnalisis"
        '
        'mnuCAnalisisVeh
        '
        resources.ApplyResources(Me.mnuCAnalisisVeh, "mnuCAnalisisVeh")
        Me.mnuCAnalisisVeh.Id = 55
        Me.mnuCAnalisisVeh.Name = "mnuCAnalisisVeh"
        '
        'BarButtonItem2
        '
        resources.ApplyResources(Me.BarButtonItem2, "BarButtonItem2")
        Me.BarButtonItem2.Id = 35
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem4
        '
        resources.ApplyResources(Me.BarButtonItem4, "BarButtonItem4")
        Me.BarButtonItem4.Id = 39
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'mnuCKmsVehiculo
        '
        resources.ApplyResources(Me.mnuCKmsVehiculo, "mnuCKmsVehiculo")
        Me.mnuCKmsVehiculo.Id = 14
        Me.mnuCKmsVehiculo.Name = "mnuCKmsVehiculo"
        '
        'mnuCInfracciones
        '
        resources.ApplyResources(Me.mnuCInfracciones, "mnuCInfracciones")
        Me.mnuCInfracciones.Id = 32
        Me.mnuCInfracciones.Name = "mnuCInfracciones"
        '
        'BarButtonItem10
        '
        resources.ApplyResources(Me.BarButtonItem10, "BarButtonItem10")
        Me.BarButtonItem10.Id = 50
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'mnuCOutFerry
        '
        resources.ApplyResources(Me.mnuCOutFerry, "mnuCOutFerry")
        Me.mnuCOutFerry.Id = 56
        Me.mnuCOutFerry.Name = "mnuCOutFerry"
        '
        'BarButtonItem3
        '
        resources.ApplyResources(Me.BarButtonItem3, "BarButtonItem3")
        Me.BarButtonItem3.Id = 37
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'mnuASalir
        '
        resources.ApplyResources(Me.mnuASalir, "mnuASalir")
        Me.mnuASalir.Glyph = My.Resources.Resources.btn_exit
        Me.mnuASalir.Id = 28
        Me.mnuASalir.Name = "mnuASalir"
        '
        'mnuUnknownActivities
        '
        resources.ApplyResources(Me.mnuUnknownActivities, "mnuUnknownActivities")
        Me.mnuUnknownActivities.Id = 57
        Me.mnuUnknownActivities.Name = "mnuUnknownActivities"
        '
        'BarSubItem2
        '
        resources.ApplyResources(Me.BarSubItem2, "BarSubItem2")
        Me.BarSubItem2.Id = 4
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuIKmsConductor), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuIKmsVehiculo), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuIIncidencias), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuIResumenTiempos), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuITiemposEfectivos), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuIRInfracciones), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem11), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem12), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem13), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem14)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'mnuIKmsConductor
        '
        resources.ApplyResources(Me.mnuIKmsConductor, "mnuIKmsConductor")
        Me.mnuIKmsConductor.Id = 16
        Me.mnuIKmsConductor.Name = "mnuIKmsConductor"
        '
        'mnuIKmsVehiculo
        '
        resources.ApplyResources(Me.mnuIKmsVehiculo, "mnuIKmsVehiculo")
        Me.mnuIKmsVehiculo.Id = 17
        Me.mnuIKmsVehiculo.Name = "mnuIKmsVehiculo"
        '
        'mnuIIncidencias
        '
        resources.ApplyResources(Me.mnuIIncidencias, "mnuIIncidencias")
        Me.mnuIIncidencias.Id = 18
        Me.mnuIIncidencias.Name = "mnuIIncidencias"
        '
        'mnuIResumenTiempos
        '
        resources.ApplyResources(Me.mnuIResumenTiempos, "mnuIResumenTiempos")
        Me.mnuIResumenTiempos.Id = 19
        Me.mnuIResumenTiempos.Name = "mnuIResumenTiempos"
        '
        'mnuITiemposEfectivos
        '
        resources.ApplyResources(Me.mnuITiemposEfectivos, "mnuITiemposEfectivos")
        Me.mnuITiemposEfectivos.Id = 54
        Me.mnuITiemposEfectivos.Name = "mnuITiemposEfectivos"
        '
        'mnuIRInfracciones
        '
        resources.ApplyResources(Me.mnuIRInfracciones, "mnuIRInfracciones")
        Me.mnuIRInfracciones.Id = 33
        Me.mnuIRInfracciones.Name = "mnuIRInfracciones"
        '
        'BarButtonItem11
        '
        resources.ApplyResources(Me.BarButtonItem11, "BarButtonItem11")
        Me.BarButtonItem11.Id = 51
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'BarButtonItem12
        '
        resources.ApplyResources(Me.BarButtonItem12, "BarButtonItem12")
        Me.BarButtonItem12.Id = 52
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'BarButtonItem13
        '
        resources.ApplyResources(Me.BarButtonItem13, "BarButtonItem13")
        Me.BarButtonItem13.Id = 53
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'BarButtonItem14
        '
        resources.ApplyResources(Me.BarButtonItem14, "BarButtonItem14")
        Me.BarButtonItem14.Id = 58
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'BarSubItem6
        '
        resources.ApplyResources(Me.BarSubItem6, "BarSubItem6")
        Me.BarSubItem6.Id = 10
        Me.BarSubItem6.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFIntegrar), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFGestion), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFicAdministracion), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.mnuFReintegracio, True)})
        Me.BarSubItem6.Name = "BarSubItem6"
        '
        'mnuFIntegrar
        '
        resources.ApplyResources(Me.mnuFIntegrar, "mnuFIntegrar")
        Me.mnuFIntegrar.Id = 21
        Me.mnuFIntegrar.Name = "mnuFIntegrar"
        '
        'mnuFGestion
        '
        resources.ApplyResources(Me.mnuFGestion, "mnuFGestion")
        Me.mnuFGestion.Id = 20
        Me.mnuFGestion.Name = "mnuFGestion"
        '
        'mnuFicAdministracion
        '
        resources.ApplyResources(Me.mnuFicAdministracion, "mnuFicAdministracion")
        Me.mnuFicAdministracion.Id = 49
        Me.mnuFicAdministracion.Name = "mnuFicAdministracion"
        '
        'mnuFReintegracio
        '
        resources.ApplyResources(Me.mnuFReintegracio, "mnuFReintegracio")
        Me.mnuFReintegracio.Id = 30
        Me.mnuFReintegracio.Name = "mnuFReintegracio"
        '
        'BarSubItem10
        '
        resources.ApplyResources(Me.BarSubItem10, "BarSubItem10")
        Me.BarSubItem10.Id = 40
        Me.BarSubItem10.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem5), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem6)})
        Me.BarSubItem10.Name = "BarSubItem10"
        '
        'BarButtonItem5
        '
        resources.ApplyResources(Me.BarButtonItem5, "BarButtonItem5")
        Me.BarButtonItem5.Id = 41
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem6
        '
        resources.ApplyResources(Me.BarButtonItem6, "BarButtonItem6")
        Me.BarButtonItem6.Id = 42
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarSubItem7
        '
        resources.ApplyResources(Me.BarSubItem7, "BarSubItem7")
        Me.BarSubItem7.Id = 11
        Me.BarSubItem7.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuMConductores), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuMVehiculos), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuMFlotas), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem8)})
        Me.BarSubItem7.Name = "BarSubItem7"
        '
        'mnuMConductores
        '
        resources.ApplyResources(Me.mnuMConductores, "mnuMConductores")
        Me.mnuMConductores.Id = 22
        Me.mnuMConductores.Name = "mnuMConductores"
        '
        'mnuMVehiculos
        '
        resources.ApplyResources(Me.mnuMVehiculos, "mnuMVehiculos")
        Me.mnuMVehiculos.Id = 23
        Me.mnuMVehiculos.Name = "mnuMVehiculos"
        '
        'mnuMFlotas
        '
        resources.ApplyResources(Me.mnuMFlotas, "mnuMFlotas")
        Me.mnuMFlotas.Id = 24
        Me.mnuMFlotas.Name = "mnuMFlotas"
        '
        'BarButtonItem7
        '
        resources.ApplyResources(Me.BarButtonItem7, "BarButtonItem7")
        Me.BarButtonItem7.Id = 43
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem8
        '
        resources.ApplyResources(Me.BarButtonItem8, "BarButtonItem8")
        Me.BarButtonItem8.Id = 44
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarSubItem8
        '
        resources.ApplyResources(Me.BarSubItem8, "BarSubItem8")
        Me.BarSubItem8.Id = 12
        Me.BarSubItem8.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAParametros), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem9), New DevExpress.XtraBars.LinkPersistInfo(Me.itemSolicitarSaldo), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuACopias), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuACompactar), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuASend), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAHistorial), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuUpdate, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAAcerca)})
        Me.BarSubItem8.Name = "BarSubItem8"
        '
        'mnuAParametros
        '
        resources.ApplyResources(Me.mnuAParametros, "mnuAParametros")
        Me.mnuAParametros.Id = 25
        Me.mnuAParametros.Name = "mnuAParametros"
        '
        'BarButtonItem9
        '
        resources.ApplyResources(Me.BarButtonItem9, "BarButtonItem9")
        Me.BarButtonItem9.Id = 45
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'itemSolicitarSaldo
        '
        resources.ApplyResources(Me.itemSolicitarSaldo, "itemSolicitarSaldo")
        Me.itemSolicitarSaldo.Id = 46
        Me.itemSolicitarSaldo.Name = "itemSolicitarSaldo"
        '
        'mnuACopias
        '
        resources.ApplyResources(Me.mnuACopias, "mnuACopias")
        Me.mnuACopias.Id = 29
        Me.mnuACopias.Name = "mnuACopias"
        '
        'mnuACompactar
        '
        resources.ApplyResources(Me.mnuACompactar, "mnuACompactar")
        Me.mnuACompactar.Id = 31
        Me.mnuACompactar.Name = "mnuACompactar"
        Me.mnuACompactar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuASend
        '
        resources.ApplyResources(Me.mnuASend, "mnuASend")
        Me.mnuASend.Id = 34
        Me.mnuASend.Name = "mnuASend"
        '
        'mnuAHistorial
        '
        resources.ApplyResources(Me.mnuAHistorial, "mnuAHistorial")
        Me.mnuAHistorial.Id = 26
        Me.mnuAHistorial.Name = "mnuAHistorial"
        '
        'mnuUpdate
        '
        resources.ApplyResources(Me.mnuUpdate, "mnuUpdate")
        Me.mnuUpdate.Id = 38
        Me.mnuUpdate.Name = "mnuUpdate"
        '
        'mnuAAcerca
        '
        resources.ApplyResources(Me.mnuAAcerca, "mnuAAcerca")
        Me.mnuAAcerca.Id = 27
        Me.mnuAAcerca.Name = "mnuAAcerca"
        '
        'progressBar
        '
        resources.ApplyResources(Me.progressBar, "progressBar")
        Me.progressBar.Edit = Me.RepositoryItemProgressBar1
        Me.progressBar.Id = 47
        Me.progressBar.Name = "progressBar"
        '
        'RepositoryItemProgressBar1
        '
        Me.RepositoryItemProgressBar1.Name = "RepositoryItemProgressBar1"
        '
        'progessBarStatus
        '
        resources.ApplyResources(Me.progessBarStatus, "progessBarStatus")
        Me.progessBarStatus.Id = 48
        Me.progessBarStatus.Name = "progessBarStatus"
        Me.progessBarStatus.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'Bar3
        '
        Me.Bar3.BarName = "Custom 4"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Width, Me.barImage, My.Resources.resmantConductores.Apellido, False, True, True, 24), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarText, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem2)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        resources.ApplyResources(Me.Bar3, "Bar3")
        '
        'barImage
        '
        Me.barImage.Edit = Me.RepositoryItemImageComboBox1
        Me.barImage.Id = 0
        Me.barImage.Name = "barImage"
        '
        'RepositoryItemImageComboBox1
        '
        Me.RepositoryItemImageComboBox1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.RepositoryItemImageComboBox1.Appearance.Options.UseBackColor = True
        Me.RepositoryItemImageComboBox1.AutoComplete = False
        resources.ApplyResources(Me.RepositoryItemImageComboBox1, "RepositoryItemImageComboBox1")
        Me.RepositoryItemImageComboBox1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemImageComboBox1.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.resmantConductores.Apellido, CType(resources.GetObject("RepositoryItemImageComboBox1.Items"), Object), CType(resources.GetObject("RepositoryItemImageComboBox1.Items1"), Integer)), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.resmantConductores.Apellido, CType(resources.GetObject("RepositoryItemImageComboBox1.Items2"), Object), CType(resources.GetObject("RepositoryItemImageComboBox1.Items3"), Integer)), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.resmantConductores.Apellido, CType(resources.GetObject("RepositoryItemImageComboBox1.Items4"), Object), CType(resources.GetObject("RepositoryItemImageComboBox1.Items5"), Integer)), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.resmantConductores.Apellido, CType(resources.GetObject("RepositoryItemImageComboBox1.Items6"), Object), CType(resources.GetObject("RepositoryItemImageComboBox1.Items7"), Integer)), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.resmantConductores.Apellido, CType(resources.GetObject("RepositoryItemImageComboBox1.Items8"), Object), CType(resources.GetObject("RepositoryItemImageComboBox1.Items9"), Integer)), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.resmantConductores.Apellido, CType(resources.GetObject("RepositoryItemImageComboBox1.Items10"), Object), CType(resources.GetObject("RepositoryItemImageComboBox1.Items11"), Integer)), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.resmantConductores.Apellido, CType(resources.GetObject("RepositoryItemImageComboBox1.Items12"), Object), CType(resources.GetObject("RepositoryItemImageComboBox1.Items13"), Integer)), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(My.Resources.resmantConductores.Apellido, CType(resources.GetObject("RepositoryItemImageComboBox1.Items14"), Object), CType(resources.GetObject("RepositoryItemImageComboBox1.Items15"), Integer))})
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        Me.RepositoryItemImageComboBox1.ReadOnly = True
        Me.RepositoryItemImageComboBox1.SmallImages = Me.ImageStatus
        '
        'BarText
        '
        Me.BarText.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.BarText.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BarText.Id = 1
        Me.BarText.Name = "BarText"
        Me.BarText.TextAlignment = System.Drawing.StringAlignment.Near
        resources.ApplyResources(Me.BarText, "BarText")
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.BarStaticItem2.Border = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        resources.ApplyResources(Me.BarStaticItem2, "BarStaticItem2")
        Me.BarStaticItem2.Id = 2
        Me.BarStaticItem2.Name = "BarStaticItem2"
        Me.BarStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarSubItem3
        '
        resources.ApplyResources(Me.BarSubItem3, "BarSubItem3")
        Me.BarSubItem3.Id = 5
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'BarSubItem4
        '
        resources.ApplyResources(Me.BarSubItem4, "BarSubItem4")
        Me.BarSubItem4.Id = 6
        Me.BarSubItem4.Name = "BarSubItem4"
        '
        'BarSubItem5
        '
        resources.ApplyResources(Me.BarSubItem5, "BarSubItem5")
        Me.BarSubItem5.Id = 7
        Me.BarSubItem5.Name = "BarSubItem5"
        '
        'BarStaticItem1
        '
        resources.ApplyResources(Me.BarStaticItem1, "BarStaticItem1")
        Me.BarStaticItem1.Id = 8
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarButtonItem1
        '
        resources.ApplyResources(Me.BarButtonItem1, "BarButtonItem1")
        Me.BarButtonItem1.Id = 9
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'mnuCKmsConductor
        '
        resources.ApplyResources(Me.mnuCKmsConductor, "mnuCKmsConductor")
        Me.mnuCKmsConductor.Id = 13
        Me.mnuCKmsConductor.Name = "mnuCKmsConductor"
        '
        'BarSubItem9
        '
        resources.ApplyResources(Me.BarSubItem9, "BarSubItem9")
        Me.BarSubItem9.Id = 36
        Me.BarSubItem9.Name = "BarSubItem9"
        '
        'RepositoryItemPictureEdit1
        '
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        '
        'LabelLicense
        '
        resources.ApplyResources(Me.LabelLicense, "LabelLicense")
        Me.LabelLicense.Appearance.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelLicense.Appearance.BorderColor = System.Drawing.Color.White
        Me.LabelLicense.Appearance.Font = New System.Drawing.Font("Consolas", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicense.Appearance.ForeColor = System.Drawing.Color.Firebrick
        Me.LabelLicense.Appearance.Options.UseBackColor = True
        Me.LabelLicense.Appearance.Options.UseBorderColor = True
        Me.LabelLicense.Appearance.Options.UseFont = True
        Me.LabelLicense.Appearance.Options.UseForeColor = True
        Me.LabelLicense.Appearance.Options.UseTextOptions = True
        Me.LabelLicense.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelLicense.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.LabelLicense.Name = "LabelLicense"
        '
        'frmMenuPrincipal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayoutStore = System.Windows.Forms.ImageLayout.Stretch
        Me.BackgroundImageStore = CType(resources.GetObject("$this.BackgroundImageStore"), System.Drawing.Image)
        Me.Controls.Add(Me.LabelLicense)
        Me.Controls.Add(Me.mSplitterControl)
        Me.Controls.Add(Me.pnlEsquerra)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "frmMenuPrincipal"
        Me.pnlEsquerra.ResumeLayout(False)
        CType(Me.NavBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NavBarControl1.ResumeLayout(False)
        Me.NavBarGroupControlContainer1.ResumeLayout(False)
        Me.NavBarGroupControlContainer1.PerformLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
