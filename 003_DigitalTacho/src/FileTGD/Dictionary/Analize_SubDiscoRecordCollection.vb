' Growable array of segments that accepts only segments holding at least one activity.
Namespace FileTGD.Dictionary

Public Class Analize_SubDiscoRecordCollection
    Friend m_items() As Analize_SubDiscoRecord
    ''' <summary>
    ''' Friend, so other code may read the raw array; only the first m_MaxItems slots count.
    ''' </summary>
    Friend m_MaxItems As Integer = 0

    Friend Sub New()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxItems
        End Get
    End Property

    Public Sub RemoveLast()
        If m_MaxItems = 0 Then Exit Sub
        m_MaxItems = m_MaxItems - 1
        ' Array.Resize drops the last slot; on an empty collection the early exit leaves
        ' everything unchanged.
        Array.Resize(m_items, m_MaxItems)
    End Sub

    ''' <summary>
    ''' A segment with zero activities is silently ignored, so Count can be lower than the number of
    ''' Add calls.
    ''' </summary>
    Friend Sub Add(ByVal NewValue As Analize_SubDiscoRecord)
        'Solo afadimos subdiscos con activiades
        If NewValue.m_Activities.Count > 0 Then
            ReDim Preserve m_items(m_MaxItems)
            m_items(m_MaxItems) = NewValue
            m_MaxItems = m_MaxItems + 1
        End If
    End Sub


    <System.Runtime.CompilerServices.IndexerName("item")> _
    Default Public ReadOnly Property item(ByVal nInd As Integer) As Analize_SubDiscoRecord
        Get
            item = m_items(nInd)
        End Get
    End Property

End Class
End Namespace
