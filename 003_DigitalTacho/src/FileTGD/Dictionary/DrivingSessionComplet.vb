' Summarizes one segment: the constructor copies the segment's times, kms, nations, regions and
' activity minute totals, and keeps the vehicle only when the segment has kms. After construction
' the values no longer follow the segment, and times and kms can still be changed through their
' setters. Kms, the HH:mm strings, Origin and Destination are derived on each read from the
' current fields. The minute getters never return negatives, and all time formatting goes through
' HHmm.
Imports DigitalTacho.FileTGD.Common

Namespace FileTGD.Dictionary

Public Class DrivingSessionComplet
    Private _subdisc As Analize_SubDiscoRecord
    ''' <summary>
    ''' Blank instance by default; the constructor replaces it only for a segment that has kms.
    ''' </summary>
    Private _vehicle As VehicleRegistrationIdentification = New VehicleRegistrationIdentification
    Private _beginTime As DateTime
    Private _endTime As DateTime
    Private _beginNation As Country = New Country
    Private _beginRegion As Region = New Region
    Private _endNation As Country = New Country
    Private _endRegion As Region = New Region
    Private _beginKms As Integer
    Private _endKms As Integer
    Private _minutesDrive As Integer
    Private _minutesPause As Integer
    Private _minutesWork As Integer
    Private _minutesAvailable As Integer
    Private _minutesUnknown As Integer
    ''' <summary>
    ''' Set only by the constructor and exposed read-only through IsSimulat.
    ''' </summary>
    Private m_IsSimulat As Boolean = False

    Public ReadOnly Property Vehicle() As String
        Get
            ' A Nothing vehicle, which the constructor stores if it is given one, yields an empty
            ' string here.
            If _vehicle Is Nothing Then Return String.Empty
            Return _vehicle.Matricula
        End Get
    End Property

    Public Property BeginTime() As DateTime
        Get
            Return _beginTime
        End Get
        Set(value As DateTime)
            _beginTime = value
        End Set
    End Property

    Public Property EndTime() As DateTime
        Get
            Return _endTime
        End Get
        Set(value As DateTime)
            _endTime = value
        End Set
    End Property

    Public ReadOnly Property MinutesDrive() As Integer
        Get
            ' Negative totals are reported as 0; the same clamp applies to pause, work and
            ' available.
            Return Math.Max(_minutesDrive, 0)
        End Get
    End Property
    Public ReadOnly Property MinutesPause() As Integer
        Get
            Return Math.Max(_minutesPause, 0)
        End Get
    End Property

    Public ReadOnly Property MinutesWork() As Integer
        Get
            Return Math.Max(_minutesWork, 0)
        End Get
    End Property
    Public ReadOnly Property MinutesAvailable() As Integer
        Get
            Return Math.Max(_minutesAvailable, 0)
        End Get
    End Property
    ' altre valor deduit per gent simpatica
    Public ReadOnly Property MinutesCDT() As Integer
        Get
            ' Pause is excluded, and the clamped values are used; for example, 120 drive, 30
            ' available and 45 work give 195, shown as 3:15.
            Return MinutesDrive + MinutesAvailable + MinutesWork
        End Get
    End Property

    Public ReadOnly Property MinutesDriveHHmm() As String
        Get
            Return HHmm(MinutesDrive)
        End Get
    End Property
    Public ReadOnly Property MinutesPauseHHmm() As String
        Get
            Return HHmm(MinutesPause)
        End Get
    End Property

    Public ReadOnly Property MinutesWorkHHmm() As String
        Get
            Return HHmm(MinutesWork)
        End Get
    End Property
    Public ReadOnly Property MinutesAvailableHHmm() As String
        Get
            Return HHmm(MinutesAvailable)
        End Get
    End Property

    Public ReadOnly Property MinutesCDTHHmm() As String
        Get
            Return HHmm(MinutesCDT)
        End Get
    End Property

    Public Property BeginKms() As Integer
        Get
            Return _beginKms
        End Get
        Set(value As Integer)
            _beginKms = value
        End Set
    End Property

    Public Property EndKms() As Integer
        Get
            Return _endKms
        End Get
        Set(value As Integer)
            _endKms = value
        End Set
    End Property
    Public ReadOnly Property Kms() As Integer
        Get
            ' Si vale 0 es que sols indica que ha conduit 1 minut en algún camió que no tenie recorregut, per això el pose a cero
            ' Si es sobren minuts de conduccio (inferior a 4), no sera correcte, i sols ha conduit 1 minut en algun camio que no tenia recorregut
            If EndKms > 0 AndAlso BeginKms > 0 AndAlso MinutesDrive <> 0 Then
                Return EndKms - BeginKms
            End If
            Return 0
        End Get
    End Property
    Public Property beginNation() As Country
        Get
            beginNation = _beginNation
        End Get
        Set(ByVal value As Country)
            _beginNation = value
        End Set
    End Property
    Public Property beginRegion() As Region
        Get
            Return _beginRegion
        End Get
        Set(ByVal value As Region)
            _beginRegion = value
        End Set
    End Property
    Public Property endNation() As Country
        Get
            Return _endNation
        End Get
        Set(ByVal value As Country)
            _endNation = value
        End Set
    End Property
    Public Property endRegion() As Region
        Get
            Return _endRegion
        End Get
        Set(ByVal value As Region)
            _endRegion = value
        End Set
    End Property

    Public ReadOnly Property Origin() As String
        Get
            Dim resultat As String = beginNation.Description
            ' The region code is appended in brackets only when it is not empty; otherwise only
            ' the nation description is returned.
            If beginRegion.AlphaCode <> String.Empty Then resultat = resultat & " [" & beginRegion.AlphaCode & "]"
            Return resultat
        End Get
    End Property
    Public ReadOnly Property Destination() As String
        Get
            Dim resultat As String = endNation.Description
            If endRegion.AlphaCode <> String.Empty Then resultat = resultat & " [" & endRegion.AlphaCode & "]"
            Return resultat
        End Get
    End Property
    Public ReadOnly Property IsSimulat() As Boolean
        Get
            Return m_IsSimulat
        End Get
    End Property

    ''' <summary>
    ''' Hours come from the floored total, so they run past 24: 1500 minutes gives 25:00 and 195
    ''' gives 3:15; seconds are never printed.
    ''' </summary>
    Private Function HHmm(ByVal minutes As Double) As String
        Dim sp As New TimeSpan(minutes * TimeSpan.TicksPerMinute)
        Dim _espera As String

        _espera = Math.Floor(sp.TotalHours).ToString("0") & ":" & sp.Minutes.ToString("00")

        Return _espera
    End Function

    Public Sub New(ByVal vehicle As VehicleRegistrationIdentification, ByVal subdisc As Analize_SubDiscoRecord, ByVal _IsSimulat As Boolean)
        m_IsSimulat = _IsSimulat
        _beginTime = subdisc.BeginDate
        _endTime = subdisc.EndDate
        _beginKms = subdisc.BeginKms
        _endKms = subdisc.EndKms
        ' Negative kms readings from the segment are stored as 0.
        If _beginKms < 0 Then _beginKms = 0
        If _endKms < 0 Then _endKms = 0
        ' Must run after the kms fields are set, because IsUnknownSubdisk reads them through
        ' BeginKms and EndKms; a segment with both readings at 0 keeps the blank default vehicle.
        If Not Me.IsUnknownSubdisk Then _vehicle = vehicle

        _beginNation = subdisc.BeginNation
        _endNation = subdisc.EndNation
        _beginRegion = subdisc.BeginRegion
        _endRegion = subdisc.EndRegion

        ' Each line calls GetActivityMinutes again, so the totals are computed four times from the
        ' segment's current activities.
        _minutesDrive = subdisc.GetActivityMinutes.Drive
        _minutesPause = subdisc.GetActivityMinutes.Pause
        _minutesWork = subdisc.GetActivityMinutes.Work
        _minutesAvailable = subdisc.GetActivityMinutes.Available
    End Sub
    ''' <summary>
    ''' True only when both stored kms are 0, which, after the constructor's clamping, also covers
    ''' readings of -1 or lower.
    ''' </summary>
    Private Function IsUnknownSubdisk() As Boolean
        If Me.BeginKms = 0 AndAlso Me.EndKms = 0 Then Return True
        Return False
    End Function

End Class

End Namespace
