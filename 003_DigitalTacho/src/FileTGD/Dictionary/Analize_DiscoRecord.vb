' Models one disk as a time span with begin and end kilometres, a vehicle and a presence counter,
' plus sub-disk and temporary-activity collections that assembly code fills through the Friend
' fields. Both constructors pass the begin date through GetBeginDateDisk and the end date through
' GetEndDateDisk, then call pSetEndKmsFromEndDate. That call sets EndKms to -1 when
' Constants.IsObsoleteDate accepts the end date. SetEndValues and SetSimulatedEndDate repeat the
' same steps when the end changes later. Summary properties walk Subdiscos to pick first and last
' dates and kilometres or to total minutes and kilometres, falling back to the disk's own values
' when there is no sub-disk.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho.FileTGD

Namespace FileTGD.Dictionary
''' <summary>
''' Harcoded record of a Disk.
''' A Disk is composed for more than one Subdisk and more than one IW (TimeAdjustment status) cards.
''' </summary>
Public Class Analize_DiscoRecord
    Implements IComparable

    Private m_BeginDate As DateTime = Constants.DateNull
    Private m_EndDate As DateTime = Constants.DateNull
    Private m_BeginKms As Integer = 0
    Private m_EndKms As Integer = 0
    Private m_Vehicle As New VehicleRegistrationIdentification
    Private m_PresenceCounter As Integer = -1
    Private m_IsSimulated As Boolean = False
    Private m_IsProvisional As Boolean = False
    ''' <summary>
    ''' Only SetIsSimulatByDescansManual changes this flag; neither constructor nor SetEndValues
    ''' resets it.
    ''' </summary>
    Private m_IsSimulatByDescansManual As Boolean = False

    ''' <summary>
    ''' Exposed as Friend fields so assembly code can fill them in place; the Subdiscos setter can
    ''' also swap m_SubDiscos for another collection, while m_TemporalActivities has no property
    ''' here.
    ''' </summary>
    Friend m_SubDiscos As New Analize_SubDiscoRecordCollection
    Friend m_TemporalActivities As New Analize_TempActivityRecordCollection

    ''' <summary>
    ''' Keeps only the date part, so a begin of 14:37 becomes 00:00 of the same day; end date and
    ''' kilometres are left as they are.
    ''' </summary>
    Public Sub SetBeginDateTo00()
        Me.m_BeginDate = Me.m_BeginDate.Date
    End Sub

    Public Overrides Function ToString() As String
        Dim result As String
        result = GetStringBeginEndDisk(Me.m_BeginDate, Me.m_EndDate, Me.m_BeginKms, Me.m_EndKms)

        If Me.m_IsProvisional Then
            result &= " [PROVISIONAL]"
        End If
        If Me.m_IsSimulated Then
            result &= " [SIMULATED]"
        End If
        result &= " [" & Me.m_Vehicle.ToString & "]"

        Return result
    End Function

    Public Sub New(ByVal _BeginDate As DateTime, ByVal _BeginKms As Integer, _
                   ByVal _EndDate As DateTime, ByVal _EndKms As Integer, _
                   ByVal _Vehicle As VehicleRegistrationIdentification, ByVal _PresenceCounter As Integer, _
                   ByVal _EsObratorPro As Boolean)

        ' Forwards every argument except _EsObratorPro, so the result matches the Friend
        ' constructor.
        Me.New(_BeginDate, _BeginKms, _EndDate, _EndKms, _Vehicle, _PresenceCounter)

    End Sub

    Friend Sub New(ByVal _BeginDate As DateTime, ByVal _BeginKms As Integer, _
                   ByVal _EndDate As DateTime, ByVal _EndKms As Integer, _
                   ByVal _Vehicle As VehicleRegistrationIdentification, ByVal _PresenceCounter As Integer)

        Me.m_BeginDate = Analize_DiscoRecord.GetBeginDateDisk(_BeginDate)
        Me.m_BeginKms = _BeginKms
        Me.m_EndDate = Analize_DiscoRecord.GetEndDateDisk(_EndDate)
        Me.m_EndKms = _EndKms
        Me.m_Vehicle = _Vehicle
        Me.m_PresenceCounter = _PresenceCounter
        ' Must come after m_EndKms is assigned, otherwise that assignment would overwrite the -1
        ' set for an obsolete end date.
        Me.pSetEndKmsFromEndDate()

        Me.m_IsProvisional = False
        Me.m_IsSimulated = False
    End Sub

    Friend Sub SetProvisionalValue(ByVal isProvisional As Boolean)
        Me.m_IsProvisional = isProvisional
    End Sub

    Friend Sub SetIsSimulatByDescansManual(ByVal _value As Boolean)
        Me.m_IsSimulatByDescansManual = _value
    End Sub

    ''' <summary>
    ''' An explicit end replaces any simulated one, so IsSimulated is cleared and EndKms is
    ''' re-checked against the new end date.
    ''' </summary>
    Friend Sub SetEndValues(ByVal _EndDate As DateTime, ByVal _EndKms As Integer)
        Me.m_EndDate = Analize_DiscoRecord.GetEndDateDisk(_EndDate)
        Me.m_EndKms = _EndKms
        Me.m_IsSimulated = False
        Me.pSetEndKmsFromEndDate()
    End Sub

    ''' <summary>
    ''' Set New value for EndDate simulating
    ''' The EndDate is marked as IsSimulated
    ''' </summary>
    ''' <remarks>This must be used when Tachograph Simulation</remarks>
    Friend Sub SetSimulatedEndDate(ByVal _EndDate As DateTime)
        Dim withoutSecondsDateEnd As DateTime

        withoutSecondsDateEnd = Analize_DiscoRecord.GetEndDateDisk(_EndDate)
        ' The comparison uses the normalised value, so a new end that normalises to the stored
        ' end, such as 18:20:10 against 18:20:59, changes nothing and leaves IsSimulated as it
        ' was.
        If Me.m_EndDate = withoutSecondsDateEnd Then
            Exit Sub
        End If

        Me.m_EndDate = withoutSecondsDateEnd
        Me.m_IsSimulated = True
        Me.pSetEndKmsFromEndDate()
    End Sub

    ''' <summary>
    ''' -1 marks the end kilometres as unknown whenever the end date is obsolete; DiskIncompleted
    ''' tests the same condition.
    ''' </summary>
    Private Sub pSetEndKmsFromEndDate()
        If (Constants.IsObsoleteDate(Me.m_EndDate)) Then
            Me.m_EndKms = -1
        End If
    End Sub

    Public ReadOnly Property DateDay() As DateTime
        Get
            Return Me.m_BeginDate.Date
        End Get
    End Property
    Public ReadOnly Property IsSimulatByDescansManual() As Boolean
        Get
            Return Me.m_IsSimulatByDescansManual
        End Get
    End Property

    ''' <summary>
    ''' BeginDate of a Disk has not seconds
    ''' </summary>
    Friend ReadOnly Property BeginDate() As DateTime
        Get
            Return Me.m_BeginDate
        End Get
    End Property
    ''' <summary>
    ''' EndDate of a Disk has seconds to 59
    ''' </summary>
    Friend ReadOnly Property EndDate() As DateTime
        Get
            Return Me.m_EndDate
        End Get
    End Property
    ''' <summary>
    ''' Is a Simulated EndDate?
    ''' </summary>
    Public ReadOnly Property IsSimulatedEndDate() As Boolean
        Get
            Return Me.m_IsSimulated
        End Get
    End Property
    Public ReadOnly Property BeginKms() As Integer
        Get
            Return Me.m_BeginKms
        End Get
    End Property
    Public ReadOnly Property EndKms() As Integer
        Get
            Return Me.m_EndKms
        End Get
    End Property
    Public ReadOnly Property PresenceCounter() As Integer
        Get
            Return Me.m_PresenceCounter
        End Get
    End Property

    Public ReadOnly Property Provisional() As Boolean
        Get
            Return Me.m_IsProvisional
        End Get
    End Property

    Public ReadOnly Property DiskIncompleted() As Boolean
        Get
            If (Constants.IsObsoleteDate(Me.m_EndDate)) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property Vehicle() As VehicleRegistrationIdentification
        Get
            Return Me.m_Vehicle
        End Get
    End Property

    Public Property Subdiscos() As Analize_SubDiscoRecordCollection
        Get
            Return Me.m_SubDiscos
        End Get
        Set(ByVal value As Analize_SubDiscoRecordCollection)
            Me.m_SubDiscos = value
        End Set
    End Property

    ''' <summary>
    ''' Takes the sub-disk at index 0 as it stands in the collection, without searching for the
    ''' earliest begin.
    ''' </summary>
    Public ReadOnly Property BeginDateOfFirstDisk() As DateTime
        Get
            If (Me.m_SubDiscos.Count > 0) Then
                Return Me.m_SubDiscos.Item(0).BeginDate
            End If
            Return Me.m_BeginDate
        End Get
    End Property
    ''' <summary>
    ''' Likewise takes the sub-disk at the highest index, relying on collection order rather than
    ''' the latest end date.
    ''' </summary>
    Public ReadOnly Property EndDateOfLastDisk() As DateTime
        Get
            If (Me.m_SubDiscos.Count > 0) Then
                Return Me.m_SubDiscos.Item(Me.m_SubDiscos.Count - 1).EndDate
            End If
            Return Me.m_EndDate
        End Get
    End Property
    ''' <summary>
    ''' Returns the begin kilometres of the first sub-disk whose AnyActivityCardSlotNumber is True.
    ''' With flags False, True, True it returns the value of index 1, and with all False it returns
    ''' index 0.
    ''' </summary>
    Public ReadOnly Property BeginKmsOfFirstDisk() As Integer
        Get
            If (Me.m_SubDiscos.Count > 0) Then
                For nInd As Integer = 0 To Me.m_SubDiscos.Count - 1
                    If (Me.m_SubDiscos.Item(nInd).AnyActivityCardSlotNumber) Then
                        Return Me.m_SubDiscos.Item(nInd).BeginKms
                    End If
                Next
                Return Me.m_SubDiscos.Item(0).BeginKms
            End If
            Return Me.m_BeginKms
        End Get
    End Property
    ''' <summary>
    ''' Scans backwards for the last sub-disk whose CardSlotNumber is not Undefined. Unlike
    ''' BeginKmsOfFirstDisk, when none qualifies it falls back to the disk's own EndKms, which may
    ''' be -1, rather than to a sub-disk.
    ''' </summary>
    Public ReadOnly Property EndKmsOfLastDisk() As Integer
        Get
            If (Me.m_SubDiscos.Count > 0) Then
                For nInd As Integer = Me.m_SubDiscos.Count - 1 To 0 Step -1
                    If (Me.m_SubDiscos.Item(nInd).CardSlotNumber <> eCardSlotNumber.Undefined) Then
                        Return Me.m_SubDiscos.Item(nInd).EndKms
                    End If
                Next
                Return Me.m_EndKms
            End If
            Return Me.m_EndKms
        End Get
    End Property

    ''' <summary>
    ''' Adds only sub-disks with positive drive minutes, so negative values cannot lower the total;
    ''' with no sub-disks the loop does not run and 0 is returned.
    ''' </summary>
    Public ReadOnly Property GetMinutesDrive() As Integer
        Get
            Dim minutes As Integer = 0
            For niSubdisco As Integer = 0 To Me.Subdiscos.Count - 1
                With Me.Subdiscos.Item(niSubdisco)
                    If (.GetActivityMinutes.Drive > 0) Then
                        minutes += .GetActivityMinutes.Drive
                    End If
                End With
            Next
            If (minutes > 0) Then
                Return minutes
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same rule as GetMinutesDrive, applied to pause minutes.
    ''' </summary>
    Public ReadOnly Property GetMinutesPause() As Integer
        Get
            Dim minutes As Integer = 0
            For niSubdisco As Integer = 0 To Me.Subdiscos.Count - 1
                With Me.Subdiscos.Item(niSubdisco)
                    If (.GetActivityMinutes.Pause > 0) Then
                        minutes += .GetActivityMinutes.Pause
                    End If
                End With
            Next
            If (minutes > 0) Then
                Return minutes
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same rule as GetMinutesDrive, applied to available minutes.
    ''' </summary>
    Public ReadOnly Property GetMinutesAvailable() As Integer
        Get
            Dim minutes As Integer = 0
            For niSubdisco As Integer = 0 To Me.Subdiscos.Count - 1
                With Me.Subdiscos.Item(niSubdisco)
                    If (.GetActivityMinutes.Available > 0) Then
                        minutes += .GetActivityMinutes.Available
                    End If
                End With
            Next
            If (minutes > 0) Then
                Return minutes
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same rule as GetMinutesDrive, applied to work minutes.
    ''' </summary>
    Public ReadOnly Property GetMinutesWork() As Integer
        Get
            Dim minutes As Integer = 0
            For niSubdisco As Integer = 0 To Me.Subdiscos.Count - 1
                With Me.Subdiscos.Item(niSubdisco)
                    If (.GetActivityMinutes.Work > 0) Then
                        minutes += .GetActivityMinutes.Work
                    End If
                End With
            Next
            If (minutes > 0) Then
                Return minutes
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Sums drive, available and work minutes and leaves out pause. There is no positive filter
    ''' here, so 120, 30 and 45 give 195, but a negative entry lowers the total and the result can
    ''' be below zero.
    ''' </summary>
    Public ReadOnly Property GetMinutesCDT() As Integer
        Get
            Dim minutes As Integer = 0
            For niSubdisco As Integer = 0 To Me.Subdiscos.Count - 1
                With Me.Subdiscos.Item(niSubdisco)
                    minutes += .GetActivityMinutes.Drive
                    minutes += .GetActivityMinutes.Available
                    minutes += .GetActivityMinutes.Work
                End With
            Next
            Return minutes
        End Get
    End Property

    Public ReadOnly Property GetKmsVehicle() As Integer
        Get
            ' Example: begin 100 and end 250 give 150. If EndKmsOfLastDisk falls back to an EndKms
            ' of -1, the result is negative.
            Return Me.EndKmsOfLastDisk - Me.BeginKmsOfFirstDisk
        End Get
    End Property

    ''' <summary>
    ''' Counts GetKms only for sub-disks that have positive drive minutes, so distance in sub-disks
    ''' without driving is left out.
    ''' </summary>
    Public ReadOnly Property GetKmsDriven() As Integer
        Get
            Dim kms As Integer = 0

            For niSubdisco As Integer = 0 To Me.Subdiscos.Count - 1
                With Me.Subdiscos.Item(niSubdisco)
                    If (.GetActivityMinutes.Drive > 0) Then
                        kms += .GetKms
                    End If
                End With
            Next

            Return kms
        End Get
    End Property

    Friend Shared Function GetBeginDateDisk(ByVal _BeginDate As DateTime) As DateTime
        Return Common.GetDateWithoutSeconds(_BeginDate)
    End Function

    ''' <summary>
    ''' An end already at second 59 is kept as is. Any other end, such as 18:20:10, goes through
    ''' Common.GetDateWithoutSeconds and then has 59 seconds added.
    ''' </summary>
    Friend Shared Function GetEndDateDisk(ByVal _EndDate As DateTime) As DateTime
        If (_EndDate.Second = 59) Then
            Return _EndDate
        Else
            Return Common.GetDateWithoutSeconds(_EndDate).AddSeconds(59)
        End If
    End Function

    Friend Shared Function GetStringBeginEndDisk(ByVal _BeginDate As DateTime, ByVal _EndDate As DateTime, _
                                                 ByVal _BeginKms As Integer, ByVal _EndKms As Integer) As String
        Dim result As String

        ' Begin 08:15 on a given day, end 17:30:59 and kilometres 1200 and 1350 give the date,
        ' then [08:15-17:30:59] [1200->1350kms] with a trailing space. An obsolete end prints the
        ' **2100** marker instead of a time.
        result = String.Format("{0:dd/MM/yy} [{0:HH:mm}-", _BeginDate)
        If (Constants.IsObsoleteDate(_EndDate)) Then
            result &= "**2100**]"
        Else
            result &= String.Format("{0:HH:mm:ss}]", _EndDate)
        End If
        ' The ######0 pattern prints at least one digit, so zero shows as 0 and -1 shows as -1.
        result &= " " & String.Format("[{0:######0}->{1:######0}kms] ", _BeginKms, _EndKms)

        Return result
    End Function

    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim result As Integer
        ' The cast throws when obj is not an Analize_DiscoRecord.
        With CType(obj, Analize_DiscoRecord)

            result = Me.BeginDate.CompareTo(.BeginDate)

            If (result = 0) Then
                ' The end date only breaks ties on the begin date; records equal on both return 0.
                result = Me.EndDate.CompareTo(.EndDate)
            End If

        End With
        Return result
    End Function

End Class
End Namespace
