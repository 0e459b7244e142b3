' ######  C L A S S ###############################################################################################
' ######    D E L E T E   S Q L                                                                                 ###
' ######        DELETE SQL                                                                                      ###
' #################################################################################################################
Public Class DeleteSQL
    Private m_WorksDB As WorksDB
    Private m_Table As String = String.Empty
    Private m_WhereSQL As WhereSQL = New WhereSQL
    ''' <summary>
    ''' Stays zero until a delete records a count. SetRowsAffected is Friend, so only code in this
    ''' assembly can set it.
    ''' </summary>
    Private m_RowsAffected As Integer = 0

    Public Sub New(ByVal oWorksDB As WorksDB)
        m_WorksDB = oWorksDB
    End Sub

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
    Public Function DoDelete() As Boolean
        ' Without a WorksDB there is nothing to run the delete, so the count is reset and False is
        ' returned. Otherwise the result comes from WorksDB.DoDelete, which receives this object
        ' with its Table and Where.
        If m_WorksDB Is Nothing Then
            m_RowsAffected = 0
            Return False
        End If
        Return m_WorksDB.DoDelete(Me)
    End Function
End Class
