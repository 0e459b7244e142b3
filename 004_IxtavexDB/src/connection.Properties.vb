' Public settings of the connection, all guarded by one rule. A value equal to the current one is
' ignored. A changed value while the connection is open throws through wf_DisplayError, with the
' property name put into fMessage_NoChange; otherwise the value is stored. Some setters normalise
' the value before comparing. ConnectionType, StringFormatDate and StringSepFieldAlfa go through
' helpers that also update derived fields.
Partial Public Class Connection

    ''' <summary>
    ''' The MySQL and ODBC connection string builders leave out a port equal to this value.
    ''' </summary>
    Private Const fPortMySQL_Default As Integer = 3306
    ''' <summary>
    ''' wf_DisplayError replaces "%1" with the property name.
    ''' </summary>
    Private Const fMessage_NoChange As String = "No es posible cambiar la propiedad '%1' porque la conexión está abierta."

    ''
    ''  **** PROPIEDADES PUBLICAS DE USUSARIO
    ''

    ''  ---
    ''      NameId
    ''  ---

    Public Property NameId() As String
        Get
            Return m_NameId
        End Get
        Set(ByVal Value As String)

            ' The value is trimmed and upper-cased before comparing, so " main " and "MAIN" count
            ' as the same id.
            Value = Value.Trim.ToUpper

            If m_NameId <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "NameId")
                Else
                    m_NameId = Value
                End If
            End If
        End Set
    End Property


    ''  ---
    ''      ConnectionType
    ''  ---

    Public Property ConnectionType() As eConnectionType
        Get
            Return m_ConnectionType
        End Get
        Set(ByVal Value As eConnectionType)
            ' Changing the type re-derives the system, the provider and every character default,
            ' replacing separators, marker or date format set earlier. Setting the same type again
            ' reapplies nothing.
            If m_ConnectionType <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "ConnectionType")
                Else
                    m_ConnectionType = Value
                    wf_SetValuesConnection()
                End If
            End If
        End Set
    End Property


    ''  ---
    ''      ServerName
    ''  ---

    Public Property ServerName() As String
        Get
            Return m_ServerName
        End Get
        Set(ByVal Value As String)
            ' Trimmed before comparing, so surrounding spaces never change the stored name.
            Value = Value.Trim

            If m_ServerName <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "Servername")
                Else
                    m_ServerName = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      Port
    ''  ---

    Public Property Port() As Integer
        Get
            Return m_PortNumber
        End Get
        Set(ByVal Value As Integer)
            ' Any integer is accepted; the string builders ignore 0 and negative values.
            If m_PortNumber <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "PortNumber")
                Else
                    m_PortNumber = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      UserId
    ''  ---

    Public Property UserId() As String
        Get
            Return m_UserId
        End Get
        Set(ByVal Value As String)
            ' Stored untrimmed. pGetPasswordInternal trims and upper-cases a copy for its lookup.
            If m_UserId <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "UserId")
                Else
                    m_UserId = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      Password
    ''  ---

    Public Property UserPassword() As String
        Get
            Return m_UserPassword
        End Get
        Set(ByVal Value As String)
            ' Storing "$PWD$" selects the built-in lookup at connection time. The getter returns
            ' the stored text, not the resolved password.
            If m_UserPassword <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "UserPassword")
                Else
                    m_UserPassword = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      DataBaseName
    ''  ---

    Public Property DataBaseName() As String
        Get
            Return m_DataBaseName
        End Get
        Set(ByVal Value As String)
            Value = Value.Trim
            If m_DataBaseName <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "DataBaseName")
                Else
                    m_DataBaseName = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      ConnectionString
    ''  ---

    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal Value As String)
            ' Any non-empty value makes GetConnectionString ignore all other settings.
            Value = Value.Trim
            If m_ConnectionString <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "ConnectionString")
                Else
                    m_ConnectionString = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      SecuritySSPI
    ''  ---

    Public Property SecuritySSPI() As Boolean
        Get
            Return m_SecuritySSPI
        End Get
        Set(ByVal Value As Boolean)
            ' Read only by the SQL Server string builder.
            If m_SecuritySSPI <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "SecuritySSPI")
                Else
                    m_SecuritySSPI = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      MultipleActiveResultSets
    ''  ---

    Public Property MultipleActiveResultSets() As Boolean
        Get
            Return m_MultipleActiveResultSets
        End Get
        Set(ByVal Value As Boolean)
            ' Read only by the SQL Server string builder.
            If m_MultipleActiveResultSets <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "MultipleActiveResultSets")
                Else
                    m_MultipleActiveResultSets = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      PasswordMDB
    ''  ---

    Public Property PasswordMDB() As String
        Get
            Return m_PasswordMDB
        End Get
        Set(ByVal Value As String)
            ' Read only by the OLE DB builder for the Access type.
            If m_PasswordMDB <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "PasswordMDB")
                Else
                    m_PasswordMDB = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      AlwaysOpen
    ''  ---

    Public Property AlwaysOpen() As Boolean
        Get
            Return m_AlwaysOpen
        End Get
        Set(ByVal Value As Boolean)
            If m_AlwaysOpen <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "AlwaysOpen")
                Else
                    m_AlwaysOpen = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      UseParameters
    ''  ---

    Public Property UseParameters() As Boolean
        Get
            Return m_UseParameters
        End Get
        Set(ByVal Value As Boolean)
            ' When off, SetParametersToCommand adds nothing and pGetTextOfParameters leaves the
            ' "@" markers as written.
            If m_UseParameters <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "UseParameters")
                Else
                    m_UseParameters = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      FormatDate
    ''  ---

    Public Property StringFormatDate() As String
        Get
            Return m_Char_FormatDateLarge
        End Get
        Set(ByVal Value As String)
            ' The raw value is compared with the stored one, which wf_AssignFormatDate keeps
            ' trimmed and lower-cased. It also derives the short format. Example: "DD-MM-YYYY"
            ' differs from a stored "dd-mm-yyyy", so it is reassigned and ends up the same.
            If m_Char_FormatDateLarge <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "FormatDate")
                Else
                    wf_AssignFormatDate(Value)
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      SepFieldAlfa
    ''  ---

    Public Property StringSepFieldAlfa() As String
        Get
            Return m_Char_AlfaSep
        End Get
        Set(ByVal Value As String)

            ' Goes through wf_AssignSepAlfa, so the escape text m_CharAlfaSubOther follows the new
            ' separator.
            If m_Char_AlfaSep <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "SepFieldAlfa")
                Else
                    wf_AssignSepAlfa(Value)
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      SepFieldDate
    ''  ---

    Public Property StringSepFieldDate() As String
        Get
            Return m_Char_DateSep
        End Get
        Set(ByVal Value As String)
            ' Stored as given, without trimming.
            If m_Char_DateSep <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "SepFieldDate")
                Else
                    m_Char_DateSep = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      CharLike
    ''  ---

    Public Property StringCharLike() As String
        Get
            Return m_Char_Like
        End Get
        Set(ByVal Value As String)
            If m_Char_Like <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "CharLike")
                Else
                    m_Char_Like = Value
                End If
            End If
        End Set
    End Property

    ''  ---
    ''      CharParameters
    ''  ---

    Public Property StringCharParameters() As String
        Get
            Return m_Char_Parameters
        End Get
        Set(ByVal Value As String)
            ' pGetTextOfParameters and SetParametersToCommand both read this marker, so the
            ' command text and the parameter names change together.
            If m_Char_Parameters <> Value Then
                If wf_IsOpened() Then
                    wf_DisplayError(fMessage_NoChange, "CharParameters")
                Else
                    m_Char_Parameters = Value
                End If
            End If
        End Set
    End Property

End Class
