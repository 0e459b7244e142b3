' Represents one segment of a recording for a single slot: begin and end time and kms, the
' activity and GNSS records that belong to it, and the nation and region where it began and ended.
' Dates pass through Analize_DiscoRecord's begin and end helpers when they are set. Activity time
' totals are delegated to Common.GetActivityMinutes and Common.GetActivitySeconds over the stored
' range and activities. Equality and ordering look only at the two dates and the two kms readings,
' so sorting these records orders segments by begin date first.
Imports System.Xml.Serialization

Namespace FileTGD.Dictionary

Public Class Analize_SubDiscoRecord
    Implements IComparable

    ''' <summary>
    ''' Kept private and written only through the Friend f_ setters, so every stored date has passed
    ''' through the Analize_DiscoRecord helpers.
    ''' </summary>
    Private m_BeginDate As DateTime = New DateTime
    Private m_EndDate As DateTime = New DateTime
    ''' <summary>
    ''' Defaults to 0; ToString treats -1 in either kms value as an error marker.
    ''' </summary>
    Private m_BeginKms As Integer = 0
    Private m_EndKms As Integer = 0

    Friend m_CardSlotNumber As eCardSlotNumber = eCardSlotNumber.Undefined
    Friend m_Activities As Analize_ActivityRecordCollection = New Analize_ActivityRecordCollection
    Friend m_GNSS As Analize_GNSSRecordCollection = New Analize_GNSSRecordCollection

    ''' <summary>
    ''' Place indexes default to -1 and are printed as (begin*end) by ToString.
    ''' </summary>
    Friend m_BeginIndexPlace As Integer = -1
    Friend m_EndIndexPlace As Integer = -1
    ''' <summary>
    ''' Fresh instances by default, so the nation checks in ToString and
    ''' IsCorrect_AnotacioIniciFinalJornada have an object; the second constructor swaps in the
    ''' given ones.
    ''' </summary>
    Friend m_BeginNation As Country = New Country
    Friend m_BeginRegion As Region = New Region
    Friend m_EndNation As Country = New Country
    Friend m_EndRegion As Region = New Region

    Public Overrides Function ToString() As String
        Dim ret As String

        ret = Analize_DiscoRecord.GetStringBeginEndDisk(m_BeginDate, m_EndDate, m_BeginKms, m_EndKms)
        ret = ret & " " & m_CardSlotNumber.ToString
        ' A nation with NumericCode 0 is left out of the text.
        If Me.m_BeginNation.NumericCode <> 0 Then ret = ret & " {" & m_BeginNation.Code2 & "}"
        If Me.m_EndNation.NumericCode <> 0 Then ret = ret & " {" & m_EndNation.Code2 & "}"
        ret = ret & " (" & Me.m_BeginIndexPlace.ToString
        ret = ret & "*" & Me.m_EndIndexPlace.ToString & ")"

        ' Example: kms of 1200 and -1 give the normal text followed by the ERROR marker.
        If m_BeginKms = -1 OrElse m_EndKms = -1 Then ret = ret & " ***************************ERROR****************"

        Return ret
    End Function

    Friend Sub New()

    End Sub
    Friend Sub New(ByVal _beginNation As Country, ByVal _beginRegion As Region, ByVal _endNation As Country, ByVal _endRegion As Region)
        Me.m_BeginNation = _beginNation
        Me.m_BeginRegion = _beginRegion
        Me.m_EndNation = _endNation
        Me.m_EndRegion = _endRegion
    End Sub

    Friend WriteOnly Property f_BeginDate() As DateTime
        Set(ByVal Value As DateTime)
            ' Stores the value returned by GetBeginDateDisk, which need not be the value passed
            ' in.
            m_BeginDate = Analize_DiscoRecord.GetBeginDateDisk(Value)
        End Set
    End Property
    Friend Property f_EndDate() As DateTime
        Get
            Return m_EndDate
        End Get
        Set(ByVal Value As DateTime)
            m_EndDate = Analize_DiscoRecord.GetEndDateDisk(Value)
        End Set
    End Property

    Friend WriteOnly Property f_BeginKms() As Integer
        Set(ByVal value As Integer)
            m_BeginKms = value
        End Set
    End Property
    Friend WriteOnly Property f_EndKms() As Integer
        Set(ByVal value As Integer)
            m_EndKms = value
        End Set
    End Property
    ''' <summary>
    ''' False as soon as either the begin or the end nation reports a null numeric code.
    ''' </summary>
    Public ReadOnly Property IsCorrect_AnotacioIniciFinalJornada() As Boolean
        Get
            If Me.m_BeginNation.IsNullNumericCode OrElse Me.m_EndNation.IsNullNumericCode Then Return False
            Return True
        End Get
    End Property
    Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
        Get
            Return m_CardSlotNumber
        End Get
    End Property

    Public ReadOnly Property AnyActivityCardSlotNumber() As Boolean
        Get
            'comprovacio de l'activitat
            If Me.Activities Is Nothing OrElse Me.Activities.Count = 0 Then Return (m_CardSlotNumber <> eCardSlotNumber.Undefined)
            For x = 0 To Me.Activities.Count - 1
                If Me.Activities(x).CardSlotNumber = eCardSlotNumber.Undefined Then Continue For
                ' Only an activity with a defined slot and an inserted card makes this true, and
                ' the first such activity ends the scan.
                If Me.Activities(x).CardState <> eCardState.Insertada Then Continue For
                Return True
            Next
            Return False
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

    Public ReadOnly Property GetKms() As Integer
        Get
            ' Example: 1200 to 1350 in the driver slot gives 150; the same range in another slot,
            ' or an end that is not above the begin, gives 0.
            If Me.EndKms > BeginKms AndAlso Me.CardSlotNumber = eCardSlotNumber.Driver Then Return Me.EndKms - BeginKms
            Return 0
        End Get
    End Property

    Public ReadOnly Property BeginNation() As Country
        Get
            BeginNation = m_BeginNation
        End Get
    End Property
    Public ReadOnly Property BeginRegion() As Region
        Get
            Return m_BeginRegion
        End Get
    End Property
    Public ReadOnly Property EndNation() As Country
        Get
            Return m_EndNation
        End Get
    End Property
    Public ReadOnly Property EndRegion() As Region
        Get
            Return m_EndRegion
        End Get
    End Property

    ''' <summary>
    ''' The setter replaces the whole collection and may store Nothing; HasActivityConduccio and
    ''' AnyActivityCardSlotNumber check for that, while the minute and second totals pass it on as
    ''' is.
    ''' </summary>
    Public Property Activities() As Analize_ActivityRecordCollection
        Get
            Return m_Activities
        End Get
        Set(ByVal value As Analize_ActivityRecordCollection)
            m_Activities = value
        End Set
    End Property
    Public Property GNSS() As Analize_GNSSRecordCollection
        Get
            Return m_GNSS
        End Get
        Set(ByVal value As Analize_GNSSRecordCollection)
            m_GNSS = value
        End Set
    End Property
    Public ReadOnly Property HasActivityConduccio() As Boolean
        Get
            If m_Activities Is Nothing Then Return False
            For X As Integer = 0 To m_Activities.Count - 1
                ' Returns at the first Conduccio activity; an empty list gives False.
                If m_Activities(X).Activity = eActivitatInfo.Conduccio Then Return True
            Next
            Return False
        End Get
    End Property
    Public Function GetActivityMinutes() As DigitalTacho.FileTGD.Common.ActivityTime
        ' Totals are computed fresh on each call from the current dates and activities.
        Return DigitalTacho.FileTGD.Common.GetActivityMinutes(m_BeginDate, m_EndDate, m_Activities)
    End Function
    Public Function GetActivitySeconds() As DigitalTacho.FileTGD.Common.ActivityTime
        Return DigitalTacho.FileTGD.Common.GetActivitySeconds(m_BeginDate, m_EndDate, m_Activities)
    End Function


    Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Requires an exact type match, so an instance of a derived type is never equal to a base
        ' one.
        If (obj Is Nothing) OrElse Not Me.GetType Is obj.GetType Then Return False

        Dim _objTemp As Analize_SubDiscoRecord = obj
        ' Only dates and kms are compared; activities, GNSS, slot and nations do not affect
        ' equality.
        If Me.BeginDate = _objTemp.BeginDate AndAlso Me.EndDate = _objTemp.EndDate AndAlso Me.BeginKms = _objTemp.BeginKms AndAlso Me.EndKms = _objTemp.EndKms Then Return True

        Return False
    End Function

    Public Overloads Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        ' Casts the argument directly and then compares lexicographically over begin date, end
        ' date, begin kms and end kms, the same four values that Equals uses.
        Dim _objTemp As Analize_SubDiscoRecord = obj
        Dim _ret As Integer

        _ret = Me.BeginDate.CompareTo(_objTemp.BeginDate)
        If _ret = 0 Then
            _ret = Me.EndDate.CompareTo(_objTemp.EndDate)
            If _ret = 0 Then
                _ret = Me.BeginKms.CompareTo(_objTemp.BeginKms)
                If _ret = 0 Then
                    _ret = Me.EndKms.CompareTo(_objTemp.EndKms)
                End If
            End If
        End If
        Return _ret
    End Function


End Class
End Namespace
