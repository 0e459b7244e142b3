' Describes one segment of a disc: its card slot, the start and end dates and odometer readings,
' the nation texts at each end, and the ids of any linked files. An optional flag marks an end
' date that was simulated. Each instance owns its own ActivityCollection, which it exposes for
' callers to fill. Only the two dates can change after construction, and every other value is
' fixed by the constructor.
Imports DigitalTacho.FileTGD.Dictionary

Namespace DrawDisk


    Public Class SubDisco

        ''' <summary>
        ''' The defaults here are replaced, because the constructor assigns every field.
        ''' </summary>
        Private m_Id As Integer = -1
        Private m_CardSlotNumber As eCardSlotNumber = eCardSlotNumber.Undefined
        Private m_BeginDate As Date = Constants.DateNull
        Private m_EndDate As Date = Constants.DateNull
        Private m_BeginKms As Integer = 0
        Private m_EndKms As Integer = 0
        Private m_BeginVisualNation As String = String.Empty
        Private m_EndVisualNation As String = String.Empty

        ''' <summary>
        ''' -1 means no linked file. IsAnalogic depends on both ids keeping this value.
        ''' </summary>
        Private m_IdFileC As Integer = -1
        Private m_IdFileV As Integer = -1

        Private m_SimulatedEndDate As Boolean = False

        ''' <summary>
        ''' Each SubDisco creates its own collection. The property returns that same instance, so
        ''' callers add activities through it.
        ''' </summary>
        Private m_Activities As New ActivityCollection

        Public Sub New(ByVal _Id As Integer, _
                       ByVal _CardSlotNumber As eCardSlotNumber, _
                       ByVal _BeginDate As Date, _
                       ByVal _EndDate As Date, _
                       ByVal _SimulatedEndDate As Boolean, _
                       ByVal _BeginKms As Integer, _
                       ByVal _EndKms As Integer, _
                       ByVal _BeginVisualNation As String, _
                       ByVal _EndVisualNation As String, _
                       ByVal _IdFileC As Integer, _
                       ByVal _IdFileV As Integer)
            Me.m_Id = _Id
            Me.m_CardSlotNumber = _CardSlotNumber
            Me.m_BeginDate = _BeginDate
            Me.m_EndDate = _EndDate
            Me.m_BeginKms = _BeginKms
            Me.m_EndKms = _EndKms
            Me.m_BeginVisualNation = _BeginVisualNation
            Me.m_EndVisualNation = _EndVisualNation
            Me.m_IdFileC = _IdFileC
            Me.m_IdFileV = _IdFileV

            Me.m_SimulatedEndDate = _SimulatedEndDate
        End Sub

        Public ReadOnly Property Id() As Integer
            Get
                Return Me.m_Id
            End Get
        End Property

        ''' <summary>
        ''' Returns True only when both file ids are -1. For example, IdFileC=5 with IdFileV=-1
        ''' gives False.
        ''' </summary>
        Public ReadOnly Property IsAnalogic() As Boolean
            Get
                If Me.m_IdFileC = -1 AndAlso Me.m_IdFileV = -1 Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property


        Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
            Get
                Return Me.m_CardSlotNumber
            End Get
        End Property

        ''' <summary>
        ''' Writable, so callers can adjust the segment bounds after construction. EndDate below is
        ''' writable for the same reason.
        ''' </summary>
        Public Property BeginDate() As Date
            Get
                Return Me.m_BeginDate
            End Get
            Set(ByVal value As Date)
                Me.m_BeginDate = value
            End Set
        End Property

        Public ReadOnly Property BeginKms() As Integer
            Get
                Return Me.m_BeginKms
            End Get
        End Property

        Public Property EndDate() As Date
            Get
                Return Me.m_EndDate
            End Get
            Set(ByVal value As Date)
                Me.m_EndDate = value
            End Set
        End Property

        ''' <summary>
        ''' Reports what the constructor received. It does not change EndDate.
        ''' </summary>
        Public ReadOnly Property SimulatedEndDate() As Boolean
            Get
                Return Me.m_SimulatedEndDate
            End Get
        End Property


        Public ReadOnly Property EndKms() As Integer
            Get
                Return Me.m_EndKms
            End Get
        End Property


        Public ReadOnly Property BeginVisualNation() As String
            Get
                Return Me.m_BeginVisualNation
            End Get
        End Property

        Public ReadOnly Property EndVisualNation() As String
            Get
                Return Me.m_EndVisualNation
            End Get
        End Property

        Public ReadOnly Property Activities() As ActivityCollection
            Get
                Return Me.m_Activities
            End Get
        End Property

    End Class

End Namespace
