Imports MySql.Data.MySqlClient

''' <summary>
''' The database the program's App connects to in these tests: one of their own on the shared
''' MariaDB (obrator_t_program_...), made on first use from the base schema, named in the settings
''' (in memory) before App first connects, opened as MyApplication starts the engine, and brought
''' to the version the program needs as DatabaseMigration does. Dropped when the tests end.
''' </summary>
Friend NotInheritable Class ProgramDb

    Private Const Admin As String = "Server=127.0.0.1;Port=3306;Uid=obrator;Pwd=obrator;SslMode=None"
    Private Shared ReadOnly m_Name As New Lazy(Of String)(AddressOf Create)

    Private Sub New()
    End Sub

    ''' <summary>The connected user of App, on the tests' database.</summary>
    Public Shared ReadOnly Property User As Global.DigitalData.UserInfo
        Get
            Dim name As String = m_Name.Value
            Return App.GetInstance().User
        End Get
    End Property

    Private Shared Function Create() As String
        Dim name As String = "obrator_t_program_" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Dim schema As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "obrator-base-v1.sql")
        Exec("CREATE DATABASE " & name)
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub(s, e) Exec("DROP DATABASE IF EXISTS " & name)
        Exec("USE " & name & ";" & IO.File.ReadAllText(schema))
        Global.Obrator.My.MySettings.Default.DatabaseNameSQL = name
        Global.DigitalData.Engine.Inicialize(New Global.Obrator.Config)
        Assert.True(App.GetInstance().IsDBConnected)
        Dim current As Integer = New Global.DigitalData.Migration(App.GetInstance().User).CurrentDatabaseVersion()
        Assert.True(New Global.DigitalData.Migration(App.GetInstance().User, current, App.GetInstance().DatabaseVersionRequired).ChangeDatabaseVersion())
        Return name
    End Function

    ''' <summary>Runs SQL on the tests' database directly (to look at what the program wrote).</summary>
    Public Shared Function Scalar(ByVal sql As String) As Object
        Using cn As New MySqlConnection(Admin & ";Database=" & m_Name.Value)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Shared Sub Exec(ByVal sql As String)
        Using cn As New MySqlConnection(Admin)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
