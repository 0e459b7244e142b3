''' <summary>
''' Holds shared constants and date bounds for tachograph data, plus two date checks. The shared
''' constructor sets the three reference dates once, before any of their read-only properties can be
''' read. IsPeriodeValid accepts a begin/end pair, and IsObsoleteDate flags dates that stand for "no
''' value". Both checks use MAXIM_YEAR as the upper year limit.
''' </summary>
Friend Class Constants
    Public Const INVALID_ID As Integer = -1
    Public Const NO As Byte = 0
    Public Const YES As Byte = 1
    Public Const MAXIM_KMS As Integer = 16000000
    Public Const KilometratgeSensIncident As Integer = 100000 ' odometer below which a span above 10000 km in one use is an incident
    Public Const MAXIM_YEAR As Integer = 2100
    Public Const MINUTES_DAY As Integer = 1440

    Public Shared ReadOnly Property DateBeginTacho() As DateTime
        Get
            Return m_DateBeginTacho
        End Get
    End Property
    Private Shared m_DateBeginTacho As DateTime
    Public Shared ReadOnly Property DateNull() As DateTime
        Get
            Return m_DateNull
        End Get
    End Property
    Private Shared m_DateNull As DateTime

    Public Shared ReadOnly Property DateInfinite() As DateTime
        Get
            Return m_DateInfinite
        End Get
    End Property
    Private Shared m_DateInfinite As DateTime

    ''' <summary>
    ''' Returns False when the begin year is outside 2006–2099, the end year is before 2006, or the
    ''' begin comes after the end. For example, 1 Jan to 1 Mar of the same year spans 59 days and
    ''' fails because it exceeds 50 days.
    ''' </summary>
    Public Shared ReadOnly Property IsPeriodeValid(ByVal _BeginTime As DateTime, ByVal _EndTime As DateTime) As Boolean
        Get
            Const DAYS_MAXIM_RANG_DATES As Integer = 50
            Dim lintYear As Integer = _BeginTime.Year
            If lintYear < 2006 Or lintYear >= MAXIM_YEAR Then
                Return False
            End If
            lintYear = _EndTime.Year
            If lintYear < 2006 Then
                Return False
            End If
            ' The span limit is skipped when the end year reaches MAXIM_YEAR, so an open end such
            ' as DateInfinite passes as long as begin is not after it.
            If lintYear < MAXIM_YEAR Then
                If (_EndTime - _BeginTime).TotalDays > DAYS_MAXIM_RANG_DATES Then
                    Return False
                End If
            End If
            If _BeginTime > _EndTime Then
                Return False
            End If
            Return True
        End Get
    End Property
    Shared Sub New()
        m_DateBeginTacho = New Date(2006, 5, 12, 0, 0, 0)
        m_DateNull = New Date(2000, 1, 1, 0, 0, 0)
        m_DateInfinite = New Date(9999, 12, 31, 23, 59, 59)
    End Sub
    ''' <summary>
    ''' True for Date.MinValue, for DateNull, or for any year at or past MAXIM_YEAR, which includes
    ''' DateInfinite.
    ''' </summary>
    Friend Shared Function IsObsoleteDate(ByVal fecha As DateTime) As Boolean
        If fecha.Equals(Date.MinValue) Then Return True
        If fecha.Equals(m_DateNull) Then Return True
        If fecha.Year >= MAXIM_YEAR Then Return True
        Return False
    End Function

End Class
