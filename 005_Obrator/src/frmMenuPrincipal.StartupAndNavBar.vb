' Drives the main menu form's startup and its navigation links. On load it sets up the G2
' tachograph settings, reads the command line, checks the application password, and lays out the
' screen. Laying out the screen also validates or renews the licence. It then runs the startup
' chain in doInitialProcesses and either leaves the menu open or runs one command-line export and
' exits. pValidaLlicencia, pRecuperaLlicencia, pAutoGeneraLlicencia and pGetHardwareOfFile share
' m_license and the settings HardwareId and FileLicense. setStartPoint publishes layout points
' that the child forms opened from the navigation handlers are placed by.
Option Compare Text

Imports Ixtavex.dmo
Imports DigitalTacho
Imports Ixtavex
Imports Ixtavex.Security
Imports System.ComponentModel
Imports DigitalData
Imports DigitalData.Manager
Imports DigitalData.Resources
Imports System.Threading
Imports Ixtavex.Reports
Imports System.IO
Imports DigitalTacho.Parsers
Imports DigitalTacho.dmo
Imports DigitalReports

Partial Public Class frmMenuPrincipal
    Inherits DevExpress.XtraEditors.XtraForm

#Region "CLP"

    ''' <summary>
    ''' Element 0 of the array is the executable path, so the command word is at index 1, the report
    ''' kind at index 2 and the three export arguments at indexes 3 to 5. An export therefore needs
    ''' at least six elements. The boolean passed on selects the content report (True) or the
    ''' analysis report (False). Any exception is caught and dropped, so the caller always goes on
    ''' to exit normally.
    ''' </summary>
    Private Sub pProcessParametresLiniaComandes(ByVal _LlistaParamsCommand() As String)
        Try
            If _LlistaParamsCommand.Length > 1 Then
                ' Waits two seconds before exporting. The only call shown is from frmInicial_Load,
                ' after the startup chain has finished.
                System.Threading.Thread.Sleep(2000)
                ' Under Option Compare Text these Case labels already match regardless of case;
                ' ToLower keeps the match independent of that option.
                Select Case _LlistaParamsCommand(1).ToLower
                    Case "exportreport"
                        If _LlistaParamsCommand.Length > 5 Then
                            Select Case _LlistaParamsCommand(2).ToLower
                                Case "contentvehiclefile"
                                    'exportreport contentvehiclefile [tipo_exportacion] [fichero_importacion_tgd] [fichero_exportacion] 
                                    pProcessExportVehicle(_LlistaParamsCommand(3), _LlistaParamsCommand(4), _LlistaParamsCommand(5), True)
                                Case "analysisvehiclefile"
                                    'exportreport analysisvehiclefile [tipo_exportacion] [fichero_importacion_tgd] [fichero_exportacion] 
                                    pProcessExportVehicle(_LlistaParamsCommand(3), _LlistaParamsCommand(4), _LlistaParamsCommand(5), False)
                                Case "contentdriverfile"
                                    'exportreport contentdriverfile [tipo_exportacion] [fichero_importacion_tgd] [fichero_exportacion] 
                                    pProcessExportDriver(_LlistaParamsCommand(3), _LlistaParamsCommand(4), _LlistaParamsCommand(5), True)
                                Case "analysisdriverfile"
                                    'exportreport analysisdriverfile [tipo_exportacion] [fichero_importacion_tgd] [fichero_exportacion] 
                                    pProcessExportDriver(_LlistaParamsCommand(3), _LlistaParamsCommand(4), _LlistaParamsCommand(5), False)
                            End Select
                        End If
                End Select
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Private Sub frmInicial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The G2 signature service settings are set before anything else, ahead of the licence and
        ' data steps below.
        DigitalTacho.Manager.Config.SetInfoTachoG2(My.Settings.UrlObratorSignatureG2, My.Settings.OrigenApp, My.Settings.HardwareId)

        Dim commandLine() As String = Environment.GetCommandLineArgs
        ' m_OpenDefault is read right after this call to choose between interactive mode and a
        ' one-shot command-line run.
        pChargeParametresLiniaComandes(commandLine)
        If Not m_OpenDefault Then

            Me.Visible = False

        End If
        ' A wrong application password ends the whole process with End, before any screen, licence
        ' or database work.
        If Not My.Application.IsPasswordOK Then
            MsgBox(My.Resources.ObratorLocal.msgErrorPasword, MsgBoxStyle.Critical, My.Resources.ObratorLocal.msgError)
            End
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The form stays disabled with a wait cursor through all the startup work, and is
        ' re-enabled only in interactive mode.
        Me.Enabled = False
        ' DefineScreen also runs the licence validation. A licence failure can therefore close the
        ' application before setStartPoint runs.
        Me.DefineScreen()
        Me.setStartPoint()

        ' With no database connection, the general parameters dialog opens, but only if the
        ' parameters password check passes, so the connection can be set before the initial
        ' processes run.
        If Not App.GetInstance.IsDBConnected AndAlso Util.IsPasswordParOK() Then
            Using _form As New frmParametrosGenerales
                _form.ShowDialog()
                _form.Dispose()
            End Using

        End If

        Util.comprobarBDiSmsSaldo()
        Me.doInitialProcesses(My.Settings.AvisoEnviarAutomaticamente)
        Me.showLicensePanel()

        ' In command-line mode the form never becomes usable: the export runs and Application.Exit
        ' ends the message loop.
        If m_OpenDefault Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
        Else
            Me.Enabled = False
            pProcessParametresLiniaComandes(commandLine)
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Creates the daily notices at most once per calendar day, using the date from WebComm rather
    ''' than the local clock. For example, if now is the 10th and the last notices were made on the
    ''' 9th, they are created. If they were made on the 10th, or on a later date such as the 11th,
    ''' nothing happens.
    ''' </summary>
    Private Sub pCreateAvisosDiarios()
        If Not My.Settings.AvisoSMSActivo Then Exit Sub
        Dim _now As Date = WebComm.GetCurrentDate
        Dim _lastAvisos As Date = Dominio.Org.GetAvisosDate

        If _now.Date < _lastAvisos.Date Then Exit Sub
        If _now.Day = _lastAvisos.Day AndAlso _now.Month = _lastAvisos.Month AndAlso _now.Year = _lastAvisos.Year Then Exit Sub

        mUtils.createAvisos()
    End Sub
    Private Sub DefineScreen()
        Me.Text = String.Format("{0} v{1}", My.Application.Info.ProductName, My.Application.Info.Version.ToString)

        Estil.Look(Me.DefaultLookAndFeel1)

        ' Under .NET a visible form maximized while it loads is shown at once, so the start's messages and the
        ' licence manager show over it; Mono shows a form after its Load and maximizes only a shown one.
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Me.Visible Then Me.Visible = False : Me.Visible = True
        Me.WindowState = FormWindowState.Maximized
        Me.ShowInTaskbar = True
        Me.navBarLicense.Visible = False
        ' Each navigation group's expanded state is restored from its own saved setting.
        navBar1.Expanded = My.Settings.ExpandNavBar1
        navBar2.Expanded = My.Settings.ExpandNavBar2
        navBar3.Expanded = My.Settings.ExpandNavBar3
        navBar4.Expanded = My.Settings.ExpandNavBar4
        navBar5.Expanded = My.Settings.ExpandNavBar5
        navBar6.Expanded = My.Settings.ExpandNavBar6
        Me.navBarLicense.Expanded = My.Settings.ExpandNavBarWarnings

        ' Appends the year from WebComm.GetCurrentDate to the existing caption text.
        BarStaticItem2.Caption &= WebComm.GetCurrentDate.Year

        Me.pValidaLlicencia()
    End Sub

    ''' <summary>
    ''' Each stage is wrapped so its error message gets a prefix naming the stage (VerifyLicense,
    ''' VerifyVersion, ActiveLicense, ExpirationToday, ExpirationSoon, GetNearExpire). The outer
    ''' handler shows that message, marks the licence expired and offers the parameters form. Stages
    ''' run in order: load licence, check database version, renew if invalid, then expiry checks.
    ''' </summary>
    Private Sub pValidaLlicencia()
        Try
            Try
                Me.pRecuperaLlicencia()
            Catch ex As Exception
                Throw New ApplicationException(String.Format("VerifyLicense: {0}", ex.Message))
            End Try

            Try
                DatabaseMigration.ComprobarVersion(My.Settings.HardwareId)
            Catch ex As Exception
                Throw New ApplicationException(String.Format("VerifyVersion: {0}", ex.Message))
            End Try

            Dim _now As Date = WebComm.GetCurrentDate
            Try
                ' An invalid licence is first renewed automatically. If that fails, the licence
                ' manager opens for this hardware ID. When it reports no licence the application
                ' closes. In either case the expiry checks below are skipped.
                If Not Me.m_license.IsValidate Then
                    'Try to renew by webservice
                    If Not pAutoGeneraLlicencia() Then
                        MsgBox(String.Concat(My.Resources.IniciLocal.LlicenciaError_linia1, vbNewLine, My.Resources.IniciLocal.LlicenciaError_linia2), MsgBoxStyle.Critical)
                        frmGestorLicencias.ProductID = My.Settings.HardwareId
                        Util.carregaOpcio(frmGestorLicencias)
                        If Not frmGestorLicencias.IsLicensed Then
                            Me.Close()
                            Application.Exit()
                        End If
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                Throw New ApplicationException(String.Format("ActiveLicense: {0}", ex.Message))
            End Try

            Try
                ' Expired today sets IsLicenceExpired and stops here, leaving IsLicenceExpiring
                ' and DaysToExpiration untouched.
                If m_license.IsExpiredToday(_now) Then
                    App.GetInstance.IsLicenceExpired = True
                    Exit Sub
                End If
            Catch ex As Exception
                Throw New ApplicationException(String.Format("ExpirationToday: {0}", ex.Message))
            End Try

            Try
                ' Fewer than 15 days left counts as expiring. For example, 10 days gives
                ' IsLicenceExpiring True and DaysToExpiration 10, while 15 days falls through to
                ' the normal path below.
                If m_license.GetNearExpire(_now) < 15 Then
                    App.GetInstance.IsLicenceExpiring = True
                    App.GetInstance.DaysToExpiration = m_license.GetNearExpire(_now)
                    Exit Sub
                End If
            Catch ex As Exception
                Throw New ApplicationException(String.Format("ExpirationSoon: {0}", ex.Message))
            End Try

            ' Only reached when the licence is neither expired nor within 15 days of expiring, so
            ' both flags are cleared here.
            App.GetInstance.IsLicenceExpired = False
            App.GetInstance.IsLicenceExpiring = False

            Try
                App.GetInstance.DaysToExpiration = m_license.GetNearExpire(_now)
            Catch ex As Exception
                Throw New ApplicationException(String.Format("GetNearExpire: {0}", ex.Message))
            End Try

        Catch ex As Exception
            App.DisplayConnectionErrorMessage(ex.Message)
            App.GetInstance.IsLicenceExpired = True
            If Util.IsPasswordParOK() Then
                Util.carregaOpcio(frmParametrosGenerales)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads a settings XML file and returns the inner text of the setting element whose name
    ''' attribute is HardwareId. If several match, the last one wins. A missing file, or any load or
    ''' parse error, returns an empty string instead of throwing.
    ''' </summary>
    Private Shared Function pGetHardwareOfFile(ByVal _PathFile As String) As String
        Try
            Dim _Result As String = String.Empty
            If Not File.Exists(_PathFile) Then Return _Result

            Dim _Document As New Xml.XmlDocument
            _Document.Load(_PathFile)

            Dim _Setting As Xml.XmlNodeList = _Document.GetElementsByTagName("setting")
            Dim nameAttb As Xml.XmlAttribute
            For Each _Node As Xml.XmlNode In _Setting

                nameAttb = _Node.Attributes("name")

                If Not nameAttb Is Nothing Then
                    If _Node.Attributes("name").Value = "HardwareId" Then _Result = _Node.InnerText
                End If
            Next

            Return _Result
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Renews the licence from an earlier installation of the same version. It gathers the hardware
    ''' IDs found in config files whose version folder equals the running version and that differ
    ''' from the current ID. When exactly one such ID exists, the web service is asked for a licence
    ''' number that maps it to the current ID. The result is m_license.IsValidate, which is
    ''' unchanged when no number comes back.
    ''' </summary>
    Private Function pAutoGeneraLlicencia() As Boolean
        Dim _LlistaFitxers As List(Of String) = New List(Of String)
        Dim _CurrentVersions(3) As String
        Dim frmProgress = New frmProgressBar(4)

        frmProgress.Text = My.Resources.resMenuPrincipal.AnalizandoInstalacionAnterior
        frmProgress.Show()

        With My.Application.Info.Version
            ' Replaces the array declared above with the four version parts as strings, e.g.
            ' {"1","2","3","4"}.
            _CurrentVersions = {.Major.ToString, .Minor.ToString, .Build.ToString, .Revision.ToString}
        End With

        frmProgress.ChangeText(My.Resources.resMenuPrincipal.RealizandoBusqueda)
        frmProgress.MoveToStep(1)

        Dim PathsKeys = Config.SearchConfigFiles

        Dim _Key As String = String.Empty
        Dim _PathConfig As String = String.Empty
        Dim _Partitions() As String

        frmProgress.ChangeText(My.Resources.resMenuPrincipal.ProcesandoResultado)
        frmProgress.MoveToStep(2)

        For Each el In PathsKeys

            _Partitions = el.Key.Split("\"c)
            _Partitions = _Partitions(_Partitions.Length - 2).Split("."c)

            If Config.EsIgual(_Partitions, _CurrentVersions) Then
                _PathConfig = el.Key

                _Key = pGetHardwareOfFile(_PathConfig)

                ' Duplicates are skipped, so several config files carrying the same old ID still
                ' count as one candidate.
                If Not _LlistaFitxers.Contains(_Key) Then
                    If My.Settings.HardwareId <> _Key Then
                        _LlistaFitxers.Add(_Key)
                    End If
                End If
            End If
        Next

        frmProgress.ChangeText(My.Resources.resMenuPrincipal.AsignandoEstadoInicio)
        frmProgress.MoveToStep(3)

        ' Zero candidates, or more than one, means the old installation is ambiguous or absent.
        ' The progress form is closed and renewal reports failure.
        If _LlistaFitxers.Count <> 1 Then
            frmProgress.ChangeText(My.Resources.resMenuPrincipal.ProcesoFinalizado)
            frmProgress.MoveToStep(4)

            frmProgress.Close()
            frmProgress.Dispose()

            Return False
        End If

        Dim _NumeroLlicencia = WebComm.GetLicenseNumberAuto(_LlistaFitxers(0), My.Settings.HardwareId)

        If Not String.IsNullOrEmpty(_NumeroLlicencia) Then
            ' The new licence number is saved to settings before m_license is rebuilt, so it
            ' persists across runs.
            My.Settings.FileLicense = _NumeroLlicencia
            My.Settings.Save()
            Me.m_license = New Ixtavex.Security.License(My.Settings.HardwareId, My.Settings.FileLicense)
        End If

        frmProgress.ChangeText(My.Resources.resMenuPrincipal.ProcesoFinalizado)
        frmProgress.MoveToStep(4)

        frmProgress.Close()
        frmProgress.Dispose()

        Return Me.m_license.IsValidate
    End Function

    ''' <summary>
    ''' If the saved hardware ID does not validate on this machine, a new one is generated for
    ''' "DPC". The saved licence file and creation date are reset, so the old licence no longer
    ''' applies. An empty generated ID throws with localized text, and pValidaLlicencia reports it
    ''' under the VerifyLicense prefix. m_license is then always rebuilt from the current settings.
    ''' </summary>
    Private Sub pRecuperaLlicencia()
        If Not HardwareID.IsValidateInThisComputer("DPC", My.Settings.HardwareId) Then
            My.Settings.HardwareId = HardwareID.GetComputerID("DPC")
            My.Settings.FileLicense = String.Empty
            My.Settings.CreateDate = WebComm.GetCurrentDate

            If My.Settings.HardwareId = String.Empty Then
                Throw New Exception(String.Format("{0}{1}{2}{1}{3} '{4}' {5}", My.Resources.IniciLocal.HardwareIdEmpty_linia1, vbNewLine, My.Resources.IniciLocal.HardwareIdEmpty_linia2, My.Resources.IniciLocal.HardwareIdEmpty_linia3, "DPC", "ProductID.Empty(1)"))
            End If
        End If
        m_license = New Ixtavex.Security.License(My.Settings.HardwareId, My.Settings.FileLicense)
    End Sub

    ''' <summary>
    ''' Publishes the origin and size that child windows use. With 18-pixel menu and status bars,
    ''' _top is 18*2+10 = 46. StartPoint is the form location plus (10, 56), and StartPointB is the
    ''' splitter location plus (10, 28). FormHeigth is Height minus 36, 18 and 30; for example, a
    ''' form 800 high gives 716. It runs again whenever the splitter moves.
    ''' </summary>
    Private Sub setStartPoint()
        statusInfo.doRefresh(statusInfo.typeMessage.Working, My.Resources.IniciLocal.ConexioProcess)
        Dim _menuHeigth As Integer = 18
        Dim _staticInfoHeigth As Integer = 18
        Dim _top As Integer = (_menuHeigth * 2) + 10

        App.GetInstance.StartPoint = New Point(Me.Location.X + 10, Me.Location.Y + _top + 10)
        App.GetInstance.StartPointB = New Point(Me.mSplitterControl.Location.X + 10, Me.mSplitterControl.Location.Y + _menuHeigth + 10)
        App.GetInstance.FormWidth = Me.Width - 20
        App.GetInstance.FormHeigth = Me.Height - (_menuHeigth * 2) - _staticInfoHeigth - 30

    End Sub

    ''' <summary>
    ''' Runs the startup chain with a progress bar in the status bar. DoEvents after each step lets
    ''' the bar repaint, because everything runs on the UI thread. The _enviarAvisosDiarios flag
    ''' only controls whether the pending-sends dialog opens.
    ''' </summary>
    Public Sub doInitialProcesses(ByVal _enviarAvisosDiarios As Boolean)
        Me.progessBarStatus.Caption = My.Resources.resMenuPrincipal.ComprobandoVersion
        progressBar.EditValue = 10
        My.Application.DoEvents()
        DatabaseMigration.ComprobarVersion(My.Settings.HardwareId)

        Me.progessBarStatus.Caption = My.Resources.resMenuPrincipal.Validando
        progressBar.EditValue = 20
        My.Application.DoEvents()
        Dim _avisos As String = String.Empty
        Dim _result As Boolean = WebComm.HardwareActiveCheck(My.Settings.HardwareId, _avisos)
        progressBar.EditValue = 30
        My.Application.DoEvents()
        ' An inactive hardware ID ends the process immediately with End.
        If Not _result Then
            MsgBox(String.Format("{0}Hardware inactivo.{1}{2}", My.Resources.IniciLocal.HardwareError_linia1, vbNewLine, My.Resources.IniciLocal.HardwareError_linia2), MsgBoxStyle.Critical)
            End
        End If

        Me.progessBarStatus.Caption = My.Resources.resMenuPrincipal.IntegrandoFicherosPendientes
        progressBar.EditValue = 50
        My.Application.DoEvents()

        ' Integration, notice creation and pending sends all need the database, so they are
        ' skipped when there is no connection.
        If App.GetInstance.IsDBConnected Then
            ' Automatic integration requires file storage to be enabled. The one-off dialog and
            ' the periodic timer are enabled separately.
            If My.Settings.Option_CustodiaFitxers Then
                If My.Settings.Option_AutoIntegracio Then
                    Using _frm As New frmIntegracionAutomatica
                        _frm.ShowDialog()
                        _frm.Dispose()
                    End Using
                End If
                If My.Settings.Option_AutoIntegracioTimer Then
                    autoIntegrar.Iniciar()
                End If
            End If

            Me.progessBarStatus.Caption = My.Resources.resMenuPrincipal.CreandoAvisosDiarios1_2
            progressBar.EditValue = 60
            My.Application.DoEvents()
            pCreateAvisosDiarios()

            Me.progessBarStatus.Caption = My.Resources.resMenuPrincipal.CreandoAvisosDiarios2_2
            progressBar.EditValue = 70
            My.Application.DoEvents()
            If _enviarAvisosDiarios Then
                Using frm As New frmEnviosPendientes(True)
                    frm.ShowDialog()
                    frm.Dispose()
                End Using
            End If
        End If

        Me.progessBarStatus.Caption = My.Resources.resMenuPrincipal.ComunicandoVersion
        progressBar.EditValue = 80
        My.Application.DoEvents()
        ' Failures while reporting the version or connection type to the web service are ignored,
        ' so startup continues without them.
        Try

            WebComm.CommunicateVersion()
            progressBar.EditValue = 90
            My.Application.DoEvents()
            WebComm.CommunicateDBConnection(My.Settings.ConnectionType.ToString)
        Catch ex As Exception

        End Try

        Me.progessBarStatus.Caption = My.Resources.resMenuPrincipal.BuscandoActualizaciones
        progressBar.EditValue = 95
        My.Application.DoEvents()
        Me.UpdateProgram_Automatic()

        ' Pending files go by FTP only when sending to the web service is allowed in settings.
        If My.Settings.PermitirEnvioObratorWeb Then
            Me.progessBarStatus.Caption = My.Resources.resMenuPrincipal.EnviandoFicherosPendientesObratorWeb
            progressBar.EditValue = 99
            My.Application.DoEvents()
            FTPServer.EnviarFitxersPendentsPerFTP()
        End If

        Me.progessBarStatus.Caption = My.Resources.resMenuPrincipal.ProcesoFinalizadoCorrectamente
        progressBar.EditValue = 100
        My.Application.DoEvents()
        ' The progress items are hidden once the chain completes. An End call earlier leaves them
        ' as they were.
        Me.progressBar.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.progessBarStatus.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Keeps the published child-window origin in step with the splitter position.
    ''' </summary>
    Private Sub mSplitterControl_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles mSplitterControl.SplitterMoved
        setStartPoint()
    End Sub

    ''' <summary>
    ''' The navigation links below and the menu items further down open the same forms in pairs, so
    ''' a change to one entry usually needs the same change in its twin.
    ''' </summary>
    Private Sub itmVehicles_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmVehicles.LinkClicked
        Util.carregaOpcio(KmsPorVehiculo)
    End Sub

    Private Sub itmDetalls_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmDetalls.LinkClicked
        Util.carregaOpcio(mantDiscos)
    End Sub

    Private Sub itmInfraccions_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmInfraccions.LinkClicked
        Util.carregaOpcio(frmInfracciones)

    End Sub

    Private Sub itmKmPerConductor_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmKmPerConductor.LinkClicked
        Util.carregaOpcio(viewKmRecorridos)

    End Sub

    Private Sub itmKmsPerVehicle_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmKmsPerVehicle.LinkClicked
        Util.carregaOpcio(viewKmPerVehicle)

    End Sub

    Private Sub itmIncidencies_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmIncidencies.LinkClicked
        Util.carregaOpcio(viewIncidencies)

    End Sub

    Private Sub itmCerticicadoInfracciones_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles iCertificadoActividades.LinkClicked
        Util.carregaOpcio(viewActividades)

    End Sub

    Private Sub itmRepInfracciones_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmRepInfracciones.LinkClicked
        Util.carregaOpcio(viewInfraccionesDetalladas)
    End Sub

    Private Sub itmIntegrarFitxer_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmIntegrarFitxer.LinkClicked
        ' Integration through this link depends on Option_IntegrateFiles. The licence panel is
        ' refreshed after carregaOpcio returns.
        If My.Settings.Option_IntegrateFiles Then

            Util.carregaOpcio(frmIntegracion)

            Me.showLicensePanel()
        Else
            MsgBox(My.Resources.resMenuPrincipal.NoPuedeIntegrarFicheros)
        End If

    End Sub

    Private Sub itmFitxersEnviats_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmFitxersEnviats.LinkClicked
        ' With file storage disabled, a message is shown and the parameters form opens, if its
        ' password check passes, so the option can be turned on.
        If My.Settings.Option_CustodiaFitxers Then
            Util.carregaOpcio(frmGestionFicheros)
        Else
            MsgBox(My.Resources.resMenuPrincipal.AlmacenajeFicherosDesactivado)
            If Util.IsPasswordParOK Then
                Util.carregaOpcio(frmParametrosGenerales)
            End If

        End If

    End Sub

    Private Sub itmMantConductores_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmmantConductores.LinkClicked
        ' The licence panel is refreshed after the driver maintenance form returns, as it is for
        ' vehicles and integration.
        Util.carregaOpcio(mantConductoresMaster)
        Me.showLicensePanel()

    End Sub

    Private Sub itmMantVehicles_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmMantVehicles.LinkClicked
        Util.carregaOpcio(mantVehiculosMaster)
        Me.showLicensePanel()

    End Sub

    Private Sub itmHoresConductor_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmHoresConductor.LinkClicked
        Util.carregaOpcio(viewResumenTiempos)

    End Sub

    Private Sub itmTempsEfectiu_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmTempsEfectiu.LinkClicked
        Util.carregaOpcio(viewResumenTiemposEfectivos)

    End Sub

    Private Sub itmHoresTrabajoEfectivo_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmHoresTrabajoEfectivo.LinkClicked
        Util.carregaOpcio(viewHorasTrabajo)

    End Sub

    Private Sub itmMantFlotes_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles itmMantFlotes.LinkClicked
        Util.carregaOpcio(mantFlotas)

    End Sub

    Private Sub mnuCAnalisis_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCAnalisis.ItemClick
        Util.carregaOpcio(mantDiscos)

    End Sub

    Private Sub mnuCKmsVehiculo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCKmsVehiculo.ItemClick
        Util.carregaOpcio(KmsPorVehiculo)

    End Sub

    Private Sub mnuCInfracciones_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCInfracciones.ItemClick
        Util.carregaOpcio(frmInfracciones)

    End Sub

    Private Sub mnuIKmsConductor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuIKmsConductor.ItemClick
        Util.carregaOpcio(viewKmRecorridos)

    End Sub

    Private Sub mnuIKmsVehiculo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuIKmsVehiculo.ItemClick
        Util.carregaOpcio(viewKmPerVehicle)

    End Sub

    Private Sub mnuIIncidencias_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuIIncidencias.ItemClick
        Util.carregaOpcio(viewIncidencies)

    End Sub

    Private Sub mnuIResumenTiempos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuIResumenTiempos.ItemClick
        Util.carregaOpcio(viewResumenTiempos)

    End Sub

    Private Sub mnuIRInfracciones_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuIRInfracciones.ItemClick
        Util.carregaOpcio(viewInfraccionesDetalladas)

    End Sub

    Private Sub mnuFGestion_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFGestion.ItemClick
        ' Same storage check and fallback to the parameters form as itmFitxersEnviats_LinkClicked.
        If My.Settings.Option_CustodiaFitxers Then
            Util.carregaOpcio(frmGestionFicheros)
        Else
            MsgBox(My.Resources.resMenuPrincipal.AlmacenajeFicherosDesactivado)
            If Util.IsPasswordParOK Then
                Util.carregaOpcio(frmParametrosGenerales)
            End If
        End If

    End Sub

    Private Sub mnuFIntegrar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuFIntegrar.ItemClick
        ' The licence panel is refreshed after the integration form returns.
        Util.carregaOpcio(frmIntegracion)
        Me.showLicensePanel()

    End Sub

    Private Sub mnuMConductores_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMConductores.ItemClick
        Util.carregaOpcio(mantConductoresMaster)
        Me.showLicensePanel()

    End Sub

    Private Sub mnuMVehiculos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMVehiculos.ItemClick
        Util.carregaOpcio(mantVehiculosMaster)
        Me.showLicensePanel()

    End Sub

    Private Sub mnuMFlotas_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMFlotas.ItemClick
        Util.carregaOpcio(mantFlotas)

    End Sub

    Private Sub mnuAParametros_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAParametros.ItemClick
        ' The parameters form is guarded by its own password. Afterwards, the database and SMS
        ' balance check runs again and the licence panel is refreshed, so changed settings take
        ' effect in the menu.
        If Util.IsPasswordParOK Then
            Util.carregaOpcio(frmParametrosGenerales)
            Util.comprobarBDiSmsSaldo()
            Me.showLicensePanel()
        Else
            MsgBox(My.Resources.ObratorLocal.msgErrorPasword, MsgBoxStyle.Critical, My.Resources.ObratorLocal.msgError)
        End If

    End Sub
#End Region

End Class
