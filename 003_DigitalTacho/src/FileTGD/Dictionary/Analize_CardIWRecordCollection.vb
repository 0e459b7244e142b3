' Wraps a generic list of Analize_CardIWRecord so that only code in the same assembly can add or
' remove entries, while outside callers just read Count and items by index.
Namespace FileTGD.Dictionary
Public Class Analize_CardIWRecordCollection

    Private m_items As System.Collections.Generic.List(Of Analize_CardIWRecord)

    Friend Sub New()
        Me.m_items = New System.Collections.Generic.List(Of Analize_CardIWRecord)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_items.Count
        End Get
    End Property
    Friend Sub Add(ByVal NewValue As Analize_CardIWRecord)
        Me.m_items.Add(NewValue)
    End Sub
    ''' <summary>
    ''' RemoveAt shifts every later entry down one position, so indexes held from before the call
    ''' point one entry further on; an index outside 0 to Count-1 throws from the list.
    ''' </summary>
    Friend Sub RemoveIndex(ByVal _Index As Integer)
        Me.m_items.RemoveAt(_Index)
    End Sub
    Default Public ReadOnly Property item(ByVal nInd As Integer) As Analize_CardIWRecord
        Get
            Return Me.m_items(nInd)
        End Get
    End Property

End Class
End Namespace
