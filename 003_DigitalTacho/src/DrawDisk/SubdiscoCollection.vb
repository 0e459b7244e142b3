' Keeps a growable array of SubDisco references with a separate Count. Add stores the given
' instance as it is and grows the array by one slot per call. Item(0) on an empty collection
' returns Nothing from the initial slot.
Namespace DrawDisk

    Public Class SubdiscoCollection

        Private m_Item() As SubDisco
        Private m_MaxItems As Integer = 0

        Friend Sub New()
            MyBase.New()
            ReDim Me.m_Item(0)
            Me.m_MaxItems = 0
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.m_MaxItems
            End Get
        End Property

        Default Public ReadOnly Property Item( _
                ByVal _Index As Integer) As SubDisco
            Get
                Return Me.m_Item(_Index)
            End Get
        End Property


        Public Overloads Sub Add( _
                ByVal _New As SubDisco)
            ' The new upper bound equals the old Count, so the added item lands at index Count
            ' before the increment.
            ReDim Preserve Me.m_Item(Me.m_MaxItems)
            Me.m_Item(Me.m_MaxItems) = _New
            Me.m_MaxItems += 1
        End Sub

    End Class

End Namespace
