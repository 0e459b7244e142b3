' Drives the SMS side of the sending-configuration form. Buttons open frmCreateEnvioContent so
' each message template can be edited against a set of placeholder fields and a 135-character
' limit. A credential section checks the SMS user with DigitalData.Dominio.SMS.CheckUser and
' stores it in My.Settings. Radio buttons and check boxes switch the notification controls on and
' off. The fields m_isValidUser and m_editingUser hold the credential state, and pActiveModus is
' called after each change to them. On load the stored credentials are checked first, then
' pLoadDades fills the form and pActiveModus applies the mode.
Imports System.Data.SqlClient

Imports DigitalData
Imports DigitalData.Dictionary
Imports DigitalData.Dictionary.NotifiCountry
Imports DigitalData.Dictionary.NotifyModel

Imports Ixtavex.Net.Smtp
Imports Ixtavex.DB.DBHelper
Imports Ixtavex.Common

Partial Public Class frmConfiguracionEnvios
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Content replace fields"
    ''' <summary>
    ''' Each placeholder is registered with its token, a localized caption, a size value, a Ctrl
    ''' shortcut and that shortcut's display text; the 135 passed to GetCreateText is the template's
    ''' length limit.
    ''' </summary>
    Private Sub btnPlantillaRevisionTemporal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlantillaRevisionTemporal.Click
        Dim oReplace As New ReplacementField.Collection
        With oReplace
            .Add("%vehicle%", My.Resources.resConfiguracionEnvios.Vehiculo, 13, Keys.V Or Keys.Control, "Ctrl + V")
            .Add("%revision%", My.Resources.resConfiguracionEnvios.Revision, 45, Keys.R Or Keys.Control, "Ctrl + R")
            .Add("%limittime%", My.Resources.resConfiguracionEnvios.FechaLimite, DATE_LEN, Keys.L Or Keys.Control, "Ctrl + L")
        End With

        ' The text box content is passed in as the starting text, and whatever the dialog returns
        ' replaces it.
        Dim sNewContent As String = frmCreateEnvioContent.GetCreateText(My.Resources.resConfiguracionEnvios.IntroducirTextoAvisoRevisionesTemporales, iPlantillaRevisionTemporal.Text, oReplace, 135)
        iPlantillaRevisionTemporal.Text = sNewContent
    End Sub
    Private Sub btnPlantillaRevisionFuncionamiento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlantillaRevisionFuncionamiento.Click
        Dim oReplace As New ReplacementField.Collection
        With oReplace
            .Add("%vehicle%", My.Resources.resConfiguracionEnvios.Vehiculo, 13, Keys.V Or Keys.Control, "Ctrl + V")
            ' %time% and %limittime% are both sized with TIME_LEN here, whereas the
            ' temporary-review template sizes %limittime% with DATE_LEN.
            .Add("%time%", My.Resources.resConfiguracionEnvios.Tiempo, TIME_LEN, Keys.T Or Keys.Control, "Ctrl + T")
            .Add("%limittime%", My.Resources.resConfiguracionEnvios.TiempoLimite, TIME_LEN, Keys.L Or Keys.Control, "Ctrl + L")
        End With

        Dim sNewContent As String = frmCreateEnvioContent.GetCreateText(My.Resources.resConfiguracionEnvios.IntroducirTextoAvisosHorasFuncionamiento, iPlantillaRevisionFuncionamiento.Text, oReplace, 135)
        iPlantillaRevisionFuncionamiento.Text = sNewContent
    End Sub
    Private Sub btnPlantillaNotificacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlantillaNotificacion.Click
        Dim oReplace As New ReplacementField.Collection
        With oReplace
            ' Counts are sized by Integer.MaxValue.ToString().Length, which is 10, the digit count
            ' of 2147483647, the largest Integer.
            .Add("%ok%", My.Resources.resConfiguracionEnvios.EnviosCorrectos, Integer.MaxValue.ToString().Length, Keys.O Or Keys.Control, "Ctrl + O")
            .Add("%ko%", My.Resources.resConfiguracionEnvios.EnviosFallados, Integer.MaxValue.ToString().Length, Keys.K Or Keys.Control, "Ctrl + K")
            .Add("%total%", My.Resources.resConfiguracionEnvios.EnviosTotales, Integer.MaxValue.ToString().Length, Keys.T Or Keys.Control, "Ctrl + T")
        End With

        Dim sNewContent As String = frmCreateEnvioContent.GetCreateText(My.Resources.resConfiguracionEnvios.IntroducirTextoNotificacionesEntrega, iPlantillaNotificacion.Text, oReplace, 135)
        iPlantillaNotificacion.Text = sNewContent
    End Sub
    Private Sub btnPlantillaDescargas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlantillaDescargas.Click
        Dim oReplace As New ReplacementField.Collection
        With oReplace
            .Add("%drivercard%", My.Resources.resConfiguracionEnvios.TarjetaConductor, 13, Keys.C Or Keys.Control, "Ctrl + C")
            .Add("%drivername%", My.Resources.resConfiguracionEnvios.NombreConductor, 12, Keys.N Or Keys.Control, "Ctrl + N")
            ' %vehicle% is given 45 here, while the two review templates give it 13.
            .Add("%vehicle%", My.Resources.resConfiguracionEnvios.Vehiculo, 45, Keys.V Or Keys.Control, "Ctrl + V")
            .Add("%limitdate%", My.Resources.resConfiguracionEnvios.FechaLimite, Integer.MaxValue.ToString().Length, Keys.L Or Keys.Control, "Ctrl + L")
        End With

        Dim sNewContent As String = frmCreateEnvioContent.GetCreateText(My.Resources.resConfiguracionEnvios.IntroducirTextoAvisosRevisionesKmsRec, iPlantillaDescargas.Text, oReplace, 135)
        iPlantillaDescargas.Text = sNewContent
    End Sub
    Private Sub btnPieMensaje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPieMensaje.Click
        ' The footer shares the 135-character budget with the templates:
        ' pGetTemplatesMaxContentLen measures the templates, pCalcContentLen(vbCrLf) measures the
        ' line break, and the remainder becomes the footer limit.
        Dim iTotalTplLen As Integer = pGetTemplatesMaxContentLen()
        Dim iPieLen As Integer = pCalcContentLen(vbCrLf)

        ' For example, templates measured at 100 and a break of 2 leave 135 - 100 - 2 = 33
        ' characters; the result is zero or negative when the templates already fill the budget.
        Dim iMaxLen As Integer = 135 - iTotalTplLen - iPieLen
        ' The footer offers no placeholders, so an empty collection is passed.
        Dim oReplace As New ReplacementField.Collection
        Dim sNewContent As String = frmCreateEnvioContent.GetCreateText(My.Resources.resConfiguracionEnvios.IntroducirTextoPieMensaje, iPieDelMensaje.Text, oReplace, iMaxLen)
        iPieDelMensaje.Text = sNewContent
    End Sub
#End Region

#Region "SMS user validation"
    Private Sub btnActivarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Any failure inside the Try, including CheckUser returning False, reaches the caller as
    ''' ComprobacionUsuarioError. Because the throw comes before the settings are written, nothing
    ''' is saved in that case.
    ''' </summary>
    Private Sub pConfirmUser()
        Try
            Dim bResult As Boolean = DigitalData.Dominio.SMS.CheckUser(iUsuarioNombre.Text, iUsuarioContrasena.Text)
            If (Not bResult) Then
                Throw New Exception(My.Resources.resConfiguracionEnvios.UsuarioOContraseñaInvalidos)
            End If
        Catch ex As Exception
            Throw New Exception(My.Resources.resConfiguracionEnvios.ComprobacionUsuarioError)
        End Try

        ' The password is stored through Base64_Encrypt and read back elsewhere with
        ' Base64_Decrypt using the same key string, so the two calls must keep matching keys.
        My.Settings.AvisoSMSUsuario = iUsuarioNombre.Text
        My.Settings.AvisoSMSContrasena = Ixtavex.Security.Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", iUsuarioContrasena.Text)
        My.Settings.Save()

        ' The notification template is reloaded once the user is accepted; if loading fails, the
        ' box shows ContenidoNoEncontrado instead of raising an error.
        pLoadNotifyContent()

        ' Both flags are set before pActiveModus runs, so it sees a valid user that is no longer
        ' being edited.
        m_isValidUser = True
        m_editingUser = False
        pActiveModus()

    End Sub
    ''' <summary>
    ''' Errors from pConfirmUser, including the invalid-credential message, are shown to the user
    ''' here instead of propagating.
    ''' </summary>
    Private Sub btnConfirmUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmUser.Click
        Try
            pConfirmUser()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Exceptions from LoadNotifyTemplate are caught and replaced by fallback text, so this method
    ''' does not raise.
    ''' </summary>
    Private Sub pLoadNotifyContent()
        Try
            iPlantillaNotificacion.Text = DigitalData.Dominio.SMS.LoadNotifyTemplate()
        Catch ex As Exception
            iPlantillaNotificacion.Text = My.Resources.resConfiguracionEnvios.ContenidoNoEncontrado
        End Try
    End Sub

    ''' <summary>
    ''' The credential check runs in its own Try so its failure shows a specific message; it also
    ''' sets m_isValidUser before pActiveModus runs in the second block.
    ''' </summary>
    Private Sub frmConfiguracionEnvios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            pUserValidateRefresh()

        Catch ex As Exception
            MsgBox(My.Resources.resConfiguracionEnvios.ValidacionUsuarioNoPosible)
            Me.Close()
        End Try

        Try
            pLoadDades()
            pActiveModus()
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A missing user name or password marks the user invalid without calling the service.
    ''' Otherwise the stored password is decrypted and checked, and any exception propagates to the
    ''' caller.
    ''' </summary>
    Private Sub pUserValidateRefresh()
        If String.IsNullOrEmpty(My.Settings.AvisoSMSUsuario) Then
            m_isValidUser = False
        ElseIf String.IsNullOrEmpty(My.Settings.AvisoSMSContrasena) Then
            m_isValidUser = False
        Else
            m_isValidUser = DigitalData.Dominio.SMS.CheckUser(My.Settings.AvisoSMSUsuario, Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.AvisoSMSContrasena))
        End If
    End Sub

    Private Sub btnEditarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditarUsuario.Click
        m_editingUser = True
        pActiveModus()
    End Sub

    ''' <summary>
    ''' Cancel discards edits by restoring both boxes from the saved settings, decrypting the
    ''' password the same way pUserValidateRefresh does.
    ''' </summary>
    Private Sub btnCancelarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarUsuario.Click
        m_editingUser = False
        iUsuarioNombre.Text = My.Settings.AvisoSMSUsuario
        iUsuarioContrasena.Text = Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.AvisoSMSContrasena)
        pActiveModus()
    End Sub

#Region "Cards showning"

    ''' <summary>
    ''' Only the grouped button's event is handled. It fires both when that button becomes checked
    ''' and when it loses its check to the individual button, so the two branches cover the pair.
    ''' </summary>
    Private Sub rbtnNotifyAgrupado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBtnNotifyAgrupado.CheckedChanged
        If rBtnNotifyAgrupado.Checked Then
            infoModeloNotificacion.Text = Dictionary.NotifyModel.Group.Description
        ElseIf rBtnNotifyIndividual.Checked Then
            infoModeloNotificacion.Text = Dictionary.NotifyModel.Individual.Description
        End If
    End Sub

    Private Sub rBtnNotifyNoSend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnNotifyNoSend.CheckedChanged
        Call pUpdateModusNotify()
    End Sub
    Private Sub rBtnNotifyRespFlota_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnNotifyRespFlota.CheckedChanged
        Call pUpdateModusNotify()
    End Sub
    Private Sub rBtnNotifySentTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnNotifySentTo.CheckedChanged
        Call pUpdateModusNotify()
    End Sub

    Private Sub chkNotifySentToSms_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNotifySentToSms.CheckedChanged
        Call pUpdateModusNotify()
    End Sub
    Private Sub chkNotifySentToMail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNotifySentToMail.CheckedChanged
        Call pUpdateModusNotify()
    End Sub
    ''' <summary>
    ''' Recomputes every dependent enabled state from the current checks. For example, with
    ''' rBtnNotifySentTo checked, chkNotifySentToSms checked and chkNotifySentToMail unchecked, the
    ''' country box and phone number are enabled and the mail address is disabled. Choosing another
    ''' option disables all four.
    ''' </summary>
    Private Sub pUpdateModusNotify()
        groupNotifyModel.Enabled = Not rBtnNotifyNoSend.Checked

        With rBtnNotifyRespFlota
            chkNotifyRespFlotaMail.Enabled = .Checked
            chkNotifyRespFlotaSMS.Enabled = .Checked
        End With

        With rBtnNotifySentTo
            chkNotifySentToSms.Enabled = .Checked
            ' Country and phone follow the SMS box only while that box is itself enabled, so
            ' leaving the sent-to option greys them even if the SMS box stays checked.
            cbNotifySentToSmsCountry.Enabled = chkNotifySentToSms.Enabled AndAlso chkNotifySentToSms.Checked
            iNotifySmsPhoneNumber.Enabled = cbNotifySentToSmsCountry.Enabled
            chkNotifySentToMail.Enabled = .Checked
            iNotifySentToMail.Enabled = chkNotifySentToMail.Enabled AndAlso chkNotifySentToMail.Checked
        End With
    End Sub

#End Region

End Class
