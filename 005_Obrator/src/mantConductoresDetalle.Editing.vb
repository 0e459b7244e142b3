' Edits or creates one driver record in a dialog. The constructor loads the record, or a blank
' one, fills the combos and editors, and locks notification options that pending notices already
' depend on. Accept checks the form with pCheckDades, copies the editor values back onto m_item
' and saves inside a WorksDB transaction; Delete removes the record the same way. The fleet,
' radio-button and default-phone handlers keep the fleet-contact panel, the fleet-responsible
' option and the default-phone checkbox consistent with each other. m_TargetId records how the
' dialog ended.
Imports System.Windows.Forms
Imports DigitalData
Imports DigitalData.Dictionary
Imports DevExpress.XtraLayout

Partial Public Class mantConductoresDetalle
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Outcome read after the dialog closes: Accept sets it to the saved record's Id and Cancel
    ''' sets 0. Delete sets -1, which is also the starting value, so -1 does not tell a delete apart
    ''' from closing the window.
    ''' </summary>
    Private m_TargetId As Integer = -1
    ''' <summary>
    ''' Re-entrancy guard for pUpdateTelefonoBuzonStatus, whose own changes to
    ''' chkTelefonoDefecto.Checked raise CheckedChanged and would call it again.
    ''' </summary>
    Private m_updatingTelefonoBuzonStatus As Boolean = False

    ''' <summary>
    ''' id is the record to edit, or Nothing to create one; cardType is read only when id has no
    ''' value, and then cardType.Value requires it to be set.
    ''' </summary>
    Public Sub New(ByVal id As Integer?, ByVal cardType As mantConductoresSeleccionTipo.CardTypes?)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Añadir cualquier inicialización después de la llamada a InitializeComponent().
        DefineScreen()

        Dim checkNotify As Boolean
        Dim checkFleet As Boolean = True
        checkNotify = True

        ' First pass over all pending notices; the loop below sets cbFlotas.Enabled again from
        ' this driver's notices alone, and that later value is the one that stays.
        If (Dominio.Aviso.LoadByPendingToSend().FilterByUseFlotaContact().Items.Length > 0) Then
            cbFlotas.Enabled = False
            iStatus.Text = My.Resources.resMantenimientos.AvisosPendientesEnvioSinCiertasNotificaciones
            iStatus.ForeColor = Drawing.Color.Firebrick
        Else
            cbFlotas.Enabled = True
            iStatus.Text = String.Empty
        End If

        UI.Flota.Fill(cbFlotas, True, False, True)
        UI.Country.FillCombo(cbPaisTelefono, True)
        UI.Country.FillCombo(cbFlotaContactCountry, True)
        If (id.HasValue) Then
            ' m_item must exist before the notice loop, because IsFromThis compares each notice
            ' against it.
            m_item = DataXOF.Find(App.GetInstance.User, id.Value)
        Else
            m_item = New DataXOF()
        End If

        ' checkNotify turns False for any pending notice of this driver; checkFleet turns False
        ' only if such a notice also uses the fleet contact, which ends the scan. Example: one
        ' pending notice for this driver sent to the driver: notifications locked, fleet combo
        ' still enabled.
        For Each aviso As Dominio.Aviso In Dominio.Aviso.LoadByPendingToSend.Items()
            If aviso.Motivo.Details.IsFromThis(m_item) Then
                checkNotify = False
                If aviso.UseFlotaContact Then
                    checkFleet = False
                    Exit For
                End If
            End If
        Next

        layoutAvisos.Enabled = checkNotify
        cbFlotas.Enabled = checkFleet

        If checkNotify AndAlso checkFleet Then
            iStatus.Text = String.Empty
        Else
            iStatus.Text = My.Resources.resMantenimientos.AvisosPendientesEnvioSinCiertasNotificaciones
            iStatus.ForeColor = Drawing.Color.Firebrick
        End If

        iFirstNames.EditValue = m_item.FirstNames
        iSurname.EditValue = m_item.Surname
        iCardNumber.EditValue = m_item.CardNumber14
        iBirthDate.EditValue = m_item.BirthDate
        iExpireDate.EditValue = m_item.ExpireDate
        cbFlotas.EditValue = m_item.IdFlota
        iCodigoExterno.EditValue = m_item.ExternalCode
        iCompanyInDate.EditValue = m_item.CompanyInDate
        iCompanyOutDate.EditValue = m_item.CompanyOutDate
        iComments.EditValue = m_item.Comments
        iCorreoE.EditValue = m_item.EMail
        UI.Country.SelectItem(cbPaisTelefono, m_item.CountryPhone)
        iTelefono.EditValue = m_item.PhoneNumber
        ' Three radio buttons encode two flags: EnvioAvisos off gives "no send"; on with
        ' UseFlotaContactYN gives "fleet responsible"; on without it gives "driver". The
        ' default-phone box is kept only when sending to the driver.
        rBtnNoEnviarAvisos.Checked = Not m_item.EnvioAvisos
        rBtnEnviarResponsableFlota.Checked = m_item.EnvioAvisos AndAlso m_item.UseFlotaContactYN
        rBtnEnviarAlConductor.Checked = m_item.EnvioAvisos AndAlso Not m_item.UseFlotaContactYN
        chkTelefonoDefecto.Checked = m_item.SendAvisosWithJokerPhoneYN AndAlso rBtnEnviarAlConductor.Checked
        iNAfiliacio.EditValue = m_item.AffiliationNumber

        ' An existing record keeps its card number fixed and shows Delete, enabled when
        ' AllowDelete permits; a new record picks card entry from cardType.
        If (id.HasValue) Then
            Estil.DisableControl(iCardNumber)
            btnDeleteContainer.Visibility = Utils.LayoutVisibility.Always

            btnDelete.Enabled = m_item.AllowDelete(App.GetInstance().User)
        Else
            Select Case cardType.Value
                Case mantConductoresSeleccionTipo.CardTypes.ConCodigoDeTarjetaReal
                    Estil.EnableControl(iCardNumber)
                Case mantConductoresSeleccionTipo.CardTypes.ConCodigoDeTarjetaTemporal
                    ' Temporary cards take a generated number and the editor is locked on it.
                    iCardNumber.Text = DataXOF.GetNextAutomaticCardNumber(App.GetInstance().User)
                    Estil.DisableControl(iCardNumber)
            End Select
            btnDeleteContainer.Visibility = Utils.LayoutVisibility.Never
        End If

        ' Called after every value is loaded so the contact panel and default-phone box match the
        ' record.
        pUpdateContactoStatus()
        pUpdateTelefonoBuzonStatus()
    End Sub

    ''' <summary>
    ''' Returns False at the first failed check, handing back the control to focus and the message
    ''' through ByRef, in this order: phone, e-mail, then four dates checked against DateNull as
    ''' lower bound. The phone check receives the same send, fleet-contact and default-phone flags
    ''' that Accept stores.
    ''' </summary>
    Private Function pCheckDades(ByRef _errorControl As Control, ByRef _errorMsg As String) As Boolean
        Dim sendNotificacions As Boolean = rBtnEnviarResponsableFlota.Checked OrElse rBtnEnviarAlConductor.Checked
        Dim useFlotaContact As Boolean = rBtnEnviarResponsableFlota.Checked
        Dim sendAvisosWithJokerPhone As Boolean = Me.chkTelefonoDefecto.Checked

        If Not DataXOF.CheckPhone(sendNotificacions, UI.Country.SelectedItem(cbPaisTelefono), iTelefono.Text, useFlotaContact, sendAvisosWithJokerPhone, UI.Flota.SelectedItem(cbFlotas)) Then
            _errorControl = iTelefono
            _errorMsg = My.Resources.resMantenimientos.TelefonoContactoInvalido
            Return False
        ElseIf Not DataXOF.CheckEMail(iCorreoE.Text) Then
            _errorControl = iCorreoE
            _errorMsg = My.Resources.resMantenimientos.CorreoEInvalido
            Return False
        ElseIf iBirthDate.DateTime < DigitalData.Constants.DateNull Then
            _errorControl = iBirthDate
            _errorMsg = String.Format(My.Resources.resmantConductores.FechaNacimientoNoInferiorFormat, DigitalData.Constants.DateNull.ToString)
            Return False
        ElseIf iCompanyInDate.DateTime < DigitalData.Constants.DateNull Then
            _errorControl = iCompanyInDate
            _errorMsg = String.Format(My.Resources.resmantConductores.FechaEntradaEmpresaNoInferiorFormat, DigitalData.Constants.DateNull.ToString)
            Return False
        ElseIf iCompanyOutDate.DateTime < DigitalData.Constants.DateNull Then
            _errorControl = iCompanyOutDate
            _errorMsg = String.Format(My.Resources.resmantConductores.FechaSalidaEmpresaNoInferiorFormat, DigitalData.Constants.DateNull.ToString)
            Return False
        ElseIf iExpireDate.DateTime < DigitalData.Constants.DateNull Then
            _errorControl = iExpireDate
            _errorMsg = String.Format(My.Resources.resmantConductores.FechaCaducidadNoInferiorFormat, DigitalData.Constants.DateNull.ToString)
            Return False
        End If

        Return True
    End Function

    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click

        Dim _errorControl As Control = Nothing
        Dim _errorMsg As String = String.Empty

        ' On failure, focus moves to the control named by pCheckDades before the message box
        ' appears, and nothing is written to m_item.
        If Not pCheckDades(_errorControl, _errorMsg) Then
            _errorControl.Focus()
            MsgBox(_errorMsg)
            Return
        End If

        ' Id -1 marks an unsaved record; only then are card number and organisation taken from the
        ' form, so an existing record's card number is never rewritten here.
        If (m_item.Id = -1) Then
            m_item.CardNumber14 = iCardNumber.EditValue
            m_item.IdORG = App.GetInstance().User.IdOrg
        End If

        m_item.FirstNames = iFirstNames.EditValue
        m_item.Surname = iSurname.EditValue
        m_item.BirthDate = iBirthDate.EditValue
        m_item.ExpireDate = iExpireDate.EditValue
        m_item.IdFlota = cbFlotas.EditValue
        m_item.ExternalCode = iCodigoExterno.EditValue.ToString
        ' Company entry and exit dates go through Common.checkdateSave with the start or end
        ' option instead of being stored as entered.
        m_item.CompanyInDate = Common.checkdateSave(Common.eDateOptions.DataINI, iCompanyInDate.EditValue)
        m_item.CompanyOutDate = Common.checkdateSave(Common.eDateOptions.DataOUT, iCompanyOutDate.EditValue)
        m_item.Comments = iComments.EditValue.ToString
        m_item.UseFlotaContactYN = rBtnEnviarResponsableFlota.Checked
        m_item.EMail = iCorreoE.Text.Trim
        m_item.PhoneNumber = iTelefono.Text.Trim
        ' Reverse of the constructor's radio mapping: sending is on when either sending option is
        ' checked.
        m_item.EnvioAvisos = rBtnEnviarAlConductor.Checked OrElse rBtnEnviarResponsableFlota.Checked
        m_item.CountryPhone = UI.Country.SelectedItem(cbPaisTelefono)
        m_item.SendAvisosWithJokerPhoneYN = Me.chkTelefonoDefecto.Checked
        m_item.AffiliationNumber = iNAfiliacio.EditValue.ToString

        Try
            ' isNew is captured before DoSave; the Id read after the commit is what m_TargetId
            ' hands back.
            Dim isNew As Boolean = (m_item.Id = -1)

            ' CheckDades and DoSave share one transaction. Success commits and closes. An
            ' ApplicationException rolls back and is shown as a business message, leaving the
            ' dialog open with the user's edits. Any other exception rolls back and is rethrown.
            App.GetInstance.User.WorksDB.TransBegin()

            DataXOF.CheckDades(App.GetInstance.User, m_item)

            DataXOF.DoSave(App.GetInstance.User, m_item, isNew)

            App.GetInstance.User.WorksDB.TransEnd(True)

            m_TargetId = m_item.Id

            Me.Close()
        Catch excepcio As ApplicationException
            App.GetInstance.User.WorksDB.TransEnd(False)
            Toolbox.MessageBoxes.ShowBusinessException(excepcio)
        Catch excepcio As Exception
            App.GetInstance.User.WorksDB.TransEnd(False)
            Throw
        End Try

    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' 0 tells the caller the dialog was cancelled.
        m_TargetId = 0
        Me.Close()

    End Sub

    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Nothing happens unless the user confirms the deletion.
        If Not Toolbox.MessageBoxes.AskForActionConfirmation(My.Resources.resmantConductores.DriverWillBeDeletedMessage) Then
            Return
        End If

        ' Same transaction pattern as Accept; on success the dialog closes with m_TargetId at -1.
        Try
            App.GetInstance.User.WorksDB.TransBegin()

            DataXOF.DoDelete(App.GetInstance.User, m_item)

            App.GetInstance.User.WorksDB.TransEnd(True)

            m_TargetId = -1
            Me.Close()
        Catch excepcio As ApplicationException
            App.GetInstance.User.WorksDB.TransEnd(False)
            Toolbox.MessageBoxes.ShowBusinessException(excepcio)
        Catch excepcio As Exception
            App.GetInstance.User.WorksDB.TransEnd(False)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the selected fleet's contact into read-only fields. With no fleet, or a fleet
    ''' without contact, the edit-fleet button is shown; otherwise the edit-contact button is shown.
    ''' </summary>
    Private Sub pUpdateContactoStatus()
        Dim contacto As Dominio.Contacto
        Dim flota As Dominio.Flota

        flota = UI.Flota.SelectedItem(cbFlotas)

        btnEditarFlota.Enabled = Not flota.IsNinguna()
        btnEditarContacto.Enabled = Not flota.Contact.IsNinguno()

        If (flota.IsNinguna OrElse flota.Contact.IsNinguno) Then
            Me.layoutEditarFlota.Visibility = Utils.LayoutVisibility.Always
            Me.layoutEditarContacto.Visibility = Utils.LayoutVisibility.Never
        Else
            Me.layoutEditarFlota.Visibility = Utils.LayoutVisibility.Never
            Me.layoutEditarContacto.Visibility = Utils.LayoutVisibility.Always
        End If

        contacto = flota.Contact
        Me.iFlotaContactName.Text = contacto.Name
        Me.iFlotaContactPhoneNumber.Text = contacto.PhoneNumber
        Me.iFlotaContactEMail.Text = contacto.EMail
        UI.Country.SelectItem(Me.cbFlotaContactCountry, contacto.CountryPhone)
    End Sub

    Private Sub cbFlotas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFlotas.SelectedIndexChanged
        ' Responsible status runs first, so a fleet without contact moves the radio selection
        ' before the contact panel refreshes.
        pUpdateResponsableStatus()
        pUpdateContactoStatus()
    End Sub

    Private Sub btnEditarFlota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarFlota.Click
        Dim frm As mantFlotas
        Dim flota As Dominio.Flota

        flota = UI.Flota.SelectedItem(cbFlotas)
        frm = New mantFlotas(flota)
        frm.ShowDialog()
        ' After the fleet dialog the combo is refilled and the same fleet reselected, so edits
        ' made there show up here.
        UI.Flota.Fill(cbFlotas, True, False, True)
        UI.Flota.SelectItem(cbFlotas, flota)
        pUpdateContactoStatus()
    End Sub

    Private Sub rBtnEnviarResponsableFlota_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnEnviarResponsableFlota.CheckedChanged
        pUpdateContactoStatus()
    End Sub

    Private Sub pUpdateResponsableStatus()
        ' With no fleet contact the fleet-responsible option is disabled; if it was checked, the
        ' selection falls back to sending to the driver.
        If UI.Flota.SelectedItem(cbFlotas).Contact.IsNinguno Then
            If rBtnEnviarResponsableFlota.Checked Then
                rBtnNoEnviarAvisos.Checked = False
                rBtnEnviarAlConductor.Checked = True
                rBtnEnviarResponsableFlota.Checked = False
            End If
            rBtnEnviarResponsableFlota.Enabled = False
        Else
            rBtnEnviarResponsableFlota.Enabled = True
        End If
    End Sub

    Private Sub btnEditarContacto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarContacto.Click
        Dim frm As mantContactos
        Dim contacto As Dominio.Contacto
        Dim flota As Dominio.Flota

        flota = UI.Flota.SelectedItem(cbFlotas)
        contacto = flota.Contact
        frm = New mantContactos(contacto)
        frm.ShowDialog()
        ' Refreshed after the contact dialog so changed name, phone or e-mail are shown.
        pUpdateContactoStatus()
    End Sub

    Private Sub rBtnEnviarAlConductor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnEnviarAlConductor.CheckedChanged
        pUpdateTelefonoBuzonStatus()
    End Sub

    Private Sub chkTelefonoDefecto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTelefonoDefecto.CheckedChanged
        pUpdateTelefonoBuzonStatus()
    End Sub

    Private Sub pUpdateTelefonoBuzonStatus()

        ' Also stops the nested call caused when this method unchecks chkTelefonoDefecto itself.
        If m_updatingTelefonoBuzonStatus Then
            Return
        End If

        m_updatingTelefonoBuzonStatus = True

        ' The default phone applies only when sending to the driver; otherwise it is cleared and
        ' disabled.
        If Not Me.rBtnEnviarAlConductor.Checked Then
            Me.chkTelefonoDefecto.Checked = False
            Me.chkTelefonoDefecto.Enabled = False
        Else
            Me.chkTelefonoDefecto.Enabled = True
        End If

        If Me.chkTelefonoDefecto.Checked Then

            ' Needs an organisation default phone number. If it is empty, the box is unchecked,
            ' the user is told, and the send-configuration dialog opens. The guard flag is reset
            ' before the early return so later calls are not blocked.
            Dim telefonoDefectoValid As Boolean = Not String.IsNullOrEmpty(DigitalData.Dominio.Org.PhoneJokerNumber)

            If Not telefonoDefectoValid Then
                Me.chkTelefonoDefecto.Checked = False
                MsgBox(My.Resources.resMantenimientos.OpcionRequiereTelefonoBuzon)
                Using form As New frmConfiguracionEnvios
                    form.ShowDialog()
                    form.Dispose()
                End Using
                m_updatingTelefonoBuzonStatus = False
                Return
            End If

            ' Shows the organisation default phone as country prefix plus number under the
            ' checkbox.
            Me.layoutTelefonoDefectoInfo.Visibility = Utils.LayoutVisibility.Always
            Me.iTelefonoInfo.Text = String.Format(My.Resources.resMantenimientos.EnvioAvisosTelefonoFormat, DigitalData.Dominio.Org.PhoneJokerCountry.Prefix, DigitalData.Dominio.Org.PhoneJokerNumber)
        Else
            Me.layoutTelefonoDefectoInfo.Visibility = Utils.LayoutVisibility.Never
            Me.iTelefonoInfo.Text = String.Empty
        End If

        m_updatingTelefonoBuzonStatus = False

    End Sub

End Class
