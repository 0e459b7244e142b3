' Builds and holds disc and sub-disc objects derived from analysed file records. GetDiscs turns
' each analysed disc into a Disc holding one Subdisc per record, with the distance already
' computed. GetSubDisc then finds the sub-disc whose time window contains an activity. A Subdisc
' is fixed once built, except that its end date can be moved with SetEndDate.
Imports DigitalTacho.FileTGD

Namespace Dictionary
''' <summary>
''' Holds one sub-disc: its begin and end dates, its nation and region at each end, and the
''' kilometres driven between them.
''' </summary>
Public Class Subdisc
    Private m_BeginNation As FileTGD.Country
    Private m_BeginRegion As FileTGD.Region
    Private m_EndNation As FileTGD.Country
    Private m_EndRegion As FileTGD.Region
    Private m_BeginDate As DateTime
    Private m_EndDate As DateTime
    Private m_KmsRecorridos As Integer
    Private m_HasPlaces As Boolean
    ReadOnly Property HasPlaces() As Boolean
        Get
            Return Me.m_HasPlaces
        End Get
    End Property

    ReadOnly Property Kmsrecorridos() As Integer
        Get
            Return Me.m_KmsRecorridos
        End Get
    End Property

    ''' <summary>
    ''' Reports whether the begin nation has a numeric code that is not null. The end check below
    ''' does the same for the end nation.
    ''' </summary>
    ReadOnly Property IsCorrect_AnotacioIniciJornada() As Boolean
        Get
            Return Not Me.m_BeginNation.IsNullNumericCode
        End Get
    End Property

    ReadOnly Property IsCorrect_AnotacioFinalJornada() As Boolean
        Get
            Return Not Me.m_EndNation.IsNullNumericCode
        End Get
    End Property
    Public ReadOnly Property BeginDate() As DateTime
        Get
            Return Me.m_BeginDate
        End Get
    End Property
    ReadOnly Property EndDate() As DateTime
        Get
            Return Me.m_EndDate
        End Get
    End Property
    ReadOnly Property BeginNation() As FileTGD.Country
        Get
            Return m_BeginNation
        End Get
    End Property
    ReadOnly Property EndNation() As FileTGD.Country
        Get
            Return m_EndNation
        End Get
    End Property
    ReadOnly Property BeginRegion() As FileTGD.Region
        Get
            Return m_BeginRegion
        End Get
    End Property
    ReadOnly Property EndRegion() As FileTGD.Region
        Get
            Return m_EndRegion
        End Get
    End Property
    ''' <summary>
    ''' True only when both regions are present and both have IslasInferior2300M2 set. If either is
    ''' missing, the result is False.
    ''' </summary>
    Public ReadOnly Property HasRegionIslaInferior2300M3() As Boolean
        Get
            If Me.BeginRegion Is Nothing OrElse Not Me.BeginRegion.IslasInferior2300M2 _
             OrElse Me.EndRegion Is Nothing OrElse Not Me.EndRegion.IslasInferior2300M2 Then Return False
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Unlike the property above, this checks only the begin region.
    ''' </summary>
    Public ReadOnly Property HasRegionTotesIllesInferior2300M2() As Boolean
        Get
            If Me.BeginRegion Is Nothing OrElse Not Me.BeginRegion.TotesIllesInferior2300M2 Then Return False
            Return True
        End Get
    End Property

    ''' <summary>
    ''' This is the only mutator, so the end date is the one value that can change after
    ''' construction.
    ''' </summary>
    Public Sub SetEndDate(ByVal _EndDate As DateTime)
        m_EndDate = _EndDate
    End Sub

    Public Sub New(ByVal _BeginDate As DateTime, ByVal _BeginNation As FileTGD.Country, ByVal _BeginRegion As FileTGD.Region, ByVal _EndDate As DateTime, ByVal _EndNation As FileTGD.Country, ByVal _EndRegion As FileTGD.Region, ByVal _KmsRecorridos As Integer, ByVal _HasPlaces As Boolean)
        Me.m_HasPlaces = False
        Me.m_BeginNation = _BeginNation
        Me.m_BeginRegion = _BeginRegion
        Me.m_BeginDate = _BeginDate
        Me.m_EndNation = _EndNation
        Me.m_EndRegion = _EndRegion
        Me.m_EndDate = _EndDate
        Me.m_KmsRecorridos = _KmsRecorridos
        Me.m_HasPlaces = _HasPlaces
    End Sub
End Class
Public Class Disc
    Private m_Subdiscos As List(Of Subdisc)
    Public Sub AddSubdisc(ByVal _Subdisc As Subdisc)
        Me.m_Subdiscos.Add(_Subdisc)
    End Sub
    Default Public ReadOnly Property Item(ByVal _Index As Integer) As Subdisc
        Get
            Return Me.m_Subdiscos.Item(_Index)
        End Get
    End Property
    ReadOnly Property CountSubdiscos() As Integer
        Get
            Return m_Subdiscos.Count
        End Get
    End Property
    Public Sub New()
        Me.m_Subdiscos = New List(Of Subdisc)
    End Sub
End Class
Public Class DiscCollection
    Private m_Discs As List(Of Disc)
    Default Public ReadOnly Property Item(ByVal _Index As Integer) As Disc
        Get
            Return Me.m_Discs.Item(_Index)
        End Get
    End Property
    ReadOnly Property Count() As Integer
        Get
            Return Me.m_Discs.Count
        End Get
    End Property
    Public Sub Add(ByVal _Disc As Disc)
        Me.m_Discs.Add(_Disc)
    End Sub

    ''' <summary>
    ''' Scans discs, then their sub-discs, in insertion order. It returns the first sub-disc whose
    ''' window fully contains the activity's DateStart and DateFinish, including the boundaries. It
    ''' returns Nothing when no window contains the whole activity, including one that straddles two
    ''' sub-discs.
    ''' </summary>
    Public Function GetSubDisc(ByVal _Activity As TimeActivity) As Subdisc
        Dim lDiscAnterior As Disc = Nothing
        For Each Disc As Disc In Me.m_Discs
            For i As Integer = 0 To Disc.CountSubdiscos - 1
                If _Activity.DateStart >= Disc.Item(i).BeginDate AndAlso _Activity.DateFinish <= Disc.Item(i).EndDate Then
                    Return Disc.Item(i)
                End If
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Unlike LoadTimeActivities, this keeps provisional discs. Every Subdisc built here has
    ''' HasPlaces set to True.
    ''' </summary>
    Public Shared Function GetDiscs(ByVal _Discs As List(Of FileTGD.Dictionary.Analize_DiscoRecord)) As DiscCollection
        Dim lDiscs As New DiscCollection
        For Each lDisc As FileTGD.Dictionary.Analize_DiscoRecord In _Discs
            Dim lDiscDTO As New Dictionary.Disc
            For iSubdisco As Integer = 0 To lDisc.Subdiscos.Count - 1
                Dim lKmsRecorridos As Integer = 0
                ' The distance is the odometer difference only when it increases. BeginKms 1200
                ' with EndKms 1350 gives 150. An end reading of 100 after 1200 gives 0 rather than
                ' a negative value.
                If lDisc.Subdiscos(iSubdisco).EndKms > lDisc.Subdiscos(iSubdisco).BeginKms Then
                    lKmsRecorridos = lDisc.Subdiscos(iSubdisco).EndKms - lDisc.Subdiscos(iSubdisco).BeginKms
                End If
                Dim lSubdisc As New Dictionary.Subdisc(lDisc.Subdiscos(iSubdisco).BeginDate, lDisc.Subdiscos(iSubdisco).BeginNation, lDisc.Subdiscos(iSubdisco).BeginRegion, lDisc.Subdiscos(iSubdisco).EndDate, lDisc.Subdiscos(iSubdisco).EndNation, lDisc.Subdiscos(iSubdisco).EndRegion, lKmsRecorridos, True)
                lDiscDTO.AddSubdisc(lSubdisc)
            Next
            lDiscs.Add(lDiscDTO)
        Next
        Return lDiscs
    End Function
    Public Sub New()
        m_Discs = New List(Of Disc)
    End Sub
End Class
End Namespace
