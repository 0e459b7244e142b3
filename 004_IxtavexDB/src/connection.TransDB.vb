' Keeps one explicit transaction in m_TransDB for the command methods; TransEnd commits and
' TransBreak rolls back, both clearing it.
Partial Public Class Connection

    Private m_TransDB As IDbTransaction
    Friend Sub TransBegin()
        If m_ConnectionSystem = eConnectionSystem.SQL Then
            m_TransDB = m_ConnDB.BeginTransaction(IsolationLevel.Serializable)
        Else
            m_TransDB = m_ConnDB.BeginTransaction(IsolationLevel.ReadUncommitted)
        End If
    End Sub

    Friend Sub TransEnd()
        m_TransDB.Commit()
        m_TransDB = Nothing
    End Sub

    Friend Sub TransBreak()
        m_TransDB.Rollback()
        m_TransDB = Nothing
    End Sub

End Class
