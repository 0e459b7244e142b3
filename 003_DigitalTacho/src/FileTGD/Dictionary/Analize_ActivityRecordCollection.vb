' Keeps activity records in a list and can drop the first or last entry. It also runs a pass that
' folds short activity spans into their neighbour, which changes both the activity values and the
' number of items.
Namespace FileTGD.Dictionary

Public Class Analize_ActivityRecordCollection
    Private m_items As List(Of Analize_ActivityRecord)

    ''' <summary>
    ''' Both removals do nothing on an empty list.
    ''' </summary>
    Public Sub RemoveLastItem()
        If m_items.Count > 0 Then m_items.RemoveAt(m_items.Count - 1)
    End Sub
    Public Sub RemoveFirstItem()
        If m_items.Count > 0 Then m_items.RemoveAt(0)
    End Sub
    Public Sub New()
        m_items = New List(Of Analize_ActivityRecord)
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_items.Count
        End Get
    End Property

    Public Sub Add(ByVal _NewValue As Analize_ActivityRecord)
        m_items.Add(_NewValue)
    End Sub

    <System.Runtime.CompilerServices.IndexerName("item")> _
    Default Public ReadOnly Property item(ByVal _Index As Integer) As Analize_ActivityRecord
        Get
            item = m_items(_Index)
        End Get

    End Property

    ''' <summary>
    ''' Copies the reference only, so afterwards both indexes point at the same record and the
    ''' source slot is left unchanged.
    ''' </summary>
    Friend Sub MoveItem(ByVal _SourceIndex As Integer, ByVal _DestIndex As Integer)
        m_items(_DestIndex) = m_items(_SourceIndex)
    End Sub
    ''' <summary>
    ''' Repeats full scans until one finds nothing to merge, and restarts from the front after every
    ''' merge because the items have shifted; a list with 0 or 1 items runs no comparisons.
    ''' </summary>
    Friend Sub SetCheckingActivities()
        Dim IsChanged As Boolean = True
        Dim _Durada As Double
        While IsChanged
            IsChanged = False
            For n = 1 To Me.Count - 1
                Dim _Actual = m_items((n - 1))
                Dim _Seguent = m_items(n)
                '1) busquem sihi ha algun canvi
                If _Actual.DrivingMode = _Seguent.DrivingMode AndAlso _
                    _Actual.CardState = _Seguent.CardState AndAlso _
                    _Actual.DateHour >= _Seguent.DateHour Then
                    ' Reached only when mode and card state match and the earlier index is not
                    ' older than the next, so the list is expected newest first; the gap is the
                    ' earlier index's time minus the later index's time.
                    _Durada = _Actual.DateHour.Subtract(_Seguent.DateHour).TotalMinutes
                    ' Example: index 0 at 10:04 and index 1 at 10:01 give 3 minutes, so index 0
                    ' takes index 1's activity but keeps its own 10:04 time, and index 1 is
                    ' removed.
                    If _Durada <= 4 Then
                        'Esborrem el registre
                        m_items(n - 1).m_Activity = m_items(n).Activity
                        ' Shifts the tail left over index n, which leaves a duplicate at the end
                        ' that RemoveLastItem then drops.
                        For X As Integer = n To Me.Count - 2
                            m_items(X) = m_items(X + 1)
                        Next
                        Me.RemoveLastItem()
                        IsChanged = True
                        Exit For
                    End If

                End If
            Next
        End While
    End Sub
    Friend Sub DeleteLastActivity()
        Me.RemoveLastItem()
    End Sub
End Class
End Namespace
