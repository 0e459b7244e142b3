' Keeps disk records in an array resized by one element on every Add and RemoveLast, with
' m_MaxItems as the count. Sort and DoSorting run the same exchange sort, which compares only
' BeginDate, unlike Analize_DiscoRecord.CompareTo, which also compares end dates.
Namespace FileTGD.Dictionary
Public Class Analize_DiscoRecordCollection

    Private m_items() As Analize_DiscoRecord
    Private m_MaxItems As Integer = 0

    Friend Sub New()

    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.m_MaxItems
        End Get
    End Property
    Default Public ReadOnly Property item(ByVal nInd As Integer) As Analize_DiscoRecord
        Get
            Return Me.m_items(nInd)
        End Get
    End Property
    Friend Sub Add(ByVal _NewValue As Analize_DiscoRecord)
        ReDim Preserve Me.m_items(Me.m_MaxItems)
        Me.m_items(Me.m_MaxItems) = _NewValue
        Me.m_MaxItems += 1
    End Sub
    ''' <summary>
    ''' Compares each position with every later one and swaps when the later record begins earlier.
    ''' It is O(n²) and can reorder equal begin dates: 5, 5, 1 as a, b, c ends as c, b, a.
    ''' </summary>
    Friend Sub Sort()
        Dim temp As Analize_DiscoRecord
        Dim nInd As Integer, nInd2 As Integer


        For nInd = 0 To Me.m_MaxItems - 2
            For nInd2 = nInd + 1 To Me.m_MaxItems - 1
                If Me.m_items(nInd).BeginDate > Me.m_items(nInd2).BeginDate Then
                    temp = Me.m_items(nInd)
                    Me.m_items(nInd) = Me.m_items(nInd2)
                    Me.m_items(nInd2) = temp
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' Does nothing when empty; with one item the ReDim to upper bound -1 leaves a zero-length
    ''' array and Count 0.
    ''' </summary>
    Friend Sub RemoveLast()
        If (Me.Count < 1) Then
            Exit Sub
        End If

        Me.m_MaxItems -= 1
        ReDim Preserve Me.m_items(Me.m_MaxItems - 1)
    End Sub

    Friend Sub DoSorting()
        Dim temp As Analize_DiscoRecord
        Dim nInd As Integer, nInd2 As Integer

        For nInd = 0 To Me.m_MaxItems - 2
            For nInd2 = nInd + 1 To Me.m_MaxItems - 1
                If Me.m_items(nInd).BeginDate > Me.m_items(nInd2).BeginDate Then
                    temp = Me.m_items(nInd)
                    Me.m_items(nInd) = Me.m_items(nInd2)
                    Me.m_items(nInd2) = temp
                End If
            Next
        Next

    End Sub

End Class
End Namespace
