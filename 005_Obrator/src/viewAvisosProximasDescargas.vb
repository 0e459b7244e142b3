' A form where the user picks a contact and then a fleet, and gets a preview report for that
' fleet. The report lists drivers and vehicles whose download is due, revisions due by kilometres
' or by time, and notices. Changing the contact refills the fleet combo. Revisions, notices,
' settings and the driver and vehicle caches are held in Static locals, so each form instance
' reads them only once and reuses them for every later report.
Imports DigitalData
Imports DigitalData.Dominio
Imports DigitalData.Reports


Public Class viewAvisosProximasDescargas

#Region " Private constants "
    Private Const SHOW_NINGUNA As Boolean = True
    ''' <summary>
    ''' Passed as the show-all flag to both the contact fill helper and the fleet fill helper.
    ''' </summary>
    Private Const SHOW_TODAS As Boolean = True
    Private Const ONLY_ENABLE As Boolean = True
#End Region

    ''' <summary>
    ''' DefineScreen must run after InitializeComponent because it styles and fills the designer's
    ''' controls.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregar cualquier inicialización después de la llamada a InitializeComponent().
        DefineScreen()
    End Sub

#Region " Inputs "

    Private ReadOnly Property pRevisions() As Dominio.Revision.Collection
        Get
            ' Loaded on first access and kept for this form instance, so repeated reports don't
            ' reload revisions.
            Static _Revisiones As Revision.Collection
            If _Revisiones Is Nothing Then
                _Revisiones = Dominio.Revision.LoadAll
            End If
            Return _Revisiones
        End Get
    End Property
    
    Private Function pRevisionesPorKms(ByVal _flota As Dominio.Flota) As Dominio.Revision.Collection
        Return pRevisions.GetKmtrsRevisions(_flota)
    End Function

    Private Function pRevisionesPorTiempo(ByVal _flota As Dominio.Flota) As Dominio.Revision.Collection
        ' The cutoff is one minute before tomorrow's midnight, so anything due at any time today
        ' is included, e.g. today 10 May gives 10 May 23:59.
        Return pRevisions.GetTimeRevisions(_flota, DateTime.Today.AddDays(1).AddMinutes(-1))
    End Function
    Private Function pDescargasConductor(ByVal _flota As Dominio.Flota) As Generic.List(Of Reports.Xofer)
        ' These Static values are read on the first call only, so later changes to the settings or
        ' the cache are not seen by this form instance.
        Static _SoloConductoresConInfo As Integer = My.Settings.Option_ShowInfoXOF
        Static _DiasPrevios As Integer = My.Settings.AvisoDescargaConductorDiasPrevios
        Static _xofer As XoferCollection = Reports.Xofer.Cache.All(False)

        Dim _revisedDrivers As New Generic.List(Of Reports.Xofer)
        Dim _xo As Reports.Xofer
        For Each _xo In _xofer
            If _xo.BelongsTo(_flota) Then
                ' A driver is listed when the last transfer plus the setting's days, minus the
                ' warning days, falls by the end of today. For example, 1 March + 28 − 7 gives 22
                ' March, so the driver is listed from 22 March onward.
                If _xo.LastTransferDate.AddDays(_SoloConductoresConInfo).AddDays(-_DiasPrevios) <= DateTime.Today.AddDays(1).AddMinutes(-1) Then
                    _revisedDrivers.Add(_xo)
                End If
            End If
        Next
        Return _revisedDrivers
    End Function
    Private Function pDescargasVehiculo(ByVal _flota As Dominio.Flota) As Generic.List(Of Dominio.Vehiculo)
        Static _SoloVehiculosConInfo As Integer = My.Settings.Option_ShowInfoVEH
        Static _DiasPrevios As Integer = My.Settings.AvisoDescargaVehiculoDiasPrevios
        Static _veh As Generic.List(Of Dominio.Vehiculo) = Dominio.Vehiculo.Cache.All(False)

        Dim _revisedVeh As New Generic.List(Of Dominio.Vehiculo)
        For Each _ve As Dominio.Vehiculo In _veh
            If _ve.BelongsTo(_flota) Then
                ' Vehicles not created by the company are skipped before any date check.
                If Not _ve.IsCreatedByCompany Then
                    Continue For
                End If
                ' This uses the same due-date rule as for drivers, but with the vehicle settings.
                If _ve.LastTransferDate.AddDays(_SoloVehiculosConInfo).AddDays(-_DiasPrevios) <= DateTime.Today.AddDays(1).AddMinutes(-1) Then
                    _revisedVeh.Add(_ve)
                End If
            End If
        Next
        Return _revisedVeh
    End Function

#End Region

    Private Sub DefineScreen()
        Try
            Estil.Form(Me, Estil.eWindowState.SizeLocked)
            Estil.Look(DefaultLookAndFeel)
            Estil.Combo(iFlota)
            UI.Contacto.Fill(iResponsable, SHOW_TODAS, ONLY_ENABLE)
            ' The fleet combo is filled after the contacts so it matches the contact selected at
            ' start. Any failure is shown in a message box, and the form still opens.
            FillComboFlota()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        Call FillComboFlota()
    End Sub
    Private Sub FillComboFlota()
        ' This also runs on every contact change, using the contact whose id is the combo's edit
        ' value.
        Dim c As Contacto = Contacto.Cache.All(False).FindById(CType(iResponsable.EditValue, Integer))
        Dim ShowTodos As Boolean = c.IsTodos
        UI.Flota.Fill(iFlota, ShowTodos, SHOW_TODAS, c, True)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim _report As DigitalReports.AvisosProximasRevisionesDescargas.IReport

        Dim rptTitle As String = My.Resources.resviewAvisosProximasDescargas.ProximasDescargasRevisiones
        Dim rptSubTitle As String = My.Resources.resviewAvisosProximasDescargas.ConAvisosSinEnviados & " "
        Dim subTitVar2 As String = My.Resources.resviewAvisosProximasDescargas.SoloConAvisosEnviados

        Static _aviso As Aviso.Collection = Aviso.LoadAll

        Dim _flota As Dominio.Flota = UI.Flota.SelectedItem(iFlota)
        Dim _AvisosExist As Generic.List(Of Reports.Xofer) = pDescargasConductor(_flota)
        Dim _VehicExist As Generic.List(Of Dominio.Vehiculo) = pDescargasVehiculo(_flota)
        Dim _revPorKms As Dominio.Revision.Collection = pRevisionesPorKms(_flota)
        Dim _revPorTiempo As Dominio.Revision.Collection = pRevisionesPorTiempo(_flota)

        ' The checkbox chooses the subtitle. When checked, all of the fleet's notices go to the
        ' report; otherwise notices pending send are excluded, and the last argument becomes True.
        Dim _subtitle As String = IIf(chkVerPendientesDeEnvio.Checked, rptSubTitle, subTitVar2)
        Dim pSepararFlotas As Boolean = chkSepararFlotas.Checked

        _report = AdapterToAvisosProximasDescargasRevisiones.Report.CreateReport(rptTitle, _subtitle, pSepararFlotas, _
                    _AvisosExist.ToArray, _VehicExist.ToArray(), _
                    _revPorKms.Items, _
                    _revPorTiempo.Items, _
                    IIf(chkVerPendientesDeEnvio.Checked, _aviso.FilterByFlota(_flota), _aviso.ExcludePendingSend.FilterByFlota(_flota)), _
                    Not chkVerPendientesDeEnvio.Checked _
                )

        ' If the report has no fleets, there is nothing to preview, so a message is shown instead.
        If _report.Flotas.Length = 0 Then
            MsgBox(My.Resources.resviewAvisosProximasDescargas.SinReferenciasParaEstosDatos)
        Else
            DigitalReports.factoryReport.getReport(_report).DisplayPreview()
        End If
    End Sub

    Private Sub viewAvisosProximasDescargas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
