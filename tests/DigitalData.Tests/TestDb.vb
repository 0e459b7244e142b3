Imports MySql.Data.MySqlClient

''' <summary>
''' A database of its own on the shared MariaDB (localhost:3306, obrator/obrator): created empty,
''' loaded with the base schema (version 1), opened as the program opens it (DoStartDB and
''' UserInfo.DoRead as 'obrator'), and, unless asked not to, upgraded by Migration to version 23.
''' Engine is initialised with a TestConfig whose file folders are a fresh temporary folder.
''' Dispose drops the database and the folder.
''' </summary>
Public Class TestDb
    Implements IDisposable

    Public Const LastVersion As Integer = 23
    Private Const Admin As String = "Server=localhost;Port=3306;Uid=obrator;Pwd=obrator;SslMode=None"

    Public ReadOnly Name As String
    Public ReadOnly Folder As String
    Public ReadOnly User As Global.DigitalData.UserInfo
    Public ReadOnly Config As TestConfig

    Public Sub New(Optional migrate As Boolean = True)
        Name = "obrator_t_data_" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), Name)
        IO.Directory.CreateDirectory(Folder)
        Exec("CREATE DATABASE " & Name)
        Exec("USE " & Name & ";" & IO.File.ReadAllText(SchemaFile()))

        User = New Global.DigitalData.UserInfo
        Config = New TestConfig
        Config.User = User
        Config.PathXofDir = IO.Path.Combine(Folder, "xof")
        Config.PathVehDir = IO.Path.Combine(Folder, "veh")
        Global.DigitalData.Engine.Inicialize(Config)
        Global.DigitalData.Engine.ClearCache()
        Assert.True(User.DoRead(Global.DigitalData.DigitalData.DoStartDB(NewConnection()),
                                Global.DigitalData.DigitalData.DoStartDB(NewConnection()),
                                Ixtavex.Common.Idioma.eLanguage.Castellano, "obrator"))
        If migrate Then
            Assert.True(New Global.DigitalData.Migration(User, 1, LastVersion).ChangeDatabaseVersion())
        End If
    End Sub

    Public Function NewConnection() As Ixtavex.DB.Connection
        Dim c As New Ixtavex.DB.Connection
        c.NameId = "C1"
        c.ConnectionType = Ixtavex.DB.eConnectionType.MySQL50
        c.ServerName = "localhost"
        c.Port = 3306
        c.UserId = "obrator"
        c.UserPassword = "obrator"
        c.DataBaseName = Name
        c.UseParameters = True
        Return c
    End Function

    Private Shared Function SchemaFile() As String
        Dim f As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "obrator-base-v1.sql")
        If IO.File.Exists(f) Then Return f
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "001_DigitalData", "src", "Database", "obrator-base-v1.sql")
    End Function

    ''' <summary>Runs SQL on the test's database directly (to look at what the code wrote).</summary>
    Public Function Scalar(sql As String, Optional p As Object = Nothing) As Object
        Using cn As New MySqlConnection(Admin & ";Database=" & Name)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                If p IsNot Nothing Then cmd.Parameters.AddWithValue("@p", p)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Function Count(table As String, Optional where As String = "1=1", Optional p As Object = Nothing) As Integer
        Return CInt(Scalar("SELECT COUNT(*) FROM " & table & " WHERE " & where, p))
    End Function

    Private Shared Sub Exec(sql As String)
        Using cn As New MySqlConnection(Admin)
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            User.WorksDB.CloseAllConnections()
            User.WorksDBBackground.CloseAllConnections()
        Catch
        End Try
        Global.DigitalData.Engine.ClearCache()
        Exec("DROP DATABASE IF EXISTS " & Name)
        Try
            IO.Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
