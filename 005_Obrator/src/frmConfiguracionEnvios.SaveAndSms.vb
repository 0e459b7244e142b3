' Validates the delivery settings, saves them, and manages the SMS account and template controls
' on this form. pSaveDades first calls pCheckDades, which stops at the first invalid entry and
' reports the control and message through ByRef parameters. If every check passes, pSaveDades
' writes the values to My.Settings and Dominio.Org, persists them, pushes the notification
' template and server settings, and closes the form. The account actions (activate, deactivate,
' register, recover) change the shared flags m_smsActivo, m_editingUser and m_isValidUser and then
' call pActiveModus, which recomputes which layout items, tabs and editors are visible or enabled.
Option Compare Text
Option Strict Off

Imports DigitalData

Partial Public Class frmConfiguracionEnvios
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Accessos a la base de Dades "

    ''' <summary>
    ''' Runs its checks in a fixed order and returns False at the first failure, with _errorControl
    ''' and _errorMsg set, or True only when every check passes. Credentials are verified against
    ''' the SMS service only when the user name or the password field has text. If the service call
    ''' itself fails, the result is a thrown exception with a generic message instead of a False
    ''' return.
    ''' </summary>
    Private Function pCheckDades(ByRef _errorControl As Control, ByRef _errorMsg As String) As Boolean
        If Not String.IsNullOrEmpty(iUsuarioNombre.Text) OrElse Not String.IsNullOrEmpty(iUsuarioContrasena.Text) Then
            'comprobar usuario/contraseña
            Try
                If Not Dominio.SMS.CheckUser(iUsuarioNombre.Text, iUsuarioContrasena.Text) Then
                    _errorControl = iUsuarioNombre
                    _errorMsg = My.Resources.resConfiguracionEnvios.UsuarioOContraseñaInvalidos
                    Return False
                End If
            Catch ex As Exception
                ' The caught exception is replaced, so only the resource message reaches the
                ' caller.
                Throw New Exception(My.Resources.resConfiguracionEnvios.ComprobacionUsuarioError)
            End Try

        End If
        'comprobacion correo electrici
        If chkEMailActivo.Checked Then
            ' The SMTP fields are checked only while email is enabled, and the copy address only
            ' when sending a copy is also checked.
            If String.IsNullOrEmpty(iServidorSMTP.Text) Then
                _errorControl = iServidorSMTP
                _errorMsg = My.Resources.resConfiguracionEnvios.NombreServidorSMTPInvalido
                Return False
            ElseIf Not mUtils.IsEmail(iEMailRemitente.Text) Then
                _errorControl = iEMailRemitente
                _errorMsg = My.Resources.resConfiguracionEnvios.CorreoRemitenteInvalido
                Return False
            ElseIf chkEnviarCopiaCorreoE.Checked AndAlso Not mUtils.IsEmail(iEMailCopia.Text) Then
                _errorControl = iEMailCopia
                _errorMsg = My.Resources.resConfiguracionEnvios.CorreoCopiaInvalido
                Return False
            ElseIf String.IsNullOrEmpty(iEMailSubject.Text) Then
                _errorControl = iEMailSubject
                _errorMsg = My.Resources.resConfiguracionEnvios.CorreoAsuntoVacio
                Return False
            End If
        End If

        ' The six templates must contain non-blank text whether or not SMS is active. The
        ' notification template is checked by the SMS service only when m_smsActivo is set.
        If iPlantillaDescargaTarjeta.Text.Trim.Length = 0 Then
            _errorControl = iPlantillaDescargaTarjeta
            _errorMsg = My.Resources.resConfiguracionEnvios.PlantillaDescargaTarjetaBlanco
            Return False
        ElseIf iPlantillaDescargaVehiculo.Text.Trim.Length = 0 Then
            _errorControl = iPlantillaDescargaVehiculo
            _errorMsg = My.Resources.resConfiguracionEnvios.PlantillaDescargaVehiculoBlanco
            Return False
        ElseIf iPlantillaDescargas.Text.Trim.Length = 0 Then
            _errorControl = iPlantillaDescargas
            _errorMsg = My.Resources.resConfiguracionEnvios.PlantillaDescargaConductorVehiculoBlanco
            Return False
        ElseIf iPlantillaRevisionKm.Text.Trim.Length = 0 Then
            _errorControl = iPlantillaRevisionKm
            _errorMsg = My.Resources.resConfiguracionEnvios.PlantillaRevisionKmsRecBlanco
            Return False
        ElseIf iPlantillaRevisionTemporal.Text.Trim.Length = 0 Then
            _errorControl = iPlantillaRevisionTemporal
            _errorMsg = My.Resources.resConfiguracionEnvios.PlantillaRevisionPeriodicablanco
            Return False
        ElseIf iPlantillaRevisionFuncionamiento.Text.Trim.Length = 0 Then
            _errorControl = iPlantillaRevisionFuncionamiento
            _errorMsg = My.Resources.resConfiguracionEnvios.PlantillaRevisionHorasFuncionamientoBlanco
            Return False
        ElseIf m_smsActivo AndAlso Not Dominio.SMS.CheckNotifyContent(iPlantillaNotificacion.Text) Then
            _errorControl = iPlantillaNotificacion
            _errorMsg = My.Resources.resConfiguracionEnvios.PlantillaNotificacionBlanco
            Return False
        Else

            'comprobacion pie de impresion
            Dim totalLen As Integer = pGetTemplatesMaxContentLen()
            ' The budget is the value from pGetTemplatesMaxContentLen plus the computed length of
            ' a CRLF. For example, if totalLen comes to 120, the trimmed footer may take at most
            ' 15, and that same 15 (135 - totalLen) is what the error message reports as the room
            ' left.
            totalLen += pCalcContentLen(vbCrLf)
            'comproving per no desbordar el limit de bytes
            If pCalcContentLen(iPieDelMensaje.Text.Trim) + totalLen > 135 Then
                _errorControl = iPieDelMensaje
                _errorMsg = String.Format(My.Resources.resConfiguracionEnvios.MensajeUtilizadoPiePaginaDemasiadoGrandeFormat, 135 - totalLen)
                Return False
            End If

            ' The wildcard phone is validated only when it is not blank, but it becomes mandatory
            ' while SMS is active. With SMS active and an empty number, the check at the next
            ' block fails. With SMS inactive and an empty number, both blocks pass.
            Dim country = Obrator.UI.Country.SelectedItem(cbTelefonoComodinCountry)
            Dim number As String = iTelefonoComodinNumero.Text.Trim
            If number.Length > 0 Then
                If Not DigitalData.Dominio.Aviso.CheckPhoneNumber(country, number) Then
                    _errorControl = iTelefonoComodinNumero
                    _errorMsg = My.Resources.resConfiguracionEnvios.TelefonoNumeroIncorrecto
                    Return False
                End If
            End If
            If m_smsActivo AndAlso number.Length = 0 Then
                _errorControl = iTelefonoComodinNumero
                _errorMsg = My.Resources.resConfiguracionEnvios.EnvioAvisosRequiereTelefono
                Return False
            End If

            country = Obrator.UI.Country.SelectedItem(cbNotifySentToSmsCountry)
            number = iNotifySmsPhoneNumber.Text.Trim
            ' A checked SMS box forces the number through CheckPhoneNumber even when it is blank,
            ' so the box cannot be saved without a number that passes that check.
            If number.Length > 0 OrElse chkNotifySentToSms.Checked Then
                If Not DigitalData.Dominio.Aviso.CheckPhoneNumber(country, number) Then
                    _errorControl = iNotifySmsPhoneNumber
                    _errorMsg = My.Resources.resConfiguracionEnvios.TelefonoNumeroIncorrecto
                    Return False
                End If
            End If

            Dim mail As String = iNotifySentToMail.Text.Trim
            ' The notification address is validated only when its checkbox is checked; otherwise
            ' any text is accepted.
            If chkNotifySentToMail.Checked AndAlso Not mUtils.IsEmail(mail) Then
                _errorControl = iNotifySentToMail
                _errorMsg = My.Resources.resConfiguracionEnvios.CorreoIncorrecto
                Return False
            End If

            ' The "send to" mode needs at least one channel, so having neither SMS nor email
            ' checked is rejected.
            If rBtnNotifySentTo.Checked AndAlso Not chkNotifySentToSms.Checked AndAlso Not chkNotifySentToMail.Checked Then
                _errorControl = chkNotifySentToSms
                _errorMsg = My.Resources.resConfiguracionEnvios.EnvioNotificacionesSMSoCorreoE
                Return False
            End If

            Return True
        End If
    End Function
    ''' <summary>
    ''' Validation runs before any assignment and throws on failure, so a rejected save leaves
    ''' My.Settings unchanged. The values are assigned in memory and persisted only by the
    ''' My.Settings.Save call near the end.
    ''' </summary>
    Private Sub pSaveDades()
        Dim _errorControl As Control = Nothing
        Dim _errorMsg As String = String.Empty
        If Not pCheckDades(_errorControl, _errorMsg) Then
            ' Focus is set before throwing, so the offending field is selected when the exception
            ' propagates.
            _errorControl.Focus()
            Throw New Exception(_errorMsg)
        End If

        'etapa 1
        My.Settings.AvisoSMSActivo = m_smsActivo
        My.Settings.AvisoSMSUsuario = iUsuarioNombre.Text
        ' The password is stored only in encrypted form under a fixed key literal, and any reader
        ' must decrypt it with the same literal.
        My.Settings.AvisoSMSContrasena = Ixtavex.Security.Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", iUsuarioContrasena.Text)

        'etapa 2
        'email
        My.Settings.AvisoEMailActivo = m_smsActivo AndAlso chkEMailActivo.Checked
        My.Settings.AvisoEnviarCopiaCorreoE = m_smsActivo AndAlso chkEMailActivo.Checked AndAlso chkEnviarCopiaCorreoE.Checked
        ' The same subject text is written to both AvisoEMailAvisSubject and AvisoEMailSubject.
        My.Settings.AvisoEMailAvisSubject = iEMailSubject.Text
        My.Settings.AvisoEMailCopyAddress = iEMailCopia.Text
        My.Settings.AvisoCopiaEMailActivo = chkEMailActivo.Checked
        My.Settings.AvisoEMailEnableSSL = chkSMTPSSL.Checked
        My.Settings.AvisoEMailFromAddress = iEMailRemitente.Text
        My.Settings.AvisoEMailHostName = iServidorSMTP.Text
        My.Settings.AvisoEMailNombreRemitente = iRemitente.Text
        ' The SMTP password uses a different key literal from the SMS password, so each must be
        ' read back with its own literal.
        My.Settings.AvisoEMailPassword = Ixtavex.Security.Encryption.Base64_Encrypt("<ENCRYPTION_KEY>", iSMTPContrasena.Text)
        ' The editor's Value is assigned through implicit conversion under Option Strict Off.
        My.Settings.AvisoEMailPortNumber = iSMTPPuerto.Value
        My.Settings.AvisoEMailSubject = iEMailSubject.Text
        My.Settings.AvisoEMailUserName = iSMTPUsuario.Text
        'templates
        My.Settings.PlantillaAvisoDescargaTarjeta = iPlantillaDescargaTarjeta.Text
        My.Settings.PlantillaAvisoDescargaVehiculo = iPlantillaDescargaVehiculo.Text
        My.Settings.PlantillaAvisoDescargas = iPlantillaDescargas.Text
        My.Settings.PlantillaAvisoHorasFuncionamiento = iPlantillaRevisionFuncionamiento.Text
        My.Settings.PlantillaAvisoRevisionTiempo = iPlantillaRevisionTemporal.Text
        My.Settings.PlatillaAvisoRevisionKmtrs = iPlantillaRevisionKm.Text
        My.Settings.PlantillaPieMensaje = iPieDelMensaje.Text

        'etapa 3
        My.Settings.AvisoEnviarAutomaticamente = chkEnviarAvisosAutomaticamente.Checked
        ' These values are stored as the editors hold them, without range checks in this method.
        My.Settings.AvisoDiasParaRegenerar = iDiasRegenerarEnvio.Value
        My.Settings.AvisoRegenaracionActiva = chkVolverGenerarAvisos.Checked
        My.Settings.AvisoDiasParaFusionarDescargas = iAvisoDiasJuntarDescargas.Value
        My.Settings.AvisoDiasParaFusionarActivo = chkActivarFusionMensajesPorDescarga.Checked
        My.Settings.AvisoDescargaTarjeta = chkDescargaTarjeta.Checked
        My.Settings.AvisoDescargaConductorDiasPrevios = iDiasDescargaTarjeta.Value
        My.Settings.AvisoDescargaTacografo = chkDescargaTacografo.Checked
        My.Settings.AvisoDescargaVehiculoDiasPrevios = iDiasDescargaVehiculo.Value

        Dim notifyMode As Dictionary.NotifyMode = Dictionary.NotifyMode.All.FindByCode(My.Settings.AutomaticNotifyModeCode)
        Dim notifyModel As Dictionary.NotifyModel = Dictionary.NotifyModel.All.FindByCode(My.Settings.AutomaticNotifyModelCode)
        ' Select Case True takes the first case that evaluates to True, so the first checked radio
        ' button decides the mode. If none is checked, the mode becomes NotifyMode.Empty, and its
        ' Code is stored.
        Select Case True
            Case rBtnNotifyNoSend.Checked
                notifyMode = Dictionary.NotifyMode.NoSend
            Case rBtnNotifyRespFlota.Checked
                notifyMode = Dictionary.NotifyMode.SendFleetContact
            Case rBtnNotifySentTo.Checked
                notifyMode = Dictionary.NotifyMode.SendTo
            Case Else
                notifyMode = Dictionary.NotifyMode.Empty
        End Select
        My.Settings.AutomaticNotifyModeCode = notifyMode.Code
        My.Settings.NotifyFleetContactSms = chkNotifyRespFlotaSMS.Checked
        My.Settings.NotifyFleetContactMail = chkNotifyRespFlotaMail.Checked
        My.Settings.NotifySentToSms = chkNotifySentToSms.Checked
        ' Only the Code of the selected country is stored, alongside the trimmed number.
        My.Settings.NotifySmsCountryCode = Obrator.UI.Country.SelectedItem(cbNotifySentToSmsCountry).Code
        My.Settings.NotifySmsPhone = iNotifySmsPhoneNumber.Text.Trim
        My.Settings.NotifySentToMail = chkNotifySentToMail.Checked
        My.Settings.NotifyMail = iNotifySentToMail.Text.Trim

        ' The model follows the same first-checked rule. With neither radio checked,
        ' NotifyModel.Empty's Code is saved.
        Select Case True
            Case rBtnNotifyIndividual.Checked
                notifyModel = Dictionary.NotifyModel.Individual
            Case rBtnNotifyAgrupado.Checked
                notifyModel = Dictionary.NotifyModel.Group
            Case Else
                notifyModel = Dictionary.NotifyModel.Empty
        End Select
        My.Settings.AutomaticNotifyModelCode = notifyModel.Code

        ' The wildcard phone goes to Dominio.Org rather than My.Settings. It is assigned before
        ' Save, so both updates happen on the same validated pass.
        Dominio.Org.PhoneJokerCountry = Obrator.UI.Country.SelectedItem(cbTelefonoComodinCountry)
        Dominio.Org.PhoneJokerNumber = iTelefonoComodinNumero.Text.Trim
        My.Settings.Save()

        ' The template is pushed only after the settings are saved. If this call or the next one
        ' throws, the settings are already persisted and Close is not reached, so the form stays
        ' open.
        If m_smsActivo Then Dominio.SMS.UpdateNotifyTemplate(iPlantillaNotificacion.Text)

        WebComm.UpdateServerSettingsContent()
        Me.Close()
    End Sub

#End Region

#Region " Métodos Locales "

    ''' <summary>
    ''' Requires a user name or an email, and the email must be well formed if one is given. Both
    ''' texts are sent untrimmed to the SMS service. The returned status maps to one of three
    ''' messages: IsOk means the data was sent by email, IsFail means no matching user was found,
    ''' and any other status reports a service problem.
    ''' </summary>
    Private Sub pRecoverCredentials()
        Dim usuarioVacio As Boolean = iUsuarioPerdidoNombre.Text.Trim.Length = 0
        Dim correoVacio As Boolean = iUsuarioPerdidoCorreoE.Text.Trim.Length = 0

        If usuarioVacio AndAlso correoVacio Then
            Throw New Exception(My.Resources.resConfiguracionEnvios.RecuperarUsuarioAcesoIntroducirUsuarioOCuentaRegistro)
        End If

        'comprobacio mail valid
        If Not correoVacio AndAlso Not mUtils.IsEmail(iUsuarioPerdidoCorreoE.Text) Then Throw New Exception(My.Resources.resConfiguracionEnvios.CorreoFormatoIncorrecto)

        Dim message As String = String.Empty
        Dim status As Dictionary.SmsResponseStatus = Dominio.SMS.RecoverCredentials(iUsuarioPerdidoNombre.Text, iUsuarioPerdidoCorreoE.Text)
        ' The IsOk case is tested before IsFail, so if both were True the success message would
        ' win.
        Select Case True
            Case status.IsOk
                message = My.Resources.resConfiguracionEnvios.CorreoEnvioDatosSolicitados
            Case status.IsFail
                message = My.Resources.resConfiguracionEnvios.UsuarioNoEncontradoSegunDatos
            Case Else
                message = My.Resources.resConfiguracionEnvios.ProblemaConServicio
        End Select
        MsgBox(message)

    End Sub
    ''' <summary>
    ''' Uses the same ByRef validation pattern as pSaveDades, this time through pCheckRegiterDades,
    ''' and throws before the service is contacted. After a successful registration, the
    ''' registration fields are cleared and a confirmation is shown in every case.
    ''' </summary>
    Private Sub pRegisterNewSMSCustomer()
        Dim _errorControl As Control = Nothing
        Dim _errorMsg As String = String.Empty
        If Not pCheckRegiterDades(_errorControl, _errorMsg) Then
            _errorControl.Focus()
            Throw New Exception(_errorMsg)
        End If

        DigitalData.Dominio.SMS.RegisterNewCustomer(iUsuarioNuevoNombre.Text, iUsuarioNuevoContrasena.Text, iUsuarioNuevoCorreoE.Text, iUsuarioNuevoTelefono.Text)
        ' The new account is adopted only when no SMS account is stored yet. It is then saved
        ' encrypted, copied into the login fields, marked valid and not being edited, and the UI
        ' is refreshed. An existing stored account is left untouched.
        If String.IsNullOrEmpty(My.Settings.AvisoSMSUsuario) OrElse String.IsNullOrEmpty(My.Settings.AvisoSMSContrasena) Then
            My.Settings.AvisoSMSUsuario = iUsuarioNuevoNombre.Text
            My.Settings.AvisoSMSContrasena = Ixtavex.Security.Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", iUsuarioNuevoContrasena.Text)
            My.Settings.Save()
            iUsuarioNombre.Text = iUsuarioNuevoNombre.Text
            iUsuarioContrasena.Text = iUsuarioNuevoContrasena.Text
            m_editingUser = False
            m_isValidUser = True
            ' pLoadNotifyContent runs before pActiveModus, so the content is loaded by the time
            ' the tabs become enabled.
            pLoadNotifyContent()
            pActiveModus()
        End If
        iUsuarioNuevoContrasena.Text = String.Empty
        iUsuarioNuevoCorreoE.Text = String.Empty
        iUsuarioNuevoNombre.Text = String.Empty
        iUsuarioNuevoTelefono.Text = String.Empty
        MsgBox(My.Resources.resConfiguracionEnvios.UsuarioRegistroOK)
    End Sub
    ''' <summary>
    ''' credencialesIncorrectas separates a rejected login from a service failure. The When filter
    ''' lets the wrong-credentials exception pass out unchanged, while any other exception,
    ''' including one from pActiveModus, is replaced by the generic error. m_smsActivo is set only
    ''' after CheckUser succeeds.
    ''' </summary>
    Private Sub pActivateSMS()
        Dim credencialesIncorrectas As Boolean = False
        Try
            If Not DigitalData.Dominio.SMS.CheckUser(iUsuarioNombre.Text, iUsuarioContrasena.Text) Then
                credencialesIncorrectas = True
                Throw New Exception(My.Resources.resConfiguracionEnvios.UsuarioOContraseñaIncorrecto)
            End If
            m_smsActivo = True
            pActiveModus()
        Catch ex As Exception When Not credencialesIncorrectas
            Throw New Exception(My.Resources.resConfiguracionEnvios.ComprobacionUsuarioError)
        End Try
    End Sub
    ''' <summary>
    ''' Only the in-memory flag changes here; the stored AvisoSMSActivo is updated on the next save.
    ''' </summary>
    Private Sub pDesactivateSMS()
        m_smsActivo = False
        pActiveModus()
    End Sub

    ''' <summary>
    ''' There are three layout states. With no stored account, only the confirm item is shown. With
    ''' a stored account, cancel and confirm are shown while editing, and only edit is shown
    ''' otherwise; the login fields are enabled only while editing. In the no-account state, the
    ''' login fields keep whatever Enabled state they already had.
    ''' </summary>
    Private Sub pActiveModus()

        'algunas borramos --> generar cuenta
        If String.IsNullOrEmpty(My.Settings.AvisoSMSUsuario) OrElse String.IsNullOrEmpty(My.Settings.AvisoSMSContrasena) Then
            layoutCancelUser.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            layoutConfirmUser.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            layoutEditUser.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Else
            If m_editingUser Then
                layoutCancelUser.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                layoutConfirmUser.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                layoutEditUser.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Else
                layoutCancelUser.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutConfirmUser.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutEditUser.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If
            iUsuarioNombre.Enabled = m_editingUser
            iUsuarioContrasena.Enabled = m_editingUser
        End If

        infoReenvioUsuarioContraseña.Properties.ReadOnly = True
        infoSMS.Properties.ReadOnly = True

        ' The user tab is always enabled. The other three tabs and OK need a valid user who is not
        ' editing. For example, with m_isValidUser True and m_editingUser True, all four are
        ' disabled.
        tabUsuario.PageEnabled = True
        tabEnviosDisponibles.PageEnabled = m_isValidUser AndAlso Not m_editingUser
        tabGestionAviso.PageEnabled = m_isValidUser AndAlso Not m_editingUser
        tabPlantillas.PageEnabled = m_isValidUser AndAlso Not m_editingUser
        btnOK.Enabled = m_isValidUser AndAlso Not m_editingUser

        ' Everything below is skipped when the user is invalid or being edited, so those controls
        ' keep their previous state until a later call.
        If Not m_isValidUser OrElse m_editingUser Then 'solo cargar avisos si es valid y no editando
            Exit Sub
        End If

        If m_smsActivo Then
            infoSMS.Text = My.Resources.resConfiguracionEnvios.Activado
            infoSMS.BackColor = Color.LightGreen
        Else
            infoSMS.Text = My.Resources.resConfiguracionEnvios.Desactivado
            infoSMS.BackColor = Color.LightSalmon
            ' Unchecking the box raises chkEMailActivo.CheckedChanged, whose handler calls
            ' pActiveModus again before this call finishes. The raise happens only when the box
            ' was checked.
            chkEMailActivo.Checked = False
        End If
        btnSMSActivar.Enabled = Not m_smsActivo
        btnSMSDesactivar.Enabled = m_smsActivo

        chkEnviarAvisosAutomaticamente.Enabled = True
        iDiasDescargaTarjeta.Enabled = chkDescargaTarjeta.Checked
        iDiasDescargaVehiculo.Enabled = chkDescargaTacografo.Checked

        ' The SMTP editors require both SMS active and email checked. The copy address
        ' additionally requires its own checkbox.
        Dim interactsSMTP As Boolean = m_smsActivo AndAlso chkEMailActivo.Checked
        chkEMailActivo.Enabled = m_smsActivo
        chkEnviarCopiaCorreoE.Enabled = interactsSMTP
        chkSMTPSSL.Enabled = interactsSMTP
        iEMailTest.Enabled = interactsSMTP
        iServidorSMTP.Enabled = interactsSMTP
        iSMTPUsuario.Enabled = interactsSMTP
        iRemitente.Enabled = interactsSMTP
        iEMailSubject.Enabled = interactsSMTP
        iSMTPPuerto.Enabled = interactsSMTP
        iSMTPContrasena.Enabled = interactsSMTP
        iEMailRemitente.Enabled = interactsSMTP
        iEMailCopia.Enabled = interactsSMTP AndAlso chkEnviarCopiaCorreoE.Checked
        iEMailTest.Enabled = interactsSMTP
        btnEMailTest.Enabled = interactsSMTP


        ' The templates and the footer are read-only here. The template buttons change them by
        ' assigning Text directly.
        iPlantillaDescargaTarjeta.Properties.ReadOnly = True
        iPlantillaDescargaVehiculo.Properties.ReadOnly = True
        iPlantillaDescargas.Properties.ReadOnly = True
        iPlantillaNotificacion.Properties.ReadOnly = True
        iPlantillaRevisionFuncionamiento.Properties.ReadOnly = True
        iPlantillaRevisionKm.Properties.ReadOnly = True
        iPlantillaRevisionTemporal.Properties.ReadOnly = True

        iPieDelMensaje.Properties.ReadOnly = True
    End Sub

#End Region

#Region " Eventos Controles "

    Private Sub btnSMSActivar_Click(sender As Object, e As EventArgs) Handles btnSMSActivar.Click
        pActivateSMS()
    End Sub
    Private Sub btnSMSDesactivar_Click(sender As Object, e As EventArgs) Handles btnSMSDesactivar.Click
        pDesactivateSMS()
    End Sub

    ''' <summary>
    ''' Enables the copy address from its checkbox alone. pActiveModus applies the email condition
    ''' the next time it runs.
    ''' </summary>
    Private Sub chkEnviarCopiaCorreoE_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnviarCopiaCorreoE.CheckedChanged
        iEMailCopia.Enabled = chkEnviarCopiaCorreoE.Checked
    End Sub
    ''' <summary>
    ''' Any change to the email checkbox, including one made from pActiveModus, recomputes the whole
    ''' layout.
    ''' </summary>
    Private Sub chkEnvioDeCopiasPorCorreoE_CheckedChanged(sender As Object, e As EventArgs) Handles chkEMailActivo.CheckedChanged
        pActiveModus()
    End Sub

    Private Sub chkVolverGenerarAvisos_CheckedChanged(sender As Object, e As EventArgs) Handles chkVolverGenerarAvisos.CheckedChanged
        iDiasRegenerarEnvio.Enabled = chkVolverGenerarAvisos.Checked
    End Sub
    Private Sub chkDescargaTarjeta_CheckedChanged(sender As Object, e As EventArgs) Handles chkDescargaTarjeta.CheckedChanged
        iDiasDescargaTarjeta.Enabled = chkDescargaTarjeta.Checked
    End Sub
    Private Sub chkDescargaTacografo_CheckedChanged(sender As Object, e As EventArgs) Handles chkDescargaTacografo.CheckedChanged
        iDiasDescargaVehiculo.Enabled = chkDescargaTacografo.Checked
    End Sub

    ''' <summary>
    ''' Each Add supplies a placeholder token, a display label, a length figure, a keyboard shortcut
    ''' and its caption. The editor receives 135, the same limit pCheckDades enforces together with
    ''' the footer.
    ''' </summary>
    Private Sub btnPlantillaDescargaTarjeta_Click(sender As Object, e As EventArgs) Handles btnPlantillaDescargaTarjeta.Click
        Dim rfCol As New ReplacementField.Collection
        With rfCol
            .Add("%drivercard%", My.Resources.resConfiguracionEnvios.TarjetaConductor, 14, Keys.Control Or Keys.C, "Ctrl + C")
            .Add("%limittime%", My.Resources.resConfiguracionEnvios.FechaLimite, DATE_LEN, Keys.Control Or Keys.L, "Ctrl + L")
            .Add("%drivername%", My.Resources.resConfiguracionEnvios.NombreConductor, 12, Keys.Control Or Keys.N, "Ctrl + N")
        End With

        ' The editor starts from the current template, and whatever it returns replaces the
        ' field's text.
        Dim text As String = frmCreateEnvioContent.GetCreateText(My.Resources.resConfiguracionEnvios.IntroducirTextoAvisosDescargasTarjetasConductor, iPlantillaDescargaTarjeta.Text, rfCol, 135)
        iPlantillaDescargaTarjeta.Text = text
    End Sub
    Private Sub btnPlantillaDescargaVehiculo_Click(sender As Object, e As EventArgs) Handles btnPlantillaDescargaVehiculo.Click
        Dim rfCol As New ReplacementField.Collection
        With rfCol
            .Add("%vehicle%", My.Resources.resConfiguracionEnvios.Vehiculo, 13, Keys.Control Or Keys.V, "Ctrl + V")
            .Add("%limittime%", My.Resources.resConfiguracionEnvios.FechaLimite, DATE_LEN, Keys.Control Or Keys.L, "Ctrl + L")
        End With

        ' Uses the same flow with the vehicle and deadline fields only.
        Dim text As String = frmCreateEnvioContent.GetCreateText(My.Resources.resConfiguracionEnvios.IntroducirTextoAvisosDescargasVehiculos, iPlantillaDescargaVehiculo.Text, rfCol, 135)
        iPlantillaDescargaVehiculo.Text = text
    End Sub
    Private Sub btnPlantillaRevisionKm_Click(sender As Object, e As EventArgs) Handles btnPlantillaRevisionKm.Click
        Dim rfCol As New ReplacementField.Collection
        With rfCol
            .Add("%vehicle%", My.Resources.resConfiguracionEnvios.Vehiculo, 13, Keys.Control Or Keys.V, "Ctrl + V")
            .Add("%revision%", My.Resources.resConfiguracionEnvios.Revision, 45, Keys.Control Or Keys.R, "Ctrl + R")
            ' The length here is the digit count of Integer.MaxValue, which is 10 for 2147483647,
            ' the widest value an Integer prints.
            .Add("%limitkm%", My.Resources.resConfiguracionEnvios.KmsLimite, Integer.MaxValue.ToString.Length, Keys.Control Or Keys.L, "Ctrl + L")
        End With

        ' Passes the kilometre-revision prompt and the same 135 limit, and stores the result back
        ' into the template field.
        Dim text As String = frmCreateEnvioContent.GetCreateText(My.Resources.resConfiguracionEnvios.IntroducirTextoAvisosRevisionesKmsRec, iPlantillaRevisionKm.Text, rfCol, 135)
        iPlantillaRevisionKm.Text = text
    End Sub

#End Region

End Class
