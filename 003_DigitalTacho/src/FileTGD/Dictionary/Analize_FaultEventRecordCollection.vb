' Stores fault and event records in a growable array. When a new record continues an existing
' event, it is merged into that event instead of being stored twice.
Namespace FileTGD.Dictionary

Public Class Analize_FaultEventRecordCollection
    Private m_items() As Analize_FaultEventRecord
    ''' <summary>
    ''' Number of used slots; Count and the indexer rely on it, not on the array length.
    ''' </summary>
    Private m_MaxItems As Integer = 0

    Friend Sub New()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxItems
        End Get
    End Property

    Friend Sub Add(ByVal _NewValue As Analize_FaultEventRecord)
        ' A match needs the same category, code, slot, card number and vehicle; only then are the
        ' dates compared, and the first match that fits a date rule absorbs the new record.
        For index As Integer = 0 To m_MaxItems - 1
            If m_items(index).m_FaultEvent = _NewValue.m_FaultEvent AndAlso _
                m_items(index).eventId = _NewValue.eventId AndAlso _
                m_items(index).m_CardSlotNumber = _NewValue.m_CardSlotNumber AndAlso _
                m_items(index).m_FullCardNumber.IsSameValues(_NewValue.m_FullCardNumber) AndAlso _
                m_items(index).m_Vehicle.IsEquals(_NewValue.m_Vehicle) Then

                ' Same start: keep the later of the two end times.
                If m_items(index).m_BeginDate = _NewValue.m_BeginDate Then
                    If _NewValue.m_EndDate > m_items(index).m_EndDate Then
                        m_items(index).m_EndDate = _NewValue.m_EndDate
                    End If
                    Exit Sub
                ElseIf m_items(index).m_EndDate = _NewValue.m_BeginDate Then
                    m_items(index).m_EndDate = _NewValue.m_EndDate
                    Exit Sub
                ElseIf m_items(index).m_EndDate.AddSeconds(1) = _NewValue.m_BeginDate Then
                    m_items(index).m_EndDate = _NewValue.m_EndDate
                    Exit Sub
                End If
            End If
        Next

        ' No merge: grow the array by one and append; ReDim Preserve also creates the array on
        ' first use.
        ReDim Preserve m_items(m_MaxItems)
        m_items(m_MaxItems) = _NewValue
        m_MaxItems = m_MaxItems + 1
    End Sub


    <System.Runtime.CompilerServices.IndexerName("item")> _
    Default Public ReadOnly Property item(ByVal nInd As Integer) As Analize_FaultEventRecord
        Get
            item = m_items(nInd)
        End Get
    End Property
End Class
End Namespace
