' Opens and closes the provider connection and builds its connection string. GetConnectionString
' returns the explicit ConnectionString when one is set. Otherwise it assembles the string from
' server, database, user and flags in the format of the configured system. Open requests the
' password in clear, while other callers can pass False to get it masked. m_NumberBucleOpen keeps
' the value given to the last successful Open, and Close resets it to -1.
Partial Public Class Connection

    ''  - Open -

    Private m_NumberBucleOpen As Integer = -1

    Friend Sub Open(ByVal nBucleOpen As Integer)
        Dim sConnString As String

        ' Asks for the clear password, because the provider needs the real value.
        sConnString = GetConnectionString(True)
        ' With no explicit string and no configured system the string is empty. Open then returns
        ' without creating a connection and leaves m_NumberBucleOpen unchanged.
        If sConnString.Length = 0 Then Exit Sub

        Select Case m_ConnectionSystem
            Case eConnectionSystem.SQL
                m_ConnDB = New SqlClient.SqlConnection(sConnString)
            Case eConnectionSystem.OleDB
                m_ConnDB = New OleDb.OleDbConnection(sConnString)
            Case eConnectionSystem.MySQL
                m_ConnDB = New MySql.Data.MySqlClient.MySqlConnection(sConnString)
            Case eConnectionSystem.ODBC
                m_ConnDB = New Odbc.OdbcConnection(sConnString)
            Case Else
                Exit Sub
        End Select

        ' If opening throws, m_NumberBucleOpen keeps its old value, although m_ConnDB already
        ' holds the new, unopened object.
        m_ConnDB.Open()
        m_NumberBucleOpen = nBucleOpen

    End Sub

    ''  - Close -

    Friend Sub Close()
        ' Requires a connection created by Open, because m_ConnDB is used without a Nothing check.
        Me.m_NumberBucleOpen = -1
        m_ConnDB.Close()
        m_ConnDB = Nothing
    End Sub

    ''  - NumberBucleOpen -

    Friend ReadOnly Property NumberBucleOpen() As Integer
        Get
            Return Me.m_NumberBucleOpen
        End Get
    End Property

    ''  - GetConnectionString -

    Friend Function GetConnectionString(ByVal bVisiblePWD As Boolean) As String
        Dim sResp As String

        ' An explicit connection string overrides every individual setting and is returned as
        ' stored, so bVisiblePWD has no effect on it.
        If m_ConnectionString.Length > 0 Then
            sResp = m_ConnectionString
        Else
            Select Case m_ConnectionSystem
                Case eConnectionSystem.SQL
                    sResp = pGetStrConn_SQL(bVisiblePWD)
                Case eConnectionSystem.OleDB
                    sResp = pGetStrConn_OleDB(bVisiblePWD)
                Case eConnectionSystem.MySQL
                    sResp = pGetStrConn_MySQL(bVisiblePWD)
                Case eConnectionSystem.ODBC
                    sResp = pGetStrConn_ODBC(bVisiblePWD)
                Case Else
                    sResp = String.Empty
            End Select

        End If

        Return sResp

    End Function

    ''  - GetStrConn_SQL

    Private Function pGetStrConn_SQL(ByVal bVisiblePWD As Boolean) As String
        Dim sRSP As String

        ' Example: server "srv", database "db", user "u", a password and SSPI on give "Data
        ' Source=srv;Initial Catalog=db;User ID=u;Password=...;Integrated Security=SSPI;".
        sRSP = ("Data Source=" & m_ServerName & ";")
        sRSP &= ("Initial Catalog=" & m_DataBaseName & ";")

        If m_UserId.Length > 0 Then
            sRSP &= ("User ID=" & m_UserId & ";")
        End If

        If m_UserPassword.Length > 0 Then
            sRSP &= ("Password=" & Me.pGetPasswordInternal(bVisiblePWD) & ";")
        End If

        If m_SecuritySSPI Then sRSP &= ("Integrated Security=SSPI;")
        If m_MultipleActiveResultSets Then sRSP &= ("MultipleActiveResultSets=True;")

        Return sRSP

    End Function

    ''  - GetStrConn_OleDB -

    Private Function pGetStrConn_OleDB(ByVal bVisiblePWD As Boolean) As String
        Dim sRSP As String

        sRSP = ("Provider=" & m_ProviderStr & ";")
        sRSP &= "Persist Security Info=False;"

        ' Access opens a file, so the database name becomes the data source. PasswordMDB is the
        ' only password used and is inserted as stored, whatever bVisiblePWD says. Other OLE DB
        ' types use server, catalog, user and password.
        If m_ConnectionType = eConnectionType.MsAcces Then
            sRSP &= "Data Source=" & m_DataBaseName & ";"
            If m_PasswordMDB.Length > 0 Then
                sRSP &= ("Jet OLEDB:Database Password=" & m_PasswordMDB & ";")
            End If
        Else
            sRSP &= "Data Source=" & m_ServerName & ";"
            sRSP &= "Initial Catalog=" & m_DataBaseName & ";"

            If m_UserId.Length > 0 Then
                sRSP &= ("User ID=" & m_UserId & ";")
            End If

            If m_UserPassword.Length > 0 Then
                sRSP &= ("Password=" & Me.pGetPasswordInternal(bVisiblePWD) & ";")
            End If
        End If

        Return sRSP

    End Function

    ''  - GetStrConn_MySQL -

    Private Function pGetStrConn_MySQL(ByVal bVisiblePWD As Boolean) As String
        Dim sRSP As String

        sRSP = "SERVER=" & m_ServerName & ";"
        sRSP &= "DATABASE=" & m_DataBaseName & ";"

        If m_UserId.Length > 0 Then
            sRSP &= "UID=" & m_UserId & ";"
        End If

        If m_UserPassword.Length > 0 Then
            sRSP &= "PWD=" & Me.pGetPasswordInternal(bVisiblePWD) & ";"
        End If

        ' Example: 3307 adds "PORT=3307;", while 0 or 3306 add nothing.
        If m_PortNumber > 0 AndAlso m_PortNumber <> fPortMySQL_Default Then _
            sRSP &= "PORT=" & m_PortNumber & ";"

        ' Only the MySQL8 type adds the utf8 character set.
        If Me.m_ConnectionMySQL8 Then
            sRSP &= "Persist Security Info=False;CharSet=utf8;"
        Else
            sRSP &= "Persist Security Info=False;"
        End If

        Return sRSP

    End Function

    ''  - GetStrConn_ODBC -

    Private Function pGetStrConn_ODBC(ByVal bVisiblePWD As Boolean) As String
        Dim sRSP As String

        ' The driver name comes from m_ProviderStr in braces. "OPTION=3" closes the string without
        ' a trailing semicolon.
        sRSP = "DRIVER={" & m_ProviderStr & "};"
        sRSP &= "SERVER=" & m_ServerName & ";"
        sRSP &= "DATABASE=" & m_DataBaseName & ";"

        If m_UserId.Length > 0 Then
            sRSP &= "USER=" & m_UserId & ";"
        End If

        If m_UserPassword.Length > 0 Then
            sRSP &= "PASSWORD=" & Me.pGetPasswordInternal(bVisiblePWD) & ";"
        End If

        If m_PortNumber > 0 AndAlso m_PortNumber <> fPortMySQL_Default Then _
            sRSP &= "PORT=" & m_PortNumber & ";"

        sRSP &= "OPTION=3"

        Return sRSP

    End Function

    ''' <summary>
    ''' When the stored password is the "$PWD$" marker, two fixed literals are chosen by the
    ''' trimmed, upper-cased user id and joined; any other user id gives an empty password. Any
    ''' other stored value is used as is. With bVisiblePWD False, a non-empty result is masked as
    ''' "*****" and an empty one stays empty.
    ''' </summary>
    Private Function pGetPasswordInternal(ByVal bVisiblePWD As Boolean) As String
        Dim sPwdLocal As String, sPwdWeb As String
        Dim sUserID As String

        If m_UserPassword = "$PWD$" Then
            sUserID = m_UserId.ToUpper.Trim
            Select Case sUserID

                Case "SA"
                    sPwdLocal = "<SA_PASSWORD_PART1>"
                    sPwdWeb = "<SA_PASSWORD_PART2>"

                Case "IXTAVEX"
                    sPwdLocal = "<USER1_PASSWORD_PART1>"
                    sPwdWeb = "<USER1_PASSWORD_PART2>"

                Case "MYEUTI"
                    sPwdLocal = "<USER2_PASSWORD_PART1>"
                    sPwdWeb = "<USER2_PASSWORD_PART2>"

                Case "WEBEUTI"
                    sPwdLocal = "<USER3_PASSWORD_PART1>"
                    sPwdWeb = "<USER3_PASSWORD_PART2>"

                Case Else
                    sPwdLocal = String.Empty
                    sPwdWeb = String.Empty
            End Select

            pGetPasswordInternal = sPwdLocal & sPwdWeb
        Else
            pGetPasswordInternal = m_UserPassword
        End If

        ' Exit Function returns the value already assigned to the function name.
        If bVisiblePWD Then Exit Function
        If pGetPasswordInternal.Length > 0 Then Return "*****"
        Return String.Empty

    End Function

End Class
