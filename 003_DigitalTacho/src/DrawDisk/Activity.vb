' Holds one recorded activity: its type, its timestamp, the card slot, the driving mode and
' whether it was entered manually. Instances come from the Friend constructor or from the public
' Shared GetNew factory. Only DateHour can change after construction, and every other value stays
' fixed.
Imports DigitalTacho.FileTGD.Dictionary


Namespace DrawDisk
    Public Class Activity

        ''' <summary>
        ''' The defaults here are replaced, because the only constructor assigns every field.
        ''' </summary>
        Private m_Activity As eActivitatInfo = eActivitatInfo.Disponibilitat
        Private m_DateHour As Date = Constants.DateNull
        Private m_cardSlotNumber As eCardSlotNumber
        Private m_drivingMode As eDrivingMode

        Private m_IsManual As Boolean = False

        Friend Sub New(ByVal activityType As eActivitatInfo, _
                       ByVal dateHour As Date, _
                       ByVal cardSlotNumber As eCardSlotNumber, _
                       ByVal drivingMode As eDrivingMode, _
                       ByVal _IsManual As Boolean)

            Me.m_Activity = activityType
            Me.m_DateHour = dateHour
            Me.m_cardSlotNumber = cardSlotNumber
            Me.m_drivingMode = drivingMode
            Me.m_IsManual = _IsManual
        End Sub

        ''' <summary>
        ''' The constructor is Friend, so this factory is the way code outside the assembly can
        ''' create an Activity.
        ''' </summary>
        Public Shared Function GetNew(ByVal activityType As eActivitatInfo, _
                                      ByVal dateHour As Date, _
                                      ByVal cardSlotNumber As eCardSlotNumber, _
                                      ByVal drivingMode As eDrivingMode, _
                                      ByVal _IsManual As Boolean) As Activity
            Return New Activity(activityType, dateHour, cardSlotNumber, drivingMode, _IsManual)
        End Function


        Public ReadOnly Property Activity() As eActivitatInfo
            Get
                Return Me.m_Activity
            End Get
        End Property


        Public ReadOnly Property IsManual() As Boolean
            Get
                Return Me.m_IsManual
            End Get
        End Property

        ''' <summary>
        ''' This is the one writable member, so callers can move the timestamp of an existing
        ''' activity.
        ''' </summary>
        Public Property DateHour() As Date
            Get
                Return Me.m_DateHour
            End Get
            Set(ByVal value As Date)
                Me.m_DateHour = value
            End Set
        End Property

        Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
            Get
                Return Me.m_cardSlotNumber
            End Get
        End Property

        Public ReadOnly Property DrivingMode() As eDrivingMode
            Get
                Return Me.m_drivingMode
            End Get
        End Property

    End Class


End Namespace
