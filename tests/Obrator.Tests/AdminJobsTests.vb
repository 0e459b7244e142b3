Imports System.Reflection
Imports DevExpress.XtraEditors
Imports Obrator
Imports Res = Obrator.My.Resources

''' <summary>
''' The administration jobs (menu A and the program's own dialogs), each from its handler, on the
''' program's database and the stand-ins on localhost.
''' </summary>
Public Class AdminJobsTests

    ''' <summary>
    ''' Shorthand for the program's default settings object. Each test reads and writes settings
    ''' through it, and most of the writes happen inside a SettingsGuard block.
    ''' </summary>
    Private Shared Function S() As Obrator.My.MySettings
        Return Obrator.My.MySettings.Default
    End Function

    ''' <summary>
    ''' Calls a method by name through reflection, whether it is private or public, shared or
    ''' instance. If the target is a Type, the method is called as shared with no instance. Any
    ''' other object supplies both the type and the instance.
    ''' </summary>
    Private Shared Sub Run(ByVal target As Object, ByVal method As String, ParamArray args As Object())
        Dim t As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType())
        ' The name must match exactly one method of the type. With no match, m is Nothing and the
        ' call below fails. With overloads, GetMethod throws AmbiguousMatchException.
        Dim m As MethodInfo = t.GetMethod(method, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
        Catch ex As TargetInvocationException
            ' Reflection wraps whatever the called handler throws. Rethrowing the inner exception
            ' lets the test see the program's own exception type and message.
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same lookup rules as Run, but returns the call's result converted with CType to T.
    ''' Unlike Run, it leaves an exception from the call wrapped in TargetInvocationException.
    ''' </summary>
    Private Shared Function Invoke(Of T)(ByVal target As Object, ByVal method As String, ParamArray args As Object()) As T
        Dim ty As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType())
        Dim m As MethodInfo = ty.GetMethod(method, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return CType(m.Invoke(If(TypeOf target Is Type, Nothing, target), args), T)
    End Function

    ''' <summary>
    ''' Registers a handler for the next frmLogin through AdminHarness.WhenShown. The handler types
    ''' the given password into the dialog's iPassword box and clicks its OK button. It has to be
    ''' called before the code that shows the dialog, because the handler must already be waiting
    ''' when the dialog appears.
    ''' </summary>
    Private Shared Sub Answer(ByVal password As String)
        AdminHarness.WhenShown(Of frmLogin)(
            Sub(f)
                ' ProgramHarness.Field reaches the form's private control fields by name, so the
                ' names must match the form's fields exactly.
                ProgramHarness.Field(Of TextEdit)(f, "iPassword").Text = password
                ProgramHarness.Field(Of SimpleButton)(f, "btnOk").PerformClick()
            End Sub)
    End Sub

    ' The start password (the program's Startup) and the parameters password (Util.IsPasswordParOK).
    <Fact>
    Public Sub StartAndParametersPasswordsAreAskedAndCompared()
        ' Starts the program environment that every test needs before it touches forms, settings
        ' or the database.
        ProgramHarness.Start()
        Using New SettingsGuard
            S.Option_PasswordPar = True
            S.PasswordPar = "Clave1"
            ' The comparison is case-sensitive. The answer "clave1" is refused against the stored
            ' "Clave1", and only the exact spelling passes.
            Answer("clave1")
            Assert.False(Util.IsPasswordParOK())
            Answer("Clave1")
            Assert.True(Util.IsPasswordParOK())
            ' With the option off, IsPasswordParOK returns True without showing a dialog, so no
            ' answer is queued for this call.
            S.Option_PasswordPar = False
            Assert.True(Util.IsPasswordParOK())

            ' The start: RestoreConfig only runs while no licence text is stored.
            S.FileLicense = "PENDIENTE"
            S.CallUpgrade = False
            S.Language = "es-ES"
            S.Option_PasswordIni = True
            S.PasswordIni = "Inicio9"
            ' Each attempt uses a new MyApplication, because IsPasswordOK is read from the
            ' instance whose startup handler ran.
            Dim app As New Obrator.My.MyApplication
            Answer("inicio")
            ' The startup handler is invoked directly, with the application as sender and an empty
            ' command-line collection. The queued "inicio" differs from the stored "Inicio9", so
            ' the password check fails.
            Run(app, "MyApplication_Startup", app, New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {})))
            Assert.False(app.IsPasswordOK)
            app = New Obrator.My.MyApplication
            Answer("Inicio9")
            Run(app, "MyApplication_Startup", app, New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {})))
            Assert.True(app.IsPasswordOK)
            ' No handler is left pending, which shows that each of the four answers queued in this
            ' test was taken by a login dialog.
            Assert.Equal(0, AdminHarness.PendingCount)
        End Using
    End Sub

    ' The version history shows versions.rtf from the folder the program runs in.
    <Fact>
    Public Sub VersionHistoryShowsVersionsRtf()
        ProgramHarness.Start()
        ' The working directory is process-wide, so it is saved here and restored in the Finally
        ' block for the tests that follow.
        Dim cwd As String = Environment.CurrentDirectory
        Try
            ' versions.rtf is found relative to the current directory. Pointing the directory at
            ' the folder of the Obrator.App assembly makes the file reachable.
            Environment.CurrentDirectory = IO.Path.GetDirectoryName(GetType(Obrator.App).Assembly.Location)
            Using frm As New frmHistorialVersiones
                frm.Show()
                ' Pumping messages lets the form's load handlers fill the RichTextBox before it is
                ' read.
                ProgramHarness.Pump(100)
                Assert.Contains("Historial de versiones", ProgramHarness.Field(Of RichTextBox)(frm, "Text1").Text)
            End Using
            ' Elsewhere the file is not found and the window stays blank.
            Environment.CurrentDirectory = IO.Path.GetTempPath()
            Using frm As New frmHistorialVersiones
                frm.Show()
                ProgramHarness.Pump(100)
                Assert.Equal(String.Empty, ProgramHarness.Field(Of RichTextBox)(frm, "Text1").Text)
            End Using
        Finally
            ' Restored even when an assertion fails, so later tests do not start in the temp
            ' folder.
            Environment.CurrentDirectory = cwd
        End Try
    End Sub

    ' The licence manager shows its name under its header and this computer's id, and no key passes (the licence server refuses).
    <Fact>
    Public Sub LicenceManagerShowsHardwareIdAndRefusesEveryKey()
        ProgramHarness.Start()
        AdminHarness.MenuScreen()
        Using New SettingsGuard
            ' The computer id is built with the same "DPC" argument that DtServiceSettingsFile
            ' uses. Storing it in HardwareId makes the manager see this computer's own id.
            Dim hw As String = Ixtavex.Security.HardwareID.GetComputerID("DPC")
            S.HardwareId = hw
            ' No licence text is stored, so the manager starts unlicensed. The check after the
            ' form closes confirms that refused keys leave it empty.
            S.FileLicense = String.Empty
            ' Clearing the captured dialog texts makes Last refer only to messages raised by this
            ' form.
            Dialogs.Clear()
            Using frm As New frmGestorLicencias
                frm.Show()
                ProgramHarness.Pump(100)
                Assert.Equal(frm.Text, ProgramHarness.Field(Of Label)(frm, "lblSubTitol").Text)
                ' The manager shows the id in its visible form. Here that is the result of
                ' GetVisualHardwareID on the stored id, not the raw value.
                Assert.Equal(Ixtavex.Security.HardwareID.GetVisualHardwareID(hw), ProgramHarness.Field(Of TextBox)(frm, "lblProductID").Text)
                ' Fills the four key boxes, txtLicense1 through txtLicense4, with five characters
                ' each.
                For i As Integer = 1 To 4
                    ProgramHarness.Field(Of TextBox)(frm, "txtLicense" & i).Text = "ABCDE"
                Next
                ' OK stays disabled even when all four boxes are filled. Its handler is then
                ' raised directly, bypassing the disabled button, to show the key is still not
                ' accepted.
                Assert.False(ProgramHarness.Field(Of Button)(frm, "btnOk").Enabled)
                ProgramHarness.Raise(frm, "btnOk_Click")
                Assert.False(frm.IsLicensed)
                ' The capture handler asks the licence server. The refusal arrives as the
                ' LlicenciaNohies message, and OK stays disabled afterwards.
                ProgramHarness.Raise(frm, "btnCaptureLicense_Click")
                Assert.Equal(Res.GestorLlicenciesLocal.LlicenciaNohies, Dialogs.Texts.Last)
                Assert.False(ProgramHarness.Field(Of Button)(frm, "btnOk").Enabled)
            End Using
            ' A refused key never writes FileLicense.
            Assert.Equal(String.Empty, S.FileLicense)

            ' An id of another computer: the program says so and closes the manager.
            S.HardwareId = "0123456789ABCDEF0123"
            ' The stored id is not this computer's. While loading, the manager reports
            ' LlicenciaError and hides itself. The longer pump gives that load time to finish.
            Using frm As New frmGestorLicencias
                frm.Show()
                ProgramHarness.Pump(200)
                Assert.Equal(Res.GestorLlicenciesLocal.LlicenciaError, Dialogs.Texts.Last)
                Assert.False(frm.Visible)
            End Using
        End Using
    End Sub

    ' Not network-deployed, the update check comes to "no update" by itself.
    <Fact>
    Public Sub UpdateCheckAnswersNoUpdateWhenNotDeployed()
        ProgramHarness.Start()
        ' The app instance is shared across tests and sits outside SettingsGuard, so its
        ' licence-expiry flag is saved here and restored in Finally.
        Dim app As Obrator.App = Obrator.App.GetInstance
        Dim expired As Boolean = app.IsLicenceExpired
        Try
            ' With the support licence not expired, the manual check goes ahead and reaches its
            ' "no update" answer.
            app.IsLicenceExpired = False
            Dialogs.Clear()
            ' Passing the type calls the shared UpdateProgram_Manual with no instance.
            Run(GetType(frmMenuPrincipal), "UpdateProgram_Manual")
            ' Single requires exactly one message, and it must be NoUpdateAvailable.
            Assert.Equal(Res.ObratorLocal.NoUpdateAvailable, Dialogs.Texts.Single)
            ' The automatic check returns False and adds no message. The Single check at the end
            ' confirms this after the update form and the expired run as well.
            Assert.False(Invoke(Of Boolean)(GetType(frmMenuPrincipal), "UpdateProgram_Automatic"))
            ' The update form itself finds nothing to install and leaves its buttons as they were.
            Using frm As New frmVersionUpdate
                frm.Show()
                ProgramHarness.Pump(100)
                ' The update form is asked directly whether updates exist. Clicking OK afterwards
                ' must leave its OK button enabled.
                Assert.False(frm.existenActualizaciones())
                ProgramHarness.Raise(frm, "btnOk_Click")
                Assert.True(ProgramHarness.Field(Of SimpleButton)(frm, "btnOk").Enabled)
            End Using
            ' With the support licence expired no check is made and nothing is said.
            app.IsLicenceExpired = True
            ' With the licence expired, the manual check returns before saying anything.
            ' Dialogs.Texts still holds only the one message from the first check.
            Run(GetType(frmMenuPrincipal), "UpdateProgram_Manual")
            Assert.Single(Dialogs.Texts)
        Finally
            ' Puts back the expiry flag read at the start, whatever the test did to it.
            app.IsLicenceExpired = expired
        End Try
    End Sub

    ' Leaving the program saves which navigation groups are open.
    <Fact>
    Public Sub ExitSavesTheNavigationState()
        ProgramHarness.Start()
        Using New SettingsGuard
            ' The value chosen is the opposite of the stored one, so only a real save can make the
            ' reloaded setting match it.
            Dim open As Boolean = Not S.ExpandNavBar3
            Using frm As New frmMenuPrincipal
                ' Both the navBar3 and navBarLicense groups are set to the same state, so one
                ' value checks both saved settings.
                ProgramHarness.Field(Of DevExpress.XtraNavBar.NavBarGroup)(frm, "navBar3").Expanded = open
                ProgramHarness.Field(Of DevExpress.XtraNavBar.NavBarGroup)(frm, "navBarLicense").Expanded = open
                ' The closing handler is raised directly with a user close reason, without the
                ' form ever being shown.
                ProgramHarness.Raise(frm, "frmMenuPrincipal_FormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
            End Using
            ' The in-memory value is overwritten before Reload. Only a value that the closing
            ' handler saved to the settings store comes back as open.
            S.ExpandNavBar3 = Not open
            S.Reload()
            Assert.Equal(open, S.ExpandNavBar3)
            ' The state of the navBarLicense group is read back through ExpandNavBarWarnings.
            Assert.Equal(open, S.ExpandNavBarWarnings)
        End Using
    End Sub

    ' The incident with its attachment reaches the SMTP sink; an empty description is refused.
    <Fact>
    Public Sub IncidentWithAttachmentReachesTheMailSink()
        ProgramHarness.Start()
        AdminHarness.MenuScreen()
        ' A unique marker goes into the subject, body and file name, so this test's mail can be
        ' picked out of everything in the sink.
        Dim marker As String = AdminHarness.Unique("incidencia")
        Dim attach As String = IO.Path.Combine(IO.Path.GetTempPath(), marker & ".txt")
        IO.File.WriteAllText(attach, "adjunto " & marker)
        ' Taken before sending, so MailsSince only looks at mails that arrived after this point.
        Dim since As Date = Date.Now
        Dialogs.Clear()
        Try
            Using frm As New frmEnviarIncidencia
                frm.Show()
                ProgramHarness.Pump(100)
                ' The first send has an empty description. It is refused with badInputDescription
                ' as the only message, and no mail goes out.
                ProgramHarness.Raise(frm, "btnSend_Click")
                Assert.Equal(Res.resEnviarIncidencia.badInputDescription, Dialogs.Texts.Single)

                ' PickFiles sets what the form's file dialog will return. The add-files handler
                ' then lists exactly that one file.
                AdminHarness.PickFiles(ProgramHarness.Field(Of OpenFileDialog)(frm, "OpenFileDialog"), attach)
                ProgramHarness.Raise(frm, "btnAddFiles_Click")
                Assert.Equal(1, ProgramHarness.Field(Of ListView)(frm, "listFiles").Items.Count)
                ProgramHarness.Field(Of MemoEdit)(frm, "xBody").Text = "No imprime " & marker
                ProgramHarness.Field(Of TextEdit)(frm, "xPerson").Text = "Ana"
                ProgramHarness.Field(Of TextEdit)(frm, "xEmail").Text = "ana@localhost"
                ProgramHarness.Field(Of TextEdit)(frm, "xSubject").Text = marker
                ProgramHarness.Raise(frm, "btnSend_Click")
                Assert.Equal(Res.resEnviarIncidencia.mailSent, Dialogs.Texts.Last)
            End Using
            ' Single requires exactly one mail since the start that contains the marker.
            Dim mail As String = AdminHarness.MailsSince(since).Single(Function(m) m.Contains(marker))
            ' The envelope recipient comes from the Incidencia_To setting, not from the address
            ' typed in the form.
            Assert.Contains("X-Envelope-To: " & S.Incidencia_To, mail)
            ' The attachment's file name appears in the mail text.
            Assert.Contains(IO.Path.GetFileName(attach), mail)
        Finally
            ' The temp attachment is removed even if an assertion failed.
            IO.File.Delete(attach)
        End Try
    End Sub

    ' Stored files zipped and the settings file copied; on MySQL no database backup is offered.
    <Fact>
    Public Sub BackupZipsStoredFilesAndCopiesSettings()
        ProgramHarness.Start()
        AdminHarness.MenuScreen()
        ' The destination is a unique folder name that does not exist yet. The first accept
        ' therefore gets msgFolderEmpty, and the folder is created before the second accept.
        Dim dest As String = IO.Path.Combine(IO.Path.GetTempPath(), AdminHarness.Unique("obrator_bkp_"))
        Using New SettingsGuard
            ' A file is placed under path_XOF, nested in two subfolders, so the stored-files
            ' backup has something to zip.
            Dim stored As String = IO.Path.Combine(S.path_XOF, "2024", "E12345678901234")
            IO.Directory.CreateDirectory(stored)
            IO.File.WriteAllText(IO.Path.Combine(stored, "C_E12345678901234_20240101.DDD"), "tarjeta")
            ' The file-custody option is switched on and saved before the form opens.
            S.Option_CustodiaFitxers = True
            S.Save()
            Dialogs.Clear()
            Using frm As New frmBackups
                frm.Show()
                ProgramHarness.Pump(100)
                ' On this MySQL database the database-backup check box is disabled.
                Assert.False(ProgramHarness.Field(Of CheckEdit)(frm, "chk_BkpBdd").Enabled)
                ProgramHarness.Field(Of CheckEdit)(frm, "chk_BkpFitxers").Checked = True
                ProgramHarness.Field(Of ButtonEdit)(frm, "iPathBackupFiles").EditValue = dest
                ProgramHarness.Raise(frm, "btt_aceptar_Click")
                Assert.Equal(Res.frmBackupsLocal.msgFolderEmpty, Dialogs.Texts.Single)

                IO.Directory.CreateDirectory(dest)
                ' The settings copy goes to a "settings" subfolder of the destination. The accept
                ' then reports msgCopySettingsOk as the last message.
                ProgramHarness.Field(Of CheckEdit)(frm, "chk_BkpSettings").Checked = True
                ProgramHarness.Field(Of ButtonEdit)(frm, "iPathBackupSettings").EditValue = IO.Path.Combine(dest, "settings")
                ProgramHarness.Raise(frm, "btt_aceptar_Click")
                Assert.Equal(Res.frmBackupsLocal.msgCopySettingsOk, Dialogs.Texts.Last)
            End Using
            ' Exactly one zip must be in the destination after the backup.
            Dim zip As String = IO.Directory.GetFiles(dest, "*.zip").Single()
            Using z As New ICSharpCode.SharpZipLib.Zip.ZipFile(zip)
                ' Only the end of the entry name is checked, so any folder path stored in the zip
                ' in front of the file name is accepted.
                Assert.Contains(z.Cast(Of ICSharpCode.SharpZipLib.Zip.ZipEntry)(), Function(e) e.Name.EndsWith("C_E12345678901234_20240101.DDD"))
            End Using
            ' The copied settings file is named User_*.config, and exactly one must be in the
            ' settings folder.
            Dim copy As String = IO.Directory.GetFiles(IO.Path.Combine(dest, "settings"), "User_*.config").Single()
            Assert.Contains("<Obrator.My.MySettings>", IO.File.ReadAllText(copy))
        End Using
        IO.Directory.Delete(dest, True)
    End Sub

    ' The parameters load each tab from the settings, refuse a missing folder and a bad e-mail,
    ' verify the remote FTP server, save (the remote FTP's too, to the settings file) and send the
    ' settings to the web service.
    <Fact>
    Public Sub ParametersLoadRefuseBadValuesVerifyFtpSaveAndSendToTheWebService()
        ProgramHarness.Start()
        AdminHarness.MenuScreen()
        ' A unique working folder holds the folders the parameters point to. It is deleted when
        ' the test ends.
        Dim work As String = IO.Path.Combine(IO.Path.GetTempPath(), AdminHarness.Unique("obrator_par_"))
        IO.Directory.CreateDirectory(work)
        ' The settings file that the web-service send writes. Its bytes are kept so the end of the
        ' test can restore it, or delete it if it did not exist.
        Dim stored As String = DtServiceSettingsFile()
        Dim before As Byte() = If(IO.File.Exists(stored), IO.File.ReadAllBytes(stored), Nothing)
        Using New SettingsGuard
            ' Set before the form opens, to check that the serial tab loads COM3 from the
            ' settings.
            S.Serial_PortName = "COM3"
            Dim baremo As Integer
            ' A unique FTP folder name. Later it is searched for in the user.config files to prove
            ' that the remote FTP settings were saved.
            Dim ftpFolder As String = AdminHarness.Unique("envios")
            Dialogs.Clear()
            Using frm As New frmParametrosGenerales
                frm.Show()
                ProgramHarness.Pump(200)
                ' Each field is compared with the setting it is loaded from.
                Assert.Equal(S.ServerName, Ed(frm, "iServerName").Text)
                Assert.Equal(S.path_XOF, CStr(Ed(frm, "iPath_XOF").EditValue))
                Assert.Equal("COM3", CStr(Ed(frm, "iSerial_Puerto").EditValue))
                ' EditValue holds a Color, so it is cast before comparing with Color_Drive.
                Assert.Equal(S.Color_Drive, CType(Ed(frm, "iColorDrive").EditValue, System.Drawing.Color))

                ' A folder that does not exist (its creation declined) and a bad e-mail are refused.
                ProgramHarness.Field(Of CheckEdit)(frm, "chk_CustodiaFitxers").Checked = True
                ' All three folders under the work folder do not exist yet when the form is
                ' accepted.
                For Each name As String In New String() {"iPath_XOF", "iPath_VEH", "iPath_Importacion"}
                    Ed(frm, name).EditValue = IO.Path.Combine(work, name)
                Next
                Ed(frm, "iPath_ImportacionAdicional").EditValue = String.Empty
                ' The queued No answers the offer to create the missing folder. The accept then
                ' stops with msgCarpetaXOFError. Contains is used because the message may carry
                ' more text.
                Dialogs.Answers.Enqueue(DialogResult.No)
                ProgramHarness.Raise(frm, "btnAcceptar_Click")
                Assert.Contains(Res.resParametrosGenerales.msgCarpetaXOFError, Dialogs.Texts.Last)
                ' The folders now exist, so the next accept gets past the folder check and reaches
                ' the e-mail check.
                For Each name As String In New String() {"iPath_XOF", "iPath_VEH", "iPath_Importacion"}
                    IO.Directory.CreateDirectory(IO.Path.Combine(work, name))
                Next
                ' Automatic log integration is enabled with an address that is not an e-mail, so
                ' the accept is refused with msgEmailLogError.
                ProgramHarness.Field(Of CheckEdit)(frm, "chk_LogIntegracioAutomatica").Checked = True
                Ed(frm, "iPath_LogIntegracioAuto").EditValue = work
                Ed(frm, "iEmailNotificacioLogIntegracioAuto").Text = "no es un correo"
                ProgramHarness.Raise(frm, "btnAcceptar_Click")
                Assert.Equal(Res.resParametrosGenerales.msgEmailLogError, Dialogs.Texts.Last)
                ' The refused accepts left the serial port at the value it was loaded with.
                Assert.Equal(S.Serial_PortName, "COM3")

                ' The remote FTP server answers with the right user and refuses a wrong password.
                ProgramHarness.Field(Of CheckEdit)(frm, "iCheckDescarregaRemotaToProfessional").Checked = True
                ' The receiving-side check goes to the FTP server on localhost:2121 with a wrong
                ' password, and the message starts with "Error: ".
                Ed(frm, "iServerFTPIPRecepcioDescRemota").Text = "localhost"
                Ed(frm, "iServerFTPPortRecepcioDescRemota").EditValue = 2121
                Ed(frm, "iServerFTPUsuariRecepcioDescRemota").Text = "obrator"
                Ed(frm, "iServerFTPContrasenyaRecepcioDescRemota").Text = "mala"
                ProgramHarness.Raise(frm, "iBtnVerificarFTPRecepcioAnalyze_Click")
                Assert.StartsWith("Error: ", Dialogs.Texts.Last)
                Ed(frm, "iServerFTPContrasenyaRecepcioDescRemota").Text = "obrator"
                ProgramHarness.Raise(frm, "iBtnVerificarFTPRecepcioAnalyze_Click")
                Assert.Equal(Res.resParametrosGenerales.VerificacionOk, Dialogs.Texts.Last)
                ' The receiving option is turned off again after its check. The sending-side
                ' server is then checked separately with the right credentials.
                ProgramHarness.Field(Of CheckEdit)(frm, "iCheckDescarregaRemotaToProfessional").Checked = False
                Ed(frm, "iServerFTPIPEnviamentDescRemota").Text = "localhost"
                Ed(frm, "iServerFTPPortEnviamentDescRemota").EditValue = 2121
                Ed(frm, "iServerFTPUsuariEnviamentDescRemota").Text = "obrator"
                Ed(frm, "iServerFTPContrasenyaEnviamentDescRemota").Text = "obrator"
                ProgramHarness.Raise(frm, "iBtnVerificarFTPEnviamentAnalyze_Click")
                Assert.Equal(Res.resParametrosGenerales.VerificacionOk, Dialogs.Texts.Last)

                ' Each tab's values are saved and sent.
                Ed(frm, "iServerFTPCarpetaEnviamentDescRemota").Text = ftpFolder
                Ed(frm, "iEmailNotificacioLogIntegracioAuto").Text = "trafico@obrator.localhost"
                Ed(frm, "iColorDrive").EditValue = System.Drawing.Color.Navy
                Ed(frm, "iSerial_Puerto").EditValue = "COM7"
                Ed(frm, "iPathIMGTemp").EditValue = work
                Ed(frm, "iPathIMGDef").EditValue = work
                ProgramHarness.Field(Of CheckEdit)(frm, "iCheckPasswordPar").Checked = True
                Ed(frm, "iPasswordPar1").Text = "Par9"
                Ed(frm, "iPasswordPar2").Text = "Par9"
                ' Picks the index that differs from the stored scale: a stored 0 gives 1, and any
                ' other value gives 0. This way a save is visible.
                baremo = If(CInt(S.BaremoSancionador) = 0, 1, 0)
                ProgramHarness.Field(Of ImageComboBoxEdit)(frm, "cboBaremoSancionador").SelectedIndex = baremo
                Dim idiomas As ComboBoxEdit = ProgramHarness.Field(Of ComboBoxEdit)(frm, "cbIdiomes")
                ' Index 3 of the language list. The assertions after the form closes expect it to
                ' be saved as en-GB.
                idiomas.SelectedIndex = 3
                ' The count is taken before the final accept to check that exactly one message,
                ' msgLanguageChanged, is added by it.
                Dim count As Integer = Dialogs.Texts.Count
                ProgramHarness.Raise(frm, "btnAcceptar_Click")
                Assert.Equal(Res.resParametrosGenerales.msgLanguageChanged, Dialogs.Texts.Last)
                Assert.Equal(count + 1, Dialogs.Texts.Count)
            End Using
            ' Checked after the form is disposed, so these are the values the accept wrote into
            ' the settings.
            Assert.True(S.Option_CustodiaFitxers)
            Assert.True(S.Option_LogIntegrateAuto)
            Assert.Equal("trafico@obrator.localhost", S.EmailLogIntegracioAutomatica)
            Assert.Equal(IO.Path.Combine(work, "iPath_XOF"), S.path_XOF)
            ' Colors are compared by ARGB. Color equality also compares the name, and a named Navy
            ' would not equal the same color built from a number.
            Assert.Equal(System.Drawing.Color.Navy.ToArgb(), S.Color_Drive.ToArgb())
            Assert.Equal("COM7", S.Serial_PortName)
            Assert.True(S.Option_PasswordPar)
            Assert.Equal("Par9", S.PasswordPar)
            Assert.Equal("en-GB", S.Language)
            Assert.Equal(baremo, CInt(S.BaremoSancionador))
            ' The remote FTP folder is found by searching every user.config under local
            ' application data for the unique folder name.
            Assert.Contains(IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", IO.SearchOption.AllDirectories), Function(f) IO.File.ReadAllText(f).Contains(ftpFolder))
            Dim sent As String = IO.File.ReadAllText(stored)
            ' The sent file holds Serial_PortName as the hex form of COM7, produced by
            ' ConvertirTextHexadecimal and ended by a semicolon.
            Assert.Contains("Serial_PortName=" & ConvHex.Manager.ConvertirTextHexadecimal("COM7") & ";", sent)
        End Using
        ' Restores the original file bytes, or removes the file if it did not exist before.
        If before Is Nothing Then IO.File.Delete(stored) Else IO.File.WriteAllBytes(stored, before)
        IO.Directory.Delete(work, True)
    End Sub

    ' Apart: DigitalData's countries can only be built once the engine runs.
    Private Shared Sub SelectSpain(ByVal combo As ImageComboBoxEdit)
        ' Selects Spain in the given country combo through Country.SelectItem.
        Obrator.UI.Country.SelectItem(combo, Global.DigitalData.Dictionary.Country.Spain)
    End Sub

    ''' <summary>
    ''' Returns a named editor as BaseEdit, so Text and EditValue can be set on any of the form's
    ''' DevExpress editors.
    ''' </summary>
    Private Shared Function Ed(ByVal frm As Object, ByVal name As String) As BaseEdit
        Return ProgramHarness.Field(Of BaseEdit)(frm, name)
    End Function

    ''' <summary>
    ''' Builds the path from OBRATOR_DATA if it is set. Otherwise it uses HOME plus .obrator. Under
    ''' that root it adds dtservice, settings, and the computer id with a .txt extension. If neither
    ''' variable is set, Path.Combine gets Nothing and throws.
    ''' </summary>
    Private Shared Function DtServiceSettingsFile() As String
        Dim root As String = If(Environment.GetEnvironmentVariable("OBRATOR_DATA"), IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".obrator"))
        Return IO.Path.Combine(root, "dtservice", "settings", Ixtavex.Security.HardwareID.GetComputerID("DPC") & ".txt")
    End Function

    ''' <summary>
    ''' Registers a new gateway customer under a unique user name, with the given password, an
    ''' address of the user name at localhost, and a fixed phone number. It returns the user name
    ''' for the settings.
    ''' </summary>
    Private Shared Function NewSmsCustomer(ByVal password As String) As String
        Dim user As String = AdminHarness.Unique("sms")
        Global.DigitalData.Dominio.SMS.RegisterNewCustomer(user, password, user & "@localhost", "600000000")
        Return user
    End Function

    ' Buying credit asks the SMS gateway for its payment page; the billing stays unpaid.
    <Fact>
    Public Sub BuyingCreditOpensThePaymentPageOfTheGateway()
        ProgramHarness.Start()
        AdminHarness.MenuScreen()
        Using New SettingsGuard
            Dim user As String = NewSmsCustomer("clave123")
            ' The menu's default form instance from My.Forms, so its private handlers run on the
            ' form the program uses.
            Dim menu As frmMenuPrincipal = Obrator.My.MyProject.Forms.frmMenuPrincipal
            ' With the SMS notices off the program says so and opens their configuration.
            S.AvisoSMSActivo = False
            Dialogs.Clear()
            ' Set by the shown-handler, to prove the notice configuration actually opened.
            Dim config As Boolean = False
            AdminHarness.WhenShown(Of frmConfiguracionEnvios)(
                Sub(f)
                    config = True
                    AdminHarness.CloseForm(f)
                End Sub)
            ' pSolicitarSaldo is the menu's private handler for buying credit, called by
            ' reflection.
            Run(menu, "pSolicitarSaldo")
            ' First is used because the refusal message comes before the configuration form opens.
            Assert.Equal(Res.resMenuPrincipal.ComprarSaldoRequiereActivarSMS, Dialogs.Texts.First)
            Assert.True(config)

            S.AvisoSMSActivo = True
            S.AvisoSMSUsuario = user
            ' The password is stored encrypted with Base64_Encrypt. The configuration test
            ' decrypts the saved value with the same key to check it.
            S.AvisoSMSContrasena = Ixtavex.Security.Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", "clave123")
            ' The page asked of the gateway opens in the form's browser: no error comes from its load (Mono's
            ' browser has no engine to show it), and the balance read afterwards is the unpaid one.
            Dim shown As Boolean = False
            AdminHarness.WhenShown(Of frmSolicitarSaldo)(
                Sub(f)
                    shown = True
                    ' Pumping inside the handler lets the form load its gateway page before it is
                    ' closed.
                    ProgramHarness.Pump(200)
                    AdminHarness.CloseForm(f)
                End Sub)
            Dialogs.Clear()
            Run(menu, "pSolicitarSaldo")
            Assert.True(shown)
            ' No message may appear, so loading the payment page raised no error.
            Assert.Empty(Dialogs.Texts)
            ' The balance shown in the menu's status bar afterwards reports zero messages.
            Assert.Contains("Su saldo es de 0 sms", menu.BarText.Caption)
        End Using
    End Sub

    ' The SMS user is registered and checked with the gateway, its data asked for again, a
    ' template edited, a test mail sent to the SMTP sink and everything saved.
    <Fact>
    Public Sub NoticeConfigurationRegistersUserEditsTemplateMailsAndSaves()
        ProgramHarness.Start()
        AdminHarness.MenuScreen()
        Dim stored As String = DtServiceSettingsFile()
        Dim before As Byte() = If(IO.File.Exists(stored), IO.File.ReadAllBytes(stored), Nothing)
        Using New SettingsGuard
            ' SMS notices start off and without a user, so only the registration can set these
            ' settings.
            S.AvisoSMSActivo = False
            S.AvisoSMSUsuario = String.Empty
            S.AvisoSMSContrasena = String.Empty
            Dim user As String = AdminHarness.Unique("avisos")
            Dim marker As String = AdminHarness.Unique("prueba")
            Dim since As Date = Date.Now
            Dialogs.Clear()
            Using frm As New frmConfiguracionEnvios
                frm.Show()
                ProgramHarness.Pump(200)
                ' A bad e-mail is refused before the gateway is asked.
                Ed(frm, "iUsuarioNuevoNombre").Text = user
                Ed(frm, "iUsuarioNuevoContrasena").Text = "clave123"
                ' An address without an at sign is refused with CorreoElectronicoIncorrecto before
                ' the gateway is asked.
                Ed(frm, "iUsuarioNuevoCorreoE").Text = "sin-arroba"
                Ed(frm, "iUsuarioNuevoTelefono").Text = "600111222"
                ProgramHarness.Raise(frm, "btnRegistrar_Click")
                Assert.Equal(Res.resConfiguracionEnvios.CorreoElectronicoIncorrecto, Dialogs.Texts.Last)
                Ed(frm, "iUsuarioNuevoCorreoE").Text = user & "@obrator.localhost"
                ProgramHarness.Raise(frm, "btnRegistrar_Click")
                Assert.Equal(Res.resConfiguracionEnvios.UsuarioRegistroOK, Dialogs.Texts.Last)
                ' A successful registration stores the new user in the settings.
                Assert.Equal(user, S.AvisoSMSUsuario)
                ' The gateway itself accepts the new user with its password.
                Assert.True(Global.DigitalData.Dominio.SMS.CheckUser(user, "clave123"))
                ' Its data asked for by the user name alone are mailed; an unknown user is not found.
                Ed(frm, "iUsuarioPerdidoNombre").Text = user
                ProgramHarness.Raise(frm, "btnSolicitar_Click")
                Assert.Equal(Res.resConfiguracionEnvios.CorreoEnvioDatosSolicitados, Dialogs.Texts.Last)
                Ed(frm, "iUsuarioPerdidoNombre").Text = AdminHarness.Unique("nadie")
                ProgramHarness.Raise(frm, "btnSolicitar_Click")
                Assert.Equal(Res.resConfiguracionEnvios.UsuarioNoEncontradoSegunDatos, Dialogs.Texts.Last)

                ' After activation, the infoSMS field shows the Activado text.
                ProgramHarness.Raise(frm, "btnSMSActivar_Click")
                Assert.Equal(Res.resConfiguracionEnvios.Activado, Ed(frm, "infoSMS").Text)

                ' A template edited in its editor.
                AdminHarness.WhenShown(Of frmCreateEnvioContent)(
                    Sub(f)
                        ' The handler types the template text in the editor and confirms it. The
                        ' form's template field must then hold the same text.
                        ProgramHarness.Field(Of MemoEdit)(f, "iText").Text = "Descargue la tarjeta %drivercard% antes del %limittime%"
                        ProgramHarness.Raise(f, "btnOk_Click")
                    End Sub)
                ProgramHarness.Raise(frm, "btnPlantillaDescargaTarjeta_Click")
                Assert.Equal("Descargue la tarjeta %drivercard% antes del %limittime%", Ed(frm, "iPlantillaDescargaTarjeta").Text)
                AdminHarness.WhenShown(Of frmCreateEnvioContent)(
                    Sub(f)
                        ProgramHarness.Field(Of MemoEdit)(f, "iText").Text = "Entregados %ok% de %total%"
                        ProgramHarness.Raise(f, "btnOk_Click")
                    End Sub)
                ' The notification template goes the same way. It is checked at the end through
                ' the gateway's LoadNotifyTemplate.
                ProgramHarness.Raise(frm, "btnPlantillaNotificacion_Click")

                ' The test mail reaches the SMTP sink.
                ProgramHarness.Field(Of CheckEdit)(frm, "chkEMailActivo").Checked = True
                ' The test mail goes to the SMTP sink on localhost:2525, with the unique marker as
                ' its subject so it can be found later.
                Ed(frm, "iServidorSMTP").Text = "localhost"
                Ed(frm, "iSMTPPuerto").EditValue = 2525
                Ed(frm, "iEMailRemitente").Text = "avisos@obrator.localhost"
                Ed(frm, "iRemitente").Text = "Obrator"
                Ed(frm, "iEMailSubject").Text = marker
                Ed(frm, "iEMailTest").Text = "jefe@obrator.localhost"
                ProgramHarness.Raise(frm, "btnTestEmail_Click")
                Assert.Equal(Res.resConfiguracionEnvios.EnvioCorreoOK, Dialogs.Texts.Last)

                ' Notices need a phone to fall back on.
                SelectSpain(ProgramHarness.Field(Of ImageComboBoxEdit)(frm, "cbTelefonoComodinCountry"))
                ' With the fallback phone number empty, OK is refused with
                ' EnvioAvisosRequiereTelefono.
                Ed(frm, "iTelefonoComodinNumero").Text = String.Empty
                ProgramHarness.Raise(frm, "btnOK_Click")
                Assert.Equal(Res.resConfiguracionEnvios.EnvioAvisosRequiereTelefono, Dialogs.Texts.Last)
                Ed(frm, "iTelefonoComodinNumero").Text = "600111222"
                ProgramHarness.Raise(frm, "btnOK_Click")
                ' With a number entered, OK saves and hides the form.
                Assert.False(frm.Visible)
            End Using
            Assert.Contains("X-Envelope-To: jefe@obrator.localhost", AdminHarness.MailsSince(since).Single(Function(m) m.Contains(marker)))
            Assert.True(S.AvisoSMSActivo)
            Assert.True(S.AvisoEMailActivo)
            Assert.Equal("Descargue la tarjeta %drivercard% antes del %limittime%", S.PlantillaAvisoDescargaTarjeta)
            Assert.Equal(marker, S.AvisoEMailSubject)
            ' Decrypting the saved password with the same key gives back the one typed at
            ' registration.
            Assert.Equal("clave123", Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", S.AvisoSMSContrasena))
            Assert.Equal("Entregados %ok% de %total%", Global.DigitalData.Dominio.SMS.LoadNotifyTemplate())
        End Using
        If before Is Nothing Then IO.File.Delete(stored) Else IO.File.WriteAllBytes(stored, before)
    End Sub

    ' The day's notices are created, listed in the manager, sent now by SMS and e-mail once the
    ' test has given credit (without it the program says so) and scheduled for a later day.
    <Fact>
    Public Sub DailyNoticesAreListedSentAndScheduled()
        ProgramHarness.Start()
        AdminHarness.MenuScreen()
        Dim stored As String = DtServiceSettingsFile()
        Dim before As Byte() = If(IO.File.Exists(stored), IO.File.ReadAllBytes(stored), Nothing)
        Using New SettingsGuard
            ' The work lives in NoticesJob, and the service settings file is restored afterwards
            ' whatever it changed.
            NoticesJob()
        End Using
        If before Is Nothing Then IO.File.Delete(stored) Else IO.File.WriteAllBytes(stored, before)
    End Sub

    ' Apart from the test method: DigitalData's dictionaries can only be built once the engine runs.
    Private Shared Sub NoticesJob()
        ' A fresh gateway customer has no credit, which the first send relies on.
        Dim user As String = NewSmsCustomer("clave123")
        Dim marker As String = AdminHarness.Unique("aviso")
        S.AvisoSMSActivo = True
        S.AvisoSMSUsuario = user
        S.AvisoSMSContrasena = Ixtavex.Security.Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", "clave123")
        S.AvisoEMailActivo = True
        S.AvisoEnviarCopiaCorreoE = False
        S.AvisoEMailHostName = "localhost"
        S.AvisoEMailPortNumber = 2525
        S.AvisoEMailEnableSSL = False
        S.AvisoEMailUserName = String.Empty
        S.AvisoEMailPassword = String.Empty
        S.AvisoEMailFromAddress = "avisos@obrator.localhost"
        S.AvisoEMailNombreRemitente = "Obrator"
        S.AvisoEMailSubject = marker
        S.AvisoDescargaTarjeta = True
        S.AvisoDescargaTacografo = False
        S.AvisoDiasParaFusionarActivo = False
        ' The automatic notify mode is set to NoSend, so the notices created by the test are sent
        ' only by hand.
        S.AutomaticNotifyModeCode = Global.DigitalData.Dictionary.NotifyMode.NoSend.Code
        S.Option_ShowInfoXOF = 28
        S.AvisoDescargaConductorDiasPrevios = 7
        ' Each phone is a leading digit followed by eight random digits, nine characters in all.
        ' Notices are later picked out by phone, so A and B must differ, and their leading digits
        ' keep them apart.
        Dim phoneA As String = "6" & New Random().Next(10000000, 99999999).ToString()
        Dim phoneB As String = "7" & New Random().Next(10000000, 99999999).ToString()
        ' Driver A is inserted before the day's notices are created. Driver B is inserted only
        ' later, so its notice comes only from scheduling.
        InsertDriver(phoneA, marker & "a@obrator.localhost")
        Dim since As Date = Date.Now

        ' The notices of the day.
        AdminHarness.WhenShown(Of FrmHtmlViewer)(AddressOf AdminHarness.CloseForm)
        ' createAvisos builds the day's notices. The HTML viewer it opens is closed by the handler
        ' registered just before.
        mUtils.createAvisos()
        AdminHarness.ForgetPending()
        ' Exactly one stored notice must belong to driver A's phone.
        Dim mine As Global.DigitalData.Dominio.Aviso = Global.DigitalData.Dominio.Aviso.LoadAll().Items.Single(Function(a) a.SmsPhoneNumber = phoneA)
        Assert.True(mine.IsPendingToSend)

        ' Listed in the notices manager, opened as its menu item opens it.
        Dim listed As Boolean = False
        Dim dateShown As Boolean = False
        AdminHarness.WhenShown(Of frmGestorEnvios)(
            Sub(f)
                ' The manager's loaded collection must contain driver A's notice.
                listed = ProgramHarness.Field(Of Global.DigitalData.Dominio.Aviso.Collection)(f, "m_avisos").Items.Any(Function(a) a.SmsPhoneNumber = phoneA)
                ' The focused row shows its date as the others do.
                Dim rows As DataGridView = ProgramHarness.Field(Of DataGridView)(ProgramHarness.Field(Of Object)(f, "gridSMS"), "_dgv")
                ' The pixel colours of the focused row's GridColumn1 cell are counted. A count
                ' above one is taken as text drawn in the cell.
                dateShown = GridJobsTests.Colours(rows, rows.Columns("GridColumn1").Index, rows.CurrentCell.RowIndex) > 1
                AdminHarness.CloseForm(f)
            End Sub)
        Dialogs.Clear()
        ' Opened through the menu's own handler. No message may appear.
        Run(Obrator.My.MyProject.Forms.frmMenuPrincipal, "pGestionEnvios")
        Assert.True(listed)
        Assert.True(dateShown)
        Assert.Empty(Dialogs.Texts)

        ' Sent now: without credit the program says so; with it, SMS and e-mail go.
        Using frm As New frmEnviosPendientes(False)
            frm.Show()
            ProgramHarness.Pump(200)
            Dim pending As Global.DigitalData.Dominio.Aviso.Collection = ProgramHarness.Field(Of Global.DigitalData.Dominio.Aviso.Collection)(frm, "m_avisosCollection")
            For Each a As Global.DigitalData.Dominio.Aviso In pending.Items
                ' Only driver A's notice is selected, so the send touches nothing else pending.
                a.IsSelected = (a.SmsPhoneNumber = phoneA)
            Next
            ProgramHarness.Raise(frm, "btnSend_Click")
            ' Without credit the message is formatted with a balance of 0 and the number of SMS
            ' the selection needs.
            Assert.Equal(String.Format(Res.resEnviosPendientes.SaldoInsuficienteEnvioSMSFormat, 0, pending.CountSmsToSend), Dialogs.Texts.Last)
            ' With credit of 1000 set for the user, the second send goes through.
            AdminHarness.SetSmsCredit(user, 1000)
            ProgramHarness.Raise(frm, "btnSend_Click")
            Assert.Equal(Res.resEnviosPendientes.MensajeEnviadoOK, pending.Items.Single(Function(a) a.SmsPhoneNumber = phoneA).Result)
        End Using
        Assert.Contains("X-Envelope-To: " & marker & "a@obrator.localhost", AdminHarness.MailsSince(since).Single(Function(m) m.Contains(marker & "a@")))
        ' The send used credit, so the balance is now below 1000.
        Assert.True(Global.DigitalData.Dominio.SMS.GetCredit(user, "clave123") < 1000)
        ' Reloaded from storage, driver A's notice is no longer pending.
        Assert.False(Global.DigitalData.Dominio.Aviso.LoadAll().Items.Single(Function(a) a.SmsPhoneNumber = phoneA).IsPendingToSend)

        ' Scheduled: a day already gone is refused; two days on, the notice is queued for that day.
        InsertDriver(phoneB, marker & "b@obrator.localhost")
        Using frm As New frmProgramacionEnvios
            frm.Show()
            ProgramHarness.Pump(200)
            ' A send date of yesterday is refused with FechaEnvioIncorrecta.
            ProgramHarness.Field(Of DateEdit)(frm, "iFechaEnvio").DateTime = Date.Today.AddDays(-1)
            ProgramHarness.Raise(frm, "btnActualizar_Click")
            Assert.Equal(Res.resProgramacionEnvios.FechaEnvioIncorrecta, Dialogs.Texts.Last)
            ' Two days ahead is accepted. The update builds unsaved notices for that day.
            ProgramHarness.Field(Of DateEdit)(frm, "iFechaEnvio").DateTime = Date.Today.AddDays(2)
            AdminHarness.WhenShown(Of FrmHtmlViewer)(AddressOf AdminHarness.CloseForm)
            ProgramHarness.Raise(frm, "btnActualizar_Click")
            AdminHarness.ForgetPending()
            ' The update fills m_avisos as a NoSavedCollection, and only driver B's notice is
            ' selected in it.
            Dim created As Global.DigitalData.Dominio.Aviso.NoSavedCollection = ProgramHarness.Field(Of Global.DigitalData.Dominio.Aviso.NoSavedCollection)(frm, "m_avisos")
            For Each a As Global.DigitalData.Dominio.Aviso In created.Items
                a.IsSelected = (a.SmsPhoneNumber = phoneB)
            Next
            ProgramHarness.Raise(frm, "btnSend_Click")
            Assert.Equal(Res.resProgramacionEnvios.MensajeEnvioTodosOK, Dialogs.Texts.Last)
            Assert.Equal(Res.resProgramacionEnvios.MensajeEnvioOK, created.Items.Single(Function(a) a.SmsPhoneNumber = phoneB).Result)
        End Using
        ' Only the date part of the scheduled time is compared with two days from today.
        Assert.Equal(Date.Today.AddDays(2), Global.DigitalData.Dominio.Aviso.LoadAll().Items.Single(Function(a) a.SmsPhoneNumber = phoneB).DateSmsSendProgramed.Date)
    End Sub

    ' A driver whose card was last downloaded 60 days ago, reachable by phone and e-mail.
    Private Shared Sub InsertDriver(ByVal phone As String, ByVal mail As String)
        ' Connects straight to the test database named by ProgramHarness.DbName, so the driver
        ' exists without going through the program.
        Using cn As New MySql.Data.MySqlClient.MySqlConnection("Server=localhost;Port=3306;Uid=obrator;Pwd=obrator;SslMode=None;Database=" & ProgramHarness.DbName)
            cn.Open()
            Dim sql As String = "INSERT INTO DTXOF (Id, IdORG, IdFlota, CountryCode, EquipmentType, CardNumber14, Surname, FirstNames, BirthDate, ExpireDate, " &
                "CompanyInDate, CompanyOutDate, CreateByCompanyYN, CreateDate, CreateIdUSU, LastTransferDate, EnvioAvisosYN, UseFlotaContactYN, CountryPhoneId, PhoneNumber, EMail) " &
                "VALUES (@id, @org, 0, 14, 1, @card, @surname, 'Ana', '1980-01-01', '2099-12-31', '2000-01-01', '2099-12-31', 1, @now, 0, @last, 1, 0, 116, @phone, @mail)"
            Using cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, cn)
                ' Next(0, 99999999) gives 0 to 99999998, so the id falls between 800000000 and
                ' 899999998.
                cmd.Parameters.AddWithValue("@id", 800000000 + New Random().Next(0, 99999999))
                ' The driver belongs to the logged-in user's organisation, so the program's notice
                ' queries see it.
                cmd.Parameters.AddWithValue("@org", Obrator.App.GetInstance.User.IdOrg)
                ' The card number is "E", the nine-character phone, then "0000", which makes 14
                ' characters. For example, phone 612345678 gives E6123456780000.
                cmd.Parameters.AddWithValue("@card", "E" & phone & "0000")
                cmd.Parameters.AddWithValue("@surname", "Aviso " & phone)
                cmd.Parameters.AddWithValue("@now", Date.Now)
                ' The last transfer date is set 60 days back, so the driver's card is shown as
                ' long since downloaded.
                cmd.Parameters.AddWithValue("@last", Date.Now.AddDays(-60))
                cmd.Parameters.AddWithValue("@phone", phone)
                cmd.Parameters.AddWithValue("@mail", mail)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
