' Keeps a growable list of activity intervals for one owner id (IdXOF), together with the earliest
' and latest start time seen. Callers add entries with start times, then call
' AsignarFechaFinYBorrarDuplicados, which sorts, collapses entries sharing a start and sets each
' finish to the next start. CorregirDatosIncoherentes then rewrites a driving entry that is
' followed by a non-driving entry at exactly midnight. getRange copies the entries starting inside
' a window into a new collection, and getRangeList additionally merges neighbours of equal
' activity into a List.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.FileTGD
Imports DigitalTacho.FileTGD.Common

Namespace Dictionary
    Public Class TimeActivityCollection
        Private m_Items() As TimeActivity
        Private m_MaxItems As Integer = 0
        ''' <summary>
        ''' Copied into every collection built by getRange.
        ''' </summary>
        Private m_IdXOF As Integer = -1
        ''' <summary>
        ''' Earliest and latest DateStart. setDataRange widens them on each Add, and SortingItems
        ''' resets them from the sorted ends. They stay DateNull while nothing has been added.
        ''' </summary>
        Private m_FromDate As DateTime = Constants.DateNull
        Private m_ToDate As DateTime = Constants.DateNull
        ''' <summary>
        ''' Shared by all instances; getRangeList compares an entry's time of day with it.
        ''' </summary>
        Private Shared UltimHoraDePausaDelDia As TimeSpan

        ''' <summary>A collection with no owner id.</summary>
        Public Sub New()
            Me.New(Constants.INVALID_ID)
        End Sub
        ''' <summary>
        ''' The array starts with one empty slot and a count of 0. AsignarFechaFinYBorrarDuplicados
        ''' relies on that empty slot to detect a collection that never received an entry.
        ''' </summary>
        Public Sub New(ByVal _IdXOF As Integer)
            Me.m_IdXOF = _IdXOF
            m_MaxItems = 0
            ReDim m_Items(0)

        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxItems
            End Get
        End Property
        ''' <summary>
        ''' Works on copies from getRange, so extending DateFinish while merging leaves this
        ''' collection's entries unchanged. Consecutive entries of the same activity merge into the
        ''' first, whatever their slot, vehicle or driving mode. For example, driving 08:00–09:00,
        ''' driving 09:00–09:30 and work 09:30–10:00 become driving 08:00–09:30 and work
        ''' 09:30–10:00.
        ''' </summary>
        Public Function getRangeList(ByVal fromDate As Date, ByVal toDate As Date, ByVal _FusionarDesconocidas As Boolean) As List(Of TimeActivity)
            Dim resultado As New List(Of TimeActivity)
            Dim rangeItems As TimeActivityCollection = Me.getRange(fromDate, toDate)
            For i As Integer = 0 To rangeItems.Count - 1

                If resultado.Count = 0 Then
                    resultado.Add(rangeItems(i)) ' Se añade la primera actividad
                Else
                    If rangeItems(i).Activity = resultado(resultado.Count - 1).Activity Then ' Actividades iguales
                        resultado(resultado.Count - 1).DateFinish = rangeItems(i).DateFinish
                    Else
                        ' An unknown entry followed by a pause that starts exactly at
                        ' UltimHoraDePausaDelDia absorbs the pause instead of adding it.
                        If resultado(resultado.Count - 1).Activity = eActivitatInfo.Desconeguda AndAlso rangeItems(i).Activity = eActivitatInfo.Pausa_Descans AndAlso rangeItems(i).DateStart.TimeOfDay = UltimHoraDePausaDelDia Then
                            resultado(resultado.Count - 1).DateFinish = rangeItems(i).DateFinish 'He visto el caso de Desconocido seguido de Pausa
                        Else
                            resultado.Add(rangeItems(i))
                        End If
                    End If
                End If
            Next

            Return resultado
        End Function
        ''' <summary>
        ''' Uses a half-open window on DateStart: fromDate is included and toDate excluded. An entry
        ''' that starts before fromDate is left out even if it runs into the window. Each match is
        ''' rebuilt through Add, keeping its finish, origin and manual flag.
        ''' </summary>
        Public Function getRange(ByVal fromDate As Date, ByVal toDate As Date) As TimeActivityCollection
            Dim outPut As New TimeActivityCollection(Me.IdXOF)
            For i As Integer = 0 To m_MaxItems - 1
                If m_Items(i).DateStart >= fromDate AndAlso _
                    m_Items(i).DateStart < toDate Then
                    With m_Items(i)
                        outPut.Add(.DateStart, .DateFinish, .Activity, .CardSlotNumber, .IdVEH, .DrivingMode, .Origen, .IsManual)
                    End With
                End If
            Next
            Return outPut
        End Function


        Default Public ReadOnly Property Item(ByVal _Index As Integer) As TimeActivity
            Get
                Return m_Items(_Index)
            End Get
        End Property
        Public ReadOnly Property IdXOF() As Integer
            Get
                Return m_IdXOF
            End Get
        End Property
        Public ReadOnly Property FromDate() As DateTime
            Get
                Return m_FromDate
            End Get
        End Property
        Public ReadOnly Property ToDate() As DateTime
            Get
                Return m_ToDate
            End Get
        End Property
        ''' <summary>
        ''' Exchange sort on start time, ascending, O(n²); entries with equal starts may end up in
        ''' any relative order. For example, 10:00, 08:00, 09:00 become 08:00, 10:00, 09:00 after
        ''' the first pass and 08:00, 09:00, 10:00 after the second.
        ''' </summary>
        Public Sub SortingItems()
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim t As TimeActivity
            Dim HayCambios As Boolean
            Dim l As Integer
            If m_MaxItems = 0 Then Return
            For i = 0 To m_MaxItems - 2
                For j = i + 1 To m_MaxItems - 1
                    If m_Items(i).DateHour > m_Items(j).DateHour Then
                        t = m_Items(i)
                        m_Items(i) = m_Items(j)
                        m_Items(j) = t
                    End If
                Next
            Next
            ' Removes the later of two neighbours that match on activity, slot, driving mode and
            ' start, shifting the rest down. The scan restarts after each removal until a full
            ' pass finds nothing. Entries that differ only by vehicle, origin or manual flag still
            ' count as duplicates.
            HayCambios = True
            Do While HayCambios
                HayCambios = False
                For k = 1 To m_MaxItems - 1
                    If m_Items(k).Activity = m_Items(k - 1).Activity AndAlso _
                        m_Items(k).CardSlotNumber = m_Items(k - 1).CardSlotNumber AndAlso _
                        m_Items(k).DrivingMode = m_Items(k - 1).DrivingMode AndAlso _
                        m_Items(k - 1).DateStart = m_Items(k).DateStart Then
                        For l = k To m_MaxItems - 2
                            m_Items(l) = m_Items(l + 1)
                        Next
                        m_MaxItems -= 1
                        HayCambios = True
                        Exit For
                    End If
                Next
            Loop

            ' The range now comes from the first and last sorted starts.
            If m_MaxItems = 0 Then Return
            m_FromDate = m_Items(0).DateHour
            m_ToDate = m_Items(m_MaxItems - 1).DateHour
        End Sub
        ''' <summary>
        ''' Sorts, then keeps one entry per start time. Among entries sharing a start, a driving
        ''' entry already kept stays; otherwise the later entry replaces the kept one. For example,
        ''' work, driving and pause all at 08:00, in that sorted order, keep driving. Finally, each
        ''' finish is set from the following start.
        ''' </summary>
        Public Sub AsignarFechaFinYBorrarDuplicados()
            Dim i As Integer
            Dim k As Integer = 1
            Dim aTimeActivity() As TimeActivity
            SortingItems()
            ReDim Preserve aTimeActivity(0)
            aTimeActivity(0) = m_Items(0)
            For i = 1 To m_MaxItems - 1
                If m_Items(i).DateStart = aTimeActivity(k - 1).DateStart Then
                    If aTimeActivity(k - 1).Activity <> eActivitatInfo.Conduccio Then
                        aTimeActivity(k - 1) = m_Items(i)
                    End If
                Else
                    ReDim Preserve aTimeActivity(k)
                    aTimeActivity(k) = m_Items(i)
                    k += 1
                End If
            Next
            ' The collection now uses the compacted array, which is exactly k long.
            m_Items = aTimeActivity

            If k = 1 AndAlso m_Items(0) Is Nothing Then
                'No hay actividades. llega esta posibilidad puesto que en TimeActivity.Add() te asegura la existencia de un primer elemento "m_TimeActivity(0)"
                'En el caso de daño físico en la tarjeta esto sucede y provoca Error inesperado en la siguiente Begin(), por tanto se deja vacio.
                m_MaxItems = 0
            Else
                m_MaxItems = k
            End If
            ' Starts of 08:00, 09:30 and 12:00 give 08:00–09:30 and 09:30–12:00. The last entry
            ' gets m_ToDate, which SortingItems set to the latest start, so it ends where it
            ' begins (12:00–12:00).
            For i = 0 To m_MaxItems - 2
                m_Items(i).DateFinish = m_Items(i + 1).DateStart
            Next
            If m_MaxItems > 0 Then m_Items(m_MaxItems - 1).DateFinish = m_ToDate
        End Sub
        ''' <summary>
        ''' Only the activity and Origen of the earlier entry change; the dates and the midnight
        ''' entry stay as they are.
        ''' </summary>
        Public Sub CorregirDatosIncoherentes()
            For k As Integer = 1 To m_MaxItems - 1
                ' Relies on sorted order. A non-driving entry starting exactly at midnight turns
                ' the driving entry just before it into a pause marked as Obrator. For example,
                ' with driving at 23:10 and then work at 00:00, the 23:10 entry becomes a pause.
                If m_Items(k).DateStart = m_Items(k).DateStart.Date AndAlso m_Items(k).Activity <> eActivitatInfo.Conduccio AndAlso _
                m_Items(k - 1).Activity = eActivitatInfo.Conduccio Then
                    m_Items(k - 1).setActivity(eActivitatInfo.Pausa_Descans)
                    m_Items(k - 1).Origen = OrigenActividad.Obrator
                End If
            Next
        End Sub
        ''' <summary>
        ''' The origin defaults to Tacografo.
        ''' </summary>
        Public Overloads Sub Add(ByVal dateHour As DateTime, ByVal activityType As eActivitatInfo, ByVal cardSlotNumber As eCardSlotNumber, ByVal idVEH As Integer, ByVal drivingMode As eDrivingMode, ByVal _IsManual As Boolean)
            Add(dateHour, activityType, cardSlotNumber, idVEH, drivingMode, OrigenActividad.Tacografo, _IsManual)
        End Sub
        ''' <summary>
        ''' Creates the entry without a finish, so its DateFinish stays Date.MinValue until
        ''' AsignarFechaFinYBorrarDuplicados runs.
        ''' </summary>
        Public Overloads Sub Add(ByVal pDateHour As DateTime, ByVal pActivity As eActivitatInfo, ByVal pCardSlotNumber As eCardSlotNumber, ByVal pIdVEH As Integer, ByVal drivingMode As eDrivingMode, ByVal pOrigen As OrigenActividad, ByVal _IsManual As Boolean)

            ReDim Preserve m_Items(m_MaxItems)
            m_Items(m_MaxItems) = New TimeActivity(pDateHour, pActivity, pCardSlotNumber, pIdVEH, drivingMode, _IsManual)
            m_Items(m_MaxItems).Origen = pOrigen

            ' Must run before the increment, because setDataRange reads the new entry at index
            ' m_MaxItems.
            setDataRange()
            m_MaxItems += 1

        End Sub
        ''' <summary>
        ''' The first entry sets both bounds; later entries only widen them. Only DateStart is
        ''' considered, so ToDate is the latest start, not the latest finish.
        ''' </summary>
        Private Sub setDataRange()
            If m_MaxItems = 0 Then
                m_FromDate = m_Items(m_MaxItems).DateStart
                m_ToDate = m_Items(m_MaxItems).DateStart
            Else
                If m_Items(m_MaxItems).DateStart < m_FromDate Then
                    m_FromDate = m_Items(m_MaxItems).DateStart
                End If
                If m_Items(m_MaxItems).DateStart > m_ToDate Then
                    m_ToDate = m_Items(m_MaxItems).DateStart
                End If
            End If
        End Sub
        ''' <summary>
        ''' Stores the caller's instance itself rather than a copy. Later changes made by this
        ''' collection, such as finish dates and activity rewrites, are therefore visible through
        ''' the caller's reference, and the other way round.
        ''' </summary>
        Public Overloads Sub Add(ByVal _TimeActivity As TimeActivity)

            ReDim Preserve m_Items(m_MaxItems)
            m_Items(m_MaxItems) = _TimeActivity
            setDataRange()
            m_MaxItems += 1

        End Sub
        ''' <summary>
        ''' Keeps an explicit finish; getRange uses this overload to copy entries.
        ''' </summary>
        Public Overloads Sub Add(ByVal pDateStart As DateTime, ByVal pDateFinish As DateTime, ByVal pActivity As eActivitatInfo, ByVal pCardSlotNumber As eCardSlotNumber, ByVal pIdVEH As Integer, ByVal drivingMode As eDrivingMode, ByVal pOrigen As OrigenActividad, ByVal _IsManual As Boolean)

            ReDim Preserve m_Items(m_MaxItems)
            m_Items(m_MaxItems) = New TimeActivity(pDateStart, pDateFinish, pActivity, pCardSlotNumber, pIdVEH, drivingMode, _IsManual)
            m_Items(m_MaxItems).Origen = pOrigen

            setDataRange()
            m_MaxItems += 1

        End Sub
        ''' <summary>
        ''' Driving mode becomes Solitario and origin Tacografo, through the overloads above.
        ''' </summary>
        Public Overloads Sub Add(ByVal pDateHour As DateTime, ByVal pActivity As eActivitatInfo, ByVal pCardSlotNumber As eCardSlotNumber, ByVal pIdVEH As Integer, ByVal _IsManual As Boolean)
            Add(pDateHour, pActivity, pCardSlotNumber, pIdVEH, eDrivingMode.Solitario, _IsManual)

        End Sub

    End Class
End Namespace
