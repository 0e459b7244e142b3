''' <summary>
''' Gives the IBackUp that copies the configured database: a SQL Server database by the
''' server's own BACKUP command, or an Access database file by a copy.
''' </summary>
Public Class FactoriaBKP

    ''' <summary>
    ''' The overload is chosen by its arguments: a server and a database give a SQL Server backup,
    ''' and a single file gives an Access copy. Login, Password and Autentificacio are set on the
    ''' result before MakeBackup.
    ''' </summary>
    Public Function getBackUp(ByVal serverName As String, ByVal databaseName As String, ByVal pathBackup As String) As IBackUp
        Return New BackUpSQLServer(serverName, databaseName, pathBackup)
    End Function

    Public Function getBackUp(ByVal databaseFile As String, ByVal pathBackup As String) As IBackUp
        Return New BackUpAccess(databaseFile, pathBackup)
    End Function

End Class

''' <summary>Common part of the backups: credentials, destination folder and the last error.</summary>
Public MustInherit Class BackUpBase
    Implements IBackUp

    Protected m_Login As String = String.Empty
    Protected m_Password As String = String.Empty
    ''' <summary>
    ''' With Windows authentication, the default, Login and Password are ignored; only the SQL
    ''' Server backup uses them at all.
    ''' </summary>
    Protected m_Autentificacio As Common.MSSQLAuthentificationType = Common.MSSQLAuthentificationType.Windows
    Protected m_PathToBakup As String
    ''' <summary>
    ''' Both stay 0 and empty until Failed sets them.
    ''' </summary>
    Protected m_nError As Integer
    Protected m_sError As String = String.Empty

    Public Property Login() As String Implements IBackUp.Login
        Get
            Return m_Login
        End Get
        Set(ByVal value As String)
            m_Login = value
        End Set
    End Property

    Public Property Password() As String Implements IBackUp.Password
        Get
            Return m_Password
        End Get
        Set(ByVal value As String)
            m_Password = value
        End Set
    End Property

    Public Property Autentificacio() As Common.MSSQLAuthentificationType Implements IBackUp.Autentificacio
        Get
            Return m_Autentificacio
        End Get
        Set(ByVal value As Common.MSSQLAuthentificationType)
            m_Autentificacio = value
        End Set
    End Property

    Public ReadOnly Property PathToBakup() As String Implements IBackUp.PathToBakup
        Get
            Return m_PathToBakup
        End Get
    End Property

    Public MustOverride ReadOnly Property BddType() As Ixtavex.DB.eConnectionType Implements IBackUp.BddType

    Public ReadOnly Property nError() As Integer Implements IBackUp.nError
        Get
            Return m_nError
        End Get
    End Property

    Public ReadOnly Property sError() As String Implements IBackUp.sError
        Get
            Return m_sError
        End Get
    End Property

    Public MustOverride Function MakeBackup() As Boolean Implements IBackUp.MakeBackup

    ''' <summary>Name of the copy: the database name and the moment, in the destination folder.</summary>
    Protected Function BackupFileName(ByVal name As String, ByVal extension As String) As String
        ' Example: name "Flota" with ".bak" gives Flota_yyyyMMdd_HHmmss.bak in the destination
        ' folder, stamped to the second. Two backups of the same database in the same second get
        ' the same name.
        Return System.IO.Path.Combine(m_PathToBakup, name & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & extension)
    End Function

    Protected Function Failed(ByVal ex As Exception) As Boolean
        ' -1 marks any failure, and the message is kept for display. Returning False lets each
        ' Catch end with Return Failed(ex).
        m_nError = -1
        m_sError = ex.Message
        Return False
    End Function

End Class

Public Class BackUpSQLServer
    Inherits BackUpBase

    Private m_Server As String
    Private m_Database As String

    Public Sub New(ByVal serverName As String, ByVal databaseName As String, ByVal pathBackup As String)
        m_Server = serverName
        m_Database = databaseName
        m_PathToBakup = pathBackup
    End Sub

    Public Overrides ReadOnly Property BddType() As Ixtavex.DB.eConnectionType
        Get
            Return Ixtavex.DB.eConnectionType.SQLServer2005
        End Get
    End Property

    Public Overrides Function MakeBackup() As Boolean
        Dim cs As New System.Data.SqlClient.SqlConnectionStringBuilder
        cs.DataSource = m_Server
        ' The connection goes to master, not to the database being backed up. BACKUP runs on the
        ' server, so the destination path is resolved on the server's disk.
        cs.InitialCatalog = "master"
        If m_Autentificacio = Common.MSSQLAuthentificationType.Windows Then
            cs.IntegratedSecurity = True
        Else
            cs.UserID = m_Login
            cs.Password = m_Password
        End If
        Try
            Using cn As New System.Data.SqlClient.SqlConnection(cs.ConnectionString)
                cn.Open()
                ' A database name cannot be a parameter, so it is bracketed with any "]" doubled;
                ' the file path is passed as a parameter. WITH INIT overwrites any backup sets
                ' already in that file.
                Using cmd As New System.Data.SqlClient.SqlCommand("BACKUP DATABASE [" & m_Database.Replace("]", "]]") & "] TO DISK = @file WITH INIT", cn)
                    cmd.Parameters.AddWithValue("@file", BackupFileName(m_Database, ".bak"))
                    ' 0 removes the command time limit, so a long backup is not cut off.
                    cmd.CommandTimeout = 0
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return True
        Catch ex As Exception
            Return Failed(ex)
        End Try
    End Function

End Class

Public Class BackUpAccess
    Inherits BackUpBase

    Private m_DatabaseFile As String

    Public Sub New(ByVal databaseFile As String, ByVal pathBackup As String)
        m_DatabaseFile = databaseFile
        m_PathToBakup = pathBackup
    End Sub

    Public Overrides ReadOnly Property BddType() As Ixtavex.DB.eConnectionType
        Get
            Return Ixtavex.DB.eConnectionType.MSAccess
        End Get
    End Property

    Public Overrides Function MakeBackup() As Boolean
        Try
            ' The copy keeps the database file's own extension. File.Copy without overwrite throws
            ' if the target exists, and Failed records that error.
            System.IO.File.Copy(m_DatabaseFile, BackupFileName(System.IO.Path.GetFileNameWithoutExtension(m_DatabaseFile), System.IO.Path.GetExtension(m_DatabaseFile)))
            Return True
        Catch ex As Exception
            Return Failed(ex)
        End Try
    End Function

End Class
