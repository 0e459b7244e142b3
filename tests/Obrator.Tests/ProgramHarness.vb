Imports System.Reflection
Imports MySql.Data.MySqlClient

''' <summary>
''' Brings the program up as its start does, from behind the licence check: a database of its own
''' on the shared MariaDB (localhost:3306), loaded with the base schema and upgraded by the
''' program's Migration to the version it requires; the settings point at it; App connects and
''' DigitalData.Engine runs on the program's own Config. One database serves the whole test run.
''' </summary>
Public Module ProgramHarness

    Public ReadOnly DbName As String = "obrator_t_prog_" & Guid.NewGuid.ToString("N").Substring(0, 12)
    Private m_Started As Boolean = False

    ''' <summary>The repository's root folder (the one holding Obrator.sln).</summary>
    Public Function RepoRoot() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.File.Exists(IO.Path.Combine(dir, "Obrator.sln"))
            dir = IO.Path.GetDirectoryName(dir.TrimEnd(IO.Path.DirectorySeparatorChar))
        End While
        Return dir
    End Function

    Public Sub Start()
        ' The program's culture for every test (a test may have left another: the program's start sets it from the settings' language).
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        Threading.Thread.CurrentThread.CurrentUICulture = Threading.Thread.CurrentThread.CurrentCulture
        ' The settings point at the run's database on every test (a test may have reloaded them from the file).
        Dim s As Obrator.My.MySettings = Obrator.My.MySettings.Default
        s.DatabaseNameSQL = DbName
        Dim work As String = IO.Path.Combine(IO.Path.GetTempPath(), DbName)
        s.path_XOF = IO.Path.Combine(work, "xof")
        s.path_VEH = IO.Path.Combine(work, "veh")
        If m_Started Then Return
        m_Started = True

        CreateDatabase(DbName)
        AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf DropDatabase
        AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf DropDatabase
        ' The web service keeps one copy of this machine's settings, which ./start.sh restores:
        ' tests that send theirs give it back what it had when the run ends.
        Try
            m_Service = Activator.CreateInstance(GetType(Obrator.App).Assembly.GetType("Obrator.net.cyteza.dt.DTService"))
            m_ServiceCopy = CStr(m_Service.GetSettingsContent(Ixtavex.Security.HardwareID.GetComputerID("DPC")))
            AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf RestoreServiceCopy
        Catch
            m_Service = Nothing
        End Try

        Dim app As Obrator.App = Obrator.App.GetInstance()
        If Not app.IsDBConnected Then Throw New InvalidOperationException("The program did not connect to " & DbName)
        Dim mig As New Global.DigitalData.Migration(app.User, mig_Current(app), app.DatabaseVersionRequired)
        If Not mig.ChangeDatabaseVersion() Then Throw New InvalidOperationException("Migration failed")
        Global.DigitalData.Engine.Inicialize(New Obrator.Config)
        Dialogs.Watch()
    End Sub

    Private m_Service As Object
    Private m_ServiceCopy As String

    Private Sub RestoreServiceCopy(ByVal sender As Object, ByVal e As EventArgs)
        Try
            m_Service.UpdateSettings(Ixtavex.Security.HardwareID.GetComputerID("DPC"), If(m_ServiceCopy, ""))
        Catch
        End Try
    End Sub

    Private Function mig_Current(ByVal app As Obrator.App) As Integer
        Return New Global.DigitalData.Migration(app.User).CurrentDatabaseVersion()
    End Function

    Private Sub DropDatabase(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DropDatabase(DbName)
        Catch
        End Try
    End Sub

    ''' <summary>A new database of that name with the program's base schema (version 1).</summary>
    Public Sub CreateDatabase(ByVal name As String)
        Using cn As New MySqlConnection("Server=localhost;Port=3306;Uid=obrator;Pwd=obrator;SslMode=None")
            cn.Open()
            Using cmd As New MySqlCommand("DROP DATABASE IF EXISTS " & name & "; CREATE DATABASE " & name, cn)
                cmd.ExecuteNonQuery()
            End Using
            cn.ChangeDatabase(name)
            Dim schema As String = IO.File.ReadAllText(IO.Path.Combine(RepoRoot(), "001_DigitalData", "src", "Database", "obrator-base-v1.sql"))
            Call New MySqlScript(cn, schema).Execute()
        End Using
    End Sub

    Public Sub DropDatabase(ByVal name As String)
        Using cn As New MySqlConnection("Server=localhost;Port=3306;Uid=obrator;Pwd=obrator;SslMode=None")
            cn.Open()
            Using cmd As New MySqlCommand("DROP DATABASE IF EXISTS " & name, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>A value read from the program's database, the values given as @p0, @p1...</summary>
    Public Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Using cn As New MySqlConnection("Server=localhost;Port=3306;Uid=obrator;Pwd=obrator;SslMode=None;Database=" & DbName)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Lets the forms paint and run their timers for a while.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 50)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    ''' <summary>Calls a form's private event handler (a button's Click, say) as the control would.</summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String, Optional ByVal args As EventArgs = Nothing)
        Dim m As MethodInfo = target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If m Is Nothing Then Throw New MissingMethodException(target.GetType().Name, handler)
        Try
            m.Invoke(target, New Object() {target, If(args, EventArgs.Empty)})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>A form's private field (a control the designer declares, say).</summary>
    Public Function Field(Of T)(ByVal target As Object, ByVal name As String) As T
        Dim ty As Type = target.GetType()
        While ty IsNot Nothing
            Dim f As FieldInfo = ty.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return CType(f.GetValue(target), T)
            Dim p As PropertyInfo = ty.GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 Then Return CType(p.GetValue(target, Nothing), T)
            ty = ty.BaseType
        End While
        Throw New MissingFieldException(target.GetType().Name, name)
    End Function

    ''' <summary>
    ''' Closes, as the user would, a dialog other than the form under test that shows while the timer
    ''' runs (message boxes are left to Dialogs).
    ''' </summary>
    Public Function DialogCloser(ByVal underTest As Func(Of Form)) As Timer
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f IsNot underTest() AndAlso f.Modal AndAlso f.Visible AndAlso f.GetType().Name <> "MessageBoxForm" Then f.DialogResult = DialogResult.Cancel
                                    Next
                                End Sub
        closer.Start()
        Return closer
    End Function

End Module

''' <summary>
''' Answers the program's message boxes while a test runs: a UI timer closes each one as soon as
''' it shows, with the next answer queued by the test (OK or Yes when none), and keeps its text.
''' </summary>
Public Class Dialogs

    Public Shared ReadOnly Texts As New List(Of String)
    Public Shared ReadOnly Answers As New Queue(Of DialogResult)
    Private Shared WithEvents m_Timer As Timer

    Public Shared Sub Watch()
        If m_Timer IsNot Nothing Then Return
        m_Timer = New Timer With {.Interval = 50}
        m_Timer.Start()
    End Sub

    Public Shared Sub Clear()
        Texts.Clear()
        Answers.Clear()
    End Sub

    Private Shared Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            Texts.Add(CStr(text.GetValue(f)))
            Dim buttons As MessageBoxButtons = CType(f.GetType().GetField("msgbox_buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), MessageBoxButtons)
            Dim answer As DialogResult = If(Answers.Count > 0, Answers.Dequeue(), _
                If(buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK))
            f.DialogResult = answer
        Next
    End Sub

End Class
