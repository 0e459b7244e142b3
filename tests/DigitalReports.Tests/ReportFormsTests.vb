Imports DevExpress.XtraPrinting.Preview

''' <summary>
''' The report forms ProgramReportTests does not open: annual km, detailed infringements from
''' its form, notices of upcoming downloads; each with a mistake the form answers.
''' Same program, integrated files and preview reading as ProgramReportTests.
''' </summary>
Partial Public Class ProgramReportTests

    <Fact>
    Public Sub AnnualKmFormPreviewsTheVehiclesYear()
        ' The year 2024: the unit's vehicle, from its first to its last day and kilometres.
        Dim lineas As String() = Previsualizar(New Obrator.viewKmAnuales, "btnPrint_Click", "cmbAny", "2024")
        Assert.Contains(String.Join(";", TachoFiles.Plate, TachoFiles.Day(0).ToString("dd/MM/yy"), TachoFiles.Day(TachoFiles.Days - 1).ToString("dd/MM/yy"), _
                                    TachoFiles.KmStart, TachoFiles.KmStart + TachoFiles.Days * TachoFiles.KmDay, TachoFiles.Days * TachoFiles.KmDay), lineas)
    End Sub

    <Fact>
    Public Sub InfringementsFormPreviewsByDriverAndBySeverity()
        ' Without the detail options: sorted by driver (0) or not, under each severity (2).
        Dim conductor As String = TachoFiles.Surname & "," & TachoFiles.FirstNames & " " & TachoFiles.CardNumber14
        Dim inf As String() = {"Actividad desconocida;10/06/2024 14:30;11/06/2024 06:00;15:30h;", "Actividad desconocida;11/06/2024 14:30;12/06/2024 06:00;15:30h;"}
        Dim porConductor As String() = Validar(New Obrator.viewInfraccionesDetalladas, "btnOK_Click", "iDataInicial", TachoFiles.Day(0), "iDataFinal", TachoFiles.Day(TachoFiles.Days), _
                                               "chkDetalle.Checked", False, "chkDetalleInfracciones.Checked", False, "optionSort.SelectedIndex", 0)
        Dim n As Integer = Array.IndexOf(porConductor, conductor)
        Assert.True(n > 0, String.Join("|", porConductor))
        Assert.StartsWith(inf(0), porConductor(n + 2))
        Assert.StartsWith(inf(1), porConductor(n + 3))
        Assert.Equal("Total;2", porConductor(n + 4))
        Dim porGravedad As String() = Validar(New Obrator.viewInfraccionesDetalladas, "btnOK_Click", "iDataInicial", TachoFiles.Day(0), "iDataFinal", TachoFiles.Day(TachoFiles.Days), _
                                              "chkDetalle.Checked", False, "chkDetalleInfracciones.Checked", False, "optionSort.SelectedIndex", 2)
        n = Array.IndexOf(porGravedad, "Gravedad: Muy grave")
        Assert.True(n > 0, String.Join("|", porGravedad))
        Assert.StartsWith(conductor & ";" & inf(0), porGravedad(n + 2))
        Assert.StartsWith(conductor & ";" & inf(1), porGravedad(n + 3))

        ' Dates reversed: the dates are marked with the form's message and nothing is previewed.
        Using frm As New Obrator.viewInfraccionesDetalladas
            frm.Show()
            ProgramHarness.Pump(200)
            ProgramHarness.Field(Of Object)(frm, "iDataInicial").EditValue = TachoFiles.Day(TachoFiles.Days)
            ProgramHarness.Field(Of Object)(frm, "iDataFinal").EditValue = TachoFiles.Day(0)
            frm.ValidateChildren()
            ProgramHarness.Raise(frm, "btnOK_Click")
            ProgramHarness.Pump(200)
            Assert.Empty(Application.OpenForms.OfType(Of PrintPreviewFormEx))
            Dim errores As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider = ProgramHarness.Field(Of DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider)(ProgramHarness.Field(Of Object)(frm, "wctl"), "myErrorProvider")
            Assert.Equal(Obrator.My.Resources.mensajesValidacion.periodoFechasIncorrecto, errores.GetError(ProgramHarness.Field(Of Control)(frm, "iDataInicial")))
        End Using
    End Sub

    <Fact>
    Public Sub NoticesFormPreviewsTheNoticesSent()
        ' No notice sent yet: the form answers there is nothing to show.
        Dialogs.Clear()
        Using frm As New Obrator.viewAvisosProximasDescargas
            frm.Show()
            ProgramHarness.Pump(200)
            ProgramHarness.Raise(frm, "btnOK_Click")
            ProgramHarness.Pump(200)
        End Using
        Assert.Equal(Obrator.My.Resources.resviewAvisosProximasDescargas.SinReferenciasParaEstosDatos, Dialogs.Texts.Single)

        ' The unit's vehicle takes notices by SMS to its phone; the daily notices, as the program
        ' creates them with the tacho download warning on, give one for its overdue download.
        Dim vehiculo As Global.DigitalData.Dominio.Vehiculo = Global.DigitalData.Dominio.Vehiculo.Cache.FindByMatricula(TachoFiles.Plate)
        vehiculo.EnvioDeAvisos = True
        vehiculo.CountryPhone = Global.DigitalData.Dictionary.Country.Spain
        vehiculo.PhoneNumber = "600111222"
        Obrator.App.GetInstance.User.WorksDB.TransBegin()
        vehiculo.Save()
        Obrator.App.GetInstance.User.WorksDB.TransEnd(True)
        Dim ajustes As Object = GetType(Obrator.App).Assembly.GetType("Obrator.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim previos As Object() = {CallByName(ajustes, "AvisoSMSActivo", CallType.Get), CallByName(ajustes, "AvisoDescargaTarjeta", CallType.Get), CallByName(ajustes, "AvisoDescargaTacografo", CallType.Get)}
        Dim avisos As Global.DigitalData.Dominio.Aviso.NoSavedCollection
        Try
            CallByName(ajustes, "AvisoSMSActivo", CallType.Let, True)
            CallByName(ajustes, "AvisoDescargaTarjeta", CallType.Let, True)
            CallByName(ajustes, "AvisoDescargaTacografo", CallType.Let, True)
            Dim errores As New List(Of String)
            avisos = Global.DigitalData.Dominio.Aviso.CreateAvisos(errores, Date.Today, Global.DigitalData.Constants.DateNull, Global.DigitalData.Dictionary.NotifyModel.Empty, _
                                                                   Global.DigitalData.Dictionary.NotifyMode.NoSend, False, False, String.Empty, Global.DigitalData.Dictionary.Country.Ninguno, String.Empty)
            Assert.Empty(errores)
            Global.DigitalData.Dominio.Aviso.DoInsert(avisos, True)
        Finally
            CallByName(ajustes, "AvisoSMSActivo", CallType.Let, previos(0))
            CallByName(ajustes, "AvisoDescargaTarjeta", CallType.Let, previos(1))
            CallByName(ajustes, "AvisoDescargaTacografo", CallType.Let, previos(2))
        End Try
        ' Pending, it shows only when the pending ones are asked for; once its SMS is sent, in the
        ' default view, alone (the card's download has no notice).
        Dim pendientes As String() = Previsualizar(New Obrator.viewAvisosProximasDescargas, "btnOK_Click", "chkVerPendientesDeEnvio.Checked", True)
        Dim n As Integer = Array.IndexOf(pendientes, TachoFiles.Plate)
        Assert.True(n > 0 AndAlso pendientes(n + 1) = "Descarga de vehículo", String.Join("|", pendientes))
        Assert.StartsWith("Pendiente de enviar;", pendientes(n + 3))
        Dim aviso As Global.DigitalData.Dominio.Aviso = Global.DigitalData.Dominio.Aviso.LoadAll.Items.Single
        Global.DigitalData.Dominio.Aviso.Register_SmsSended(aviso, Global.DigitalData.Dictionary.SmsStatus.Sended, New Date(2024, 6, 14, 9, 30, 0))
        Dim enviados As String() = Previsualizar(New Obrator.viewAvisosProximasDescargas, "btnOK_Click")
        Assert.DoesNotContain(enviados, Function(l) l.Contains(TachoFiles.Surname) OrElse l.StartsWith("Sin avisos"))
        n = Array.IndexOf(enviados, TachoFiles.Plate)
        Assert.True(n > 0 AndAlso enviados(n + 1) = "Descarga de vehículo", String.Join("|", enviados))
        Assert.Equal("Enviado;14/06/2024 09:30;600111222", enviados(n + 3))
    End Sub

    ''' <summary>
    ''' As Previsualizar, on a form whose editors are bound to its filter: the values reach it when the
    ''' editors are left (validated), as when the user moves to the button.
    ''' </summary>
    Private Function Validar(ByVal frm As Form, ByVal boton As String, ByVal ParamArray valores() As Object) As String()
        frm.Show()
        ProgramHarness.Pump(200)
        For i As Integer = 0 To valores.Length - 1 Step 2
            Dim nombre As String() = CStr(valores(i)).Split("."c)
            CallByName(ProgramHarness.Field(Of Object)(frm, nombre(0)), If(nombre.Length > 1, nombre(1), "EditValue"), CallType.Let, valores(i + 1))
        Next
        frm.ValidateChildren()
        Return Previsualizar(frm, boton)
    End Function

End Class
