' Edits a single vehicle record held by a wCtlVehiculo controller: editors are filled from its
' DataObject when the form loads and copied back into it when saving. Option Compare Text makes
' string comparisons with = or <> in this file case-insensitive. The constructors create or
' retrieve the vehicle and set the m_canChange flags; the Load handler then runs pDefineScreen,
' pLoadDades and pUpdateTelefonoBuzonStatus in that order. The fleet combo, the three notice radio
' buttons and the mailbox-phone check keep each other consistent through the pUpdate helpers.
' Saving checks phone and e-mail first, then writes every field back and calls ValidateAndSave,
' and the form closes only if that succeeds.
Option Compare Text

Imports DigitalData.Dominio
Imports DevExpress.XtraLayout.Utils

Partial Public Class mantVehiculosDetalle
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Constructors "

    ''' <summary>
    ''' Used for a new vehicle: the DataObject is an empty Vehiculo, and every m_canChange flag
    ''' stays True because no pending notice is checked.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Estil.Form(Me, Estil.eWindowState.AlmostFullScreen)

        ' The controller gets the current user and owns the vehicle; AllowDelete, Delete and
        ' ValidateAndSave are all called on it later.
        wctl = New wCtlVehiculo(App.GetInstance.User)
        wctl.DataObject = New DigitalData.Dominio.Vehiculo

        ' Kept False until pLoadDades finishes, so iModelo_SelectedIndexChanged does not prompt
        ' while editors are filled programmatically.
        m_dataLoaded = False

        m_canChangeFlota = True
        m_canChangeContact = True
        m_canChangeRevisions = True
        m_canChangeKms = True
        m_canChangeModeloRefrijeracion = True
    End Sub

    ''' <summary>
    ''' Only veh.Id is read; the form edits the copy returned by RetrieveVehiculoById, not the
    ''' instance passed in.
    ''' </summary>
    Public Sub New(ByVal veh As DigitalData.Dominio.Vehiculo)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Estil.Form(Me, Estil.eWindowState.AlmostFullScreen)

        wctl = New wCtlVehiculo(App.GetInstance.User)
        wctl.DataObject = wctl.RetrieveVehiculoById(veh.Id)

        m_dataLoaded = False

        m_canChangeFlota = True
        m_canChangeContact = True
        m_canChangeRevisions = True
        m_canChangeKms = True
        m_canChangeModeloRefrijeracion = True

        Dim avisoPendiente As Aviso
        ' Every pending-to-send notice that belongs to this vehicle clears flags. Flags only go
        ' from True to False, so matching notices add up. For example, a km-revision notice that
        ' uses the fleet contact clears contact, fleet, revisions and km, leaving only the
        ' refrigeration model editable.
        For Each avisoPendiente In Aviso.LoadByPendingToSend.Items
            If avisoPendiente.Motivo.Details.IsFromThis(wctl.DataObject) Then
                m_canChangeContact = False
                If avisoPendiente.UseFlotaContact Then
                    m_canChangeFlota = False
                End If
                If TypeOf avisoPendiente.Motivo.Details Is MotivoAviso.AvisoPorRevisionTemporal Then
                    m_canChangeRevisions = False
                End If
                If TypeOf avisoPendiente.Motivo.Details Is MotivoAviso.AvisoPorRevisionKmtrs Then
                    m_canChangeRevisions = False
                    m_canChangeKms = False
                End If
                If TypeOf avisoPendiente.Motivo.Details Is MotivoAviso.AvisoPorRevisionTiempoTrabajado Then
                    m_canChangeModeloRefrijeracion = False
                End If
            End If
        Next

        ' pDefineScreen, which Load runs after this constructor, sets this back to False, so its
        ' value is the one that holds on screen.
        Me.iMatricula.Properties.ReadOnly = True

        ' Nombres de las empresas no pueden cambiar desde aquí

        ' Evita que se puedan cambiar los datos de empresa
        Me.iCompanyNameLastLock.Properties.ReadOnly = True
        ' Nothing later in this class resets these, so the last-lock company fields stay
        ' read-only.
        Me.iCompanyNumber14LastLock.Properties.ReadOnly = True
        Me.iCompanyInTimeLastLock.Properties.ReadOnly = True
        Me.iCompanyOutTimeLastLock.Properties.ReadOnly = True
    End Sub

#End Region

#Region " Private methods "

    ''' <summary>
    ''' Fills the combos before pLoadDades runs so the SelectItem calls there have items to match.
    ''' It then maps the m_canChange flags onto the enabled state of the controls.
    ''' </summary>
    Private Sub pDefineScreen()
        Estil.Look(DefaultLookAndFeel)
        Estil.Grid(Me.gridTiposRevision, True, False, False)
        Estil.Grid(Me.gridHistoricoRevisiones, False, False, False)
        UI.Flota.Fill(cbFlotas, True, False, True)
        UI.Country.FillCombo(cbCountryPhone, True)
        UI.Country.FillCombo(cbFlotaContactCountryPhone, True)
        UI.ModeloRefrijeracion.FillCombo(cbModelosRefrijeracion, True)
        UI.ModeloVehiculo.FillCombo(cbModelosVehiculo, True)

        ' Poder cambiar la matricula
        Me.iMatricula.Properties.ReadOnly = False

        Me.iUpdateLastKm.Properties.ReadOnly = True
        Me.iLastTransferDate.Properties.ReadOnly = True
        ' m_canChangeContact is False whenever any pending notice matched this vehicle, so the
        ' firebrick warning appears exactly in that case.
        If m_canChangeContact Then
            Me.iStatus.Text = String.Empty
        Else
            Me.iStatus.Text = My.Resources.resMantenimientos.AvisosPendientesEnvioSinCiertasModificaciones
            Me.iStatus.ForeColor = Color.Firebrick
        End If
        cbFlotas.Enabled = m_canChangeFlota
        layoutAvisos.Enabled = m_canChangeContact
        gridTiposRevision.Enabled = m_canChangeRevisions
        ' The model combo follows the revisions flag because changing the model can replace the
        ' revision-type list (see iModelo_SelectedIndexChanged).
        cbModelosVehiculo.Enabled = m_canChangeRevisions
        cbModelosRefrijeracion.Enabled = m_canChangeModeloRefrijeracion
        iLastKm.Enabled = m_canChangeKms

        ' Delete availability comes from the controller, not from the pending-notice flags.
        btnDelete.Enabled = wctl.AllowDelete
    End Sub

    ''' <summary>
    ''' Copies every DataObject property into its editor; btnSave_Click copies the same set back in
    ''' the opposite direction.
    ''' </summary>
    Private Sub pLoadDades()

        m_dataLoaded = False

        Me.iBastidor.Text = wctl.DataObject.Bastidor
        Me.iComments.Text = wctl.DataObject.Comments
        Me.iCompanyInDate.DateTime = wctl.DataObject.CompanyInDate
        Me.iCompanyOutDate.DateTime = wctl.DataObject.CompanyOutDate
        Me.iEMail.Text = wctl.DataObject.EMail
        Me.iExternalCode.Text = wctl.DataObject.ExternalCode
        Me.iLastKm.Value = wctl.DataObject.LastKm
        Me.iLastTransferDate.DateTime = wctl.DataObject.LastTransferDate
        Me.iManufacturerName.Text = wctl.DataObject.ManufacturerName
        Me.iManufacturingDate.DateTime = wctl.DataObject.ManufacturingDate
        Me.iMatricula.Text = wctl.DataObject.Matricula
        Me.iPhoneNumber.Text = wctl.DataObject.PhoneNumber
        Me.iUpdateLastKm.DateTime = wctl.DataObject.UpdateLastKm
        Me.iCompanyNameLastLock.Text = wctl.DataObject.CompanyNameLastLock
        Me.iCompanyNumber14LastLock.Text = wctl.DataObject.CompanyNumber14LastLock
        Me.iCompanyInTimeLastLock.Text = wctl.DataObject.VisualCompanyInTimeLastLock
        Me.iCompanyOutTimeLastLock.Text = wctl.DataObject.VisualCompanyOutTimeLastLock

        UI.Country.SelectItem(cbCountryPhone, wctl.DataObject.CountryPhone)
        ' The fleet selection made here is what pUpdateResponsableStatus and pUpdateContactoStatus
        ' read later.
        UI.Flota.SelectItem(cbFlotas, wctl.DataObject.Flota)
        UI.ModeloRefrijeracion.SelectItem(cbModelosRefrijeracion, wctl.DataObject.ModeloRefrijeracion)
        UI.ModeloVehiculo.SelectItem(cbModelosVehiculo, wctl.DataObject.ModeloVehiculo)

        chkIsDigital.Checked = wctl.DataObject.IsDigital

        ' Two booleans map to three radio states: EnvioDeAvisos False gives "no notices"; True
        ' with UseFlotaContact gives "fleet contact"; True without it gives "vehicle". Saving
        ' reverses this: EnvioDeAvisos = not "no notices", UseFlotaContact = "fleet contact"
        ' checked.
        rBtnNoEnviarAvisos.Checked = Not wctl.DataObject.EnvioDeAvisos
        rBtnEnviarResponsableFlota.Checked = wctl.DataObject.EnvioDeAvisos AndAlso wctl.DataObject.UseFlotaContact
        rBtnEnviarVehiculo.Checked = wctl.DataObject.EnvioDeAvisos AndAlso Not wctl.DataObject.UseFlotaContact
        ' The mailbox option is only kept when notices go to the vehicle's own phone.
        chkTelefonoBuzon.Checked = rBtnEnviarVehiculo.Checked AndAlso wctl.DataObject.SendAvisosWithJokerPhone
        ' Both grids bind directly to the object's collections; save assigns the DataSource values
        ' back, including any list swapped in after a model change.
        gridTiposRevision.DataSource = wctl.DataObject.TiposRevision
        gridHistoricoRevisiones.DataSource = wctl.DataObject.Revisiones

        m_dataLoaded = True

    End Sub

    ''' <summary>
    ''' If the selected fleet's contact is "none", the fleet-contact option is disabled, and if it
    ''' was chosen, the choice moves to "vehicle" so notices still have a destination.
    ''' </summary>
    Private Sub pUpdateResponsableStatus()
        If UI.Flota.SelectedItem(cbFlotas).Contact.IsNinguno Then
            If rBtnEnviarResponsableFlota.Checked Then
                rBtnNoEnviarAvisos.Checked = False
                rBtnEnviarVehiculo.Checked = True
                rBtnEnviarResponsableFlota.Checked = False
            End If
            rBtnEnviarResponsableFlota.Enabled = False
        Else
            rBtnEnviarResponsableFlota.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the edit-fleet button when there is no fleet or the fleet has no contact, and the
    ''' edit-contact button otherwise. It also copies the fleet contact's details into the display
    ''' fields.
    ''' </summary>
    Private Sub pUpdateContactoStatus()
        Dim aFlota As Flota = UI.Flota.SelectedItem(cbFlotas)

        btnEditarFlota.Enabled = Not aFlota.IsNinguna
        btnEditarContacto.Enabled = Not aFlota.Contact.IsNinguno

        If aFlota.IsNinguna() OrElse aFlota.Contact.IsNinguno Then
            layoutEditFlota.Visibility = LayoutVisibility.Always
            layoutEditContacto.Visibility = LayoutVisibility.Never
        Else
            layoutEditFlota.Visibility = LayoutVisibility.Never
            layoutEditContacto.Visibility = LayoutVisibility.Always
        End If

        Dim aContact As Contacto = aFlota.Contact
        iFlotaContactName.Text = aContact.Name
        iFlotaContactPhoneNumber.Text = aContact.PhoneNumber
        iFlotaContactEMail.Text = aContact.EMail

        UI.Country.SelectItem(cbFlotaContactCountryPhone, aContact.CountryPhone)
    End Sub

    ''' <summary>
    ''' The responsable status goes first because it may switch the radio buttons before the contact
    ''' panel is refreshed.
    ''' </summary>
    Private Sub cbFlotas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFlotas.SelectedIndexChanged
        pUpdateResponsableStatus()
        pUpdateContactoStatus()
    End Sub

    ''' <summary>
    ''' Fills the unbound revision-type column with the Nombre of the TipoRevision object stored in
    ''' the row's "TipoRevision" field; set requests are ignored.
    ''' </summary>
    Private Sub gridViewHistoricoRevisiones_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles gridViewHistoricoRevisiones.CustomUnboundColumnData
        Dim aView As DevExpress.XtraGrid.Views.Base.ColumnView = sender

        If e.IsGetData Then
            Select Case e.Column.FieldName
                Case colTipoRevision.FieldName
                    Dim aTipoRevision As TipoRevision = aView.GetRowCellValue(e.RowHandle, "TipoRevision")
                    e.Value = aTipoRevision.Nombre
            End Select
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Button2 makes "No" the default answer; on "Yes" the controller deletes and the form closes
    ''' without saving.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show(My.Resources.resmantVehiculos.QuestionDelete, _
                           My.Resources.resmantVehiculos.Caption, _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            wctl.Delete()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns False at the first failed check and reports, through the ByRef parameters, the
    ''' control to focus and the message. The phone is checked before the e-mail.
    ''' </summary>
    Private Function pCheckDades(ByRef _errorControl As Control, ByRef _errorMsg As String) As Boolean
        Dim usePhoneNumber As Boolean
        Dim useResponsablePhoneNumber As Boolean

        usePhoneNumber = rBtnEnviarVehiculo.Checked
        useResponsablePhoneNumber = rBtnEnviarResponsableFlota.Checked
        ' The phone is required when either notice destination is chosen; with "no notices"
        ' CheckPhone receives False for both flags.
        usePhoneNumber = usePhoneNumber OrElse useResponsablePhoneNumber

        If Not DigitalData.Dominio.Vehiculo.CheckPhone(usePhoneNumber, _
                                   UI.Country.SelectedItem(cbCountryPhone), _
                                   Me.iPhoneNumber.Text, _
                                   useResponsablePhoneNumber, _
                                   chkTelefonoBuzon.Checked, _
                                   UI.Flota.SelectedItem(cbFlotas)) Then
            _errorControl = iPhoneNumber
            _errorMsg = My.Resources.resMantenimientos.TelefonoContactoInvalido
            Return False
        End If
        If Not DigitalData.Dominio.Vehiculo.CheckEMail(iEMail.Text) Then
            _errorControl = iEMail
            _errorMsg = My.Resources.resMantenimientos.CorreoEInvalido
            Return False
        End If
        Return True
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim errorControl As Control = Nothing
        Dim errorMsg As String = String.Empty

        ' On a validation failure nothing is written to the DataObject and the form stays open.
        If Not pCheckDades(errorControl, errorMsg) Then
            errorControl.Focus()
            MsgBox(errorMsg)
            Exit Sub
        End If

        ' Fields are written into the DataObject before ValidateAndSave; if it throws, the error
        ' is shown and the form stays open, but the object already holds the edited values.
        Try
            With wctl.DataObject
                .Bastidor = Me.iBastidor.Text
                .Comments = Me.iComments.Text
                .CompanyInDate = Me.iCompanyInDate.DateTime
                .CompanyOutDate = Me.iCompanyOutDate.DateTime
                .EMail = Me.iEMail.Text
                .ExternalCode = Me.iExternalCode.Text
                .LastKm = Me.iLastKm.Value
                .LastTransferDate = Me.iLastTransferDate.DateTime
                .ManufacturerName = Me.iManufacturerName.Text
                .ManufacturingDate = Me.iManufacturingDate.DateTime
                .Matricula = Me.iMatricula.Text
                .PhoneNumber = Me.iPhoneNumber.Text
                .UpdateLastKm = Me.iUpdateLastKm.DateTime
                .SendAvisosWithJokerPhone = chkTelefonoBuzon.Checked
                .CountryPhone = UI.Country.SelectedItem(cbCountryPhone)
                .Flota = UI.Flota.SelectedItem(cbFlotas)
                .ModeloRefrijeracion = UI.ModeloRefrijeracion.SelectedItem(cbModelosRefrijeracion)
                .ModeloVehiculo = UI.ModeloVehiculo.SelectedItem(cbModelosVehiculo)
                .IsDigital = chkIsDigital.Checked
                .EnvioDeAvisos = Not rBtnNoEnviarAvisos.Checked
                .UseFlotaContact = Me.rBtnEnviarResponsableFlota.Checked
                ' Either the loaded collection or the list set by the model-change prompt.
                .TiposRevision = gridTiposRevision.DataSource
                .Revisiones = gridHistoricoRevisiones.DataSource
            End With

            wctl.ValidateAndSave()

            MessageBox.Show(My.Resources.resmantVehiculos.InfoSave, My.Resources.resmantVehiculos.Caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.resmantVehiculos.Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Prompts only after loading, and only when the selected model's Id differs from the stored
    ''' vehicle's model. The comparison is against the saved model, not the previous selection, so
    ''' going back to the original model asks nothing. "No" keeps the current revision types while
    ''' the combo keeps the new model.
    ''' </summary>
    Private Sub iModelo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbModelosVehiculo.SelectedIndexChanged
        If m_dataLoaded AndAlso UI.ModeloVehiculo.SelectedItem(cbModelosVehiculo).Id <> wctl.DataObject.ModeloVehiculo.Id Then
            If MessageBox.Show(My.Resources.resmantVehiculos.QuestionUpdateRevision, _
                               My.Resources.resmantVehiculos.Caption, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question) = DialogResult.Yes Then
                gridTiposRevision.DataSource = wctl.GetTipoRevisionsFromModelVehicle(UI.ModeloVehiculo.SelectedItem(cbModelosVehiculo))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits the selected fleet's contact in a modal dialog, then refreshes the displayed contact
    ''' details.
    ''' </summary>
    Private Sub btnVerContactos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarContacto.Click
        Dim aFlota As Flota = UI.Flota.SelectedItem(cbFlotas)
        Dim aContacto As Contacto = aFlota.Contact
        Dim mant As New mantContactos(aContacto)
        mant.ShowDialog()
        pUpdateContactoStatus()
    End Sub

    Private Sub chkUsarResponsableFlota_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pUpdateContactoStatus()
    End Sub

    ''' <summary>
    ''' After the modal fleet editor closes, the combo is refilled and the same fleet reselected so
    ''' changed fleet data, such as its contact, is shown.
    ''' </summary>
    Private Sub btnEditFlota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarFlota.Click
        Dim selected As Flota = UI.Flota.SelectedItem(cbFlotas)

        Dim mant As New mantFlotas(selected)
        mant.ShowDialog()

        UI.Flota.Fill(cbFlotas, True, False, True)
        UI.Flota.SelectItem(cbFlotas, selected)

        pUpdateContactoStatus()
    End Sub

    Private Sub rBtnEnviarContactoFlota_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnEnviarResponsableFlota.CheckedChanged
        pUpdateContactoStatus()
    End Sub

#End Region

    ''' <summary>
    ''' Order matters: combos must be filled before pLoadDades selects items, and the mailbox status
    ''' reads the radio state that pLoadDades sets.
    ''' </summary>
    Private Sub mantVehiculosDetalle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pDefineScreen()
        pLoadDades()
        pUpdateTelefonoBuzonStatus()
    End Sub

    Private Sub rBtnEnviarVehiculo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnEnviarVehiculo.CheckedChanged
        pUpdateTelefonoBuzonStatus()
    End Sub

    Private Sub chkTelefonoBuzon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTelefonoBuzon.CheckedChanged
        pUpdateTelefonoBuzonStatus()
    End Sub

    ''' <summary>
    ''' Re-entrancy guard: setting chkTelefonoBuzon.Checked inside pUpdateTelefonoBuzonStatus raises
    ''' its CheckedChanged, which calls the method again; the flag makes that nested call return at
    ''' once.
    ''' </summary>
    Private m_updatingTelefonoBuzonStatus As Boolean = False
    Private Sub pUpdateTelefonoBuzonStatus()
        If m_updatingTelefonoBuzonStatus Then Return
        m_updatingTelefonoBuzonStatus = True

        ' Define si se puede o no marcar el Check de uso de teléfono buzón 
        If Not rBtnEnviarVehiculo.Checked Then
            chkTelefonoBuzon.Checked = False
            chkTelefonoBuzon.Enabled = False
        Else
            chkTelefonoBuzon.Enabled = True
        End If

        If chkTelefonoBuzon.Checked Then
            ' The mailbox option requires an organisation joker number. If none is set, the check
            ' is cleared, the user is told, and the shipping configuration dialog is opened. The
            ' flag is reset before the early return, and the info layout keeps its previous
            ' visibility.
            If String.IsNullOrEmpty(Org.PhoneJokerNumber) Then
                chkTelefonoBuzon.Checked = False

                MsgBox(My.Resources.resMantenimientos.OpcionRequiereTelefonoBuzon)

                Using dlg As New frmConfiguracionEnvios
                    dlg.ShowDialog()
                    dlg.Dispose()
                End Using

                m_updatingTelefonoBuzonStatus = False
                Return
            End If

            layoutInfoTelefonoBuzon.Visibility = LayoutVisibility.Always
            ' Shows the organisation's country prefix and joker number, formatted by the resource
            ' string, in the info panel.
            iInfoTelefonoBuzon.Text = String.Format(My.Resources.resMantenimientos.EnvioAvisosTelefonoFormat, Org.PhoneJokerCountry.Prefix, Org.PhoneJokerNumber)
        Else
            layoutInfoTelefonoBuzon.Visibility = LayoutVisibility.Never
            iInfoTelefonoBuzon.Text = String.Empty
        End If

        m_updatingTelefonoBuzonStatus = False
    End Sub

End Class
