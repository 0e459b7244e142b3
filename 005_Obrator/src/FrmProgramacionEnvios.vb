' Builds a batch of unsaved notices (avisos) up to a chosen number of days ahead, shows them in a
' grid filtered by fleet, and sends the ones the user ticks. The constructor loads the stored
' notify mode, model and recipients into the controls. pRefreshData checks the input with
' pCheckDades, generates the full set with Aviso.CreateAvisos into m_avisos and records the
' current sync process id. Fleet changes and sending only filter m_avisos and never regenerate it.
' btnSend_Click requires m_synkProcessId to still match Org.GetSynkProcessId, and raises both
' values together after each write of its own.
Imports DigitalData
Imports DigitalData.Dominio

Public Class frmProgramacionEnvios
    ''' <summary>
    ''' Full generated set for all fleets. Each refresh disposes it and replaces it, and every fleet
    ''' filter is applied to it.
    ''' </summary>
    Private m_avisos As Aviso.NoSavedCollection
    ''' <summary>
    ''' Sync id read when the notices were generated, and Long.MinValue until the first refresh. A
    ''' mismatch at send time means the data changed after generation.
    ''' </summary>
    Private m_synkProcessId As Long = Long.MinValue

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        m_avisos = New Aviso.NoSavedCollection

        Estil.Form(Me, Estil.eWindowState.AlmostFullScreen)

        UI.Flota.Fill(cbFlotas, True, True, True)
        pUpdateLayoutDias()

        UI.Country.FillCombo(cbNotifySentToSmsCountry, True)
        iNotifySentToMail.Properties.MaxLength = 50
        iNotifySentToSMS.Properties.MaxLength = 9

        Dim notifyMode As DigitalData.Dictionary.NotifyMode = DigitalData.Dictionary.NotifyMode.All.FindByCode(My.Settings.AutomaticNotifyModeCode)
        Dim notifyModel As DigitalData.Dictionary.NotifyModel = DigitalData.Dictionary.NotifyModel.All.FindByCode(My.Settings.AutomaticNotifyModelCode)

        ' NoSend is selected when the stored mode is empty or is NoSend, so only a real send mode
        ' turns off the no-send default.
        rBtnNotifyNoSend.Checked = Not (Not notifyMode.IsEmpty AndAlso Not notifyMode.IsNoSend)
        rBtnNotifyRespFlota.Checked = notifyMode.IsSendFleetContact
        chkNotifyRespFlotaSMS.Checked = My.Settings.NotifyFleetContactSms
        chkNotifyRespFlotaMail.Checked = My.Settings.NotifyFleetContactMail
        rBtnNotifySentTo.Checked = notifyMode.IsSendTo
        UI.Country.SelectItem(cbNotifySentToSmsCountry, Dictionary.Country.FindByCode(My.Settings.NotifySmsCountryCode))
        iNotifySentToSMS.Text = My.Settings.NotifySmsPhone
        iNotifySentToMail.Text = My.Settings.NotifyMail

        ' Individual is selected when the stored model is empty or individual, matching the label
        ' fallback two lines below.
        rBtnNotifyIndividual.Checked = Not (Not notifyModel.IsEmpty AndAlso Not notifyModel.IsIndividual)
        rBtnNotifyAgrupado.Checked = notifyModel.IsGroup
        infoModeloNotificacion.Text = IIf(notifyModel.IsEmpty, Dictionary.NotifyModel.Individual.Description, notifyModel.Description)
    End Sub

    Private Sub pUpdateLayoutDias()
        ' Uses the local clock, while pRefreshData computes the real end date from
        ' WebComm.GetCurrentDate, so the label can differ from the period used if the two clocks
        ' disagree.
        layoutDias.Text = String.Format(My.Resources.resProgramacionEnvios.HastaElDiaFormat, Date.Now.AddDays(iDias.Value))
    End Sub

    Private Sub iDias_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iDias.EditValueChanged
        pUpdateLayoutDias()
    End Sub

    Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click
        pRefreshData()
    End Sub
    Private Sub pRefreshData()
        ' The old results are cleared and the actions disabled before validation, so a failed
        ' check leaves an empty grid with Send off. DoEvents repaints the empty grid before the
        ' generation step.
        m_avisos.Dispose()
        m_avisos = New Aviso.NoSavedCollection
        btnSend.Enabled = False
        colSelected.OptionsColumn.AllowEdit = False
        gridAvisos.DataSource = Nothing
        gridAvisos.RefreshDataSource()
        Application.DoEvents()

        Dim bActivateActions As Boolean
        Dim avisos As Aviso.NoSavedCollection

        Dim _errorControl As Control = Nothing
        Dim _checkError As String = String.Empty
        If Not pCheckDades(_errorControl, _checkError) Then
            _errorControl.Focus()
            MsgBox(_checkError)
            Exit Sub
        End If

        ' The window runs from the server date, and only its end is passed on. For example, a day
        ' count of 7 gives DonFinal as the server date plus 7 days.
        Dim DonInici As Date = WebComm.GetCurrentDate
        Dim DonFinal As Date = DonInici.AddDays(iDias.Value)
        ' Takes the day from iFechaEnvio and the hour and minute from Engine.Current.Date by
        ' formatting both and parsing them back. A picked day D with an engine time of 09:30 gives
        ' D at 09:30, and seconds are dropped.
        Dim DaEnviament As Date = Date.ParseExact(String.Format("{0:dd/MM/yyyy} {1:HH:mm}", iFechaEnvio.DateTime, Engine.Current.Date), "dd/MM/yyyy HH:mm", System.Globalization.CultureInfo.CurrentCulture)
        Dim SmsCountry As Dictionary.Country = Dictionary.Country.Ninguno
        Dim SmsPhone As String = String.Empty
        Dim MailAddress As String = String.Empty

        Dim Flota As Dominio.Flota = UI.Flota.SelectedItem(cbFlotas)
        Dim avisosErrors As New List(Of String)

        Dim notifyMode As DigitalData.Dictionary.NotifyMode
        Dim notifyModel As DigitalData.Dictionary.NotifyModel
        Dim notifyRFlotaByMail, notifyRFlotaBySMS As Boolean

        ' The first checked radio wins. When neither fleet contact nor send-to is checked, no
        ' addresses and an empty model are used.
        Select Case True
            Case rBtnNotifyRespFlota.Checked
                notifyMode = DigitalData.Dictionary.NotifyMode.SendFleetContact
                notifyModel = IIf(rBtnNotifyAgrupado.Checked, DigitalData.Dictionary.NotifyModel.Group, DigitalData.Dictionary.NotifyModel.Individual)
                MailAddress = String.Empty
                SmsCountry = Dictionary.Country.Ninguno
                SmsPhone = String.Empty
                notifyRFlotaByMail = chkNotifyRespFlotaMail.Checked
                notifyRFlotaBySMS = chkNotifyRespFlotaSMS.Checked
            Case rBtnNotifySentTo.Checked
                notifyMode = DigitalData.Dictionary.NotifyMode.SendTo
                notifyModel = IIf(rBtnNotifyAgrupado.Checked, DigitalData.Dictionary.NotifyModel.Group, DigitalData.Dictionary.NotifyModel.Individual)
                MailAddress = iNotifySentToMail.Text.Trim
                SmsCountry = UI.Country.SelectedItem(cbNotifySentToSmsCountry)
                SmsPhone = iNotifySentToSMS.Text.Trim
                notifyRFlotaByMail = False
                notifyRFlotaBySMS = False
            Case Else
                notifyMode = DigitalData.Dictionary.NotifyMode.NoSend
                notifyModel = DigitalData.Dictionary.NotifyModel.Empty
                MailAddress = String.Empty
                SmsCountry = DigitalData.Dictionary.Country.Ninguno
                SmsPhone = String.Empty
                notifyRFlotaByMail = False
                notifyRFlotaBySMS = False
        End Select
        ' The snapshot is taken before generation, so any later change by another process is
        ' caught at send time.
        m_synkProcessId = Org.GetSynkProcessId
        m_avisos = Aviso.CreateAvisos(avisosErrors, DonFinal, DaEnviament, notifyModel, notifyMode, notifyRFlotaByMail, notifyRFlotaBySMS, MailAddress, SmsCountry, SmsPhone)
        ' The grid shows only the selected fleet, while m_avisos keeps every generated notice.
        avisos = m_avisos.FilterByFlota(Flota)
        gridAvisos.DataSource = avisos.Items
        If avisosErrors IsNot Nothing AndAlso avisosErrors.Count > 0 Then
            ' Creation errors are listed in a modal report. The notices that were created stay
            ' bound to the grid.
            Using _htmlViewer As New FrmHtmlViewer(My.Resources.resProgramacionEnvios.InformeErroresCreacionAvisos, "<span class=""caution"" style=""color: firebrick""><b>" + My.Resources.resProgramacionEnvios.AlgunosAvisosNoGeneradosPorMotivos + "</b><hr><br></span>", avisosErrors)
                _htmlViewer.ShowDialog()
                _htmlViewer.Dispose()
            End Using
        End If


        bActivateActions = (avisos.Items.Length > 0)
        btnSend.Enabled = bActivateActions
        colSelected.OptionsColumn.AllowEdit = bActivateActions
    End Sub

    Private Sub pDesactivateActions()
        btnSend.Enabled = False
        colSelected.OptionsColumn.AllowEdit = False
        btnActualizar.Enabled = False

    End Sub
    ''' <summary>
    ''' Stops at the first failing rule and returns its control and message. The rules run in this
    ''' order: fleet contact needs a channel, then the send-to phone (checked only if not blank),
    ''' then the send-to mail, then at least one send-to method, then a send date not before the
    ''' server date.
    ''' </summary>
    Private Function pCheckDades(ByRef _errorControl As Control, ByRef _errorMsg As String) As Boolean
        If rBtnNotifyRespFlota.Checked AndAlso Not chkNotifyRespFlotaSMS.Checked AndAlso Not chkNotifyRespFlotaMail.Checked Then
            _errorControl = rBtnNotifyRespFlota
            _errorMsg = My.Resources.resProgramacionEnvios.EspecificarSistemaEnvioParaResponsableFlota
            Return False
        End If
        If rBtnNotifySentTo.Checked Then
            If iNotifySentToSMS.Text.Trim.Length > 0 Then
                If Not DigitalData.Dominio.Aviso.CheckPhoneNumber(UI.Country.SelectedItem(cbNotifySentToSmsCountry), iNotifySentToSMS.Text) Then
                    _errorControl = cbNotifySentToSmsCountry
                    _errorMsg = My.Resources.resProgramacionEnvios.NumeroTelefonoIncorrecto
                    Return False
                End If
            End If
            ' The mail text goes to CheckEMail even when blank, so whether a blank address passes
            ' depends on that method.
            If Not DigitalData.Dominio.Aviso.CheckEMail(iNotifySentToMail.Text) Then
                _errorControl = iNotifySentToMail
                _errorMsg = My.Resources.resProgramacionEnvios.CorreoEIncorrecto
                Return False
            End If
            If iNotifySentToSMS.Text.Trim.Length = 0 AndAlso iNotifySentToMail.Text.Trim.Length = 0 Then
                _errorControl = rBtnNotifySentTo
                _errorMsg = My.Resources.resProgramacionEnvios.EspecificarDatosDestinatarioMinUnMetodoEnvio
                Return False
            End If
        End If
        ' Compares the whole picker value, not the combined date and time built in pRefreshData.
        If iFechaEnvio.DateTime < WebComm.GetCurrentDate Then
            _errorControl = iFechaEnvio
            _errorMsg = My.Resources.resProgramacionEnvios.FechaEnvioIncorrecta
            Return False
        End If
        Return True
    End Function
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' One server timestamp is shared by every registration in this batch.
        Dim DonAviso As Date = WebComm.GetCurrentDate
        Dim informaError As String
        Dim bTodosOK As Boolean = True
        Dim avisos As Aviso.NoSavedCollection

        avisos = m_avisos.FilterByFlota(UI.Flota.SelectedItem(cbFlotas))
        avisos = avisos.FilterBySeleted()

        If avisos.Items.Length = 0 Then
            MsgBox(My.Resources.resProgramacionEnvios.SeleccionAvisosGeneracion)
            Exit Sub
        End If

        ' This also disables Refresh. The Exit Sub branches inside the Try skip the final
        ' re-enable, so each of them re-enables Refresh itself.
        pDesactivateActions()

        Try
            ' If the id moved since generation, nothing is inserted and the user must regenerate.
            If m_synkProcessId <> Org.GetSynkProcessId Then
                MsgBox(My.Resources.resProgramacionEnvios.CambioBDGenerarDeNuevoAvisos)
                btnActualizar.Enabled = True
                Exit Sub
            End If
            ' The whole batch is inserted first. The global and local ids are then raised
            ' together, so this form's own write does not fail the next check.
            Aviso.DoInsert(avisos, False)
            Org.IncrSynkProcessId()
            m_synkProcessId += 1
            For Each avis As Aviso In avisos.Items
                ' Checked before each notice. A foreign change mid-loop stops the remaining sends,
                ' and notices already sent stay sent.
                If m_synkProcessId <> Org.GetSynkProcessId Then
                    MsgBox(My.Resources.resProgramacionEnvios.CambioBDActualizarInfoFormulario)
                    btnActualizar.Enabled = True
                    Exit Sub
                End If
                ' A failure on one notice is recorded in its Result and the loop goes on. A failed
                ' Send skips registration and both increments, so the ids stay equal.
                Try
                    SMS.Send(avis)
                    Org.IncrSynkProcessId()
                    m_synkProcessId += 1
                    Aviso.Register_SmsSended(avis, DigitalData.Dictionary.SmsStatus.Empty, DonAviso)
                    Org.IncrSynkProcessId()
                    m_synkProcessId += 1
                    informaError = My.Resources.resProgramacionEnvios.MensajeEnvioOK
                Catch ex As Exception
                    informaError = " " + My.Resources.resProgramacionEnvios.MensajeEnvioError + " " + ex.Message
                    bTodosOK = False
                End Try
                avis.Result = informaError
                ' Unticking keeps the notice out of FilterBySeleted if the list is sent again.
                avis.IsSelected = False
                gridAvisos.RefreshDataSource()
                Application.DoEvents()
            Next
            ' The summary appears only when every send succeeded. Failures are shown per row in
            ' the Result column.
            If bTodosOK Then
                MsgBox(My.Resources.resProgramacionEnvios.MensajeEnvioTodosOK)
            End If

        Catch ex As Exception
            ' Catches failures outside the per-notice handler, such as the batch insert.
            MsgBox(ex.Message)
        End Try
        btnActualizar.Enabled = True
    End Sub

    Private Sub cbFlotas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFlotas.SelectedIndexChanged
        Dim avisos As Aviso.NoSavedCollection
        ' Re-filters the existing set without regenerating it. Ticks and results stay on the
        ' items.
        avisos = m_avisos.FilterByFlota(UI.Flota.SelectedItem(cbFlotas))
        gridAvisos.DataSource = avisos.Items
        btnSend.Enabled = (avisos.Items.Length > 0)
        colSelected.OptionsColumn.AllowEdit = btnSend.Enabled
    End Sub

    Private Sub rBtnEnviarA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnNotifySentTo.CheckedChanged
        pUpdateModusNotify()
    End Sub

    Private Sub rBtnNotifyNoSend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnNotifyNoSend.CheckedChanged
        pUpdateModusNotify()
    End Sub

    Private Sub rBtnNotifyRespFlota_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnNotifyRespFlota.CheckedChanged
        pUpdateModusNotify()
    End Sub

    ''' <summary>
    ''' Keeps the dependent inputs in step with the three mode radios. This runs on each radio's
    ''' CheckedChanged.
    ''' </summary>
    Private Sub pUpdateModusNotify()
        Dim bActivar As Boolean

        bActivar = Not rBtnNotifyNoSend.Checked
        groupNotifyModel.Enabled = bActivar

        bActivar = rBtnNotifyRespFlota.Checked
        chkNotifyRespFlotaMail.Enabled = bActivar
        chkNotifyRespFlotaSMS.Enabled = bActivar

        bActivar = rBtnNotifySentTo.Checked
        cbNotifySentToSmsCountry.Enabled = bActivar
        ' The phone box follows the country combo, so both are enabled only in send-to mode.
        iNotifySentToSMS.Enabled = cbNotifySentToSmsCountry.Enabled
        iNotifySentToMail.Enabled = bActivar
    End Sub

End Class
