' #################################################################################################################
' #################################################################################################################
' ######  C L A S S ###############################################################################################
' ######       TABLE (INFORMACION DE LA TABLA)                                                                   ###
' #################################################################################################################
' #################################################################################################################
<Serializable()> Public Class Table
    '#############################################################################################################
    '#############################################################################################################
#Region "Propiedades"
    ''' <summary>
    ''' The NameId setter trims and uppercases, but the XML constructor stores the attribute value
    ''' as read.
    ''' </summary>
    Private m_NameId As String = String.Empty
    ''' <summary>
    ''' Names of the connections used for reading and writing; Tables.Add with one connection id
    ''' makes them equal.
    ''' </summary>
    Private m_ReadConnId As String = String.Empty
    Private m_WriteConnId As String = String.Empty
    ''' <summary>
    ''' Both start as empty Connection objects, but Tables.wf_Add sets them to Nothing on the
    ''' entries it stores.
    ''' </summary>
    Private m_ReadConn As New [Connection]
    Private m_WriteConn As New [Connection]
#End Region

#Region "Constructores"
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Each recognised attribute overwrites its field, so attribute order does not matter; missing
    ''' ones leave the field blank.
    ''' </summary>
    Friend Sub New(ByVal oElement As System.Xml.XmlElement)
        For Each oAttribute As System.Xml.XmlAttribute In oElement.Attributes
            Call wf_AssignXML(oAttribute)
        Next
    End Sub
#End Region

#Region "Metodos y Property"
    Private Sub wf_AssignXML(ByVal oAttribute As System.Xml.XmlAttribute)
        ' Attribute names match case-insensitively, and any other attribute is ignored. Values are
        ' kept without trimming or uppercasing.
        Select Case oAttribute.Name.ToUpper()
            Case "ID" : m_NameId = oAttribute.Value
            Case "READCONNID" : m_ReadConnId = oAttribute.Value
            Case "WRITECONNID" : m_WriteConnId = oAttribute.Value
        End Select
    End Sub
    '
    Friend Function ToXML(ByVal oElementParent As System.Xml.XmlElement) As System.Xml.XmlElement
        ' The parent element only supplies the owning document. The new element is returned
        ' unattached, for the caller to append.
        Dim oDocXML As System.Xml.XmlDocument = oElementParent.OwnerDocument
        Dim oElement As System.Xml.XmlElement

        oElement = oDocXML.CreateElement("Table")
        ' These names uppercase to the labels wf_AssignXML checks, so reading ToXML output through
        ' the XML constructor restores the same three ids.
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "Id", m_NameId))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "ReadConnId", m_ReadConnId))
        oElement.Attributes.Append(wf_SaveXML(oDocXML, "WriteConnId", m_WriteConnId))
        Return oElement
    End Function
    '
    Private Function wf_SaveXML(ByVal oDocXML As System.Xml.XmlDocument, ByVal sName As String, ByVal sValue As String) As System.Xml.XmlAttribute
        Dim oAttribute As System.Xml.XmlAttribute
        '
        oAttribute = oDocXML.CreateAttribute(sName)
        oAttribute.Value = sValue
        Return oAttribute
    End Function

    Public Property NameId() As String
        Get
            Return m_NameId
        End Get
        Set(ByVal Value As String)
            ' A Nothing value throws here; "  ab " is stored as "AB".
            m_NameId = Value.Trim().ToUpper()
        End Set
    End Property
    '
    Public Property ReadConnNameId() As String
        Get
            Return m_ReadConnId
        End Get
        Set(ByVal Value As String)
            ' Stored as given; Tables.wf_Add normalises the id before it reaches this setter.
            m_ReadConnId = Value
        End Set
    End Property
    '
    Public Property ReadConn() As Connection
        Get
            Return m_ReadConn
        End Get
        Set(ByVal Value As Connection)
            ' The Connection objects are held apart from their ids, and nothing here keeps them in
            ' step with ReadConnNameId or WriteConnNameId.
            m_ReadConn = Value
        End Set
    End Property
    '
    Public Property WriteConnNameId() As String
        Get
            Return m_WriteConnId
        End Get
        Set(ByVal Value As String)
            m_WriteConnId = Value
        End Set
    End Property
    '
    Public Property WriteConn() As Connection
        Get
            Return m_WriteConn
        End Get
        Set(ByVal Value As Connection)
            m_WriteConn = Value
        End Set
    End Property
#End Region
End Class

' #################################################################################################################
' #################################################################################################################
' ######  C L A S S ###############################################################################################
' ######    TABLES (COLECCION DE OBJETOS TABLE)                                                                 ###
' #################################################################################################################
' #################################################################################################################
<Serializable()> Public Class Tables
    '#############################################################################################################
    '#############################################################################################################
#Region "Propiedades"
    ''' <summary>
    ''' After Clear the array has one spare slot, and only the first m_MaxTables entries are live.
    ''' </summary>
    Private m_Tables() As Table
    Private m_MaxTables As Integer = 0
#End Region

#Region "Constructores"
    Public Sub New()
        Clear()
    End Sub
#End Region

#Region "Metodos y Property publicos"
    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxTables
        End Get
    End Property
    '
    Public Sub Clear()
        ReDim m_Tables(0)
        m_MaxTables = 0
    End Sub
    '
    Public Sub Add(ByVal oTable As Table)
        ' Only the three ids are copied into a new Table. The passed object itself, with its
        ' ReadConn and WriteConn, is not stored.
        wf_Add(oTable.NameId, oTable.ReadConnNameId, oTable.WriteConnNameId)
    End Sub

    Public Sub Add(ByVal sNameId As String, ByVal sConnectionNameId As String)
        ' A single connection id serves for both reading and writing.
        wf_Add(sNameId, sConnectionNameId, sConnectionNameId)
    End Sub
    '
    Public Sub Add(ByVal sNameId As String, ByVal sReadConnectionNameId As String, ByVal sWriteConnectionNameId As String)
        wf_Add(sNameId, sReadConnectionNameId, sWriteConnectionNameId)
    End Sub
    '
    Private Sub wf_Add(ByVal sNameId As String, ByVal sReadConnectionId As String, ByVal sWriteConnectionId As String)
        Dim oTable As Table

        ' Normalising up front makes ids case-insensitive and ignores surrounding spaces. A
        ' Nothing argument throws NullReferenceException here.
        sNameId = sNameId.Trim().ToUpper()
        sReadConnectionId = sReadConnectionId.Trim().ToUpper()
        sWriteConnectionId = sWriteConnectionId.Trim().ToUpper()
        '
        If sNameId.Length = 0 Then
            ' wf_DisplayError always throws, so each failed check aborts the add with an exception
            ' and leaves the collection unchanged.
            wf_DisplayError("TableId en blanco", String.Empty)
            Exit Sub
        End If
        If sReadConnectionId.Length = 0 Then
            wf_DisplayError("ReadConnectionId en blanco en tabla %1", sNameId)
            Exit Sub
        End If
        If sWriteConnectionId.Length = 0 Then
            wf_DisplayError("WriteConnectionId en blanco en tabla %1", sNameId)
            Exit Sub
        End If
        ' The duplicate check runs on the normalised id, so "orders" is rejected after "ORDERS ".
        If (wf_GetIndexOfTable(sNameId) >= 0) Then
            wf_DisplayError("TablaId '%1' repetida", sNameId)
            Exit Sub
        End If
        '
        oTable = New Table
        oTable.NameId = sNameId
        oTable.ReadConnNameId = sReadConnectionId.Trim().ToUpper()
        oTable.WriteConnNameId = sWriteConnectionId.Trim().ToUpper()
        ' The stored entry keeps only the ids; its Connection objects are left as Nothing.
        oTable.ReadConn = Nothing
        oTable.WriteConn = Nothing
        '
        ReDim Preserve m_Tables(m_MaxTables)
        m_Tables(m_MaxTables) = oTable
        m_MaxTables += 1
    End Sub
    '
    Default Public ReadOnly Property Item(ByVal nIndex As Integer) As Table
        Get
            ' An out-of-range index returns a new Table that is not stored, rather than throwing.
            If nIndex >= 0 And nIndex < m_MaxTables Then
                Return m_Tables(nIndex)
            End If
            Return New Table
        End Get
    End Property
    '
    Default Public ReadOnly Property Item(ByVal sNameId As String) As Table
        Get
            ' The id is uppercased but not trimmed, so " orders" finds nothing. A miss returns a
            ' new empty Table whose NameId is blank.
            Dim nIndex As Integer = wf_GetIndexOfTable(sNameId.ToUpper())
            If nIndex >= 0 Then Return m_Tables(nIndex)
            Return New Table
        End Get
    End Property
#End Region

#Region "Metodos privados"
    Private Function wf_GetIndexOfTable(ByVal sId As String) As Integer
        For i As Integer = 0 To m_MaxTables - 1
            If (m_Tables(i).NameId = sId) Then
                Return i
            End If
        Next
        Return -1
    End Function
    '
    Private Sub wf_DisplayError(ByVal sMessage As String, ByVal sValue As String)
        ' Substitutes the value for %1, so "TablaId '%1' repetida" with ORDERS becomes "ERROR:
        ' TablaId 'ORDERS' repetida".
        sMessage = sMessage.Replace("%1", sValue)
        Throw New Exception("ERROR: " & sMessage)
    End Sub
#End Region
End Class
