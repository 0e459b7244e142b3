' Append-only list of vehicle-unit entries, backed by an array that ReDim Preserve grows by one
' element on each Add. Count is the number of entries added. Before the first Add the array is
' Nothing, so indexing throws.
Namespace FileTGD.Dictionary
    Public Class VehicleUnitsUsedRecordCollection
        Friend Sub New()
        End Sub


        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxItems
            End Get
        End Property

        Friend Sub Add(ByVal NewValue As VehicleUnitUsedRecord)

            ReDim Preserve m_items(m_MaxItems)
            m_items(m_MaxItems) = NewValue
            m_MaxItems += 1
        End Sub

        Default Public ReadOnly Property MyItem(ByVal nInd As Integer) As VehicleUnitUsedRecord
            Get
                Return Me.m_items(nInd)
            End Get
        End Property

        Private m_items() As VehicleUnitUsedRecord
        Private m_MaxItems As Integer = 0
    End Class
End Namespace
