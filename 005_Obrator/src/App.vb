' App is a lazily created single instance that holds the database connection state, the signed-in
' user, licence flags and remembered form positions and sizes. Its constructor calls
' DefineConnections, which builds two matching connection descriptions from My.Settings, starts a
' database object for each, and has the shared UserInfo read itself through both. CloneConnection
' reuses the first connection of that user's database with other credentials to produce a separate
' UserInfo. Callers should go through GetInstance, because the first call is what opens the
' database.
#Region "Imports"
Imports DigitalData

#End Region
Public Class App
    Public Const AppId As String = "DPC"
    Public Const Name As String = "Obrator"

    ''' <summary>
    ''' The required version is fixed at 23; nothing in this class compares it with the database.
    ''' </summary>
    Public ReadOnly Property DatabaseVersionRequired() As Integer
        Get
            Return 23
        End Get
    End Property

    Public Const ENCRIPT_KEY As String = "YOUR_ENCRYPTION_KEY"

    ''' <summary>
    ''' No code in this class assigns this field after its initializer, so the property always
    ''' reports False.
    ''' </summary>
    Private m_Report_Internal_Galrivio As Boolean = False
    Public ReadOnly Property Report_Internal_Galrivio() As Boolean
        Get
            Return m_Report_Internal_Galrivio
        End Get
    End Property

#Region "Constructor y utilidades"

    ''' <summary>
    ''' The constructor is private, so instances come only from GetInstance. Any exception from
    ''' DefineConnections is dropped here, which leaves IsDBConnected False. The field initializer
    ''' of m_UserInfo runs before this body, so DefineConnections finds a UserInfo already created.
    ''' </summary>
    Private Sub New()
        Try
            Me.DefineConnections()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Holds the single instance that GetInstance creates on its first call and returns on every
    ''' later call.
    ''' </summary>
    Private Shared m_Instance As App

    ''' <summary>
    ''' The message joins three localized resource strings with the caller's detail, shown in
    ''' parentheses at the end. The box is critical and system modal.
    ''' </summary>
    Public Shared Sub DisplayConnectionErrorMessage(ByVal detalleError As String)
        MsgBox(My.Resources.ObratorLocal.base_Error1 & vbCrLf & vbCrLf & _
    My.Resources.ObratorLocal.base_Error2 & vbCrLf & _
    My.Resources.ObratorLocal.base_Error3 & vbCrLf & vbCrLf & _
    "(" & detalleError & ")", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
    End Sub

    ''' <summary>
    ''' The first call constructs App and so connects to the database. Later calls return that same
    ''' object without reconnecting.
    ''' </summary>
    Public Shared Function GetInstance() As App
        If m_Instance Is Nothing Then
            m_Instance = New App()
        End If
        Return m_Instance
    End Function

#End Region

#Region "Conecions"

    ''' <summary>
    ''' The method returns Nothing when the current user's database has no connections or when
    ''' DoRead reports failure. It does not change App.User; a successful read yields a new
    ''' UserInfo.
    ''' </summary>
    Public Function CloneConnection(ByVal userName As String, ByVal password As String) As DigitalData.UserInfo
        If (GetInstance.User.WorksDB.Connections.Count > 0) Then
            ' Only the first connection is used as the template. The two copies keep its server,
            ' port, type and flags and replace only the user id and password.
            Dim con1 As Ixtavex.DB.Connection = (GetInstance.User.WorksDB.Connections)(0)
            Dim c1 As New Ixtavex.DB.Connection
            c1.NameId = "Cx"
            c1.ConnectionType = con1.ConnectionType
            c1.DataBaseName = con1.DataBaseName
            c1.UseParameters = con1.UseParameters
            c1.Port = con1.Port
            c1.ServerName = con1.ServerName
            c1.SecuritySSPI = con1.SecuritySSPI
            c1.MultipleActiveResultSets = con1.MultipleActiveResultSets
            c1.UserId = userName
            c1.UserPassword = password

            Dim c2 As New Ixtavex.DB.Connection
            c2.NameId = "Cx2"
            c2.ConnectionType = con1.ConnectionType
            c2.DataBaseName = con1.DataBaseName
            c2.UseParameters = con1.UseParameters
            c2.Port = con1.Port
            c2.ServerName = con1.ServerName
            c2.SecuritySSPI = con1.SecuritySSPI
            c2.MultipleActiveResultSets = con1.MultipleActiveResultSets
            c2.UserId = userName
            c2.UserPassword = password

            ' Each description is started separately, so DoRead receives two distinct database
            ' objects, the same way DefineConnections calls it.
            Dim d1 As Ixtavex.DB.WorksDB = DigitalData.DigitalData.DoStartDB(c1)
            Dim d2 As Ixtavex.DB.WorksDB = DigitalData.DigitalData.DoStartDB(c2)
            Dim un2 As New DigitalData.UserInfo

            If (un2.DoRead(d1, d2, Ixtavex.Common.Idioma.eLanguage.spEs, "obrator")) Then

                Return un2

            End If

            Return Nothing

        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Only DefineConnections sets this flag, from the result of DoRead. It stays False when that
    ''' call throws or never runs.
    ''' </summary>
    Private m_IsDBConnected As Boolean = False
    Public ReadOnly Property IsDBConnected() As Boolean
        Get
            Return m_IsDBConnected
        End Get
    End Property

    ''' <summary>
    ''' The licence flags and the day count are plain stored values set from outside. This class
    ''' calculates none of them.
    ''' </summary>
    Private m_IsExpired As Boolean = False
    ''' <summary>
    ''' Indica si la base de datos ya expiró
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IsLicenceExpired() As Boolean
        Get
            Return m_IsExpired
        End Get
        Set(ByVal Value As Boolean)
            m_IsExpired = Value 'Metodo de asignacion
        End Set
    End Property

    Private m_IsExpiring As Boolean = False
    ''' <summary>
    ''' Indica si la base de datos está a punto de expirar
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IsLicenceExpiring() As Boolean
        Get
            Return m_IsExpiring
        End Get
        Set(ByVal Value As Boolean)
            m_IsExpiring = Value 'Metodo de asignacion
        End Set
    End Property

    Private m_daysExpiring As Integer = 0
    ''' <summary>
    ''' Indica cuantos dias faltan de licencia
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DaysToExpiration() As Integer
        Get
            Return m_daysExpiring
        End Get
        Set(ByVal Value As Integer)
            m_daysExpiring = Value 'Metodo de asignacion
        End Set
    End Property

    Public Sub DefineConnections()

        Dim c1 As New Ixtavex.DB.Connection
        c1.NameId = "C1"
        c1.ConnectionType = My.Settings.ConnectionType
        ' Access uses DatabaseName with parameters turned off. SQL Server OLE DB uses
        ' DatabaseNameSQL with MARS. SQL Server Native Client, Firebird ODBC and MySQL use
        ' DatabaseNameSQL with ServerPort.
        Select Case My.Settings.ConnectionType
            Case Ixtavex.DB.eConnectionType.MsAccess
                c1.DataBaseName = My.Settings.DatabaseName
                c1.UseParameters = False
            Case Ixtavex.DB.eConnectionType.MsSQLServerOLEDB
                c1.DataBaseName = My.Settings.DatabaseNameSQL
                c1.MultipleActiveResultSets = True
            Case Ixtavex.DB.eConnectionType.MsSQLServerNativeClient, Ixtavex.DB.eConnectionType.OdbcFirebird, Ixtavex.DB.eConnectionType.MySql
                c1.DataBaseName = My.Settings.DatabaseNameSQL
                c1.Port = My.Settings.ServerPort
        End Select
        c1.ServerName = My.Settings.ServerName
        c1.SecuritySSPI = My.Settings.IntegratedSecuritySSPI
        c1.UserId = My.Settings.UserId
        c1.UserPassword = My.Settings.UserPassword


        ' c2 is built the same way as c1, including the name "C1". The two differ only in being
        ' separate objects handed to DoStartDB.
        Dim c2 As New Ixtavex.DB.Connection
        c2.NameId = "C1"
        c2.ConnectionType = My.Settings.ConnectionType
        Select Case My.Settings.ConnectionType
            Case Ixtavex.DB.eConnectionType.MsAccess
                c2.DataBaseName = My.Settings.DatabaseName
                c2.UseParameters = False
            Case Ixtavex.DB.eConnectionType.MsSQLServerOLEDB
                c2.DataBaseName = My.Settings.DatabaseNameSQL
                c2.MultipleActiveResultSets = True
            Case Ixtavex.DB.eConnectionType.MsSQLServerNativeClient, Ixtavex.DB.eConnectionType.OdbcFirebird, Ixtavex.DB.eConnectionType.MySql
                c2.DataBaseName = My.Settings.DatabaseNameSQL
                c2.Port = My.Settings.ServerPort
        End Select
        c2.ServerName = My.Settings.ServerName
        c2.SecuritySSPI = My.Settings.IntegratedSecuritySSPI
        c2.UserId = My.Settings.UserId
        c2.UserPassword = My.Settings.UserPassword

        Dim d1 As Ixtavex.DB.WorksDB = DigitalData.DigitalData.DoStartDB(c1)
        Dim d2 As Ixtavex.DB.WorksDB = DigitalData.DigitalData.DoStartDB(c2)


        ' When debugging is on, both database objects write to the same file name from settings.
        ' When it is off, both get an empty name.
        If My.Settings.DebugDatabaseConnection Then
            d1.DebugFileName = My.Settings.DebugDatabaseFileName
        Else
            d1.DebugFileName = String.Empty
        End If

        If My.Settings.DebugDatabaseConnection Then
            d2.DebugFileName = My.Settings.DebugDatabaseFileName
        Else
            d2.DebugFileName = String.Empty
        End If

        ' On an exception the flag is reset and the exception is rethrown. The constructor
        ' swallows it, but a direct call to DefineConnections passes it on to the caller. Clearing
        ' d1 affects only the local variable.
        Try
            m_IsDBConnected = m_UserInfo.DoRead(d1, d2, Ixtavex.Common.Idioma.eLanguage.spEs, "obrator")
        Catch ex As Exception
            m_IsDBConnected = False
            d1 = Nothing
            Throw
        End Try

    End Sub


#End Region


#Region "Tamaños en ultima posicion de los formularios"

    ''' <summary>
    ''' These positions and sizes are only stored here for forms to read back later. Nothing in this
    ''' class saves or loads them.
    ''' </summary>
    Private m_FormStartPoint As Point
    Public Property StartPoint() As Point
        Get
            Return Me.m_FormStartPoint
        End Get
        Set(ByVal Value As Point)
            Me.m_FormStartPoint = Value 'Metodo de asignacion
        End Set
    End Property

    Private m_FormStartPointB As Point
    Public Property StartPointB() As Point
        Get
            Return Me.m_FormStartPointB
        End Get
        Set(ByVal Value As Point)
            Me.m_FormStartPointB = Value 'Metodo de asignacion
        End Set
    End Property

    Private m_FormWidth As Integer
    Public Property FormWidth() As Integer
        Get
            Return Me.m_FormWidth
        End Get
        Set(ByVal Value As Integer)
            Me.m_FormWidth = Value 'Metodo de asignacion
        End Set
    End Property

    Private m_FormHeigth As Integer
    Public Property FormHeigth() As Integer
        Get
            Return Me.m_FormHeigth
        End Get
        Set(ByVal Value As Integer)
            Me.m_FormHeigth = Value 'Metodo de asignacion
        End Set
    End Property

#End Region

#Region "Expiracion"

#End Region

#Region "Authentication"

    ''' <summary>
    ''' User returns the same object that DefineConnections filled through DoRead. It is never
    ''' Nothing, because its field initializer always creates it.
    ''' </summary>
    Public ReadOnly Property User() As UserInfo
        Get
            Return Me.m_UserInfo
        End Get
    End Property

    Private m_UserInfo As New UserInfo
#End Region

End Class
