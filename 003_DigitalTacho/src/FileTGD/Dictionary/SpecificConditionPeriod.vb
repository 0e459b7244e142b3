' Holds one specific-condition period (ferry or out-of-scope) with optional driver and fleet
' details for display. Start and end are stored with seconds. BeginDate and EndDate return them
' truncated to the minute, while the WithSeconds properties and Time use the full values. The
' shorter constructors chain down to the ten-argument one, filling the end with Date.MinValue,
' text fields with empty strings and ids with 0. Ferry minutes, the interruption count and the
' counting flag are set only through their properties.
Namespace FileTGD.Dictionary
    ''' <summary>
    ''' Condits Especcifiques
    ''' </summary>
    Partial Public Class SpecificConditionPeriod


#Region "Paramètres en events"

        Private m_CardNumber14 As String
        Private m_FirstNames As String
        Private m_Surname As String
        Private m_ExternalCode As String
        Private m_IdFlota As Integer
        Private m_FlotaName As String
        Private m_beginDate As Date
        Private m_endDate As Date
        Private m_type As Enum_SpecificConditionType
        Private m_idXof As Integer
        Private m_minutosFerry As TimeSpan

        Public ReadOnly Property CardNumber14 As String
            Get
                Return Me.m_CardNumber14
            End Get
        End Property

        ''' <summary>
        ''' Surname comes first, separated by a comma and a space. With the empty names the shorter
        ''' constructors leave, this yields ", ".
        ''' </summary>
        Public ReadOnly Property VisualName() As String
            Get
                Return Surname & ", " & FirstNames
            End Get
        End Property

        Public ReadOnly Property FirstNames As String
            Get
                Return Me.m_FirstNames
            End Get
        End Property

        Public ReadOnly Property Surname As String
            Get
                Return Me.m_Surname
            End Get
        End Property

        Public ReadOnly Property ExternalCode As String
            Get
                Return Me.m_ExternalCode
            End Get
        End Property

        Public ReadOnly Property IdFlota As Integer
            Get
                Return Me.m_IdFlota
            End Get
        End Property

        Public ReadOnly Property FlotaName As String
            Get
                Return Me.m_FlotaName
            End Get
        End Property

        Public Property BeginDate() As Date
            Get
                ' Only the seconds part is dropped and milliseconds are kept, so a stored 10:15:42
                ' reads as 10:15:00. The setter stores the full value, so BeginDateWithSeconds
                ' still sees the 42 seconds.
                Return Me.m_beginDate.AddSeconds(-Me.m_beginDate.Second)
            End Get
            Set(ByVal Value As Date)
                Me.m_beginDate = Value
            End Set
        End Property

        Public ReadOnly Property BeginDateWithSeconds() As Date
            Get
                Return Me.m_beginDate
            End Get
        End Property


        Public Property EndDate() As Date
            Get
                ' Same minute truncation as BeginDate. A Date.MinValue end has zero seconds and
                ' comes back unchanged.
                Return Me.m_endDate.AddSeconds(-Me.m_endDate.Second)
            End Get
            Set(ByVal Value As Date)
                Me.m_endDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Writes the same field as the EndDate setter, so either setter replaces the end for both
        ''' getters.
        ''' </summary>
        Public Property EndDateWithSeconds() As Date
            Get
                Return Me.m_endDate
            End Get
            Set(ByVal Value As Date)
                Me.m_endDate = Value
            End Set
        End Property

        Public Property Type() As Enum_SpecificConditionType
            Get
                Return m_type
            End Get
            Set(Value As Enum_SpecificConditionType)
                m_type = Value
            End Set
        End Property

        Public ReadOnly Property Time() As TimeSpan
            Get
                ' Uses the untruncated times, so 10:00:50 to 10:05:10 gives 4 min 20 s rather than
                ' 5 minutes. With the Date.MinValue end from the shorter constructors, the span is
                ' negative.
                Return Me.EndDateWithSeconds - Me.BeginDateWithSeconds
            End Get
        End Property
        Public ReadOnly Property VisualSpecificConditionType() As String
            Get
                ' The alias members share the values 1 to 4, so OutOfScopeBegin and OutOfScopeEnd
                ' land in "Out", and FerryTrainCrossingBegin and FerryTrainCrossingEnd land in
                ' "Ferry". The default 0 or any other value gives "undefined".
                Select Case Type
                    Case Enum_SpecificConditionType.Final_Ferry, Enum_SpecificConditionType.Ferry
                        Return "Ferry"
                    Case Enum_SpecificConditionType.OutOfRangeFinish, Enum_SpecificConditionType.OutOfRangeStart
                        Return "Out"
                    Case Else
                        Return "undefined"
                End Select
            End Get
        End Property
        Public Property IdXof As Integer
            Get
                Return Me.m_idXof
            End Get
            Set(ByVal Value As Integer)
                Me.m_idXof = Value
            End Set
        End Property


#End Region

#Region "Constructeurs"

        ' Constructeur
        Public Sub New(ByVal idXof As Integer, ByVal beginDate As Date, ByVal type As Enum_SpecificConditionType)
            ' Passes Date.MinValue as the end, so EndDate reads Date.MinValue until a setter
            ' supplies a value.
            Me.New(idXof, beginDate, Date.MinValue, type)
        End Sub


        Public Sub New(ByVal idXof As Integer, ByVal beginDate As Date, endDate As Date, ByVal type As Enum_SpecificConditionType)
            ' Driver and fleet fields become empty strings and the fleet id becomes 0.
            Me.New(idXof, beginDate, endDate, type, String.Empty, String.Empty, String.Empty, String.Empty, 0, String.Empty)
        End Sub

        Public Sub New(ByVal idXof As Integer, ByVal beginDate As Date, ByVal endDate As Date, ByVal type As Enum_SpecificConditionType, ByVal cardNumber14 As String, ByVal firstNames As String, ByVal surname As String, ByVal externalCode As String, ByVal idFlota As Integer, ByVal flotaName As String)
            Me.m_idXof = idXof
            Me.m_beginDate = beginDate
            Me.m_endDate = endDate
            Me.m_type = type
            Me.m_CardNumber14 = cardNumber14
            Me.m_FirstNames = firstNames
            Me.m_Surname = surname
            Me.m_ExternalCode = externalCode
            Me.m_IdFlota = idFlota
            Me.m_FlotaName = flotaName
        End Sub

        Public Sub New(ByVal beginDate As Date, ByVal type As Enum_SpecificConditionType)
            ' Chains with idXof 0 and, through the next overload, the Date.MinValue end.
            Me.New(0, beginDate, type)
        End Sub

#End Region

#Region "Enums"

        Public Enum Enum_SpecificConditionType
            OutOfRangeStart = 1
            OutOfRangeFinish = 2
            Ferry = 3
            Final_Ferry = 4
            ''' <summary>
            ''' These names repeat the values 1 to 4, so each equals its counterpart above. The two
            ''' sets are interchangeable in comparisons and in Select Case.
            ''' </summary>
            OutOfScopeBegin = 1 : OutOfScopeEnd = 2 : FerryTrainCrossingBegin = 3 : FerryTrainCrossingEnd = 4
        End Enum
#End Region

        ''' <summary>
        ''' No constructor sets this, so it reads TimeSpan.Zero until assigned.
        ''' </summary>
        Public Property MinutosFerry As TimeSpan
            Get
                Return Me.m_minutosFerry
            End Get
            Set(value As TimeSpan)
                If Me.m_minutosFerry = value Then Exit Property
                Me.m_minutosFerry = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to 0, and the setter accepts any integer without checks.
        ''' </summary>
        Private m_interrupcionesFerry As Integer

        Public Property InterrupcionesFerry As Integer
            Get
                Return Me.m_interrupcionesFerry
            End Get
            Set(value As Integer)
                Me.m_interrupcionesFerry = value
            End Set
        End Property

        Private m_contarInterrupcion As Boolean
        Public Property ContarInterrupcion As Boolean
            Get
                Return Me.m_contarInterrupcion
            End Get
            Set(value As Boolean)
                If Me.m_contarInterrupcion = value Then Exit Property
                Me.m_contarInterrupcion = value
            End Set
        End Property

    End Class
End Namespace
