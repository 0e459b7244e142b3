Namespace DigitalReports

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class repActividades
        Inherits repBase

        Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
        Friend WithEvents lblTitulo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
        Friend WithEvents lblTexto1 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblNombreEmpresa As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto3 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblLocalizacion As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto4 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTelefono As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto5 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFax As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto6 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblCorreoElectronico As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto7 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblApellidosNombreEmpresa As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto8 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblCargoEmpresa As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto9 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblApellidosNombreConductor As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto10 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFechaNacimiento As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto11 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblIdentificacion As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto12 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFechaContratacion As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto13 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto14 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblInicioPeriodo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto15 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFinalPeriodo As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto16 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents checkBajaEnfermedad As DevExpress.XtraReports.UI.XRCheckBox
        Friend WithEvents checkVacaciones As DevExpress.XtraReports.UI.XRCheckBox
        Friend WithEvents checkPermisoDescanso As DevExpress.XtraReports.UI.XRCheckBox
        Friend WithEvents checkVehiculoReglamento As DevExpress.XtraReports.UI.XRCheckBox
        Friend WithEvents checkTrabajoDistintoConduccion As DevExpress.XtraReports.UI.XRCheckBox
        Friend WithEvents checkDisponible As DevExpress.XtraReports.UI.XRCheckBox
        Friend WithEvents lblTexto17 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblLugar As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto18 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFecha As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto19 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto20 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblLugar2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto21 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblFecha2 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents lblTexto22 As DevExpress.XtraReports.UI.XRLabel
        Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand

        'The layout of the report: bands, labels and the fields its callers bind.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Name = "repActividades"
            Me.lblTitulo = New DevExpress.XtraReports.UI.XRLabel
            'PageHeader
            Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
            Cabecera(Me.PageHeader, Me.lblTitulo, resReports.TituloActividades)
            Me.PageHeader.Name = "PageHeader"
            'Detail
            Me.Detail = New DevExpress.XtraReports.UI.DetailBand
            Me.Detail.Name = "Detail"
            Me.lblTexto1 = Etiqueta("lblTexto1", resReports.ActParte1, 0, 0, 707, 18, FuenteCabecera)
            Me.lblTexto2 = Etiqueta("lblTexto2", resReports.ActNombreEmpresa, 0, 24, 250, 18)
            Me.lblNombreEmpresa = Campo("lblNombreEmpresa", 250, 24, 457)
            Me.lblTexto3 = Etiqueta("lblTexto3", resReports.ActDireccion, 0, 44, 250, 18)
            Me.lblLocalizacion = Campo("lblLocalizacion", 250, 44, 457)
            Me.lblTexto4 = Etiqueta("lblTexto4", resReports.ActTelefono, 0, 64, 250, 18)
            Me.lblTelefono = Campo("lblTelefono", 250, 64, 457)
            Me.lblTexto5 = Etiqueta("lblTexto5", resReports.ActFax, 0, 84, 250, 18)
            Me.lblFax = Campo("lblFax", 250, 84, 457)
            Me.lblTexto6 = Etiqueta("lblTexto6", resReports.ActCorreo, 0, 104, 250, 18)
            Me.lblCorreoElectronico = Campo("lblCorreoElectronico", 250, 104, 457)
            Me.lblTexto7 = Etiqueta("lblTexto7", resReports.ActFirmante, 0, 134, 250, 18)
            Me.lblApellidosNombreEmpresa = Campo("lblApellidosNombreEmpresa", 250, 134, 457)
            Me.lblTexto8 = Etiqueta("lblTexto8", resReports.ActCargo, 0, 154, 250, 18)
            Me.lblCargoEmpresa = Campo("lblCargoEmpresa", 250, 154, 457)
            Me.lblTexto9 = Etiqueta("lblTexto9", resReports.ActConductor, 0, 184, 250, 18)
            Me.lblApellidosNombreConductor = Campo("lblApellidosNombreConductor", 250, 184, 457)
            Me.lblTexto10 = Etiqueta("lblTexto10", resReports.ActNacimiento, 0, 204, 250, 18)
            Me.lblFechaNacimiento = Campo("lblFechaNacimiento", 250, 204, 457)
            Me.lblTexto11 = Etiqueta("lblTexto11", resReports.ActIdentificacion, 0, 224, 250, 30)
            Me.lblIdentificacion = Campo("lblIdentificacion", 250, 224, 457)
            Me.lblTexto12 = Etiqueta("lblTexto12", resReports.ActContratacion, 0, 254, 250, 18)
            Me.lblFechaContratacion = Campo("lblFechaContratacion", 250, 254, 457)
            Me.lblTexto13 = Etiqueta("lblTexto13", resReports.ActPeriodo, 0, 284, 707, 18, FuenteCabecera)
            Me.lblTexto14 = Etiqueta("lblTexto14", resReports.ActDesde, 0, 304, 250, 18)
            Me.lblInicioPeriodo = Campo("lblInicioPeriodo", 250, 304, 457)
            Me.lblTexto15 = Etiqueta("lblTexto15", resReports.ActHasta, 0, 324, 250, 18)
            Me.lblFinalPeriodo = Campo("lblFinalPeriodo", 250, 324, 457)
            Me.lblTexto16 = Etiqueta("lblTexto16", resReports.ActMotivo, 0, 354, 707, 18, FuenteCabecera)
            Me.checkBajaEnfermedad = Casilla("checkBajaEnfermedad", resReports.ActBaja, 20, 374, 687)
            Me.checkVacaciones = Casilla("checkVacaciones", resReports.ActVacaciones, 20, 394, 687)
            Me.checkPermisoDescanso = Casilla("checkPermisoDescanso", resReports.ActPermiso, 20, 414, 687)
            Me.checkVehiculoReglamento = Casilla("checkVehiculoReglamento", resReports.ActExcluido, 20, 434, 687)
            Me.checkTrabajoDistintoConduccion = Casilla("checkTrabajoDistintoConduccion", resReports.ActOtroTrabajo, 20, 454, 687)
            Me.checkDisponible = Casilla("checkDisponible", resReports.ActDisponible, 20, 474, 687)
            Me.lblTexto17 = Etiqueta("lblTexto17", resReports.ActFirmaEmpresa, 0, 514, 250, 18)
            Me.lblLugar = Campo("lblLugar", 250, 514, 200)
            Me.lblTexto18 = Etiqueta("lblTexto18", resReports.ActFecha, 460, 514, 60, 18)
            Me.lblFecha = Campo("lblFecha", 520, 514, 187)
            Me.lblTexto19 = Etiqueta("lblTexto19", resReports.ActFirma, 0, 534, 250, 18)
            Me.lblTexto20 = Etiqueta("lblTexto20", resReports.ActFirmaConductor, 0, 594, 707, 36)
            Me.lblLugar2 = Campo("lblLugar2", 250, 634, 200)
            Me.lblTexto21 = Etiqueta("lblTexto21", resReports.ActFecha, 460, 634, 60, 18)
            Me.lblFecha2 = Campo("lblFecha2", 520, 634, 187)
            Me.lblTexto22 = Etiqueta("lblTexto22", resReports.ActFirma, 0, 654, 250, 18)
            Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTexto1, Me.lblTexto2, Me.lblNombreEmpresa, Me.lblTexto3, Me.lblLocalizacion, Me.lblTexto4, Me.lblTelefono, Me.lblTexto5, Me.lblFax, Me.lblTexto6, Me.lblCorreoElectronico, Me.lblTexto7, Me.lblApellidosNombreEmpresa, Me.lblTexto8, Me.lblCargoEmpresa, Me.lblTexto9, Me.lblApellidosNombreConductor, Me.lblTexto10, Me.lblFechaNacimiento, Me.lblTexto11, Me.lblIdentificacion, Me.lblTexto12, Me.lblFechaContratacion, Me.lblTexto13, Me.lblTexto14, Me.lblInicioPeriodo, Me.lblTexto15, Me.lblFinalPeriodo, Me.lblTexto16, Me.checkBajaEnfermedad, Me.checkVacaciones, Me.checkPermisoDescanso, Me.checkVehiculoReglamento, Me.checkTrabajoDistintoConduccion, Me.checkDisponible, Me.lblTexto17, Me.lblLugar, Me.lblTexto18, Me.lblFecha, Me.lblTexto19, Me.lblTexto20, Me.lblLugar2, Me.lblTexto21, Me.lblFecha2, Me.lblTexto22})
            Me.Detail.Height = 720
            'PageFooter
            Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand
            Pie(Me.PageFooter)
            Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.PageHeader, Me.Detail, Me.PageFooter})
        End Sub

    End Class

End Namespace
