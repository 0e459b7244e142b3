' Event handlers for the main menu form: ribbon items, toolbar buttons and nav bar links each open
' another form, compact the database, check for updates or exit. Most handlers hand a My.Forms
' default instance to Util.carregaOpcio, while others build a fresh dialog in a Using block and
' show it modally. The SMS handlers read the AvisoSMS settings and check the stored user remotely
' before they open anything, and they send the user to the configuration dialog when a check
' fails. A timer restarts automatic integration after each modal run, and closing the form writes
' the nav bar expansion state back to My.Settings.
Imports DevExpress.XtraBars
Imports DigitalData.Dominio

Partial Public Class frmMenuPrincipal
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Gestió de menú"

    ''' <summary>
    ''' The Boolean from Compacta picks the message; ErrorText is read only on the False path, so it
    ''' holds the reason for the failed compaction of the database named in
    ''' My.Settings.DatabaseName. The wait cursor is set before the call and reset after either
    ''' message box.
    ''' </summary>
    Private Sub mnuACompactar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuACompactar.ItemClick
        Me.Cursor = Cursors.WaitCursor
        If CompactarBDDAcces.Compacta(My.Settings.DatabaseName) Then
            MsgBox(My.Resources.IniciLocal.CampactarMessOK, _
                                    MsgBoxStyle.Information, My.Resources.IniciLocal.CompactarOK)
        Else
            MsgBox(CompactarBDDAcces.ErrorText, MsgBoxStyle.Critical, My.Resources.IniciLocal.CampactarError)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuAHistorial_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAHistorial.ItemClick
        ' My.Forms hands back the project's default instance and creates a new one if the previous
        ' one was disposed, so repeated clicks reuse one form object while it lives.
        Util.carregaOpcio(My.Forms.frmHistorialVersiones)
    End Sub

    Private Sub mnuAAcerca_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAAcerca.ItemClick
        ' pValidaLlicencia and then doInitialProcesses(False) run only after carregaOpcio returns,
        ' so any licence change made in the licence manager is seen by both calls.
        Util.carregaOpcio(My.Forms.frmGestorLicencias)
        pValidaLlicencia()
        doInitialProcesses(False)
    End Sub

    Private Sub mnuACopias_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuACopias.ItemClick
        Util.carregaOpcio(My.Forms.frmBackups)
    End Sub

    Private Sub mnuASend_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuASend.ItemClick
        Util.carregaOpcio(My.Forms.frmEnviarIncidencia)
    End Sub

    Private Sub mnuASalir_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuASalir.ItemClick
        ' Close raises FormClosing, whose handler below saves the nav bar settings, before
        ' Application.Exit ends the message loop.
        Me.Close()
        System.Windows.Forms.Application.Exit()

    End Sub

#End Region


#Region "Gestor Licencies"
    ''' <summary>
    ''' The expiring test runs before the expired test, so if both flags are True the panel shows
    ''' the about-to-expire text at Warning level. The date is formatted with "d", the short date
    ''' pattern of the current culture. When neither flag is set the panel is hidden, but lblLicense
    ''' keeps its old text.
    ''' </summary>
    Private Sub showLicensePanel()
        Dim text As String
        If App.GetInstance.IsLicenceExpiring Then
            Me.navBarLicense.Visible = True
            text = My.Resources.IniciLocal.SupportContractAboutToExpireFormat(m_license.ExpireDate.ToString("d"))
            Me.lblLicense.Text = text
            statusInfo.doRefresh(statusInfo.typeMessage.Warning, text)
        ElseIf App.GetInstance.IsLicenceExpired Then
            Me.navBarLicense.Visible = True
            text = My.Resources.IniciLocal.SupportContractExpiredFormat(m_license.ExpireDate.ToString("d"))
            Me.lblLicense.Text = text
            statusInfo.doRefresh(statusInfo.typeMessage.Critical, text)
        Else
            Me.navBarLicense.Visible = False
        End If
    End Sub

#End Region


#Region "Gestor Integració Automàtica"

    ''' <summary>
    ''' Parar runs on every tick, but Iniciar runs only when the file custody option is on and the
    ''' database is connected. Otherwise automatic integration stays stopped and this handler never
    ''' restarts it. ShowDialog blocks, so the restart happens only after the integration form has
    ''' closed and been disposed.
    ''' </summary>
    Private Sub autoIntegra_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles myTimer.Tick
        autoIntegrar.Parar()
        If My.Settings.Option_CustodiaFitxers Then
            If App.GetInstance().IsDBConnected Then
                Using objIntegracio As New frmIntegracionAutomatica()
                    objIntegracio.ShowDialog()
                End Using
                autoIntegrar.Iniciar()
            End If
        End If
    End Sub

#End Region

#Region "Acesos ràpids Toolbar"

    ''' <summary>
    ''' Same target form as the itmDiscosAnalogicos nav link below; the toolbar button and the link
    ''' are two entry points to one action.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Util.carregaOpcio(My.Forms.frmImportarDiscos)
    End Sub

    Private Sub itmDiscosAnalogicos_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmDiscosAnalogicos.LinkClicked
        Util.carregaOpcio(My.Forms.frmImportarDiscos)
    End Sub

    Private Sub BarButtonItem3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Util.carregaOpcio(My.Forms.frmProximasDescargas)
    End Sub

#End Region

#Region "Actualizador"

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUpdate.ItemClick
        UpdateProgram_Manual()
    End Sub

    ''' <summary>
    ''' Returns True only when the licence is not expired, TipusActualitzacio reports VersioEstable
    ''' and the user clicks OK. Beta versions and the no-update case give False with no message, so
    ''' the automatic path never offers a beta. Example: not expired, VersioBeta gives False, and no
    ''' dialog is shown.
    ''' </summary>
    Private Shared Function UpdateProgram_Automatic() As Boolean
        Dim mustInstall As Boolean = False
        If App.GetInstance().IsLicenceExpired = False Then
            ' TipusActualitzacio is asked once, and the single result drives every branch below.
            Dim tipus As ControlActualitzacions.eTipusActualitzacio = ControlActualitzacions.TipusActualitzacio()
            If tipus = ControlActualitzacions.eTipusActualitzacio.VersioEstable Then
                If MsgBox(My.Resources.ObratorLocal.UpdateAvailable, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    Util.carregaOpcio(My.Forms.frmVersionUpdate)
                    mustInstall = True
                End If
            End If
        End If

        Return mustInstall
    End Function

    ''' <summary>
    ''' Unlike the automatic check, this path also offers beta versions with their own prompt and
    ''' says so when there is no update. An expired licence, or any other enum value, ends the
    ''' method silently.
    ''' </summary>
    Private Shared Sub UpdateProgram_Manual()
        If App.GetInstance().IsLicenceExpired = False Then
            Dim tipus As ControlActualitzacions.eTipusActualitzacio = ControlActualitzacions.TipusActualitzacio()
            If tipus = ControlActualitzacions.eTipusActualitzacio.VersioEstable Then
                If MsgBox(My.Resources.ObratorLocal.UpdateAvailable, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    Util.carregaOpcio(My.Forms.frmVersionUpdate)
                End If
            ElseIf tipus = ControlActualitzacions.eTipusActualitzacio.VersioBeta Then
                If MsgBox(My.Resources.ObratorLocal.BetaUpdateAvailable, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    Util.carregaOpcio(My.Forms.frmVersionUpdate)
                End If
            ElseIf tipus = ControlActualitzacions.eTipusActualitzacio.SenseActualitzacions Then
                MsgBox(My.Resources.ObratorLocal.NoUpdateAvailable)
            End If
        End If
    End Sub


#End Region

#Region "Diario"


    Private Sub itmDiario_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmDiario.LinkClicked
        Util.carregaOpcio(My.Forms.frmDiario)
    End Sub


    Private Sub BarButtonItem4_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        Util.carregaOpcio(My.Forms.frmDiario)
    End Sub


#End Region

#Region "Revisiones"

    ''' <summary>
    ''' Each click builds a new maintenance dialog, and Using disposes it once ShowDialog returns.
    ''' No state carries over between openings, unlike the My.Forms default instances used
    ''' elsewhere.
    ''' </summary>
    Private Sub itmRevisionesMaster_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmRevisionesMaster.LinkClicked
        Using tr As New mantTiposRevision
            tr.ShowDialog()
        End Using
    End Sub

    Private Sub itmModelosVehiculo_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmModelosVehiculo.LinkClicked
        Using tr As New mantModelosVehiculo
            tr.ShowDialog()
        End Using
    End Sub

    Private Sub itmRevisionesPendientes_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmRevisionesPendientes.LinkClicked
        Using tr As New frmProximasRevisiones
            tr.ShowDialog()
        End Using
    End Sub

    Private Sub itmRevisionesRealizadas_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmRevisionesRealizadas.LinkClicked
        Using tr As New frmHistoricoRevisionesMaster
            tr.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Toolbar twin of the itmRevisionesPendientes link: the same parameterless constructor and the
    ''' same modal pattern.
    ''' </summary>
    Private Sub BarButtonItem5_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        Using tr As New frmProximasRevisiones
            tr.ShowDialog()
        End Using
    End Sub

    Private Sub BarButtonItem6_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        Using tr As New frmHistoricoRevisionesMaster
            tr.ShowDialog()
        End Using
    End Sub

    Private Sub BarButtonItem7_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem7.ItemClick
        Using tr As New mantModelosVehiculo
            tr.ShowDialog()
        End Using
    End Sub

    Private Sub BarButtonItem8_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem8.ItemClick
        Using tr As New mantTiposRevision
            tr.ShowDialog()

        End Using
    End Sub


#End Region


#Region "Grabar opcions "


    ''' <summary>
    ''' Writes the seven expansion flags, including the licence warning panel, into My.Settings.
    ''' Save then persists them; without it the values would exist only in memory for this run.
    ''' </summary>
    Private Sub frmMenuPrincipal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.ExpandNavBar1 = navBar1.Expanded
        My.Settings.ExpandNavBar2 = navBar2.Expanded
        My.Settings.ExpandNavBar3 = navBar3.Expanded
        My.Settings.ExpandNavBar4 = navBar4.Expanded
        My.Settings.ExpandNavBar5 = navBar5.Expanded
        My.Settings.ExpandNavBar6 = navBar6.Expanded
        My.Settings.ExpandNavBarWarnings = navBarLicense.Expanded

        My.Settings.Save()

    End Sub

#End Region

#Region "Descargar"

    Private Sub itmProximasDescargas_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmProximasDescargas.LinkClicked
        Util.carregaOpcio(My.Forms.frmProximasDescargas)
    End Sub

    Private Sub itmProximasRevisiones_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmProximasRevisiones.LinkClicked
        ' This entry uses the constructor that takes True, while the revision links above use the
        ' parameterless one, so the same form opens in a different mode here.
        Using tr As New frmProximasRevisiones(True)
            tr.ShowDialog()
        End Using
    End Sub

    Private Sub btnLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicense.Click
        Util.carregaOpcio(My.Forms.frmGestorLicencias)
    End Sub

    Private Sub itmHistoricoDescargas_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmHistoricoDescargas.LinkClicked
        Util.carregaOpcio(My.Forms.frmDatosDescargados)
    End Sub

#End Region

#Region "SMS"
    ''' <summary>
    ''' The SMS balance check runs after the configuration dialog has closed, so it sees any
    ''' settings changed in the dialog.
    ''' </summary>
    Private Sub BarButtonItem9_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick
        Using frm As New frmConfiguracionEnvios
            frm.ShowDialog()
            frm.Dispose()
        End Using
        Util.comprobarBDiSmsSaldo()
    End Sub

    Private Sub itemContactos_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itemContactos.LinkClicked
        Util.carregaOpcio(My.Forms.mantContactos)
    End Sub

    Private Sub itemModelosR_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itemModelosR.LinkClicked
        Util.carregaOpcio(My.Forms.mantModelosR)
    End Sub

    Private Sub itemEnviosRealizados_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itemEnviosRealizados.LinkClicked
        ' Any exception from pGestionEnvios is shown to the user as a message box. This includes
        ' the ErrorComprobacionUsuario exception it throws when the user check fails.
        Try
            pGestionEnvios()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same error handling as the sends link: exceptions from pSolicitarSaldo become a message box
    ''' and do not propagate.
    ''' </summary>
    Private Sub itemSolicitarSaldo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles itemSolicitarSaldo.ItemClick
        Try
            pSolicitarSaldo()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Three gates run in order: SMS notices enabled, both user and password set, then a remote
    ''' CheckUser. Each failure shows its own message, opens the configuration dialog and leaves
    ''' without opening the send manager. Example: AvisoSMSActivo True, user set, password empty
    ''' gives the register-user message, and CheckUser is never called.
    ''' </summary>
    Private Sub pGestionEnvios()
        If Not My.Settings.AvisoSMSActivo Then
            MsgBox(My.Resources.resMenuPrincipal.GestionEnviosRequiereEnvioSMS)
            Using oConfig As New frmConfiguracionEnvios
                oConfig.ShowDialog()
                oConfig.Dispose()
            End Using

            ' Exit Sub stops the flow here, so the credential checks below never run while SMS
            ' notices are disabled, even if the user turns them on in the dialog.
            Exit Sub
        End If

        ' OrElse short-circuits, so the password is tested only when the user name is non-empty;
        ' either empty value sends the user to configuration.
        If String.IsNullOrEmpty(My.Settings.AvisoSMSUsuario) OrElse String.IsNullOrEmpty(My.Settings.AvisoSMSContrasena) Then
            MsgBox(My.Resources.resMenuPrincipal.GestionEnviosRequiereRegistrarUsuario)
            Using oConfig As New frmConfiguracionEnvios
                oConfig.ShowDialog()
                oConfig.Dispose()
            End Using
        Else
            Try
                ' The stored password is kept encoded and goes through Base64_Decrypt with the
                ' fixed key before CheckUser gets it. The decrypt call sits inside the Try, so its
                ' failure ends in the same generic exception as a failed remote check.
                If Not DigitalData.Dominio.SMS.CheckUser(My.Settings.AvisoSMSUsuario, Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.AvisoSMSContrasena)) Then
                    MsgBox(My.Resources.resMenuPrincipal.GestionEnviosRequiereUsuarioRegistrado)
                    Using oConfig As New frmConfiguracionEnvios
                        oConfig.ShowDialog()
                        oConfig.Dispose()
                    End Using

                    Exit Sub
                End If
            Catch ex As Exception
                ' Whatever the cause, the caller gets only the ErrorComprobacionUsuario message,
                ' because the handlers above show ex.Message.
                Throw New Exception(My.Resources.resMenuPrincipal.ErrorComprobacionUsuario)
            End Try

            ' Reached only after every gate has passed. The balance check runs after the manager
            ' dialog is disposed, so it reflects any sends made there.
            Using oForm As New frmGestorEnvios
                oForm.ShowDialog()
                oForm.Dispose()
            End Using
            Util.comprobarBDiSmsSaldo()
        End If
    End Sub

    ''' <summary>
    ''' Same three gates and the same configuration-dialog fallback as pGestionEnvios, but with
    ''' balance-purchase messages. The final form is frmSolicitarSaldo instead of the send manager.
    ''' </summary>
    Private Sub pSolicitarSaldo()
        If Not My.Settings.AvisoSMSActivo Then
            MsgBox(My.Resources.resMenuPrincipal.ComprarSaldoRequiereActivarSMS)
            Using oConfig As New frmConfiguracionEnvios
                oConfig.ShowDialog()
                oConfig.Dispose()
            End Using

            Exit Sub
        End If

        If String.IsNullOrEmpty(My.Settings.AvisoSMSUsuario) OrElse String.IsNullOrEmpty(My.Settings.AvisoSMSContrasena) Then
            MsgBox(My.Resources.resMenuPrincipal.ComprarSaldoRequiereRegistrarUsuario)
            Using oConfig As New frmConfiguracionEnvios
                oConfig.ShowDialog()
                oConfig.Dispose()
            End Using
        Else
            Try
                ' Same decrypt-then-check sequence as in pGestionEnvios; a False result or any
                ' exception stops the flow before the balance form opens.
                If Not DigitalData.Dominio.SMS.CheckUser(My.Settings.AvisoSMSUsuario, Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.AvisoSMSContrasena)) Then
                    MsgBox(My.Resources.resMenuPrincipal.ComprarSaldoRequiereUsuarioRegistrado)
                    Using oConfig As New frmConfiguracionEnvios
                        oConfig.ShowDialog()
                        oConfig.Dispose()
                    End Using

                    Exit Sub
                End If
            Catch ex As Exception
                Throw New Exception(My.Resources.resMenuPrincipal.ErrorComprobacionUsuario)
            End Try

            Using oForm As New frmSolicitarSaldo
                oForm.ShowDialog()
                oForm.Dispose()
                ' Here the balance check sits inside the Using block, right after the explicit
                ' Dispose, so it still runs after the request form has closed.
                Util.comprobarBDiSmsSaldo()
            End Using
        End If
    End Sub
#End Region


    Private Sub itemAvisosProximasRevisiones_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itemAvisosProximasRevisiones.LinkClicked
        Util.carregaOpcio(My.Forms.viewAvisosProximasDescargas)
    End Sub


#Region "Integration Albaran Admin"
    ''' <summary>
    ''' With file custody off, the user is told and the general parameters form opens only if
    ''' Util.IsPasswordParOK returns True; a False result just ends the handler.
    ''' </summary>
    Private Sub mnuFicAdministracion_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFicAdministracion.ItemClick
        If My.Settings.Option_CustodiaFitxers Then
            Util.carregaOpcio(My.Forms.frmFicherosAdministracion)

        Else
            MsgBox(My.Resources.resMenuPrincipal.AlmacenajeFicherosDesactivado)
            If Util.IsPasswordParOK Then
                Util.carregaOpcio(My.Forms.frmParametrosGenerales)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Nav bar twin of the menu item above, with the same custody check and the same password-gated
    ''' fallback to general parameters.
    ''' </summary>
    Private Sub itmFitxersAdministracio_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmFitxersAdministracio.LinkClicked
        If My.Settings.Option_CustodiaFitxers Then
            Util.carregaOpcio(My.Forms.frmFicherosAdministracion)
        Else
            MsgBox(My.Resources.resMenuPrincipal.AlmacenajeFicherosDesactivado)
            If Util.IsPasswordParOK Then
                Util.carregaOpcio(My.Forms.frmParametrosGenerales)
            End If
        End If
    End Sub

#End Region

#Region "Activitats Mensuals"
    ''' <summary>
    ''' Toolbar button and the itemActivitatsMensuals link share one default form instance, so
    ''' either opens the same window.
    ''' </summary>
    Private Sub BarButtonItem10_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem10.ItemClick
        Util.carregaOpcio(My.Forms.frmActivitatsMensuals)
    End Sub

    Private Sub itemActivitatsMensuals_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itemActivitatsMensuals.LinkClicked
        Util.carregaOpcio(My.Forms.frmActivitatsMensuals)
    End Sub


#End Region

#Region "Visions"
    Private Sub BarButtonItem11_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem11.ItemClick
        Util.carregaOpcio(My.Forms.viewHorasTrabajo)
    End Sub

    ''' <summary>
    ''' Both this link and BarButtonItem12 open the annual kilometres view through the same default
    ''' instance.
    ''' </summary>
    Private Sub itmKmsAnuals_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmKmsAnuals.LinkClicked
        Util.carregaOpcio(My.Forms.viewKmAnuales)
    End Sub

    Private Sub BarButtonItem12_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem12.ItemClick
        Util.carregaOpcio(My.Forms.viewKmAnuales)
    End Sub

    Private Sub BarButtonItem13_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem13.ItemClick
        Util.carregaOpcio(My.Forms.viewActividades)
    End Sub

#End Region

#Region "RemotasF"
    ''' <summary>
    ''' The receive and send handlers for remote downloads open separate forms; neither checks any
    ''' setting first.
    ''' </summary>
    Private Sub itmRecepcioDescarreguesRemotes_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmRecepcioDescarreguesRemotes.LinkClicked
        Util.carregaOpcio(My.Forms.frmRecepcion)
    End Sub

    Private Sub itmEnviamentDescarreguesRemotes_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmEnviamentDescarreguesRemotes.LinkClicked
        Util.carregaOpcio(My.Forms.frmRemotaEnviament)
    End Sub

#End Region
#Region "Choferes"

    ''' <summary>
    ''' Opens the effective times summary view; the itmTrebEfec link further down opens
    ''' TiemposEfectivos, a different form.
    ''' </summary>
    Private Sub mnuITiemposEfectivos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuITiemposEfectivos.ItemClick
        Util.carregaOpcio(My.Forms.viewResumenTiemposEfectivos)
    End Sub
    Private Sub mnuCAnalisisVeh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCAnalisisVeh.ItemClick
        Util.carregaOpcio(My.Forms.mantDiscosVeh)
    End Sub
    ''' <summary>
    ''' Same form as the mnuCAnalisisVeh menu item, reached from the nav bar.
    ''' </summary>
    Private Sub itmDetallsVeh_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmDetallsVeh.LinkClicked
        Util.carregaOpcio(My.Forms.mantDiscosVeh)

    End Sub

    Private Sub itmOutFerry_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmOutFerry.LinkClicked
        Util.carregaOpcio(My.Forms.OutFerry)
    End Sub

    ''' <summary>
    ''' Nav bar twin of mnuUnknownActivities; both pass the same default instance to carregaOpcio.
    ''' </summary>
    Private Sub itmUnknownActivities_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmUnknownActivities.LinkClicked
        Util.carregaOpcio(My.Forms.frmActividadesDesconocidas)

    End Sub

    Private Sub mnuCOutFerry_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCOutFerry.ItemClick
        Util.carregaOpcio(My.Forms.OutFerry)
    End Sub

    Private Sub itmTrebEfec_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmTrebEfec.LinkClicked
        Util.carregaOpcio(My.Forms.TiemposEfectivos)

    End Sub

    Private Sub mnuUnknownActivities_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUnknownActivities.ItemClick
        Util.carregaOpcio(My.Forms.frmActividadesDesconocidas)
    End Sub
#End Region

#Region "Optimitzacio conduccio "

    ''' <summary>
    ''' The nav link and BarButtonItem14 both open the lost-time view through one default instance.
    ''' </summary>
    Private Sub iOptimizacionConduccion_LinkClicked(ByVal sender As System.Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles iOptimizacionConduccion.LinkClicked
        Util.carregaOpcio(My.Forms.viewTiemposPerdidos)
    End Sub

    Private Sub BarButtonItem14_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem14.ItemClick
        Util.carregaOpcio(My.Forms.viewTiemposPerdidos)

    End Sub


#End Region

End Class
