' Growable array of place records that keeps at most one record per date.
Namespace FileTGD.Dictionary

Public Class Analize_PlaceEventRecordCollection

    Private m_items() As Analize_PlaceEventRecord
    Private m_MaxItems As Integer = 0
    Friend Sub New()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxItems
        End Get
    End Property

    Friend Sub Add(ByVal _NewValue As Analize_PlaceEventRecord)
        ' Linear scan: a record whose date is already present is dropped even if its nation, kms
        ' or card differ, so the first one added wins.
        For i = 0 To m_MaxItems - 1
            If m_items(i).m_Data = _NewValue.m_Data Then Exit Sub
        Next

        ' ReDim Preserve creates the array on first use and grows it by one with each append.
        ReDim Preserve m_items(m_MaxItems)
        m_items(m_MaxItems) = _NewValue
        m_MaxItems = m_MaxItems + 1
    End Sub


    <System.Runtime.CompilerServices.IndexerName("item")> _
    Default Public ReadOnly Property item(ByVal nInd As Integer) As Analize_PlaceEventRecord
        Get
            item = m_items(nInd)
        End Get
    End Property
End Class
End Namespace
