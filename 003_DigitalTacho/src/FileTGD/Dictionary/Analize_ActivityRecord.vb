' Holds one activity change: a timestamp, the activity, driving mode, card state, slot and a
' manual-entry flag, plus a duration that callers fill in later. Analize_ActivityRecordCollection
' reads and rewrites these records directly through the Friend fields. Analize_SubDiscoRecord
' keeps a collection of them as its activity list.
Namespace FileTGD.Dictionary

Public Class Analize_ActivityRecord
    Friend m_DateHour As DateTime
    Friend m_Activity As eActivitatInfo
    ''' <summary>
    ''' Private, unlike its Friend neighbours, so outside code changes it only through the Friend
    ''' setter of DrivingMode.
    ''' </summary>
    Private m_DrivingMode As eDrivingMode = eDrivingMode.Solitario
    Friend m_CardState As eCardState
    Friend m_CardSlotNumber As eCardSlotNumber = eCardSlotNumber.Driver
    Friend m_IsManual As Boolean = False
    ''' <summary>
    ''' Neither constructor sets it, so Durada stays 0 until a caller assigns it.
    ''' </summary>
    Private m_durada As Integer

    Public Overrides Function ToString() As String
        Dim ret As String

        ret = String.Format("{0:dd/MM/yy HH:mm:ss}", m_DateHour)
        ret = ret & ", " & m_Activity.ToString
        ' Concatenating an enum with & writes its numeric value, so mode, state and slot print as
        ' numbers while the activity prints by name.
        ret = ret & ", regim:" & m_DrivingMode
        ret = ret & ", estat:" & m_CardState
        ret = ret & ", slot:" & m_CardSlotNumber

        ret = ret & ", manual:" & m_IsManual.ToString

        Return ret


    End Function


    ''' <summary>
    ''' The parameters share the field names, so the Me. qualifier is what makes each assignment
    ''' reach the field rather than the parameter.
    ''' </summary>
    Sub New(ByVal m_DateHour As Date, ByVal m_Activity As eActivitatInfo, ByVal m_RegimConduccio As eDrivingMode, ByVal m_EstatTarjeta As eCardState, ByVal m_CardSlotNumber As eCardSlotNumber, ByVal _IsManual As Boolean)
        Me.m_DateHour = m_DateHour
        Me.m_Activity = m_Activity
        Me.m_DrivingMode = m_RegimConduccio
        Me.m_CardState = m_EstatTarjeta
        Me.m_CardSlotNumber = m_CardSlotNumber
        Me.m_IsManual = _IsManual
    End Sub
    Public Sub New()
    End Sub
    Public Property DateHour() As Date
        Get
            DateHour = m_DateHour
        End Get
        Set(ByVal value As Date)
            m_DateHour = value
        End Set
    End Property
    Public ReadOnly Property Minuts() As Integer
        Get
            Dim _ret As Integer
            ' DateHour.Date is midnight of the same day, so the difference is the negated count of
            ' minutes since midnight and Math.Abs restores the sign; 14:35 gives 875.
            _ret = Math.Abs(CInt(DateDiff(DateInterval.Minute, DateHour, DateHour.Date)))
            Return _ret
        End Get
    End Property
    Public ReadOnly Property Activity() As eActivitatInfo
        Get
            Activity = m_Activity
        End Get
    End Property
    Public Property Durada() As Integer
        Get
            Return m_durada
        End Get
        Set(ByVal value As Integer)
            m_durada = value
        End Set
    End Property
    Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
        Get
            CardSlotNumber = m_CardSlotNumber
        End Get
    End Property
    Public ReadOnly Property IsManual() As Boolean
        Get
            IsManual = m_IsManual
        End Get
    End Property
    Public Property DrivingMode() As eDrivingMode
        Get
            DrivingMode = m_DrivingMode
        End Get
        Friend Set(ByVal value As eDrivingMode)
            m_DrivingMode = value
        End Set
    End Property
    Public ReadOnly Property CardState() As eCardState
        Get
            CardState = m_CardState
        End Get
    End Property
End Class
End Namespace
