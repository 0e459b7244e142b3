' Holds the connection settings and derives from the connection type the provider system, driver
' string and SQL character conventions used by the rest of the class. wf_SetValuesConnection maps
' the type to a system and provider, then applies the defaults for separators, like character,
' parameter marker and date formats. wf_AssignSepAlfa and wf_AssignFormatDate keep derived fields
' in step with their source. wf_DisplayError turns every reported problem into an exception.
<Serializable()> Partial Public Class Connection

    ''  --- PROPIEDADES INTERNAS ---

    ''  -- NameId --

    Private m_NameId As String
    ''  -- Servername --

    Private m_ServerName As String = String.Empty

    ''  -- DataBaseName --

    Private m_DataBaseName As String = String.Empty

    ''  -- ConnectionType --

    Private m_ConnectionType As eConnectionType = eConnectionType.None

    ''  -- UserId --
    Private m_UserId As String = String.Empty
    ''' <summary>
    ''' Holds either a literal password or the "$PWD$" marker that pGetPasswordInternal resolves.
    ''' </summary>
    Private m_UserPassword As String = String.Empty

    ''  -- PortNumber --

    Private m_PortNumber As Integer = 0

    ''  -- PasswordMDB --

    Private m_PasswordMDB As String = String.Empty

    ''  -- UseParameters --

    Private m_UseParameters As Boolean = True


    ''  -- StringConnection --

    Private m_ConnectionString As String = ""

    ''  --  SecuritySSPI  --

    Private m_SecuritySSPI As Boolean = False

    ''  --  MultipleActiveResultSets  --

    Private m_MultipleActiveResultSets As Boolean = False

    ''  -- AlwayOpen --

    Private m_AlwaysOpen As Boolean = True

    ''  -- sCharAlfaSep --

    Private m_Char_AlfaSep As String = String.Empty

    ''  -- sCharDateSep --

    Private m_Char_DateSep As String = String.Empty

    ''  -- sCharLike --

    Private m_Char_Like As String = String.Empty

    ''  -- sFormatDate --

    Private m_Char_FormatDateLarge As String = String.Empty
    ''' <summary>
    ''' Derived from the long format by wf_AssignFormatDate; used for date values with no time part.
    ''' </summary>
    Private m_Char_FormatDateShort As String = String.Empty
    ''' <summary>
    ''' Replaces the string separator inside string values; kept in step by wf_AssignSepAlfa.
    ''' </summary>
    Friend m_CharAlfaSubOther As String = String.Empty 'Para subtituir por ''

    ''  -- sCharParameters --

    Private m_Char_Parameters As String = "@"

    ''
    ''  --- PROPIEDADES DERIVADAS --- 
    ''

    Private Enum eConnectionSystem
        NONE = 0
        SQL = 1
        MySQL = 2
        OleDB = 3
        ODBC = 4
    End Enum
    ''' <summary>
    ''' Stays NONE until a handled connection type is applied; with NONE, no command, connection or
    ''' built connection string is produced.
    ''' </summary>
    Private m_ConnectionSystem As eConnectionSystem = eConnectionSystem.NONE
    Private m_ConnectionMySQL8 As Boolean = False

    Private m_ProviderStr As String = String.Empty

    Public Sub New()
    End Sub

    ''
    ''  METODOS INTERNOS
    ''

    ''
    ''  --- AUXILIAR
    ''

    Private Sub wf_SetValuesConnection()

        Select Case m_ConnectionType

            Case eConnectionType.SqlServer
                m_ConnectionSystem = eConnectionSystem.SQL
                m_ProviderStr = String.Empty
                wf_SetValuesCharDefault(eConnectionType.SqlServer)

            ' Both MySQL types share the MySQL client and defaults. Only MySQL8 sets the flag that
            ' adds the utf8 charset.
            Case eConnectionType.MySQL50, eConnectionType.MySQL8   ''  Versión del servidor
                m_ConnectionSystem = eConnectionSystem.MySQL
                If m_ConnectionType = eConnectionType.MySQL8 Then Me.m_ConnectionMySQL8 = True
                m_ProviderStr = String.Empty
                wf_SetValuesCharDefault(eConnectionType.MySQL50)

            Case eConnectionType.MsAcces
                m_ConnectionSystem = eConnectionSystem.OleDB
                m_ProviderStr = "Microsoft.Jet.OLEDB.4.0"
                wf_SetValuesCharDefault(eConnectionType.MsAcces)

            Case eConnectionType.Oracle
                m_ConnectionSystem = eConnectionSystem.OleDB
                m_ProviderStr = "MSDAORA.1"
                ' Oracle takes the SQL Server character defaults, including the "@" marker.
                wf_SetValuesCharDefault(eConnectionType.SqlServer)

            Case eConnectionType.MySQL351    'conexión por ODBC.
                m_ConnectionSystem = eConnectionSystem.ODBC
                m_ProviderStr = "MySQL ODBC 3.51 Driver"
                wf_SetValuesCharDefault(eConnectionType.SqlServer)

            ' Unhandled types, None included, leave the character settings untouched.
            Case Else
                m_ConnectionSystem = eConnectionSystem.NONE
                m_ProviderStr = String.Empty
        End Select

    End Sub

    ''' <summary>
    ''' The MySQL types get "?" as the marker and every other type gets "@". Access gets "#" around
    ''' dates and a month-first format; the other types get "'" and a day-first format.
    ''' </summary>
    Private Sub wf_SetValuesCharDefault(ByVal nTypeConn As eConnectionType)

        If nTypeConn = eConnectionType.MySQL50 OrElse nTypeConn = eConnectionType.MySQL8 Then
            m_Char_Parameters = "?"
        Else
            m_Char_Parameters = "@"
        End If

        Select Case m_ConnectionType

            Case eConnectionType.MsAcces
                m_Char_DateSep = "#"
                m_Char_Like = "%"

                wf_AssignSepAlfa("'")
                wf_AssignFormatDate("mm/dd/yyyy hh:nn:ss")

            Case Else    ''   SQLServer, MySQL, Oracle
                m_Char_DateSep = "'"
                m_Char_Like = "%"

                wf_AssignSepAlfa("'")
                wf_AssignFormatDate("dd-mm-yyyy hh:nn:ss")

        End Select

    End Sub


    Private Sub wf_AssignSepAlfa(ByVal sNewValue As String)
        m_Char_AlfaSep = sNewValue

        ' With "'" as separator, embedded quotes are doubled; with any other separator, embedded
        ' separators become a single "'".
        If m_Char_AlfaSep = "'" Then
            m_CharAlfaSubOther = "''"
        Else
            m_CharAlfaSubOther = "'"
        End If

    End Sub

    ''' <summary>
    ''' Example: "dd-mm-yyyy hh:nn:ss" gives the short format "dd-mm-yyyy". For "hh:nn:ss
    ''' dd-mm-yyyy" the part before the space lacks "yy", so the part after it is taken. Without a
    ''' space, the whole format serves both.
    ''' </summary>
    Private Sub wf_AssignFormatDate(ByVal sNewValue As String)
        Dim sFormat As String
        Dim nPos As Integer

        sFormat = sNewValue.Trim.ToLower
        m_Char_FormatDateLarge = sFormat

        nPos = sFormat.IndexOf(" ")
        If nPos = -1 Then
            m_Char_FormatDateShort = sFormat
        Else
            Dim sBuffer As String
            sBuffer = sFormat.Substring(0, nPos)
            If sBuffer.IndexOf("yy") = -1 Then sBuffer = sFormat.Substring(nPos + 1)
            m_Char_FormatDateShort = sBuffer
        End If

    End Sub

    ''' <summary>
    ''' Always throws, with "ERROR: " prefixed and "%1" replaced by sValue; callers rely on it never
    ''' returning.
    ''' </summary>
    Private Sub wf_DisplayError(ByVal sMessage As String, ByVal sValue As String)
        sMessage = sMessage.Replace("%1", sValue)

        Throw New Exception("ERROR: " & sMessage)
    End Sub


End Class
