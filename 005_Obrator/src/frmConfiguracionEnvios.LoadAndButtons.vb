' Configures SMS and email notice delivery from a dialog. pLoadDades copies saved application
' settings, the organisation's fallback phone, and the notification mode and model into the form's
' controls. The buttons hand off to SMS user registration, credential recovery, saving and a test
' email. Each handler wraps its work in a Try and shows any exception message in a message box, so
' an error leaves the form open. The flags m_smsActivo, m_isValidUser and m_editingUser are shared
' across the class: the constructor clears them, and notification content is loaded only once
' m_isValidUser is true.
Imports System
Imports System.Data.SqlClient
Imports Microsoft.SqlServer
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports Ixtavex.Security
Imports DevExpress.XtraCharts
Imports DigitalData.Dominio
Imports DigitalData.Dictionary
Imports DigitalTacho
Imports DigitalReports
Imports DevExpress.XtraEditors

Partial Public Class frmConfiguracionEnvios
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Atributs"
    Private DATE_LEN As Integer = 10
    Private TIME_LEN As Integer = 4


#End Region

#Region "Constructors"

    Public Sub New()
        InitializeComponent()

        ' The flags start cleared so the form opens with SMS off and no validated or edited user
        ' until later code sets them; styling is applied after InitializeComponent because it
        ' needs the controls to exist.
        m_smsActivo = False
        m_isValidUser = False
        m_editingUser = False

        Estil.Form(Me, Estil.eWindowState.AlmostFullScreen)
    End Sub

#End Region

#Region "Events"
    Private Sub btnRegistrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsuarioRegistrar.Click
        ' Registration errors, including database errors, appear as a message box instead of
        ' propagating out of the click event.
        Try
            pRegisterNewSMSCustomer()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, setting the ByRef control
    ''' and message so the caller can point at the offending field; both stay untouched when it
    ''' returns True.
    ''' </summary>
    Private Function pCheckRegiterDades(ByRef _errorControl As System.Windows.Forms.Control, ByRef _erroMsg As String) As Boolean

        ' Trimmed length must be at least 5, so "Juan " (4 after trimming) fails, while "Juana"
        ' passes.
        If iUsuarioNuevoNombre.Text.Trim.Length <= 4 Then
            _errorControl = iUsuarioNuevoNombre
            _erroMsg = My.Resources.resConfiguracionEnvios.UsuarioNombreMin5Letras
            Return False
        End If

        If iUsuarioNuevoContrasena.Text.Trim.Length <= 4 Then
            _errorControl = iUsuarioNuevoContrasena
            _erroMsg = My.Resources.resConfiguracionEnvios.UsuarioContraseñaMin5Letras
            Return False
        End If

        If Not mUtils.IsEmail(iUsuarioNuevoCorreoE.Text) Then
            _errorControl = iUsuarioNuevoCorreoE
            _erroMsg = My.Resources.resConfiguracionEnvios.CorreoElectronicoIncorrecto
            Return False
        End If


        If Not mUtils.IsNumeric(iUsuarioNuevoTelefono.Text) Then
            _errorControl = iUsuarioNuevoTelefono
            _erroMsg = My.Resources.resConfiguracionEnvios.TelefonoSoloNumeros
            Return False
        End If

        ' The database lookup runs last, after the cheap local checks pass; it is passed the
        ' untrimmed name and email, and a clash on either one is reported on the name field.
        If DigitalData.Dominio.SMS.ExistUserValues(iUsuarioNuevoNombre.Text, iUsuarioNuevoCorreoE.Text) Then
            _errorControl = iUsuarioNuevoNombre
            _erroMsg = My.Resources.resConfiguracionEnvios.UsuarioOCorreoYaUsados
            Return False
        End If

        Return True

    End Function

    Private Sub btnSolicitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsuarioSolicitar.Click
        Try
            pRecoverCredentials()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            pSaveDades()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends using the values currently typed on the form, not the saved settings, so a
    ''' configuration can be tried before btnOK stores it; the port spinner value is converted to
    ''' Int32.
    ''' </summary>
    Private Sub btnTestEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEMailTest.Click
        Try
            mUtils.mail(iServidorSMTP.Text, CType(iSMTPPuerto.Value, Int32), chkSMTPSSL.Checked, iSMTPUsuario.Text, iSMTPContrasena.Text, iRemitente.Text, iEMailRemitente.Text, iEMailTest.Text, String.Empty, iEMailSubject.Text, My.Resources.resConfiguracionEnvios.PruebaEnvio)
            MsgBox(My.Resources.resConfiguracionEnvios.EnvioCorreoOK)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


#End Region

#Region "Methods"

    ''' <summary>
    ''' Fills every control from My.Settings and Org, overwriting whatever the controls held, so
    ''' calling it again discards unsaved edits.
    ''' </summary>
    Private Sub pLoadDades()

        m_smsActivo = My.Settings.AvisoSMSActivo
        iUsuarioNombre.Text = My.Settings.AvisoSMSUsuario
        ' Passwords are stored encoded in the settings and decoded here for display in the text
        ' boxes.
        iUsuarioContrasena.Text = Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.AvisoSMSContrasena)
        chkEMailActivo.Checked = My.Settings.AvisoCopiaEMailActivo
        ' IIf yields 1 only when both settings are true, so the copy-by-email box is checked only
        ' if the email-copy option and SMS are both active; for example, copy on and SMS off gives
        ' 0, which converts to False.
        chkEnviarCopiaCorreoE.Checked = CType(IIf(My.Settings.AvisoEnviarCopiaCorreoE AndAlso My.Settings.AvisoSMSActivo, 1, 0), Boolean)
        iEMailSubject.Text = My.Settings.AvisoEMailAvisSubject
        iEMailCopia.Text = My.Settings.AvisoEMailCopyAddress
        chkSMTPSSL.Checked = My.Settings.AvisoEMailEnableSSL
        iEMailRemitente.Text = My.Settings.AvisoEMailFromAddress
        iServidorSMTP.Text = My.Settings.AvisoEMailHostName
        iRemitente.Text = My.Settings.AvisoEMailNombreRemitente
        iSMTPContrasena.Text = Encryption.Base64_Decrypt("<ENCRYPTION_KEY>", My.Settings.AvisoEMailPassword)
        iSMTPPuerto.Value = My.Settings.AvisoEMailPortNumber
        iEMailSubject.Text = My.Settings.AvisoEMailSubject
        iSMTPUsuario.Text = My.Settings.AvisoEMailUserName

        ' Plantillas activas
        iPlantillaDescargaTarjeta.Text = My.Settings.PlantillaAvisoDescargaTarjeta
        iPlantillaDescargaVehiculo.Text = My.Settings.PlantillaAvisoDescargaVehiculo
        iPlantillaRevisionFuncionamiento.Text = My.Settings.PlantillaAvisoHorasFuncionamiento
        iPlantillaRevisionTemporal.Text = My.Settings.PlantillaAvisoRevisionTiempo
        iPlantillaRevisionKm.Text = My.Settings.PlatillaAvisoRevisionKmtrs
        iPlantillaDescargas.Text = My.Settings.PlantillaAvisoDescargas

        ' Plantilla por defecto
        iPieDelMensaje.Text = My.Settings.PlantillaPieMensaje

        ' Notification content is loaded only for a validated user, which the constructor leaves
        ' False.
        If m_isValidUser Then
            pLoadNotifyContent()
        End If


        ' Telefono Comodin
        UI.Country.FillCombo(cbTelefonoComodinCountry, True)
        ' The combo is filled before selecting, because the selection must match one of the added
        ' items.
        UI.Country.SelectItem(cbTelefonoComodinCountry, Org.PhoneJokerCountry)
        iTelefonoComodinNumero.Text = Org.PhoneJokerNumber

        chkEnviarAvisosAutomaticamente.Checked = My.Settings.AvisoEnviarAutomaticamente
        iDiasRegenerarEnvio.Value = My.Settings.AvisoDiasParaRegenerar
        chkVolverGenerarAvisos.Checked = My.Settings.AvisoRegenaracionActiva
        iAvisoDiasJuntarDescargas.Value = My.Settings.AvisoDiasParaFusionarDescargas
        chkActivarFusionMensajesPorDescarga.Checked = My.Settings.AvisoDiasParaFusionarActivo


        chkDescargaTarjeta.Checked = My.Settings.AvisoDescargaTarjeta
        iDiasDescargaTarjeta.Value = My.Settings.AvisoDescargaConductorDiasPrevios
        chkDescargaTacografo.Checked = My.Settings.AvisoDescargaTacografo
        iDiasDescargaVehiculo.Value = My.Settings.AvisoDescargaVehiculoDiasPrevios

        ' Modo de envio y modelo de notificacion
        Dim _notifyMode As NotifyMode = NotifyMode.All.FindByCode(My.Settings.AutomaticNotifyModeCode)
        Dim _model As NotifyModel = NotifyModel.All.FindByCode(My.Settings.AutomaticNotifyModelCode)

        ' An empty mode falls back to "no send", so at least one radio button ends up checked even
        ' with unset settings.
        rBtnNotifyNoSend.Checked = _notifyMode.IsEmpty OrElse _notifyMode.IsNoSend
        rBtnNotifyRespFlota.Checked = _notifyMode.IsSendFleetContact
        chkNotifyRespFlotaSMS.Checked = My.Settings.NotifyFleetContactSms
        chkNotifyRespFlotaMail.Checked = My.Settings.NotifyFleetContactMail

        rBtnNotifySentTo.Checked = _notifyMode.IsSendTo
        chkNotifySentToSms.Checked = My.Settings.NotifySentToSms

        UI.Country.FillCombo(cbNotifySentToSmsCountry, True)
        UI.Country.SelectItem(cbNotifySentToSmsCountry, Country.FindByCode(My.Settings.NotifySmsCountryCode))
        iNotifySmsPhoneNumber.Text = My.Settings.NotifySmsPhone

        chkNotifySentToMail.Checked = My.Settings.NotifySentToMail
        iNotifySentToMail.Text = My.Settings.NotifyMail

        rBtnNotifyIndividual.Checked = _model.IsEmpty OrElse _model.IsIndividual
        rBtnNotifyAgrupado.Checked = _model.IsGroup
        ' With no stored model, the label shows the Individual description, matching the radio
        ' button chosen in the line above.
        infoModeloNotificacion.Text = CType(IIf(_model.IsEmpty, NotifyModel.Individual.Description, _model.Description), String)
    End Sub


    ''' <summary>
    ''' Measures all seven templates, including the notification template, and returns the largest
    ''' content length as computed by SMS.SumaContentLen.
    ''' </summary>
    Private Function pGetTemplatesMaxContentLen() As Integer

        ' Starting at Integer.MinValue means the first measured template always becomes the
        ' running maximum, so the result is simply the largest of the seven lengths.
        Dim _max As Integer = Integer.MinValue
        Dim _result As Integer

        _result = pCalcContentLen(iPlantillaDescargaTarjeta.Text.Trim)
        If _result > _max Then _max = _result

        _result = pCalcContentLen(iPlantillaDescargaVehiculo.Text.Trim)
        If _result > _max Then _max = _result

        _result = pCalcContentLen(iPlantillaDescargas.Text.Trim)
        If _result > _max Then _max = _result

        _result = pCalcContentLen(iPlantillaRevisionKm.Text.Trim)
        If _result > _max Then _max = _result

        _result = pCalcContentLen(iPlantillaRevisionTemporal.Text.Trim)
        If _result > _max Then _max = _result

        _result = pCalcContentLen(iPlantillaRevisionFuncionamiento.Text.Trim)
        If _result > _max Then _max = _result

        _result = pCalcContentLen(iPlantillaNotificacion.Text.Trim)
        If _result > _max Then _max = _result

        Return _max

    End Function
    ''' <summary>
    ''' Template text is trimmed by the caller before measuring, so leading and trailing spaces
    ''' never count toward the length.
    ''' </summary>
    Private Function pCalcContentLen(ByVal _value As String) As Integer
        Return SMS.SumaContentLen(_value)
    End Function


#End Region

End Class
