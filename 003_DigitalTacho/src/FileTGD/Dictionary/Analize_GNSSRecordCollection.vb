' Append-only array of GNSS records that can also drop its last entry.
Namespace FileTGD.Dictionary

Public Class Analize_GNSSRecordCollection

    Private m_items() As Analize_GNSSRecord
    Private m_MaxItems As Integer = 0
    Sub New()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxItems
        End Get
    End Property

    Public Sub Add(ByVal _NewValue As Analize_GNSSRecord)
        ' Grows the array by one on each call; ReDim Preserve creates it on the first Add.
        ReDim Preserve m_items(m_MaxItems)
        m_items(m_MaxItems) = _NewValue
        m_MaxItems = m_MaxItems + 1
    End Sub

    <System.Runtime.CompilerServices.IndexerName("item")> _
    Default Public ReadOnly Property item(ByVal _Index As Integer) As Analize_GNSSRecord
        Get
            item = m_items(_Index)
        End Get
    End Property

    Friend Sub DeleteLastActivity()
        ' Shrinks the count and the array together; with one record left, ReDim to -1 leaves an
        ' empty array.
        m_MaxItems = m_MaxItems - 1
        ReDim Preserve m_items(m_MaxItems - 1)
    End Sub

End Class
End Namespace
