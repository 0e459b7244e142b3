' Holds one disk row describing a driver's use of a vehicle on one day. It carries fleet, plate,
' driver name, external codes, card slot, start and end time, odometer readings, begin and end
' nation labels, and minute totals per activity. The constructor reads everything from the DataRow
' at once, normalising the plate and filling a missing kms reading from the other one; every
' property is read-only after that. Kilometre totals are split by card slot, so a report can sum
' driver and codriver distances separately.
Imports DigitalTacho
Imports Ixtavex.DB
Imports DigitalData.Dictionary

Namespace Reports
Public Class UsedVehByXOF
    Private m_Id As Integer = -1
    Private m_DateDisk As Date = Constants.DateNull
    Private m_IdVEH As Integer = -1
    Private m_IdXof As Integer = -1
    Private m_Matricula As String = String.Empty
    Private m_ExternalCodeV As String = String.Empty
    ''' <summary>
    ''' Defaults to NONE, which would leave both kms totals at 0 until the constructor reads the
    ''' real slot.
    ''' </summary>
    Private m_CardSlotNumber As FileTGD.Dictionary.eCardSlotNumber = FileTGD.Dictionary.eCardSlotNumber.NONE
    Private m_BeginDate As Date = Constants.DateNull
    Private m_BeginKms As Integer = 0
    Private m_BeginVisualNation As String = String.Empty
    Private m_EndDate As Date = Constants.DateNull
    Private m_EndKms As Integer = 0
    Private m_EndVisualNation As String = String.Empty
    Private m_Conductor As String = String.Empty
    Private m_ExternalCodeD As String = String.Empty
    ''' <summary>
    ''' Indexes 0 to 3 hold pause, available, work and drive minutes, matching the four TotalMinutes
    ''' properties.
    ''' </summary>
    Private m_TotalMinutes(3) As Integer
    Private m_SimulateEndDate As Boolean = False
    Private m_IdFileC As Integer = -1
    Private m_IdFileV As Integer = -1
    Private m_Flota As String

    Friend Sub New(ByVal oDataRow As DataRow, ByVal userInfo As UserInfo)
        Dim iSecCalculated As Integer

        m_Id = fd.GetInt32(oDataRow, "Id")
        m_Flota = fd.GetString(oDataRow, "Name")
        m_DateDisk = fd.GetDate(oDataRow, "DateDisk")
        m_IdVEH = fd.GetInt32(oDataRow, "IdVEH")
        m_IdXof = fd.GetInt32(oDataRow, "IdXof")
        ' Empty surname and first names still give ", " as the name.
        m_Conductor = fd.GetString(oDataRow, "Surname") & ", " & fd.GetString(oDataRow, "FirstNames")
        m_ExternalCodeD = fd.GetString(oDataRow, "ExternalCodeD")
        ' The plate is trimmed and upper-cased, so comparisons on Matricula ignore case and
        ' padding from the database.
        m_Matricula = fd.GetString(oDataRow, "Matricula").Trim.ToUpper
        m_ExternalCodeV = fd.GetString(oDataRow, "ExternalCodeV")
        m_CardSlotNumber = fd.GetCardSlotNumber(oDataRow, "CardSlotNumber")
        ' Begin and end times are offsets in seconds added to DateDisk.
        m_BeginDate = m_DateDisk.AddSeconds(fd.GetInt32(oDataRow, "BeginSeconds"))
        m_BeginKms = fd.GetInt32(oDataRow, "BeginKms")
        m_BeginVisualNation = Util.GetVisualNation( _
                                    fd.GetByte(oDataRow, "BeginNation"), _
                                    fd.GetByte(oDataRow, "BeginRegion") _
                                 )
        ' EndDate uses the seconds value that ConvertSimulateEndDate leaves in iSecCalculated.
        ' m_SimulateEndDate is set by the same call and exposed through IsSimulateEndDate.
        DigitalData.ConvertSimulateEndDate(fd.GetInt32(oDataRow, "EndSeconds"), _
                                      iSecCalculated, _
                                      m_SimulateEndDate)
        m_EndDate = m_DateDisk.AddSeconds(iSecCalculated)
        m_EndKms = fd.GetInt32(oDataRow, "EndKms")
        m_EndVisualNation = Util.GetVisualNation( _
                                    fd.GetByte(oDataRow, "EndNation"), _
                                    fd.GetByte(oDataRow, "EndRegion") _
                                 )
        m_TotalMinutes(0) = fd.GetInt32(oDataRow, "TotalMinutesPause")
        m_TotalMinutes(1) = fd.GetInt32(oDataRow, "TotalMinutesAvailable")
        m_TotalMinutes(2) = fd.GetInt32(oDataRow, "TotalMinutesWork")
        m_TotalMinutes(3) = fd.GetInt32(oDataRow, "TotalMinutesDrive")
        ' A negative reading is replaced by the other one, so the day's distance becomes 0 rather
        ' than counting from a negative value. For example, -1 and 5400 both become 5400. If both
        ' are negative they stay negative.
        If (m_BeginKms < 0) Then
            m_BeginKms = m_EndKms
        ElseIf (m_EndKms < 0) Then
            m_EndKms = m_BeginKms
        End If
        m_IdFileC = fd.GetInt32(oDataRow, "IdFileC")
        m_IdFileV = fd.GetInt32(oDataRow, "IdFileV")
    End Sub

    Public ReadOnly Property Id() As Integer
        Get
            Return m_Id
        End Get
    End Property

    Public ReadOnly Property Flota() As String
        Get
            Return m_Flota
        End Get
    End Property

    ''' <summary>
    ''' Day is the stored DateDisk itself; BeginDate and EndDate add the row's second offsets to it.
    ''' </summary>
    Public ReadOnly Property Day() As DateTime
        Get
            Return m_DateDisk
        End Get
    End Property

    Public ReadOnly Property Matricula() As String
        Get
            Return m_Matricula
        End Get
    End Property

    ''' <summary>
    ''' Appends the vehicle external code in brackets only when it is non-empty, so plate 1234ABC
    ''' with code V7 gives "1234ABC (V7)".
    ''' </summary>
    Public ReadOnly Property MatriculaAndExternalCodeV() As String
        Get
            If (HasExternalCodeV) Then
                Return Me.Matricula & " (" & Me.ExternalCodeV & ")"
            End If
            Return Me.Matricula
        End Get
    End Property

    Public ReadOnly Property ExternalCodeV() As String
        Get
            Return m_ExternalCodeV
        End Get
    End Property

    Friend ReadOnly Property HasExternalCodeV() As Boolean
        Get
            Return Not (String.IsNullOrEmpty(Me.ExternalCodeV))
        End Get
    End Property

    Public ReadOnly Property IdVeh() As Integer
        Get
            Return m_IdVEH
        End Get
    End Property

    Public ReadOnly Property IdXof() As Integer
        Get
            Return m_IdXof
        End Get
    End Property
    ''' <summary>
    ''' True only when both file ids are exactly 0; -1 or any other value in either gives False.
    ''' </summary>
    Public ReadOnly Property IsAnalogic() As Boolean
        Get
            If (Me.m_IdFileC = 0) AndAlso (Me.m_IdFileV = 0) Then Return True
            Return False
        End Get
    End Property

    Public ReadOnly Property CardSlotNumber() As FileTGD.Dictionary.eCardSlotNumber
        Get
            Return m_CardSlotNumber
        End Get
    End Property

    Public ReadOnly Property BeginDate() As DateTime
        Get
            Return m_BeginDate
        End Get
    End Property

    Public ReadOnly Property BeginKms() As Integer
        Get
            Return m_BeginKms
        End Get
    End Property

    Public ReadOnly Property BeginVisualNation() As String
        Get
            Return m_BeginVisualNation
        End Get
    End Property

    Public ReadOnly Property EndDate() As DateTime
        Get
            Return m_EndDate
        End Get
    End Property

    Public ReadOnly Property EndKms() As Integer
        Get
            Return m_EndKms
        End Get
    End Property

    ''' <summary>
    ''' Distance counts only when the card was in the driver slot, and a reading that goes backwards
    ''' gives 0. For example, 1200 to 1150 yields 0, not -50.
    ''' </summary>
    Public ReadOnly Property TotalKmsDriver() As Integer
        Get
            Dim iKm As Integer = 0
            If (m_CardSlotNumber = FileTGD.Dictionary.eCardSlotNumber.DRIVER) Then
                iKm = Math.Max(m_EndKms - m_BeginKms, 0)
            End If
            Return iKm
        End Get
    End Property

    ''' <summary>
    ''' Codriver counterpart of TotalKmsDriver, so for any one row at most one of the two totals is
    ''' non-zero.
    ''' </summary>
    Public ReadOnly Property TotalKmsCodriver() As Integer
        Get
            Dim iKm As Integer = 0
            If (m_CardSlotNumber = FileTGD.Dictionary.eCardSlotNumber.CODRIVER) Then
                iKm = Math.Max(m_EndKms - m_BeginKms, 0)
            End If
            Return iKm
        End Get
    End Property

    Public ReadOnly Property IsSimulateEndDate() As Boolean
        Get
            Return m_SimulateEndDate
        End Get
    End Property

    Public ReadOnly Property EndVisualNation() As String
        Get
            Return m_EndVisualNation
        End Get
    End Property

    Public ReadOnly Property TotalMinutesPause() As Integer
        Get
            Return m_TotalMinutes(0)
        End Get
    End Property

    Public ReadOnly Property TotalMinutesAvailable() As Integer
        Get
            Return m_TotalMinutes(1)
        End Get
    End Property

    Public ReadOnly Property TotalMinutesWork() As Integer
        Get
            Return m_TotalMinutes(2)
        End Get
    End Property

    Public ReadOnly Property TotalMinutesDrive() As Integer
        Get
            Return m_TotalMinutes(3)
        End Get
    End Property

    Public ReadOnly Property NomConductor() As String
        Get
            Return m_Conductor
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as MatriculaAndExternalCodeV, using the driver's external code.
    ''' </summary>
    Public ReadOnly Property NomConductorAndExternalCodeD() As String
        Get
            If (HasExternalCodeD) Then
                Return NomConductor & " (" & ExternalCodeD & ")"
            Else
                Return NomConductor
            End If
        End Get
    End Property

    Public ReadOnly Property ExternalCodeD() As String
        Get
            Return m_ExternalCodeD
        End Get
    End Property

    Public ReadOnly Property HasExternalCodeD() As Boolean
        Get
            Return Not (String.IsNullOrEmpty(ExternalCodeD))
        End Get
    End Property
End Class
End Namespace
