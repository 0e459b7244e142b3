Imports DigitalTacho.FileTGD.Dictionary

Namespace FileTGD.Dictionary
''' <summary>
''' A card period with its slot, holder names, activities, GNSS records, begin and end places, and
''' card number.
''' </summary>
Public Class Analize_CardIWRecord

    ''' <summary>
    ''' Begin and end dates stay DateTime.MinValue until the f_ setters run, unlike
    ''' Analize_DiscoRecord, which starts at Constants.DateNull.
    ''' </summary>
    Private m_BeginDate As DateTime
    ''' <summary>
    ''' Both distances start at 0 and keep whatever the setters pass, with no range check, so a
    ''' record whose setters never run reports 0 for both.
    ''' </summary>
    Private m_BeginKms As Integer = 0
    Private m_EndDate As DateTime
    Private m_EndKms As Integer = 0

    ''' <summary>
    ''' Code in the same assembly fills these Friend fields directly, and the public properties
    ''' below only read them, so a new record reports an Undefined slot and empty names until
    ''' filled.
    ''' </summary>
    Friend m_CardSlotNumber As eCardSlotNumber = eCardSlotNumber.Undefined

    Friend m_FirstNames As String = String.Empty
    Friend m_Surname As String = String.Empty

    ''' <summary>
    ''' Both collections are created with the record, so Activities and GNSS never return Nothing;
    ''' the properties hand out these same instances, so a caller that adds or removes items changes
    ''' this record.
    ''' </summary>
    Friend m_Activities As New Analize_ActivityRecordCollection
    Friend m_GNSS As New Analize_GNSSRecordCollection
    Friend m_Provisional As Boolean = False


    ''' <summary>
    ''' Each begin and end place is its own instance, created up front, so filling the begin region
    ''' never touches the end region.
    ''' </summary>
    Friend m_BeginRegion As New Region
    Friend m_BeginNation As New Country
    Friend m_EndRegion As New Region
    Friend m_EndNation As New Country

    Friend m_FullCardNumber As New FullCardNumber

    ''' <summary>
    ''' The result is the slot enum's name, the begin and end text from
    ''' Analize_DiscoRecord.GetStringBeginEndDisk, and the card's Number14 value, joined by single
    ''' spaces.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim result As String

        result = Me.m_CardSlotNumber.ToString

        result &= " " & Analize_DiscoRecord.GetStringBeginEndDisk(Me.m_BeginDate, Me.m_EndDate, Me.m_BeginKms, Me.m_EndKms)
        result &= " " & Me.m_FullCardNumber.CardNumber.Number14

        Return result
    End Function

    ''' <summary>
    ''' The constructor is Friend, so only code in this assembly can create a record; all starting
    ''' values come from the field initialisers.
    ''' </summary>
    Friend Sub New()

    End Sub

    ''' <summary>
    ''' Dates pass through the same normalising as Analize_DiscoRecord: begin is cut to the minute
    ''' and end is set to second 59.
    ''' </summary>
    Friend WriteOnly Property f_BeginDate() As DateTime
        Set(ByVal value As DateTime)
            ' For example, 10:15:42 is stored as 10:15:00 on the same day.
            Me.m_BeginDate = Analize_DiscoRecord.GetBeginDateDisk(value)
        End Set
    End Property

    Friend WriteOnly Property f_EndDate() As DateTime
        Set(ByVal value As DateTime)
            ' For example, 10:20:13 is stored as 10:20:59 on the same day, so the stored end
            ' covers that whole last minute.
            Me.m_EndDate = Analize_DiscoRecord.GetEndDateDisk(value)
        End Set
    End Property

    Friend WriteOnly Property f_BeginKms() As Integer
        Set(ByVal value As Integer)
            ' The value is stored as given, with none of the normalising the date setters apply.
            Me.m_BeginKms = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike Analize_DiscoRecord, an obsolete end date does not force EndKms to -1 here.
    ''' </summary>
    Friend WriteOnly Property f_EndKms() As Integer
        Set(ByVal value As Integer)
            Me.m_EndKms = value
        End Set
    End Property

    Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
        Get
            Return Me.m_CardSlotNumber
        End Get
    End Property

    Public ReadOnly Property Firstnames() As String
        Get
            Return Me.m_FirstNames
        End Get
    End Property
    Public ReadOnly Property Surname() As String
        Get
            Return Me.m_Surname
        End Get
    End Property

    Public ReadOnly Property LargeName() As String
        Get
            ' The surname is passed first and the first names second.
            Return Util.GetVisualLargeName(Me.m_Surname, Me.m_FirstNames)
        End Get
    End Property

    Public ReadOnly Property Provisional() As Boolean
        Get
            Return Me.m_Provisional
        End Get
    End Property
    ''' <summary>
    ''' The result is computed on each call from the stored end date alone, so it can change once
    ''' f_EndDate is set; EndKms is never consulted.
    ''' </summary>
    Public ReadOnly Property DiskIncompleted() As Boolean
        Get
            If (Constants.IsObsoleteDate(Me.m_EndDate)) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property BeginDate() As DateTime
        Get
            ' If f_BeginDate was never set, this returns DateTime.MinValue.
            Return Me.m_BeginDate
        End Get
    End Property

    Public ReadOnly Property BeginKms() As Integer
        Get
            Return Me.m_BeginKms
        End Get
    End Property

    Public ReadOnly Property EndDate() As DateTime
        Get
            Return Me.m_EndDate
        End Get
    End Property

    Public ReadOnly Property EndKms() As Integer
        Get
            Return Me.m_EndKms
        End Get
    End Property

    Public ReadOnly Property BeginNation() As Country
        Get
            Return Me.m_BeginNation
        End Get
    End Property
    Public ReadOnly Property BeginRegion() As Region
        Get
            Return Me.m_BeginRegion
        End Get
    End Property
    Public ReadOnly Property EndNation() As Country
        Get
            Return Me.m_EndNation
        End Get
    End Property
    Public ReadOnly Property EndRegion() As Region
        Get
            Return Me.m_EndRegion
        End Get
    End Property

    Public ReadOnly Property FullCardNumber() As FullCardNumber
        Get
            Return Me.m_FullCardNumber
        End Get
    End Property

    Public ReadOnly Property Activities() As Analize_ActivityRecordCollection
        Get
            Return Me.m_Activities
        End Get
    End Property

    Public ReadOnly Property GNSS() As Analize_GNSSRecordCollection
        Get
            Return Me.m_GNSS
        End Get
    End Property

    ''' <summary>
    ''' Minutes and seconds are computed over the normalised range, so the last minute counts up to
    ''' its second 59.
    ''' </summary>
    Public Function GetActivityMinutes() As Common.ActivityTime
        Return Common.GetActivityMinutes(Me.m_BeginDate, Me.m_EndDate, Me.m_Activities)
    End Function

    Public Function GetActivitySeconds() As Common.ActivityTime
        ' This takes the same inputs as GetActivityMinutes, so set both dates and fill Activities
        ' before calling, or the range starts from DateTime.MinValue.
        Return Common.GetActivitySeconds(Me.m_BeginDate, Me.m_EndDate, Me.m_Activities)
    End Function

End Class
End Namespace
