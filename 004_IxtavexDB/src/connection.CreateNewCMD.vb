' Builds provider-specific commands and result sets for the system the connection is configured
' for. CreateNewCommand first rewrites "@" markers to the connection's parameter marker outside
' quoted text, then picks the command class from m_ConnectionSystem. SetParametersToCommand adds
' matching provider parameters whose names start with that same marker. CreateNewDataSet and
' ExecuteDirectSQL bind the command to m_ConnDB and to the outer transaction in m_TransDB when one
' exists, so Open must come first.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Connection

    ''  -- CreateNewCommand --

    Friend Function CreateNewCommand(ByVal sStrSQL As String) As IDbCommand

        ' The SQL text is written with "@" markers. It is rewritten before the provider is chosen,
        ' so every command type receives the same text.
        sStrSQL = pGetTextOfParameters(sStrSQL)

        Select Case m_ConnectionSystem

            Case eConnectionSystem.SQL
                Return New SqlCommand(sStrSQL)
            Case eConnectionSystem.MySQL
                Return New MySqlCommand(sStrSQL)
            Case eConnectionSystem.OleDB
                Return New OleDbCommand(sStrSQL)
            Case eConnectionSystem.ODBC
                Return New Odbc.OdbcCommand(sStrSQL)

            ' With no system set up (ConnectionType left as None), Nothing is returned instead of
            ' a command.
            Case Else
                Return Nothing
        End Select

    End Function

    Private Function pGetTextOfParameters(ByVal _StrSQL As String) As String
        Dim sBuffer As String
        Dim bIsComilla As Boolean
        Dim sStrNew As String

        ' The text comes back unchanged when the marker already is "@", when parameters are off,
        ' or when the text holds no "@".
        If Me.m_Char_Parameters = "@" Then Return _StrSQL
        If m_UseParameters = False Then Return _StrSQL
        If _StrSQL.Contains("@") = False Then Return _StrSQL

        sStrNew = String.Empty
        bIsComilla = False

        For nInd As Integer = 0 To _StrSQL.Length - 1

            sBuffer = _StrSQL.Substring(nInd, 1)

            Select Case sBuffer
                ' A doubled separator used as an escape toggles the flag twice, so the flag ends
                ' in the state it started.
                Case m_Char_AlfaSep
                    bIsComilla = Not bIsComilla
                Case "@"
                    If bIsComilla = False Then sBuffer = m_Char_Parameters
            End Select

            sStrNew += sBuffer

        Next

        Return sStrNew

    End Function

    ''  -- SetParametersToCommand --
    ''
    Friend Sub SetParametersToCommand( _
              ByVal _CommSQL As IDbCommand, ByVal _Parameters As Parameters)
        ' An empty prefix makes each name the marker followed by FieldNameU alone.
        SetParametersToCommand(_CommSQL, _Parameters, String.Empty)
    End Sub

    ''' <summary>
    ''' Adds one provider parameter per entry of _Parameters, in list order, named marker +
    ''' _ArrelParam + FieldNameU, so the names match text rewritten by pGetTextOfParameters. Nothing
    ''' is added when parameters are off, when the list is empty, or when the system is NONE.
    ''' </summary>
    Friend Sub SetParametersToCommand( _
              ByVal _CommSQL As IDbCommand, ByVal _Parameters As Parameters, _
              ByVal _ArrelParam As String)
        Dim nInd As Integer
        Dim oParameter As Parameter
        Dim sCharComplet As String
        Dim op1 As SqlClient.SqlParameter
        Dim op2 As MySql.Data.MySqlClient.MySqlParameter
        Dim op3 As OleDb.OleDbParameter
        Dim op4 As Odbc.OdbcParameter

        If Me.m_UseParameters = False Then Exit Sub

        If _Parameters.Count = 0 Then Exit Sub

        ' Example: marker "@", prefix "W_" and a FieldNameU of ID give "@W_ID".
        sCharComplet = m_Char_Parameters & _ArrelParam

        Select Case m_ConnectionSystem

            Case eConnectionSystem.SQL

                For nInd = 0 To _Parameters.Count - 1
                    oParameter = _Parameters(nInd)
                    op1 = New SqlClient.SqlParameter(sCharComplet & oParameter.FieldNameU, oParameter.Value)
                    _CommSQL.Parameters.Add(op1)
                Next

            Case eConnectionSystem.MySQL

                For nInd = 0 To _Parameters.Count - 1
                    oParameter = _Parameters(nInd)
                    op2 = New MySql.Data.MySqlClient.MySqlParameter( _
                            sCharComplet & oParameter.FieldNameU, oParameter.Value)
                    _CommSQL.Parameters.Add(op2)
                Next

            Case eConnectionSystem.OleDB
                For nInd = 0 To _Parameters.Count - 1
                    oParameter = _Parameters(nInd)
                    op3 = New OleDb.OleDbParameter(sCharComplet & oParameter.FieldNameU, oParameter.Value)
                    _CommSQL.Parameters.Add(op3)
                Next

            Case eConnectionSystem.ODBC
                For nInd = 0 To _Parameters.Count - 1
                    oParameter = _Parameters(nInd)
                    op4 = New Odbc.OdbcParameter(sCharComplet & oParameter.FieldNameU, oParameter.Value)
                    _CommSQL.Parameters.Add(op4)
                Next

        End Select

    End Sub

    ''  -- CreateNewDataSet --

    Friend Function CreateNewDataSet(ByVal oCommand As IDbCommand) As DataSet
        ' Fills a new DataSet through the provider's data adapter. Without an outer transaction,
        ' the fill runs in its own ReadUncommitted transaction, which is committed afterwards or
        ' rolled back and disposed on failure. An outer transaction is reused and left for
        ' TransEnd or TransBreak to finish.
        Dim oData As DataSet
        Dim oTrans As IDbTransaction = Nothing

        ' wf_DisplayError always throws, so a missing or closed connection ends here with an
        ' exception and the Return is not reached.
        If m_ConnDB Is Nothing OrElse m_ConnDB.State <> ConnectionState.Open Then
            wf_DisplayError("Conexión no abierta", String.Empty)
            Return Nothing
        End If

        oData = New DataSet

        oCommand.Connection = m_ConnDB

        If m_TransDB Is Nothing Then
            oTrans = m_ConnDB.BeginTransaction(IsolationLevel.ReadUncommitted)
        Else
            oTrans = m_TransDB
        End If

        oCommand.Transaction = oTrans

        Try
            Select Case m_ConnectionSystem

                Case eConnectionSystem.SQL
                    Dim oDataAdapter As New SqlDataAdapter(CType(oCommand, SqlCommand))
                    oDataAdapter.Fill(oData)
                Case eConnectionSystem.MySQL
                    Dim oDataAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter(CType(oCommand, MySql.Data.MySqlClient.MySqlCommand))
                    oDataAdapter.Fill(oData)
                Case eConnectionSystem.OleDB
                    Dim oDataAdapter As New OleDbDataAdapter(CType(oCommand, OleDbCommand))
                    oDataAdapter.Fill(oData)
                Case eConnectionSystem.ODBC
                    Dim oDataAdapter As New Odbc.OdbcDataAdapter(CType(oCommand, Odbc.OdbcCommand))
                    oDataAdapter.Fill(oData)

            End Select
        Catch ex As Exception When m_TransDB Is Nothing
            ' The When filter limits this rollback to a transaction started by this method. Errors
            ' inside an outer transaction propagate and leave that transaction open.
            oTrans.Rollback()
            oTrans.Dispose()
            Throw
        End Try

        ' Commits only the transaction this method opened.
        If m_TransDB Is Nothing Then oTrans.Commit()

        Return oData

    End Function

    ''  -- ExecuteDirectSQL --

    Friend Function ExecuteDirectSQL(ByVal oCommand As IDbCommand) As Integer
        ' Returns the provider's affected-row count. The command runs under the outer transaction
        ' when one is active and otherwise with none. Unlike CreateNewDataSet, this method does
        ' not check that the connection is open.
        Dim nResp As Integer

        oCommand.Connection = m_ConnDB
        oCommand.Transaction = m_TransDB

        nResp = oCommand.ExecuteNonQuery

        Return nResp

    End Function

End Class
