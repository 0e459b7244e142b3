Imports System.Configuration
Imports System.Reflection

''' <summary>
''' Helpers for the administration jobs: answers the program's own modal forms (a password prompt,
''' a file picker, a form opened by a menu gate) as a user would, keeps the settings of the test
''' run as they were, and finds the mails the SMTP sink on localhost kept.
''' </summary>
Friend Module AdminHarness

    Private ReadOnly m_Pending As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private m_Timer As Timer

    ''' <summary>Runs the action once on the next form of type T that shows (a modal one too).</summary>
    Public Sub WhenShown(Of T As Form)(ByVal act As Action(Of T))
        m_Pending.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f As Form) act(CType(f, T))))
        If m_Timer Is Nothing Then
            m_Timer = New Timer With {.Interval = 50}
            AddHandler m_Timer.Tick, AddressOf Tick
            m_Timer.Start()
        End If
    End Sub

    Public ReadOnly Property PendingCount() As Integer
        Get
            Return m_Pending.Count
        End Get
    End Property

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        If m_Pending.Count = 0 Then Return
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse m_Pending.Count = 0 Then Continue For
            Dim item As KeyValuePair(Of Type, Action(Of Form)) = m_Pending(0)
            If Not item.Key.IsInstanceOfType(f) Then Continue For
            m_Pending.RemoveAt(0)
            item.Value.Invoke(f)
        Next
    End Sub

    ''' <summary>Drops the answers queued for forms that did not show.</summary>
    Public Sub ForgetPending()
        m_Pending.Clear()
    End Sub

    ''' <summary>Gives an SMS customer credit through the SMS gateway stand-in's own SetCredit (a test's call).</summary>
    Public Sub SetSmsCredit(ByVal user As String, ByVal credit As Integer)
        Dim body As String = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
            "<SetCredit xmlns=""http://tempuri.org/""><user>" & System.Security.SecurityElement.Escape(user) & "</user><credit>" & credit & "</credit></SetCredit></soap:Body></soap:Envelope>"
        Using wc As New System.Net.WebClient
            wc.Headers.Add("Content-Type", "text/xml; charset=utf-8")
            wc.Headers.Add("SOAPAction", """http://tempuri.org/SetCredit""")
            Dim answer As String = wc.UploadString("http://localhost:49840/kProxy.asmx", body)
            If Not answer.Contains(">ok<") Then Throw New InvalidOperationException(answer)
        End Using
    End Sub

    ''' <summary>Closes a modal form as its Cancel would.</summary>
    Public Sub CloseForm(ByVal f As Form)
        f.DialogResult = DialogResult.Cancel
        f.Close()
    End Sub

    ''' <summary>Answers the file dialog a form holds with the files given, as a user picking them would.</summary>
    Public Sub PickFiles(ByVal dialog As FileDialog, ByVal ParamArray files As String())
        ' Mono's dialog otherwise opens the folder it remembers from an earlier run, and hangs when that folder is gone.
        dialog.InitialDirectory = IO.Path.GetDirectoryName(files(0))
        Dim ask As New Timer With {.Interval = 50}
        AddHandler ask.Tick,
            Sub()
                Dim form As Form = TryCast(dialog.GetType().BaseType.GetField("form", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog), Form)
                If form Is Nothing OrElse Not form.Visible Then Return
                ask.Stop()
                Dim fd As Type = GetType(FileDialog)
                Dim combo As Control = CType(fd.GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog), Control)
                Dim open As Button = CType(fd.GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog), Button)
                combo.Text = String.Join(" ", files.Select(Function(p) """" & p & """"))
                open.PerformClick()
            End Sub
        ask.Start()
    End Sub

    ''' <summary>The mails the SMTP sink kept since the moment given, as text.</summary>
    Public Function MailsSince(ByVal since As Date) As List(Of String)
        Dim dir As String = IO.Path.Combine(If(Environment.GetEnvironmentVariable("OBRATOR_DATA"), IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".obrator")), "mail")
        Dim result As New List(Of String)
        If Not IO.Directory.Exists(dir) Then Return result
        For Each f As String In IO.Directory.GetFiles(dir, "*.eml")
            If IO.File.GetLastWriteTime(f) >= since.AddSeconds(-1) Then result.Add(IO.File.ReadAllText(f))
        Next
        Return result
    End Function

    ''' <summary>Waits (pumping) until the condition holds or the time is up.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 10000) As Boolean
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < until
            If condition() Then Return True
            ProgramHarness.Pump(50)
        End While
        Return condition()
    End Function

    ''' <summary>
    ''' The screen the main menu leaves for the other forms (App.StartPointB, FormWidth, FormHeigth), as its
    ''' setStartPoint works it out once maximised on a 1280x1024 display.
    ''' </summary>
    Public Sub MenuScreen()
        If Obrator.App.GetInstance.FormWidth > 0 Then Return
        Dim menu As Obrator.frmMenuPrincipal = Obrator.My.MyProject.Forms.frmMenuPrincipal
        menu.Bounds = New Drawing.Rectangle(0, 0, 1280, 1000)
        Dim m As MethodInfo = GetType(Obrator.frmMenuPrincipal).GetMethod("setStartPoint", BindingFlags.Instance Or BindingFlags.NonPublic)
        m.Invoke(menu, Nothing)
    End Sub

    Public Function Unique(ByVal prefix As String) As String
        Return prefix & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

End Module

''' <summary>
''' Keeps the user's settings of the test run as they were: the values in memory and the
''' user.config files the run's settings provider writes, put back on Dispose.
''' </summary>
Friend Class SettingsGuard
    Implements IDisposable

    Private ReadOnly m_Values As New Dictionary(Of String, Object)
    Private ReadOnly m_Files As New Dictionary(Of String, Byte())
    Private ReadOnly m_Root As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))

    Public Sub New()
        Dim s As Obrator.My.MySettings = Obrator.My.MySettings.Default
        For Each p As SettingsProperty In s.Properties
            m_Values(p.Name) = s(p.Name)
        Next
        For Each f As String In RunFiles()
            m_Files(f) = IO.File.ReadAllBytes(f)
        Next
    End Sub

    Private Function RunFiles() As List(Of String)
        Dim result As New List(Of String)
        If Not IO.Directory.Exists(m_Root) Then Return result
        For Each d As String In IO.Directory.GetDirectories(m_Root)
            For Each f As String In IO.Directory.GetFiles(d, "user.config", IO.SearchOption.AllDirectories)
                If f.Contains(IO.Path.DirectorySeparatorChar & "Obrator.Tests_") Then result.Add(f)
            Next
        Next
        Return result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim s As Obrator.My.MySettings = Obrator.My.MySettings.Default
        For Each p As SettingsProperty In s.Properties
            If p.Attributes.ContainsKey(GetType(UserScopedSettingAttribute)) Then s(p.Name) = m_Values(p.Name)
        Next
        For Each f As String In RunFiles()
            If Not m_Files.ContainsKey(f) Then IO.File.Delete(f)
        Next
        For Each kv As KeyValuePair(Of String, Byte()) In m_Files
            IO.File.WriteAllBytes(kv.Key, kv.Value)
        Next
    End Sub

End Class
