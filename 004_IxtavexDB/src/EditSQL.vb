' ######  C L A S S ###############################################################################################
' ######  E D I T   S Q L                                                                                      ###
' #################################################################################################################
Public Class EditSQL
    Private m_WorksDB As WorksDB
    ''' <summary>
    ''' DoInsert and DoUpdate both use this. Assigning Where replaces the reference, so two objects
    ''' given the same WhereSQL see each other's changes.
    ''' </summary>
    Private m_WhereSQL As New WhereSQL
    Private m_Fields As New Parameters
    Private m_RowsAffected As Integer = 0
    Private m_Table As String = String.Empty

    Public Sub New(ByVal oWorksDB As WorksDB)
        m_WorksDB = oWorksDB
    End Sub
    '
    Public Property Table() As String
        Get
            Return m_Table
        End Get
        Set(ByVal Value As String)
            m_Table = Value
        End Set
    End Property
    '
    Public Property Where() As WhereSQL
        Get
            Return m_WhereSQL
        End Get
        Set(ByVal NewValue As WhereSQL)
            m_WhereSQL = NewValue
        End Set
    End Property
    '
    Public Property Fields() As Parameters
        Get
            Return m_Fields
        End Get
        Set(ByVal NewValue As Parameters)
            m_Fields = NewValue
        End Set
    End Property
    '
    Public Sub Clear()
        ' Empties the fields, the where text and the where parameters, but keeps Table and the
        ' WorksDB. The object can then be reused for another statement on the same table.
        m_Fields.Clear()
        m_WhereSQL.String = String.Empty
        m_WhereSQL.Parameters.Clear()
        m_RowsAffected = 0
    End Sub
    '
    Public Sub Add(ByVal _FieldName As String, ByVal _NewValue As Object)
        ' Parameters.Add trims and uppercases the name and throws if it already exists. Use the
        ' Value property to overwrite an existing field instead.
        m_Fields.Add(_FieldName, _NewValue)
    End Sub
    ' Campos del registro
    Default Public Property Value(ByVal _FieldName As String) As Object
        Get
            ' An unknown field returns the Value of a new empty Parameter, which is Nothing,
            ' rather than raising an error.
            Return m_Fields.Item(_FieldName).Value
        End Get
        Set(ByVal NewValue As Object)
            ' The lookup uppercases but does not trim, while Add does trim. A missing field is
            ' added; an existing one has its Value replaced in place.
            Dim i As Integer = m_Fields.GetIndexOf(_FieldName)
            If i = -1 Then
                m_Fields.Add(_FieldName, NewValue)
            Else
                m_Fields.Item(i).Value = NewValue
            End If
        End Set
    End Property
    '
    Public ReadOnly Property RowsAffected() As Integer
        Get
            Return m_RowsAffected
        End Get
    End Property
    '
    Friend Sub SetRowsAffected(ByVal NewValue As Integer)
        m_RowsAffected = NewValue
    End Sub
    '
    Public Function DoInsert() As Boolean
        ' Both execution methods reset the count and return False when no WorksDB was supplied.
        If m_WorksDB Is Nothing Then
            m_RowsAffected = 0
            Return False
        End If
        Return m_WorksDB.DoInsert(Me)
    End Function
    '
    Public Function DoUpdate() As Boolean
        If m_WorksDB Is Nothing Then
            m_RowsAffected = 0
            Return False
        End If
        Return m_WorksDB.DoUpdate(Me)
    End Function
End Class
