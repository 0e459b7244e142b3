' Runs the application's startup and crash handling. Startup first calls RestoreConfig to recover
' settings, then upgrades settings, preloads three assemblies, applies the configured culture and
' skins, optionally checks a login password, and finally initializes the DigitalData engine with a
' new Config. An unhandled exception becomes a support e-mail that the user previews and can
' choose to send. Option Compare Text makes every string = and <> in this file ignore letter case.
Option Compare Text

Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Starts True and becomes False only when the startup password is enabled and the login is
        ''' cancelled or mismatched.
        ''' </summary>
        Public IsPasswordOK As Boolean = True


        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged

        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown

        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup

            ' Must run before any other settings are read, since it may overwrite and reload this
            ' version's settings file.
            RestoreConfig()

            My.Application.DoEvents()

            ' Upgrade copies user settings from a previous version's store. Clearing the flag
            ' stops it repeating once the flag is saved.
            If My.Settings.CallUpgrade Then
                My.Settings.Upgrade()
                My.Settings.CallUpgrade = False
            End If


            Dim Asm As System.Reflection.Assembly

            ' Asm is overwritten and never read; these calls only load each assembly now, so a
            ' missing one throws at startup.
            Asm = System.Reflection.Assembly.Load("DigitalTacho")
            Asm = System.Reflection.Assembly.Load("DigitalRules")
            Asm = System.Reflection.Assembly.Load("DigitalData")

            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(My.Settings.Language)
            ' The UI culture follows the same setting, so localized resources match the formatting
            ' culture.
            System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture

            DevExpress.Skins.SkinManager.EnableFormSkinsIfNotVista()
            DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()


            If (My.Settings.Option_PasswordIni) Then
                Dim fLogin As New frmLogin
                fLogin.ShowDialog()
                ' Any other result, such as Abort, leaves IsPasswordOK True.
                If ((fLogin.DialogResult = DialogResult.Cancel) OrElse (fLogin.DialogResult = DialogResult.OK AndAlso My.Settings.PasswordIni <> fLogin.LoginPassword)) Then
                    Me.IsPasswordOK = False
                End If
            End If

            ' Runs whether or not the login succeeded; the outcome is only recorded in
            ' IsPasswordOK.
            Dim cnf As New Config
            DigitalData.Engine.Inicialize(cnf)

        End Sub

        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As StartupNextInstanceEventArgs) _
        Handles Me.StartupNextInstance

        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs) Handles Me.UnhandledException

            ' The body joins the exception message and stack trace with HTML breaks. Customer and
            ' hardware names are looked up through WebComm from HardwareId.
            Dim msg As New SupportEmailNotification( _
                      My.Settings.Incidencia_To, _
                      My.Settings.Incidencia_From, _
                      WebComm.getCustomerName(My.Settings.HardwareId), _
                      WebComm.getHardwareName(My.Settings.HardwareId), _
                      My.Settings.HardwareId, My.Application.Info.Version.ToString(), _
                      e.Exception.Message & " <br><br> " & e.Exception.StackTrace, _
                      "Program Error")

            Using frm As New frmMailErrorAplicacion(msg.msg.BodyHTML)
                Dim res As MsgBoxResult = frm.ShowDialog()

                ' DialogResult.OK and MsgBoxResult.Ok both equal 1, so an OK close passes this
                ' test.
                If res = MsgBoxResult.Ok Then
                    msg.Send( _
                        My.Settings.Incidencia_SMTP, My.Settings.Incidencia_Port, _
                        My.Settings.Incidencia_EnableSSL, _
                        My.Resources.ObratorLocal.MensajeExcepcion, _
                        My.Resources.ObratorLocal.MensajeExcepcionIncorrecto)

                End If
            End Using
        End Sub

        ''' <summary>
        ''' Does nothing unless FileLicense is "xxx" (in any case) or blank.
        ''' </summary>
        Private Sub RestoreConfig()

            ' con esto nos aseguramos que tengamos por lo menos una configuracion
            If My.Settings.FileLicense <> "xxx" AndAlso Not String.IsNullOrEmpty(My.Settings.FileLicense.Trim) Then Return

            ' Saving two different values in turn writes a settings file for this version that
            ' ends with the "xxx" marker. Unless a restored or downloaded file replaces it, this
            ' routine runs again on every start.
            My.Settings.FileLicense = "xx"
            My.Settings.Save()
            My.Settings.Reload()

            My.Settings.FileLicense = "xxx"
            My.Settings.Save()
            My.Settings.Reload()

            ' Five steps, advanced one by one through MoveToStep below.
            Dim frm As New frmProgressBar(5)
            frm.Text = "Recuperando configuración (este proceso puede tardar unos minutos)"
            frm.Show()

            Dim Version() As String = New String(3) {}
            Version(0) = My.Application.Info.Version.Major.ToString()
            Version(1) = My.Application.Info.Version.Minor.ToString()
            Version(2) = My.Application.Info.Version.Build.ToString()
            Version(3) = My.Application.Info.Version.Revision.ToString()
            Dim VersionRef() As String = Version
            Dim Result As Boolean = True

            Dim files As Dictionary(Of String, String) = Config.SearchConfigFiles()
            Dim found As String = String.Empty

            Dim newer() As String = New String(3) {"0", "0", "0", "0"}
            Dim newerFile As String = String.Empty
            Dim foundFile As String = String.Empty

            Dim singleVersion() As String

            frm.ChangeText("Buscando fichero de configuración ...")
            frm.MoveToStep(1)

            For Each p As KeyValuePair(Of String, String) In files
                singleVersion = p.Key.Split("\"c)(p.Key.Split("\"c).Length - 2).Split("."c)

                ' Entries other than the running version's for which EsMesGran against newer is
                ' false are skipped.
                If Not Config.EsMesGran(singleVersion, newer) AndAlso Not Config.EsIgual(singleVersion, VersionRef) Then
                    Continue For
                End If


                ' The running version's own file is never taken as the candidate newer file.
                If Config.EsIgual(singleVersion, VersionRef) Then
                    foundFile = p.Key
                    Continue For
                End If

                ' newer keeps the last entry accepted by EsMesGran, so later entries are tested
                ' against it.
                newer = singleVersion
                newerFile = p.Key

            Next

            ' A copy is only possible when both this version's file and another version's file
            ' were found.
            If (Not String.IsNullOrEmpty(newerFile) AndAlso Not String.IsNullOrEmpty(foundFile)) Then
                frm.ChangeText("Recuperando configuración ...")
                frm.MoveToStep(2)

                Dim servertime, localtime As DateTime

                servertime = WebComm.GetLastFileSettingsDate

                localtime = System.IO.File.GetLastWriteTime(newerFile)

                ' The other version's file replaces this version's only when it was written after
                ' the server's last settings date. Reload then makes My.Settings show the copied
                ' values.
                If localtime > servertime Then
                    System.IO.File.Copy(newerFile, foundFile, True)
                    My.Settings.Reload()

                    Try
                        frm.ChangeText("Guardando configuración al servidor ...")
                        frm.MoveToStep(3)

                        WebComm.UpdateServerSettingsContent()
                    Catch ex As System.Exception
                        ' A failed upload clears Result, which skips the server download below.
                        Result = False
                    End Try

                End If
            End If

            ' Result is still True when no copy was attempted, so the download also runs then.
            If Result Then
                frm.ChangeText("Descargando configuración del servidor ...")
                frm.MoveToStep(4)

                WebComm.UpdateLocalSettingsContent()
            End If

            frm.ChangeText("Proceso finalizado")
            frm.MoveToStep(5)
            frm.Close()
            frm.Dispose()

        End Sub

    End Class

End Namespace
