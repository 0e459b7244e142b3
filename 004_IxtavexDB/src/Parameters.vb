' #################################################################################################################
' ######  C L A S S ###############################################################################################
' ######      PARAMETER (CADA PARAMETRO DE CADA CONEXION)                                                       ###
' ######      PARAMETERS (COLECCION DE PARAMETER)                                                               ###
' #################################################################################################################
Public Class Parameter
    ''' <summary>
    ''' Holds the name already trimmed and uppercased by Parameters.Add, and lookups compare against
    ''' it exactly.
    ''' </summary>
    Private m_FieldNameU As String = String.Empty
    Private m_Value As Object = Nothing

    Public Property FieldNameU() As String
        Get
            Return m_FieldNameU
        End Get
        Set(ByVal NewValue As String)
            m_FieldNameU = NewValue
        End Set
    End Property
    '
    Public Property Value() As Object
        Get
            Return m_Value
        End Get
        Set(ByVal NewValue As Object)
            m_Value = NewValue
        End Set
    End Property
End Class

' #################################################################################################################
Public Class Parameters
    ''' <summary>
    ''' Starts as Nothing; Clear or the first Add allocates it, since ReDim Preserve on a Nothing
    ''' array creates it. Only the first m_MaxParam entries are live.
    ''' </summary>
    Private m_Param() As Parameter
    Private m_MaxParam As Integer = 0

    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxParam
        End Get
    End Property
    '
    Public Sub Clear()
        ReDim m_Param(0)
        m_MaxParam = 0
    End Sub

    Default Public Property Item(ByVal nIndex As Integer) As Parameter
        Get
            ' Out-of-range reads return a new Parameter that is not stored, and the setter below
            ' ignores out-of-range writes without error.
            If nIndex >= 0 And nIndex < m_MaxParam Then
                Return m_Param(nIndex)
            End If
            Return New Parameter
        End Get

        Set(ByVal NewVal As Parameter)
            If nIndex >= 0 And nIndex < m_MaxParam Then
                m_Param(nIndex) = NewVal
            End If
        End Set
    End Property
    '
    Default Public Property Item(ByVal sFieldName As String) As Parameter
        Get
            ' The name is uppercased but not trimmed here. For example, " id" misses a parameter
            ' added as " id " (stored as "ID"), because the lookup key becomes " ID".
            Dim i As Integer = wf_GetIndexOf(sFieldName.ToUpper())
            If i >= 0 Then Return m_Param(i)
            Return New Parameter
        End Get

        Set(ByVal NewVal As Parameter)
            ' Only an existing entry is replaced and an unknown name is ignored. The FieldNameU of
            ' the new Parameter is not checked against the slot's name.
            Dim i As Integer = wf_GetIndexOf(sFieldName.ToUpper())
            If i >= 0 Then
                m_Param(i) = NewVal
            End If
        End Set
    End Property
    '
    Public ReadOnly Property GetIndexOf(ByVal sFieldName As String) As Integer
        Get
            Return wf_GetIndexOf(sFieldName.ToUpper())
        End Get
    End Property

    Public Sub Add(ByVal sFieldName As String, ByVal NewValue As Object)
        Dim oTmp As Parameter
        Dim i As Integer

        ' Normalising here makes names case-insensitive. "Id" and "ID" collide, and the second Add
        ' throws.
        sFieldName = sFieldName.Trim().ToUpper()
        i = wf_GetIndexOf(sFieldName)
        If (i >= 0) Then
            Throw New Exception("Error: Nombre '" & sFieldName & "' repetido en propiedad Parameters.Add")
        Else
            oTmp = New Parameter
            oTmp.FieldNameU = sFieldName
            oTmp.Value = NewValue

            ' Grows the array by one slot per add and keeps the existing entries.
            ReDim Preserve m_Param(m_MaxParam)
            m_Param(m_MaxParam) = oTmp
            m_MaxParam += 1
        End If
    End Sub

    Private Function wf_GetIndexOf(ByVal sFieldNameU As String) As Integer
        For i As Integer = 0 To m_MaxParam - 1
            If (m_Param(i).FieldNameU = sFieldNameU) Then
                Return i
            End If
        Next
        Return -1
    End Function
End Class
