' Represents one record of a vehicle and driver-card activity span, loaded from a database row,
' for use in reports. The constructor fills every field from the row, with begin and end times
' kept as seconds after DateDisk. Per-activity minute totals sit in two five-slot arrays: one
' filled from the row, and one for night totals that starts at zero until SetTimesNight supplies
' it. SetKmsBegin and SetKmsEnd overwrite the odometer values and flag them as simulated, and
' ToString marks those flags. Equals matches records on vehicle, card, date, kms and times, while
' CompareTo orders them by date and then kms.
Imports DigitalTacho.FileTGD.Dictionary
Imports DigitalTacho
Imports Ixtavex.DB

Namespace Reports
Public Class Disk
    Implements IComparable(Of Disk)

#Region "Propiedades internas"
    ''' <summary>
    ''' Most numeric fields start at -1 and the date at Constants.DateNull; the constructor
    ''' overwrites every one of them from the row.
    ''' </summary>
    Private m_Id As Integer = -1
    Private m_IdORG As Integer = -1
    Private m_IdVEH As Integer = -1
    ''' <summary>
    ''' Stays at Error when the row's slot value maps to Error, and in that case the constructor
    ''' also blanks m_Matricula.
    ''' </summary>
    Private m_CardSlotNumber As eCardSlotNumber = eCardSlotNumber.Error
    Private m_DateDisk As Date = Constants.DateNull
    Private m_IdXOF As Integer = -1
    Private m_IdFlota As Integer = -1
    Private m_Matricula As String = String.Empty
    Private m_ExternalCodeV As String = String.Empty
    Private m_VisualNameXOF As String = String.Empty
    Private m_ExternalCodeD As String = String.Empty

    Private m_VisualCardNumberXOF As String = String.Empty
    Private m_CountryCodeXOF As Byte = 0

    ''' <summary>
    ''' Offsets in seconds from m_DateDisk; BeginTime and EndTime add them back, so 28800 is 08:00
    ''' on that day.
    ''' </summary>
    Private m_BeginSeconds As Integer = -1
    Private m_EndSeconds As Integer = -1
    Private m_BeginKms As Integer = -1
    Private m_EndKms As Integer = -1

    Private m_BeginNation As Integer = -1
    Private m_BeginRegion As Integer = -1
    Private m_EndNation As Integer = -1
    Private m_EndRegion As Integer = -1

    ''' <summary>
    ''' Five slots (0 to 4). The constructor's column mapping makes these pause, available, work,
    ''' drive and manual pause, and m_TotalMinutesNight uses the same order.
    ''' </summary>
    Private m_TotalMinutes(4) As Integer
    Private m_TotalMinutesNight(4) As Integer

    Private m_IdFileC As Integer = -1
    Private m_IdFileV As Integer = -1

    ''' <summary>
    ''' Become True only through SetKmsBegin and SetKmsEnd; the constructor resets both to False.
    ''' </summary>
    Private m_SimulateKmsBegin As Boolean = False
    Private m_SimulateKmsEnd As Boolean = False

    ''' <summary>
    ''' Set together with m_EndSeconds by DigitalData.ConvertSimulateEndDate in the constructor.
    ''' </summary>
    Private m_SimulateEndDate As Boolean = False
#End Region

#Region "ToString"
    Public Overloads Overrides Function ToString() As String
        ' The braces sit outside any format specifier and are printed literally. A sample result
        ' is "{05/03/2021} {08:00}->{17:30} 1200 (*) -> 1450 ***********", where each "(*)" marks
        ' a simulated km value.
        Dim l_Str As String = m_DateDisk.ToString("{dd/MM/yyyy}")
        l_Str += " " & m_DateDisk.AddSeconds(m_BeginSeconds).ToString("{HH:mm}")
        l_Str += "->" & m_DateDisk.AddSeconds(m_EndSeconds).ToString("{HH:mm}")
        l_Str += " " & m_BeginKms.ToString
        If m_SimulateKmsBegin Then
            l_Str += " (*)"
        End If
        l_Str += " -> " & m_EndKms.ToString
        If m_SimulateKmsEnd Then
            l_Str += " (*)"
        End If
        If m_SimulateKmsBegin OrElse m_SimulateKmsEnd Then
            l_Str += " ***********"
        End If
        Return l_Str
    End Function
#End Region

#Region "Propiedades públicas"
    Public ReadOnly Property BeginTime() As Date
        Get
            Return m_DateDisk.AddSeconds(BeginSeconds)
        End Get
    End Property
    Public ReadOnly Property EndTime() As Date
        Get
            Return m_DateDisk.AddSeconds(EndSeconds)
        End Get
    End Property


    ''' <summary>
    ''' Replaces the starting odometer value and flags it as simulated. The flag then shows in
    ''' ToString and IsSimulateKmsBegin, and TotalKmsDriver and TotalKmsCodriver use the new value.
    ''' </summary>
    Friend Sub SetKmsBegin(ByVal _KmsBegin As Integer)
        m_BeginKms = _KmsBegin
        m_SimulateKmsBegin = True
    End Sub
    Friend Sub SetKmsEnd(ByVal _KmsEnd As Integer)
        m_EndKms = _KmsEnd
        m_SimulateKmsEnd = True
    End Sub
    ''' <summary>
    ''' Copies slots 0 to 4 in the same order as m_TotalMinutes. The caller must pass at least five
    ''' elements or an IndexOutOfRangeException is thrown. This is the only way the night totals
    ''' leave the zeros set by the constructor.
    ''' </summary>
    Friend Sub SetTimesNight(ByVal _Minutes() As Integer)
        For i As Integer = 0 To 3
            m_TotalMinutesNight(i) = _Minutes(i)
        Next
        m_TotalMinutesNight(4) = _Minutes(4)
    End Sub

    Public ReadOnly Property Id() As Integer
        Get
            Return m_Id
        End Get
    End Property
    Public ReadOnly Property IdORG() As Integer
        Get
            Return m_IdORG
        End Get
    End Property
    Public ReadOnly Property IdVEH() As Integer
        Get
            Return m_IdVEH
        End Get
    End Property
    Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
        Get
            Return m_CardSlotNumber
        End Get
    End Property
    Public ReadOnly Property DateDisk() As Date
        Get
            Return m_DateDisk
        End Get
    End Property
    Public ReadOnly Property IdXOF() As Integer
        Get
            Return m_IdXOF
        End Get
    End Property
    Public ReadOnly Property IdFlota() As Integer
        Get
            Return m_IdFlota
        End Get
    End Property
    Public ReadOnly Property BeginSeconds() As Integer
        Get
            Return m_BeginSeconds
        End Get
    End Property
    Public ReadOnly Property EndSeconds() As Integer
        Get
            Return m_EndSeconds
        End Get
    End Property
    Public ReadOnly Property BeginKms() As Integer
        Get
            Return m_BeginKms
        End Get
    End Property
    Public ReadOnly Property EndKms() As Integer
        Get
            Return m_EndKms
        End Get
    End Property
    Public ReadOnly Property BeginNation() As Integer
        Get
            Return m_BeginNation
        End Get
    End Property
    Public ReadOnly Property BeginRegion() As Integer
        Get
            Return m_BeginRegion
        End Get
    End Property
    Public ReadOnly Property EndNation() As Integer
        Get
            Return m_EndNation
        End Get
    End Property
    Public ReadOnly Property EndRegion() As Integer
        Get
            Return m_EndRegion
        End Get
    End Property
    Public ReadOnly Property VisualMatricula() As String
        Get
            Return m_Matricula
        End Get
    End Property
    ''' <summary>
    ''' Appends the vehicle external code in parentheses only when it is non-empty, for example
    ''' "AB123 (X9)"; otherwise it returns the bare plate.
    ''' </summary>
    Public ReadOnly Property VisualMatriculaAndExternalCode() As String
        Get
            If HasExternalCodeV = True Then
                Return VisualMatricula & " (" & ExternalCodeV & ")"
            Else
                Return VisualMatricula
            End If
        End Get
    End Property
    Public ReadOnly Property ExternalCodeV() As String
        Get
            Return m_ExternalCodeV
        End Get
    End Property
    Friend ReadOnly Property HasExternalCodeV() As Boolean
        Get
            Return String.IsNullOrEmpty(ExternalCodeV) = False
        End Get
    End Property
    Public ReadOnly Property VisualNameXOF() As String
        Get
            Return m_VisualNameXOF
        End Get
    End Property
    Friend ReadOnly Property HasExternalCodeD() As Boolean
        Get
            Return String.IsNullOrEmpty(ExternalCodeD) = False
        End Get
    End Property
    Public ReadOnly Property ExternalCodeD() As String
        Get
            Return m_ExternalCodeD
        End Get
    End Property
    ''' <summary>
    ''' Works the same way as VisualMatriculaAndExternalCode, but uses the formatted driver name and
    ''' ExternalCodeD.
    ''' </summary>
    Public ReadOnly Property VisualNameXOFAndExternalCode() As String
        Get
            If HasExternalCodeD = True Then
                Return VisualNameXOF & " (" & ExternalCodeD & ")"
            Else
                Return m_VisualNameXOF
            End If
        End Get
    End Property
    Public ReadOnly Property VisualCardNumberXOF() As String
        Get
            Return m_VisualCardNumberXOF
        End Get
    End Property

    ''' <summary>
    ''' True only when both file ids are exactly 0. The -1 defaults or any positive id give False.
    ''' </summary>
    Public ReadOnly Property IsAnalogic() As Boolean
        Get
            If m_IdFileC = 0 And m_IdFileV = 0 Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Slot 0 holds all pause, including the manual part in slot 4. For example, 90 total minus 30
    ''' manual gives 60.
    ''' </summary>
    Public ReadOnly Property TotalMinutesPauseWithoutManual() As Integer
        Get
            Return m_TotalMinutes(0) - m_TotalMinutes(4)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesPause() As Integer
        Get
            Return m_TotalMinutes(0)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesPauseManual() As Integer
        Get
            Return m_TotalMinutes(4)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesWork() As Integer
        Get
            Return m_TotalMinutes(2)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesAvailable() As Integer
        Get
            Return m_TotalMinutes(1)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesDrive() As Integer
        Get
            Return m_TotalMinutes(3)
        End Get
    End Property

    Public ReadOnly Property TotalMinutesPauseNight() As Integer
        Get
            Return m_TotalMinutesNight(0)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesPauseWithoutManualNight() As Integer
        Get
            Return m_TotalMinutesNight(0) - m_TotalMinutesNight(4)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesPauseManualNight() As Integer
        Get
            Return m_TotalMinutesNight(4)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesWorkNight() As Integer
        Get
            Return m_TotalMinutesNight(2)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesAvailableNight() As Integer
        Get
            Return m_TotalMinutesNight(1)
        End Get
    End Property
    Public ReadOnly Property TotalMinutesDriveNight() As Integer
        Get
            Return m_TotalMinutesNight(3)
        End Get
    End Property

    ''' <summary>
    ''' Counts distance only for the driver slot. For example, 1450 minus 1200 gives 250, while a
    ''' co-driver or Error slot gives 0. TotalKmsCodriver mirrors this for the co-driver slot, so at
    ''' most one of the two is non-zero.
    ''' </summary>
    Public ReadOnly Property TotalKmsDriver() As Integer
        Get
            If CardSlotNumber = eCardSlotNumber.Driver Then
                Return EndKms - BeginKms
            End If
            Return 0
        End Get
    End Property
    Public ReadOnly Property TotalKmsCodriver() As Integer
        Get
            If CardSlotNumber = eCardSlotNumber.Codriver Then
                Return EndKms - BeginKms
            End If
            Return 0
        End Get
    End Property

    Public ReadOnly Property IdFileC() As Integer
        Get
            Return m_IdFileC
        End Get
    End Property
    Public ReadOnly Property IdFileV() As Integer
        Get
            Return m_IdFileV
        End Get
    End Property

    Public ReadOnly Property CountryCodeXOF() As Byte
        Get
            Return m_CountryCodeXOF
        End Get
    End Property


    Public ReadOnly Property IsSimulateKmsBegin() As Boolean
        Get
            Return m_SimulateKmsBegin
        End Get
    End Property
    Public ReadOnly Property IsSimulateKmsEnd() As Boolean
        Get
            Return m_SimulateKmsEnd
        End Get
    End Property

    Public ReadOnly Property IsSimulateEndDate() As Boolean
        Get
            Return m_SimulateEndDate
        End Get
    End Property

    ''' <summary>
    ''' These text properties pass their matching minute total through pGetVisualTemps, so a full
    ''' day shows as "24:00".
    ''' </summary>
    Public ReadOnly Property TotalTempsPause() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesPause)
        End Get
    End Property
    Public ReadOnly Property TotalTempsPauseManual() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesPauseManual)
        End Get
    End Property
    Public ReadOnly Property TotalTempsPauseWithoutManual() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesPauseWithoutManual)
        End Get
    End Property
    Public ReadOnly Property TotalTempsWork() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesWork)
        End Get
    End Property
    Public ReadOnly Property TotalTempsAvailable() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesAvailable)
        End Get
    End Property
    Public ReadOnly Property TotalTempsDrive() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesDrive)
        End Get
    End Property

    Public ReadOnly Property TotalTempsPauseNight() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesPauseNight)
        End Get
    End Property
    Public ReadOnly Property TotalTempsPauseManualNight() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesPauseManualNight)
        End Get
    End Property
    Public ReadOnly Property TotalTempsPauseWithoutManualNight() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesPauseWithoutManualNight)
        End Get
    End Property
    Public ReadOnly Property TotalTempsWorkNight() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesWorkNight)
        End Get
    End Property
    Public ReadOnly Property TotalTempsAvailableNight() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesAvailableNight)
        End Get
    End Property
    Public ReadOnly Property TotalTempsDriveNight() As String
        Get
            Return Me.pGetVisualTemps(TotalMinutesDriveNight)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' A value equal to DAY_IN_MINUTES returns "24:00" directly instead of going through
    ''' Util.GethhmmFromMinutes. Every other value, including a negative result from a WithoutManual
    ''' subtraction, goes to that helper.
    ''' </summary>
    Private Function pGetVisualTemps(ByVal _Minutes As Integer) As String
        If _Minutes = DAY_IN_MINUTES Then
            Return "24:00"
        Else
            Return Util.GethhmmFromMinutes(_Minutes)
        End If
    End Function

    ''' <summary>
    ''' Reads every value through Dictionary.fd accessors by column name, so the row must carry all
    ''' the named columns.
    ''' </summary>
    Friend Sub New(ByVal pUserInfo As UserInfo, ByVal pDataRow As DataRow)
        m_Id = Dictionary.fd.GetInt32(pDataRow, "Id")
        m_IdORG = Dictionary.fd.GetInt32(pDataRow, "IdORG")
        m_IdVEH = Dictionary.fd.GetInt32(pDataRow, "IdVEH")
        m_IdXOF = Dictionary.fd.GetInt32(pDataRow, "IdXOF")
        m_IdFlota = Dictionary.fd.GetInt32(pDataRow, "IdFlota")
        ' Trimmed and upper-cased so the plate displays consistently. It is cleared a few lines
        ' later if the card slot is Error.
        m_Matricula = Dictionary.fd.GetString(pDataRow, "Matricula").Trim.ToUpper()
        m_ExternalCodeV = Dictionary.fd.GetString(pDataRow, "ExternalCodeV")

        m_VisualNameXOF = Util.GetVisualLargeName(Dictionary.fd.GetString(pDataRow, "Surname"), Dictionary.fd.GetString(pDataRow, "Firstnames"))
        m_ExternalCodeD = Dictionary.fd.GetString(pDataRow, "ExternalCodeD")
        m_CountryCodeXOF = Dictionary.fd.GetByte(pDataRow, "CountryCodeD")
        Dim l_CardNumber14 As String = Dictionary.fd.GetString(pDataRow, "CardNumber14")
        ' The visible card number depends on the user's country code as well as the card's own
        ' country and 14-character number.
        m_VisualCardNumberXOF = Util.GetVisualCardNumber(pUserInfo.CountryCode, m_CountryCodeXOF, l_CardNumber14)

        ' The integer column is assigned straight to the enum field, so any value the row holds
        ' becomes the slot.
        m_CardSlotNumber = Dictionary.fd.GetInt32(pDataRow, "CardSlotNumber")
        If m_CardSlotNumber = eCardSlotNumber.Error Then
            m_Matricula = String.Empty
        End If

        m_DateDisk = Dictionary.fd.GetDate(pDataRow, "DateDisk")
        m_BeginSeconds = Dictionary.fd.GetInt32(pDataRow, "BeginSeconds")
        ' EndSeconds is not assigned directly. The raw column value goes through
        ' DigitalData.ConvertSimulateEndDate, and this is the only line in the class that sets
        ' m_EndSeconds and m_SimulateEndDate.
        DigitalData.ConvertSimulateEndDate(Dictionary.fd.GetInt32(pDataRow, "EndSeconds"), m_EndSeconds, m_SimulateEndDate)
        m_BeginKms = Dictionary.fd.GetInt32(pDataRow, "BeginKms")
        m_EndKms = Dictionary.fd.GetInt32(pDataRow, "EndKms")

        m_BeginNation = Dictionary.fd.GetInt32(pDataRow, "BeginNation")
        m_BeginRegion = Dictionary.fd.GetInt32(pDataRow, "BeginRegion")
        m_EndNation = Dictionary.fd.GetInt32(pDataRow, "EndNation")
        m_EndRegion = Dictionary.fd.GetInt32(pDataRow, "EndRegion")

        m_TotalMinutes(0) = Dictionary.fd.GetInt32(pDataRow, "TotalMinutesPause")
        m_TotalMinutes(1) = Dictionary.fd.GetInt32(pDataRow, "TotalMinutesAvailable")
        m_TotalMinutes(2) = Dictionary.fd.GetInt32(pDataRow, "TotalMinutesWork")
        m_TotalMinutes(3) = Dictionary.fd.GetInt32(pDataRow, "TotalMinutesDrive")
        m_TotalMinutes(4) = Dictionary.fd.GetInt32(pDataRow, "TotalMinutesPauseManual")

        m_IdFileC = Dictionary.fd.GetInt32(pDataRow, "IdFileC")
        m_IdFileV = Dictionary.fd.GetInt32(pDataRow, "IdFileV")

        ' Rows never arrive with simulated kms. Only the later SetKmsBegin and SetKmsEnd calls
        ' mark them.
        m_SimulateKmsBegin = False
        m_SimulateKmsEnd = False

        ' The row carries no night totals, so they start at zero until SetTimesNight supplies
        ' them.
        m_TotalMinutesNight(0) = 0
        m_TotalMinutesNight(1) = 0
        m_TotalMinutesNight(2) = 0
        m_TotalMinutesNight(3) = 0
        m_TotalMinutesNight(4) = 0

    End Sub

    ''' <summary>
    ''' Shifts the begin and end seconds by the machine's current UTC offset and keeps only the time
    ''' of day. The result wraps past midnight while m_DateDisk keeps its date. For example, with a
    ''' +2h offset, 82800 (23:00) becomes 3600 (01:00) on the same DateDisk.
    ''' </summary>
    Private Sub ParseToLocalHour()
        Dim dateNull As Date = m_DateDisk.Date
        Dim newTime As Date

        ' Uses the offset at the moment of the call, not the offset in force on DateDisk.
        Dim timeOffset As TimeSpan = DateTimeOffset.Now.Offset

        newTime = dateNull.AddSeconds(m_BeginSeconds) + timeOffset
        m_DateDisk = dateNull.Date
        ' Only newTime.TimeOfDay is kept, so the date part of the shifted value is discarded.
        m_BeginSeconds = CInt(newTime.TimeOfDay.TotalSeconds)

        newTime = dateNull.AddSeconds(m_EndSeconds) + timeOffset
        m_EndSeconds = CInt(newTime.TimeOfDay.TotalSeconds)

    End Sub

    Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Requires the exact same runtime type, so an instance of a subclass is never equal to a
        ' Disk.
        If obj Is Nothing OrElse Not Me.GetType Is obj.GetType Then
            Return False
        End If

        Dim otherDisk As Disk = CType(obj, Disk)
        ' Compares card holder, vehicle, date, kms and seconds. Id, IdORG, CardSlotNumber and the
        ' minute totals are ignored, so two rows with different Ids can be equal.
        If Me.IdXOF = otherDisk.IdXOF AndAlso _
        Me.IdVEH = otherDisk.IdVEH AndAlso _
        Me.DateDisk = otherDisk.DateDisk AndAlso _
        Me.BeginKms = otherDisk.BeginKms AndAlso _
        Me.EndKms = otherDisk.EndKms AndAlso _
        Me.BeginSeconds = otherDisk.BeginSeconds AndAlso _
        Me.EndSeconds = otherDisk.EndSeconds Then

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Orders by DateDisk, then BeginKms, then EndKms. Begin and end seconds are not compared, so
    ''' two records of the same day and kms rank as 0 even when Equals is False.
    ''' </summary>
    Public Function CompareTo(ByVal other As Disk) As Integer Implements IComparable(Of Disk).CompareTo
        ' Each later key is only consulted when the previous comparison ties.
        Dim l_Return As Integer = DateDisk.CompareTo(other.DateDisk)
        If l_Return = 0 Then
            l_Return = BeginKms.CompareTo(other.BeginKms)
            If l_Return = 0 Then
                l_Return = EndKms.CompareTo(other.EndKms)
            End If
        End If
        Return l_Return
    End Function

End Class
End Namespace
