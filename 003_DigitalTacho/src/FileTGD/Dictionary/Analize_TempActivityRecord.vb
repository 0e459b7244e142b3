' Friend-only activity entry with defaults for slot, driving mode and manual flag. It comes with
' an array-backed list that supports appending and deleting by index.
Namespace FileTGD.Dictionary

Friend Class Analize_TempActivityRecord
    Friend m_CardSlotNumber As eCardSlotNumber = eCardSlotNumber.Driver
    Friend m_RegimConduccio As eDrivingMode = eDrivingMode.Solitario
    Friend m_DateHour As DateTime
    Friend m_Activity As eActivitatInfo
    Friend m_EstatTarjeta As eCardState
    Friend m_IsManual As Boolean = False
    Friend f_StartNewDisk As Boolean = False             'true si és el primer registre( ja sigui de targeta o extern)

    Public Overrides Function ToString() As String
        Dim ret As String
        Dim _formatString As String = "[{0}], [{1}], [{2}], Regim {3}, Estat {4}, Manual {5}"

        ' Mode and state are passed to String.Format as enums, so they print by name, unlike
        ' Analize_ActivityRecord.ToString, which prints them as numbers.
        ret = String.Format(_formatString, m_DateHour.ToString, m_CardSlotNumber.ToString, m_Activity.ToString, m_RegimConduccio, m_EstatTarjeta, m_IsManual)

        Return ret
    End Function
End Class

Friend Class Analize_TempActivityRecordCollection
    Private m_items() As Analize_TempActivityRecord
    Private m_MaxItems As Integer = 0

    Friend Sub New()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxItems
        End Get
    End Property
    Friend Sub Add(ByVal NewValue As Analize_TempActivityRecord)
        ' ReDim Preserve to m_MaxItems reuses any slot left over by Delete.
        ReDim Preserve m_items(m_MaxItems)
        m_items(m_MaxItems) = NewValue
        m_MaxItems = m_MaxItems + 1
    End Sub

    ''' <summary>
    ''' Shifts later entries left and decrements the count without shrinking the array. Example:
    ''' with four entries, deleting index 1 moves entries 2 and 3 to 1 and 2 and sets Count to 3,
    ''' and slot 3 still holds the old last entry until the next Add overwrites it.
    ''' </summary>
    Friend Sub Delete(ByVal _Index As Integer)
        For x As Integer = _Index To m_MaxItems - 2
            m_items(x) = m_items(x + 1)
        Next
        m_MaxItems = m_MaxItems - 1

    End Sub


    <System.Runtime.CompilerServices.IndexerName("item")> _
    Default Public ReadOnly Property item(ByVal _Index As Integer) As Analize_TempActivityRecord
        Get
            item = m_items(_Index)
        End Get
    End Property


End Class
End Namespace
