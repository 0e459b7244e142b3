' Keeps a growable array of Activity objects, and Count is tracked separately from the array
' length. Add creates the Activity from its parts and grows the array by exactly one slot on each
' call.
Imports DigitalTacho.FileTGD.Dictionary


Namespace DrawDisk

    Public Class ActivityCollection

        Private m_Item() As Activity
        Private m_MaxItems As Integer = 0

        Friend Sub New()
            MyBase.New()
            ' Starts with one empty slot. Because of it, Item(0) on an empty collection returns
            ' Nothing instead of throwing.
            ReDim Me.m_Item(0)
            Me.m_MaxItems = 0
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.m_MaxItems
            End Get
        End Property

        Default Public ReadOnly Property Item( _
                ByVal _Index As Integer) As Activity
            Get
                ' The index is checked only against the array bounds, not against Count.
                Return Me.m_Item(_Index)
            End Get
        End Property


        Public Overloads Sub Add( _
                ByVal activityType As eActivitatInfo, _
                ByVal dateHour As Date, _
                ByVal cardSlotNumber As eCardSlotNumber, _
                ByVal drivingMode As eDrivingMode, _
                ByVal _IsManual As Boolean)
            Dim oNou As New Activity( _
                activityType, dateHour, cardSlotNumber, drivingMode, _IsManual)

            ' The new upper bound equals the old Count. For example, with Count 2 the array
            ' becomes slots 0..2 and the item goes into slot 2.
            ReDim Preserve Me.m_Item(Me.m_MaxItems)
            Me.m_Item(Me.m_MaxItems) = oNou
            Me.m_MaxItems += 1
        End Sub

    End Class

End Namespace
