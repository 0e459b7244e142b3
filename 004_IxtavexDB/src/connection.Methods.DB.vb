' Reports whether the connection object exists and is open; the property setters use this check to
' refuse changes while connected.
Partial Public Class Connection

    ''  CONEXION A DB

    Private m_ConnDB As IDbConnection

    Friend ReadOnly Property IsOpened() As Boolean
        Get
            Return wf_IsOpened()
        End Get
    End Property

    Private Function wf_IsOpened() As Boolean
        If m_ConnDB Is Nothing Then Return False
        Return m_ConnDB.State = ConnectionState.Open
    End Function

End Class
