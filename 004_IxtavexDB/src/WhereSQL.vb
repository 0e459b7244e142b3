' ######  C L A S S ###############################################################################################
' ######              S Q L   B A S I C O S                                                                     ###
' #################################################################################################################
' ######      WHERE SQL                                                                                         ###
' #################################################################################################################
Public Class WhereSQL
    ''' <summary>
    ''' Named values for the placeholders in the where text; Parameters.Add stores the names
    ''' uppercased.
    ''' </summary>
    Private m_Parameters As New Parameters
    Private m_Where As String = String.Empty

    Public Sub Clear()
        m_Where = String.Empty
        m_Parameters.Clear()
    End Sub
    '
    Public Property [String]() As String
        Get
            Return m_Where
        End Get
        Set(ByVal Value As String)
            m_Where = Value
        End Set
    End Property
    '
    Public ReadOnly Property Parameters() As Parameters
        Get
            Return m_Parameters
        End Get
    End Property
    '
    Public Sub AddParam(ByVal sFieldName As String, ByVal NewValue As Object)
        m_Parameters.Add(sFieldName, NewValue)
    End Sub
    '
    Public Sub AddWhereSQL(ByVal oWhereSQL As WhereSQL)
        Dim oParam As Parameter

        ' Combines conditions with "and" and wraps each side: "A=1" plus "B=2" gives "(A=1) and
        ' (B=2)", and an empty own text gives just "(B=2)".
        If oWhereSQL.String.Length > 0 Then
            If (m_Where.Length > 0) Then m_Where = "(" & m_Where & ") and "
            m_Where &= "(" & oWhereSQL.String & ")"
        End If
        ' The other object's parameters are copied even when its text is empty. A name already
        ' present throws partway, leaving the merged text and earlier parameters in place.
        For i As Integer = 0 To oWhereSQL.Parameters.Count - 1
            oParam = oWhereSQL.Parameters.Item(i)
            m_Parameters.Add(oParam.FieldNameU, oParam.Value)
        Next
    End Sub
End Class
