' #################################################################################################################
' #################################################################################################################
' ######  C L A S S ###############################################################################################
' ######    CONNECTIONS (COLECCION DE OBJETOS CONNECTION)                                                         ###
' #################################################################################################################
' #################################################################################################################
<Serializable()> Public Class Connections
#Region "Propiedades"
    ''' <summary>
    ''' Backing array: after Clear it holds one spare slot, so its length can exceed Count. Only
    ''' indices below m_MaxConnections hold live entries.
    ''' </summary>
    Private m_Connections() As [Connection]
    Private m_MaxConnections As Integer = 0
#End Region

#Region "Constructores"
    Public Sub New()
        Clear()
    End Sub
#End Region

#Region "Metodos y Property públicos"
    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxConnections
        End Get
    End Property
    '
    Public Sub Clear()
        ReDim m_Connections(0)
        m_MaxConnections = 0
    End Sub
    '
    Public Sub Add(ByVal oConnection As [Connection])
        wf_Add(oConnection)
    End Sub
    Private Sub wf_Add(ByVal oConnection As [Connection])

        ' A Nothing connection throws NullReferenceException here. The name is compared exactly as
        ' given, with no trimming or case folding, so "a" and "A" count as different ids.
        Dim sName As String = oConnection.NameId

        If sName.Length = 0 Then
            ' wf_DisplayError always throws, so a blank or repeated name aborts the add before the
            ' array changes.
            wf_DisplayError("ConnectionId en blanco", String.Empty)
            Exit Sub
        Else
            If (wf_GetIndexOfConnection(sName) >= 0) Then
                wf_DisplayError("ConnectionId '%1' repetida", sName)
                Exit Sub
            End If
        End If

        ' Grows the array to m_MaxConnections + 1 slots. After Clear the length is 1 and the count
        ' is 0, so the first add reuses slot 0 and the second grows the array to length 2.
        ReDim Preserve m_Connections(m_MaxConnections)
        m_Connections(m_MaxConnections) = oConnection
        m_MaxConnections += 1
    End Sub
    '
    Default Public ReadOnly Property Item(ByVal nIndex As Integer) As [Connection]
        Get
            ' An index outside the live range yields a fresh Connection that is not stored, rather
            ' than throwing.
            If nIndex >= 0 And nIndex < m_MaxConnections Then
                Return m_Connections(nIndex)
            End If
            Return New [Connection]
        End Get
    End Property
#End Region

#Region "Funciones privadas"
    Private Function wf_GetIndexOfConnection(ByVal sId As String) As Integer
        For i As Integer = 0 To m_MaxConnections - 1
            If (m_Connections(i).NameId = sId) Then
                Return i
            End If
        Next
        Return -1
    End Function
    '
    Private Sub wf_DisplayError(ByVal sMessage As String, ByVal sValue As String)
        sMessage = sMessage.Replace("%1", sValue)
        Throw New Exception("ERROR: " & sMessage)
    End Sub
#End Region

End Class
