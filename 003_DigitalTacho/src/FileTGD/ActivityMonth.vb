' Keeps a per-day activity flag for one calendar month and manages lists of such months keyed by
' year and month. Callers record days through SetActivity. It finds the matching month in the
' list, or appends a new one, and then routes the day number to one of thirty-one day properties.
' getActivityDay reads those properties back by number. SetRests then marks every unrecorded day
' inside a date range as rest, but only in months already present in the list. The constructor is
' private, so instances come only from SetActivity, and Year and Month always hold values taken
' from a valid DateTime.
Namespace FileTGD
Public Class ActivityMonth
    ''' <summary>
    ''' Each day has one of three states. NoActivity is the starting value of every day field and is
    ''' the only state SetRests overwrites.
    ''' </summary>
    Public Enum eActivityMonth
        NoActivity
        Work
        Rest
    End Enum

    ''' <summary>
    ''' Year and Month are assigned once, by the constructor. They are used to match entries in
    ''' SetActivity and to build dates in Description and SetRests.
    ''' </summary>
    Private Year As Integer
    Private Month As Integer

    ''' <summary>
    ''' Day fields are numbered 1 to 31 to match DateTime.Day. In months with fewer days the surplus
    ''' fields stay NoActivity, because the write paths here only reach day numbers taken from a
    ''' valid date.
    ''' </summary>
    Private m_day1 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day2 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day3 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day4 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day5 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day6 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day7 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day8 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day9 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day10 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day11 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day12 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day13 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day14 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day15 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day16 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day17 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day18 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day19 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day20 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day21 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day22 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day23 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day24 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day25 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day26 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day27 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day28 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day29 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day30 As eActivityMonth = eActivityMonth.NoActivity
    Private m_day31 As eActivityMonth = eActivityMonth.NoActivity

    ''' <summary>
    ''' Each DayN property is a plain accessor over its field; the shared helpers below select among
    ''' them by day number.
    ''' </summary>
    Public Property Day1 As eActivityMonth
        Get
            Return m_day1
        End Get
        Set(ByVal value As eActivityMonth)
            m_day1 = value
        End Set
    End Property

    Public Property Day2 As eActivityMonth
        Get
            Return m_day2
        End Get
        Set(ByVal value As eActivityMonth)
            m_day2 = value
        End Set
    End Property

    Public Property Day3 As eActivityMonth
        Get
            Return m_day3
        End Get
        Set(ByVal value As eActivityMonth)
            m_day3 = value
        End Set
    End Property

    Public Property Day4 As eActivityMonth
        Get
            Return m_day4
        End Get
        Set(ByVal value As eActivityMonth)
            m_day4 = value
        End Set
    End Property

    Public Property Day5 As eActivityMonth
        Get
            Return m_day5
        End Get
        Set(ByVal value As eActivityMonth)
            m_day5 = value
        End Set
    End Property


    Public Property Day6 As eActivityMonth
        Get
            Return m_day6
        End Get
        Set(ByVal value As eActivityMonth)
            m_day6 = value
        End Set
    End Property


    Public Property Day7 As eActivityMonth
        Get
            Return m_day7
        End Get
        Set(ByVal value As eActivityMonth)
            m_day7 = value
        End Set
    End Property


    Public Property Day8 As eActivityMonth
        Get
            Return m_day8
        End Get
        Set(ByVal value As eActivityMonth)
            m_day8 = value
        End Set
    End Property


    Public Property Day9 As eActivityMonth
        Get
            Return m_day9
        End Get
        Set(ByVal value As eActivityMonth)
            m_day9 = value
        End Set
    End Property


    Public Property Day10 As eActivityMonth
        Get
            Return m_day10
        End Get
        Set(ByVal value As eActivityMonth)
            m_day10 = value
        End Set
    End Property


    Public Property Day11 As eActivityMonth
        Get
            Return m_day11
        End Get
        Set(ByVal value As eActivityMonth)
            m_day11 = value
        End Set
    End Property


    Public Property Day12 As eActivityMonth
        Get
            Return m_day12
        End Get
        Set(ByVal value As eActivityMonth)
            m_day12 = value
        End Set
    End Property


    Public Property Day13 As eActivityMonth
        Get
            Return m_day13
        End Get
        Set(ByVal value As eActivityMonth)
            m_day13 = value
        End Set
    End Property

    Public Property Day14 As eActivityMonth
        Get
            Return m_day14
        End Get
        Set(ByVal value As eActivityMonth)
            m_day14 = value
        End Set
    End Property

    Public Property Day15 As eActivityMonth
        Get
            Return m_day15
        End Get
        Set(ByVal value As eActivityMonth)
            m_day15 = value
        End Set
    End Property

    Public Property Day16 As eActivityMonth
        Get
            Return m_day16
        End Get
        Set(ByVal value As eActivityMonth)
            m_day16 = value
        End Set
    End Property

    Public Property Day17 As eActivityMonth
        Get
            Return m_day17
        End Get
        Set(ByVal value As eActivityMonth)
            m_day17 = value
        End Set
    End Property

    Public Property Day18 As eActivityMonth
        Get
            Return m_day18
        End Get
        Set(ByVal value As eActivityMonth)
            m_day18 = value
        End Set
    End Property

    Public Property Day19 As eActivityMonth
        Get
            Return m_day19
        End Get
        Set(ByVal value As eActivityMonth)
            m_day19 = value
        End Set
    End Property

    Public Property Day20 As eActivityMonth
        Get
            Return m_day20
        End Get
        Set(ByVal value As eActivityMonth)
            m_day20 = value
        End Set
    End Property

    Public Property Day21 As eActivityMonth
        Get
            Return m_day21
        End Get
        Set(ByVal value As eActivityMonth)
            m_day21 = value
        End Set
    End Property

    Public Property Day22 As eActivityMonth
        Get
            Return m_day22
        End Get
        Set(ByVal value As eActivityMonth)
            m_day22 = value
        End Set
    End Property

    Public Property Day23 As eActivityMonth
        Get
            Return m_day23
        End Get
        Set(ByVal value As eActivityMonth)
            m_day23 = value
        End Set
    End Property


    Public Property Day24 As eActivityMonth
        Get
            Return m_day24
        End Get
        Set(ByVal value As eActivityMonth)
            m_day24 = value
        End Set
    End Property


    Public Property Day25 As eActivityMonth
        Get
            Return m_day25
        End Get
        Set(ByVal value As eActivityMonth)
            m_day25 = value
        End Set
    End Property

    Public Property Day26 As eActivityMonth
        Get
            Return m_day26
        End Get
        Set(ByVal value As eActivityMonth)
            m_day26 = value
        End Set
    End Property

    Public Property Day27 As eActivityMonth
        Get
            Return m_day27
        End Get
        Set(ByVal value As eActivityMonth)
            m_day27 = value
        End Set
    End Property

    Public Property Day28 As eActivityMonth
        Get
            Return m_day28
        End Get
        Set(ByVal value As eActivityMonth)
            m_day28 = value
        End Set
    End Property

    Public Property Day29 As eActivityMonth
        Get
            Return m_day29
        End Get
        Set(ByVal value As eActivityMonth)
            m_day29 = value
        End Set
    End Property

    Public Property Day30 As eActivityMonth
        Get
            Return m_day30
        End Get
        Set(ByVal value As eActivityMonth)
            m_day30 = value
        End Set
    End Property

    Public Property Day31 As eActivityMonth
        Get
            Return m_day31
        End Get
        Set(ByVal value As eActivityMonth)
            m_day31 = value
        End Set
    End Property


    ''' <summary>
    ''' Builds a date on the first of the stored month and formats the full month name and
    ''' four-digit year with the current culture. A month value of 3 yields the culture's name for
    ''' March, a space, then the year.
    ''' </summary>
    Public ReadOnly Property Description As String
        Get
            Dim Dia As New DateTime(Year, Month, 1)
            Return Dia.ToString("MMMM") & " " & Dia.ToString("yyyy")
        End Get
    End Property

    ''' <summary>
    ''' Private, so lists of months can only grow through SetActivity; all day fields start as
    ''' NoActivity.
    ''' </summary>
    Private Sub New(vYear As Integer, vMonth As Integer)
        Year = vYear
        Month = vMonth
    End Sub
    ''' <summary>
    ''' Only the year, month and day of fecha are used; its time of day is ignored. A second call
    ''' for the same day overwrites the earlier activity, so the last call wins. The list object is
    ''' changed in place, so an appended month is visible to the caller through that shared object.
    ''' Months are appended in call order and are not sorted.
    ''' </summary>
    Public Shared Sub SetActivity(ByRef meses As List(Of ActivityMonth), fecha As DateTime, act As eActivityMonth)
        Dim mesActual As ActivityMonth = Nothing

        ' Linear search with no early exit. SetActivity adds a month only when none matches, so a
        ' list filled only through this method holds at most one entry per year and month.
        For Each mes In meses
            If mes.Year = fecha.Year AndAlso mes.Month = fecha.Month Then
                mesActual = mes
            End If
        Next
        ' No entry exists yet for this year and month. Create one with every day set to NoActivity
        ' and append it before the day is set.
        If mesActual Is Nothing Then
            mesActual = New ActivityMonth(fecha.Year, fecha.Month)
            meses.Add(mesActual)
        End If

        setActivityDay(mesActual, fecha, act)
    End Sub

    ''' <summary>
    ''' fecha.Day always lies between 1 and the length of its month, so this overload always reaches
    ''' a matching DayN case.
    ''' </summary>
    Private Shared Sub setActivityDay(mesActual As ActivityMonth, fecha As DateTime, act As eActivityMonth)
        setActivityDay(mesActual, fecha.Day, act)
    End Sub

    ''' <summary>
    ''' Shared by both write paths. Callers in this class pass only day numbers that come from a
    ''' valid date.
    ''' </summary>
    Private Shared Sub setActivityDay(mesActual As ActivityMonth, i As Integer, act As eActivityMonth)
        Select Case i
            Case 1 : mesActual.Day1 = act
            Case 2 : mesActual.Day2 = act
            Case 3 : mesActual.Day3 = act
            Case 4 : mesActual.Day4 = act
            Case 5 : mesActual.Day5 = act
            Case 6 : mesActual.Day6 = act
            Case 7 : mesActual.Day7 = act
            Case 8 : mesActual.Day8 = act
            Case 9 : mesActual.Day9 = act
            Case 10 : mesActual.Day10 = act
            Case 11 : mesActual.Day11 = act
            Case 12 : mesActual.Day12 = act
            Case 13 : mesActual.Day13 = act
            Case 14 : mesActual.Day14 = act
            Case 15 : mesActual.Day15 = act
            Case 16 : mesActual.Day16 = act
            Case 17 : mesActual.Day17 = act
            Case 18 : mesActual.Day18 = act
            Case 19 : mesActual.Day19 = act
            Case 20 : mesActual.Day20 = act
            Case 21 : mesActual.Day21 = act
            Case 22 : mesActual.Day22 = act
            Case 23 : mesActual.Day23 = act
            Case 24 : mesActual.Day24 = act
            Case 25 : mesActual.Day25 = act
            Case 26 : mesActual.Day26 = act
            Case 27 : mesActual.Day27 = act
            Case 28 : mesActual.Day28 = act
            Case 29 : mesActual.Day29 = act
            Case 30 : mesActual.Day30 = act
            Case 31 : mesActual.Day31 = act
            Case Else : mesActual.Day31 = act
        End Select
    End Sub

    ''' <summary>
    ''' Public read counterpart of setActivityDay with the same numbering; for example,
    ''' getActivityDay(m, 15) returns m.Day15. A Nothing month raises NullReferenceException on the
    ''' property access.
    ''' </summary>
    Public Shared Function getActivityDay(mesActual As ActivityMonth, i As Integer) As eActivityMonth
        Select Case i
            Case 1 : Return mesActual.Day1
            Case 2 : Return mesActual.Day2
            Case 3 : Return mesActual.Day3
            Case 4 : Return mesActual.Day4
            Case 5 : Return mesActual.Day5
            Case 6 : Return mesActual.Day6
            Case 7 : Return mesActual.Day7
            Case 8 : Return mesActual.Day8
            Case 9 : Return mesActual.Day9
            Case 10 : Return mesActual.Day10
            Case 11 : Return mesActual.Day11
            Case 12 : Return mesActual.Day12
            Case 13 : Return mesActual.Day13
            Case 14 : Return mesActual.Day14
            Case 15 : Return mesActual.Day15
            Case 16 : Return mesActual.Day16
            Case 17 : Return mesActual.Day17
            Case 18 : Return mesActual.Day18
            Case 19 : Return mesActual.Day19
            Case 20 : Return mesActual.Day20
            Case 21 : Return mesActual.Day21
            Case 22 : Return mesActual.Day22
            Case 23 : Return mesActual.Day23
            Case 24 : Return mesActual.Day24
            Case 25 : Return mesActual.Day25
            Case 26 : Return mesActual.Day26
            Case 27 : Return mesActual.Day27
            Case 28 : Return mesActual.Day28
            Case 29 : Return mesActual.Day29
            Case 30 : Return mesActual.Day30
            Case 31 : Return mesActual.Day31
            Case Else : Return mesActual.Day31
        End Select
    End Function

    ''' <summary>
    ''' Fills gaps with Rest in every month already in the list. Months inside the range that have
    ''' no entry are not created. The range is inclusive and is compared against midnight of each
    ''' day. With fechaInicial on the 10th at 08:00, the 10th is skipped because its midnight is
    ''' earlier. With fechaFinal on the 20th at 08:00, the 20th is included.
    ''' </summary>
    Public Shared Sub SetRests(meses As List(Of ActivityMonth), fechaInicial As DateTime, fechaFinal As DateTime)
        For Each mes In meses
            ' Tries all 31 numbers for every month and relies on the Try block to drop the days
            ' the month does not have.
            For i = 1 To 31
                Try


                    ' For a day the month lacks, such as 30 in February or 31 in April, this
                    ' constructor throws ArgumentOutOfRangeException. The empty Catch swallows it
                    ' and the loop moves on to the next number.
                    Dim fecha As New DateTime(mes.Year, mes.Month, i)

                    If fecha >= fechaInicial AndAlso fecha <= fechaFinal Then
                        If getActivityDay(mes, i) = eActivityMonth.NoActivity Then 'Solo si NO tiene actividad cargada, ponemos RESTO
                            setActivityDay(mes, i, eActivityMonth.Rest)
                        End If
                    End If
                Catch ex As Exception
                End Try

            Next
        Next
    End Sub

End Class
End Namespace
