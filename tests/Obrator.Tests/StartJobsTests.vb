Imports System.Reflection
Imports Obrator.My

''' <summary>
''' The background jobs of the program's start, each run through the code the
''' start runs, against the stand-in servers test.sh starts (DTService, SMTP sink).
''' </summary>
Public Class StartJobsTests

    Private Shared ReadOnly DataDir As String = If(Environment.GetEnvironmentVariable("OBRATOR_DATA"), IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".obrator"))

    ''' <summary>Runs a private member of the program (a startup step) as its caller does.</summary>
    Private Shared Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>While a modal form shows, a UI timer hands each open form of type T to the test once.</summary>
    Private Class FormWatcher(Of T As Form)
        Implements IDisposable
        Private WithEvents m_Timer As New Timer With {.Interval = 100}
        Private ReadOnly m_Act As Action(Of T)
        Private ReadOnly m_Seen As New List(Of T)
        Public Sub New(ByVal act As Action(Of T))
            m_Act = act
            m_Timer.Start()
        End Sub
        Public ReadOnly Property Seen As List(Of T)
            Get
                Return m_Seen
            End Get
        End Property
        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
            For Each f As T In Application.OpenForms.OfType(Of T)().ToList()
                If Not f.Visible OrElse m_Seen.Contains(f) Then Continue For
                m_Seen.Add(f)
                m_Act(f)
            Next
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            m_Timer.Stop()
            m_Timer.Dispose()
        End Sub
    End Class

    ''' <summary>The settings go to the web service and the start restores them from it.</summary>
    <Fact>
    Public Sub SettingsAreSentToTheServiceAndRestoredFromItAtStart()
        ProgramHarness.Start()
        Dim s As MySettings = MySettings.Default
        Dim previous As String = s.LastImportFolder
        Dim previousLicense As String = s.FileLicense
        Dim previousConnection As Ixtavex.DB.eConnectionType = s.ConnectionType
        Dim value As String = "/tmp/obrator-t-start-" & Guid.NewGuid.ToString("N")
        ' The service keeps one copy per machine, which ./start.sh restores: it gets back what it had.
        Dim service As Object = Activator.CreateInstance(GetType(Obrator.App).Assembly.GetType("Obrator.net.cyteza.dt.DTService"))
        Dim machine As String = Ixtavex.Security.HardwareID.GetComputerID("DPC")
        Dim stored As String = CStr(service.GetSettingsContent(machine))
        Try
            s.LastImportFolder = value
            ' As the parameters' Accept does.
            Obrator.WebComm.UpdateServerSettingsContent()
            s.LastImportFolder = "changed here"
            s.Save()
            ' As MyApplication_Startup does while no licence is stored.
            s.FileLicense = ""
            CallPrivate(New MyApplication(), "RestoreConfig")
            Assert.Equal(value, s.LastImportFolder)
            ' Settings that keep their defaults went and came back with them.
            Assert.Equal(2525, s.Incidencia_Port)
            Assert.Equal(Drawing.Color.Firebrick, s.Color_Drive)
            Assert.Equal("es-ES", s.Language)
            Assert.Equal(previousConnection, s.ConnectionType)
        Finally
            s.LastImportFolder = previous
            s.FileLicense = previousLicense
            s.ConnectionType = previousConnection
            s.Save()
            service.UpdateSettings(machine, If(stored, ""))
        End Try
    End Sub

    ''' <summary>
    ''' No licence passes; the start shows its message and the licence manager, where a typed key
    ''' is refused; on Cancel the main form closes and the program ends by itself, without an error
    ''' report. The hardware-active check and the version and database-type reports reach the web
    ''' service.
    ''' </summary>
    <Fact>
    Public Sub TheLicenceCheckRefusesAndTheStartReportsToTheService()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim licensed As Boolean = True
        Dim productShown As String = Nothing
        ' The program's main form, as its application model creates it (a new one, as in a new process).
        Obrator.My.MyProject.Forms.frmMenuPrincipal = Nothing
        Dim main As Obrator.frmMenuPrincipal = Obrator.My.MyProject.Forms.frmMenuPrincipal
        ' Error reports of the run are seen here (another test class's watcher, closing them unseen, is paused).
        Dim others As Timer = CType(GetType(FilesJobsTests).GetField("m_ErrorWatch", BindingFlags.Static Or BindingFlags.NonPublic)?.GetValue(Nothing), Timer)
        If others IsNot Nothing Then others.Stop()
        ' A run that does not end by itself is ended after a minute, and fails.
        Dim hung As Boolean = False
        Dim guard As New Timer With {.Interval = 60000}
        AddHandler guard.Tick, Sub()
                                   guard.Stop()
                                   hung = True
                                   System.Windows.Forms.Application.ExitThread()
                               End Sub
        Dim place() As Object = {Obrator.App.GetInstance.StartPoint, Obrator.App.GetInstance.StartPointB, Obrator.App.GetInstance.FormWidth, Obrator.App.GetInstance.FormHeigth}
        Dim context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        Using reports As New FormWatcher(Of Obrator.frmMailErrorAplicacion)(Sub(f) f.DialogResult = DialogResult.Cancel), w As New FormWatcher(Of Obrator.frmGestorLicencias)(
            Sub(f)
                productShown = ProgramHarness.Field(Of Control)(f, "lblProductID").Text
                ProgramHarness.Field(Of Control)(f, "txtLicense1").Text = "ABCDE"
                ProgramHarness.Field(Of Control)(f, "txtLicense2").Text = "FGHIJ"
                ProgramHarness.Field(Of Control)(f, "txtLicense3").Text = "KLMNO"
                ProgramHarness.Field(Of Control)(f, "txtLicense4").Text = "PQRST"
                Try
                    ProgramHarness.Raise(f, "btnOk_Click")
                Catch ex As NullReferenceException
                    ' No licence object is made for a key that does not validate.
                End Try
                licensed = f.IsLicensed
                ProgramHarness.Raise(f, "btnCancel_Click")
            End Sub)
            ' The start's automatic jobs stay off here (their own tests run them).
            Dim jobs() As String = {"Option_AutoIntegracio", "Option_AutoIntegracioTimer", "AvisoEnviarAutomaticamente", "PermitirEnvioObratorWeb"}
            Dim jobsWere() As Object = jobs.Select(Function(j) MySettings.Default(j)).ToArray()
            For Each j As String In jobs
                MySettings.Default(j) = False
            Next
            guard.Start()
            Try
                ' The run as the application model makes it: the main form shown in its application
                ' context (its Load runs the start), until the message loop ends.
                CallPrivate(Obrator.My.MyProject.Application, "OnRun")
            Finally
                guard.Dispose()
                ' What the run changed for the other tests of this process is put back: the thread's
                ' synchronization context (Application.Run drops it), the place the main form gives the
                ' other forms and the start's settings; quit messages still queued are taken.
                Threading.SynchronizationContext.SetSynchronizationContext(context)
                ProgramHarness.Pump(200)
                Obrator.App.GetInstance.StartPoint = CType(place(0), Drawing.Point)
                Obrator.App.GetInstance.StartPointB = CType(place(1), Drawing.Point)
                Obrator.App.GetInstance.FormWidth = CInt(place(2))
                Obrator.App.GetInstance.FormHeigth = CInt(place(3))
                If others IsNot Nothing Then others.Start()
                For i As Integer = 0 To jobs.Length - 1
                    MySettings.Default(jobs(i)) = jobsWere(i)
                Next
            End Try
            Assert.False(hung, "the program did not end after the licence manager's Cancel")
            Assert.Single(w.Seen)
            Assert.Empty(reports.Seen)
        End Using
        Assert.Contains(Obrator.My.Resources.IniciLocal.LlicenciaError_linia1, Dialogs.Texts.First)
        Assert.False(licensed)
        Assert.Equal(Ixtavex.Security.HardwareID.GetVisualHardwareID(MySettings.Default.HardwareId), productShown)
        Assert.True(main.IsDisposed)
        Assert.True(String.IsNullOrEmpty(MySettings.Default.FileLicense) OrElse MySettings.Default.FileLicense = "xxx")

        ' The rest of the start's processes, as Load runs them.
        MySettings.Default.HardwareActiveCheck = 0
        Dim log As String = IO.Path.Combine(DataDir, "dtservice", "hardware", MySettings.Default.HardwareId & ".log")
        Dim before As Long = If(IO.File.Exists(log), New IO.FileInfo(log).Length, 0)
        Using second As New Obrator.frmMenuPrincipal
            second.doInitialProcesses(False)
        End Using
        Dim added As String
        Using fs As New IO.FileStream(log, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            fs.Seek(before, IO.SeekOrigin.Begin)
            added = New IO.StreamReader(fs).ReadToEnd()
        End Using
        Assert.Contains(vbTab & "isHardwareActive" & vbTab, added)
        Assert.Contains(vbTab & "SaveVersion" & vbTab & GetType(Obrator.App).Assembly.GetName().Version.ToString, added)
        Assert.Contains(vbTab & "SaveDBType" & vbTab & MySettings.Default.ConnectionType.ToString, added)
        Assert.Equal(CShort(Date.Today.Month), MySettings.Default.HardwareActiveCheck)
    End Sub

    ''' <summary>
    ''' a database at version 1 is upgraded to the version the program needs when the start
    ''' checks it, with frmDatabaseUpdate showing the progress.
    ''' </summary>
    <Fact>
    Public Sub ADatabaseAtVersion1IsUpgradedAtStartShowingItsProgress()
        ProgramHarness.Start()
        Dim name As String = "obrator_t_start_" & Guid.NewGuid.ToString("N").Substring(0, 10)
        Dim s As MySettings = MySettings.Default
        Dim harnessDb As String = s.DatabaseNameSQL
        Dim instance As FieldInfo = GetType(Obrator.App).GetField("m_Instance", BindingFlags.Static Or BindingFlags.NonPublic)
        ProgramHarness.CreateDatabase(name)
        Try
            ' The program connects to the settings' database at its start.
            s.DatabaseNameSQL = name
            instance.SetValue(Nothing, Nothing)
            Assert.True(Obrator.App.GetInstance.IsDBConnected)
            Assert.Equal(1, New Global.DigitalData.Migration(Obrator.App.GetInstance.User).CurrentDatabaseVersion())
            Dialogs.Clear()
            Dim positions As New List(Of Integer)
            Dim seen As New HashSet(Of Form)
            Dim hiddenButtons As Boolean = True
            Dim ending As String = Nothing
            ' Each progress report the worker posts is shown on the UI thread, which then goes idle.
            Dim idle As EventHandler = Sub()
                                           For Each f As Obrator.frmDatabaseUpdate In Application.OpenForms.OfType(Of Obrator.frmDatabaseUpdate)().ToList()
                                               If seen.Add(f) Then hiddenButtons = Not ProgramHarness.Field(Of Control)(f, "btnSalir").Visible
                                               Dim bar As DevExpress.XtraEditors.ProgressBarControl = ProgramHarness.Field(Of DevExpress.XtraEditors.ProgressBarControl)(f, "ProgressBarControl1")
                                               If positions.Count = 0 OrElse positions.Last <> bar.Position Then positions.Add(bar.Position)
                                               ' The upgrade's last words show whole, clear of the bar.
                                               Dim label As Control = ProgramHarness.Field(Of Control)(f, "labelStatus")
                                               If label.Width >= TextRenderer.MeasureText(label.Text, label.Font).Width AndAlso Not label.Bounds.IntersectsWith(bar.Bounds) Then ending = label.Text
                                               ' The user closes it with its button once the upgrade has ended.
                                               If ProgramHarness.Field(Of Control)(f, "btnSalir").Visible Then ProgramHarness.Field(Of DevExpress.XtraEditors.SimpleButton)(f, "btnSalir").PerformClick()
                                           Next
                                       End Sub
            AddHandler System.Windows.Forms.Application.Idle, idle
            Try
                Obrator.DatabaseMigration.ComprobarVersion(s.HardwareId)
            Finally
                RemoveHandler System.Windows.Forms.Application.Idle, idle
            End Try
            Assert.Single(seen)
            Assert.True(hiddenButtons, "the form offered to close before the upgrade ended")
            Assert.Equal(Obrator.My.Resources.ObratorLocal.DatabaseMigrationInformation, Dialogs.Texts.Single)
            Assert.Equal(100, positions.Last)
            Assert.Equal(Obrator.My.Resources.ObratorLocal.DatabaseMigrationFinish, ending)
            Assert.True(positions.Count >= 3, "progress shown: " & String.Join(",", positions))
            Assert.Equal(Obrator.App.GetInstance.DatabaseVersionRequired, New Global.DigitalData.Migration(Obrator.App.GetInstance.User).CurrentDatabaseVersion())
            ' Once upgraded, the next start goes on without asking.
            Dialogs.Clear()
            Obrator.DatabaseMigration.ComprobarVersion(s.HardwareId)
            Assert.Empty(Dialogs.Texts)
        Finally
            s.DatabaseNameSQL = harnessDb
            instance.SetValue(Nothing, Nothing)
            Obrator.App.GetInstance()
            ProgramHarness.DropDatabase(name)
        End Try
    End Sub

    ''' <summary>An unhandled error offers the report, and on OK it arrives at the SMTP server.</summary>
    <Fact>
    Public Sub AnUnhandledErrorOffersItsReportAndMailsIt()
        ProgramHarness.Start()
        Dialogs.Clear()
        Dim mark As String = "obrator-t-start-" & Guid.NewGuid.ToString("N")
        Dim shown As String = Nothing
        Dim mailDir As String = IO.Path.Combine(DataDir, "mail")
        Dim before As New HashSet(Of String)(IO.Directory.GetFiles(mailDir))
        ' The report dialog is answered as soon as it shows (another test class's watcher closes such dialogs unsent: it is paused).
        Dim others As Timer = CType(GetType(FilesJobsTests).GetField("m_ErrorWatch", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)?.GetValue(Nothing), Timer)
        If others IsNot Nothing Then others.Stop()
        Dim seen As Integer = 0
        Dim idle As EventHandler = Sub()
                                       For Each f As Obrator.frmMailErrorAplicacion In Application.OpenForms.OfType(Of Obrator.frmMailErrorAplicacion)().ToList()
                                           If Not f.Visible OrElse shown IsNot Nothing Then Continue For
                                           seen += 1
                                           shown = ProgramHarness.Field(Of Control)(f, "iReport").Text
                                           ProgramHarness.Field(Of DevExpress.XtraEditors.SimpleButton)(f, "btnOk").PerformClick()
                                       Next
                                   End Sub
        AddHandler System.Windows.Forms.Application.Idle, idle
        Try
            CallPrivate(New MyApplication(), "MyApplication_UnhandledException", Nothing,
                        New Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs(True, New InvalidOperationException(mark)))
        Finally
            RemoveHandler System.Windows.Forms.Application.Idle, idle
            If others IsNot Nothing Then others.Start()
        End Try
        Assert.Equal(1, seen)
        Assert.Contains(mark, shown)
        Assert.Contains(MySettings.Default.HardwareId, shown)
        Assert.Equal("Se ha producido un error inesperado y se ha informado de él.", Dialogs.Texts.Single)
        Dim found As String = Nothing
        Dim until As Date = Date.Now.AddSeconds(10)
        While found Is Nothing AndAlso Date.Now < until
            For Each f As String In IO.Directory.GetFiles(mailDir)
                If before.Contains(f) Then Continue For
                Dim msg As String = IO.File.ReadAllText(f)
                If Not msg.Contains("Program Error") Then Continue For
                Dim body As String = Text.RegularExpressions.Regex.Split(msg, "\r?\n\r?\n", Text.RegularExpressions.RegexOptions.None)(1)
                If msg.Contains("Content-Transfer-Encoding: base64") Then body = Text.Encoding.UTF8.GetString(Convert.FromBase64String(body.Trim()))
                If body.Contains(mark) Then found = msg
            Next
            Threading.Thread.Sleep(200)
        End While
        Assert.NotNull(found)
        Assert.Contains("To: " & MySettings.Default.Incidencia_To, found)
    End Sub

    ''' <summary>Closing the main form keeps which navigation groups are open.</summary>
    <Fact>
    Public Sub TheNavigationGroupsStateIsSavedOnClosing()
        ProgramHarness.Start()
        Dim s As MySettings = MySettings.Default
        Dim previous() As Boolean = {s.ExpandNavBar1, s.ExpandNavBar2, s.ExpandNavBarWarnings}
        Try
            Using main As New Obrator.frmMenuPrincipal
                main.navBar1.Expanded = Not previous(0)
                main.navBar2.Expanded = Not previous(1)
                main.navBarLicense.Expanded = Not previous(2)
                ProgramHarness.Raise(main, "frmMenuPrincipal_FormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
            End Using
            s.Reload()
            Assert.Equal(Not previous(0), s.ExpandNavBar1)
            Assert.Equal(Not previous(1), s.ExpandNavBar2)
            Assert.Equal(Not previous(2), s.ExpandNavBarWarnings)
        Finally
            s.ExpandNavBar1 = previous(0)
            s.ExpandNavBar2 = previous(1)
            s.ExpandNavBarWarnings = previous(2)
            s.Save()
        End Try
    End Sub

End Class
