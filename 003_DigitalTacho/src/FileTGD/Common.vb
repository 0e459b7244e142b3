' Collects shared helpers for tachograph data: mapping a byte to an equipment type, fixed record
' lengths for each card type and generation, lookups in country, region and language tables,
' localized names for equipment and events, and the tally of activity time. GetActivityMinutes
' walks an activity list in its stored order and passes each finished segment to
' ActivityTime.AddTime, which sorts the minutes into totals. GetActivitySeconds reuses that minute
' result. The lookup tables are built once and shared by all callers.
Imports DigitalTacho.FileTGD.Dictionary

Namespace FileTGD
Public Class Common

    Friend Const MinFileLength As Integer = 100
    ''' <summary>
    ''' 2097152 is 2 × 1024 × 1024.
    ''' </summary>
    Friend Const MaxFileLength As Integer = 2097152

    ''' <summary>
    ''' 24 hours × 60 minutes.
    ''' </summary>
    Friend Const MinutesInADay As Integer = 1440

    ''' <summary>
    ''' Shared fields start once, when the class is first used, and every lookup below reads the
    ''' same instances.
    ''' </summary>
    Private Shared m_CountryCollection As New CountryCollection
    Private Shared m_RegionCollection As New RegionCollection
    Private Shared m_LanguageCollection As New LanguageCollection

#Region "Internal Functions"

    Friend Shared Function GetEquipmentTypeFromByte(_Byte As Byte) As eEquipmentType
        Dim oEquipmentType As eEquipmentType

        ' A byte that matches no defined member gives Undefined, so callers get a known value and
        ' no exception from the cast.
        If [Enum].IsDefined(GetType(eEquipmentType), _Byte) = True Then
            oEquipmentType = CType(_Byte, eEquipmentType)
        Else
            oEquipmentType = eEquipmentType.Undefined
        End If

        Return oEquipmentType

    End Function

    ''' <summary>
    ''' Only driver cards differ between generations (10 for G1, 17 for G2). Any other card type, or
    ''' a generation other than G1 or G2, returns 0.
    ''' </summary>
    Friend Shared Function GetRecordLen0501(cardType As eEquipmentType, _Generation As eGenerationTacho) As Integer
        Select Case _Generation
            Case eGenerationTacho.G1
                Select Case cardType
                    Case eEquipmentType.DriverCard
                        Return 10
                    Case eEquipmentType.WorkshopCard
                        Return 11
                    Case eEquipmentType.ControlCard
                        Return 5
                    Case eEquipmentType.CompanyCard
                        Return 5
                    Case Else
                        Return 0
                End Select

            Case eGenerationTacho.G2
                Select Case cardType
                    Case eEquipmentType.DriverCard
                        Return 17
                    Case eEquipmentType.WorkshopCard
                        Return 11
                    Case eEquipmentType.ControlCard
                        Return 5
                    Case eEquipmentType.CompanyCard
                        Return 5
                    Case Else
                        Return 0
                End Select
            Case Else
                Return 0
        End Select
    End Function
    Friend Shared Function GetRecordLen0525(cardType As eEquipmentType) As Integer
        Select Case cardType
            Case eEquipmentType.DriverCard
                Return 10
            Case eEquipmentType.WorkshopCard
                Return 10
            Case eEquipmentType.ControlCard
                Return 4
            Case eEquipmentType.CompanyCard
                Return 4
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' This and the helpers below give a nonzero length only for the card types they list; every
    ''' other type returns 0.
    ''' </summary>
    Friend Shared Function GetRecordLen2F00(cardType As eEquipmentType) As Integer
        Select Case cardType
            Case eEquipmentType.DriverCard
                Return 20
            Case Else
                Return 0
        End Select
    End Function
    Friend Shared Function GetRecordLen2F01(cardType As eEquipmentType) As Integer
        Select Case cardType
            Case eEquipmentType.DriverCard
                Return 7
            Case Else
                Return 0
        End Select
    End Function

        Friend Shared Function GetRecordLen0006(cardType As eEquipmentType) As Integer
        Select Case cardType
            Case eEquipmentType.DriverCard
                Return 3
            Case Else
                Return 0
        End Select
    End Function
    Friend Shared Function GetRecordLen0002(cardType As eEquipmentType) As Integer
        Select Case cardType
            Case eEquipmentType.DriverCard
                Return 25
            Case Else
                Return 0
        End Select
    End Function
    Friend Shared Function GetRecordLen0005(cardType As eEquipmentType) As Integer
        Select Case cardType
            Case eEquipmentType.DriverCard
                Return 8
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Workshop and control cards share 211; driver cards take 143 and company cards 139.
    ''' </summary>
    Friend Shared Function GetRecordLen0520(cardType As eEquipmentType) As Integer
        Select Case cardType
            Case eEquipmentType.DriverCard
                Return 143
            Case eEquipmentType.WorkshopCard
                Return 211
            Case eEquipmentType.ControlCard
                Return 211
            Case eEquipmentType.CompanyCard
                Return 139
            Case Else
                Return 0
        End Select
    End Function
    Friend Shared Function GetTotalBytesToRead(cardType As eEquipmentType, _Generation As eGenerationTacho) As Integer
        Select Case cardType
            Case eEquipmentType.DriverCard
                ' A G2 driver card gets the larger 66000; any other generation falls back to
                ' 27000.
                If _Generation = eGenerationTacho.G2 Then Return 66000
                Return 27000
            Case eEquipmentType.CompanyCard
                Return 27000
            ' Control and workshop cards have empty cases, so they reach the final Return 0, as do
            ' all unlisted types.
            Case eEquipmentType.ControlCard
            Case eEquipmentType.WorkshopCard

        End Select
        Return 0
    End Function

#End Region

    Public Shared Function Countries() As CountryCollection
        Return m_CountryCollection
    End Function
    Public Shared Function GetCountryFromNumericCode(_NationNumericASC As Integer) As Country

        Return m_CountryCollection.GetCountryFromNumericCode(_NationNumericASC)

    End Function

    Public Shared Function GetCountryFromStringCode2(_Code As String) As Country

        Return m_CountryCollection.GetCountryFromStringCode2(_Code)

    End Function
    Public Shared Function GetCountryFromStringAlphaCode(_AlphaCode As String) As Country

        Return m_CountryCollection.GetCountryFromAlphaCode(_AlphaCode)

    End Function
    Public Shared Function GetRegionFromNumericCode(_RegionNumericASC As Integer) As Region

        Return m_RegionCollection.GetRegionFromNumericCode(_RegionNumericASC)

    End Function
    Public Shared Function GetRegionFromStringAlphaCode(_AlphaCode As String) As Region

        Return m_RegionCollection.GetRegionFromAlphaCode(_AlphaCode)

    End Function

    Public Shared Function GetLanguageFromCode2(_Code As String) As LanguageTGD
        Return m_LanguageCollection(_Code)
    End Function


#Region " Mètodes d'Extensió "

    Private Shared Function ParseIxtavexCommonIdiomaToGlobalizationCultureInfo(_Language As Ixtavex.Common.Idioma.eLanguage) As System.Globalization.CultureInfo
        ' SinAsignar means no language was chosen, so the current thread's UI culture is used.
        If _Language = Ixtavex.Common.Idioma.eLanguage.SinAsignar Then Return Threading.Thread.CurrentThread.CurrentUICulture
        ' The enum's numeric value is passed as a culture identifier; GetCultureInfo throws
        ' CultureNotFoundException if the number is not a known culture.
        Return Globalization.CultureInfo.GetCultureInfo(CInt(_Language))
    End Function

    Public Shared Function GetEquipmentName(_EquipmentType As eEquipmentType) As String
        ' Uses SinAsignar, so the name comes out in the current UI culture.
        Return GetEquipmentName(Ixtavex.Common.Idioma.eLanguage.SinAsignar, _EquipmentType)
    End Function

#Region " Name / Description totes les dades dels tacògrafs "
    Public Shared Function GetEquipmentName(_Language As Ixtavex.Common.Idioma.eLanguage, _EquipmentType As eEquipmentType) As String
        Dim sReturn As String = String.Empty

        Dim oCulture As Globalization.CultureInfo = ParseIxtavexCommonIdiomaToGlobalizationCultureInfo(_Language)
        Dim sResourceName As String = String.Empty

        Select Case _EquipmentType
            Case eEquipmentType.DriverCard : sResourceName = "eEquipmentType_DriverCard"
            Case eEquipmentType.WorkshopCard : sResourceName = "eEquipmentType_WorkshopCard"
            Case eEquipmentType.ControlCard : sResourceName = "eEquipmentType_ControlCard"
            Case eEquipmentType.CompanyCard : sResourceName = "eEquipmentType_CompanyCard"
            Case eEquipmentType.ManufacturingCard : sResourceName = "eEquipmentType_ManufacturingCard"
            Case eEquipmentType.VehicleUnit : sResourceName = "eEquipmentType_VehicleUnit"
            Case eEquipmentType.MotionSensor : sResourceName = "eEquipmentType_MotionSensor"
            Case eEquipmentType.Reserved : sResourceName = "eEquipmentType_Reserved"
        End Select

        ' Types with no resource key, such as Undefined, skip the lookup and return String.Empty.
        If Not String.IsNullOrEmpty(sResourceName) Then
            ' ResourceManager falls back to parent and neutral cultures when the requested culture
            ' has no entry.
            sReturn = My.Resources.FileTGD.ResourceManager.GetString(sResourceName, oCulture)
        End If

        Return sReturn
    End Function

#End Region

#End Region

    Public Shared Function getEventDescription(idEvento As Byte) As String
        Select Case idEvento
            ' Zero returns an empty text rather than the default message.
            Case 0 : Return String.Empty
            Case 1 : Return My.Resources.Events.Event_01
            Case 2 : Return My.Resources.Events.Event_02
            Case 3 : Return My.Resources.Events.Event_03
            Case 4 : Return My.Resources.Events.Event_04
            Case 5 : Return My.Resources.Events.Event_05
            Case 6 : Return My.Resources.Events.Event_06
            Case 7 : Return My.Resources.Events.Event_07
            Case 8 : Return My.Resources.Events.Event_08
            Case 9 : Return My.Resources.Events.Event_09
            Case 10 : Return My.Resources.Events.Event_10
            Case 11 : Return My.Resources.Events.Event_11
            Case 12 : Return My.Resources.Events.Event_12
            Case 13 : Return My.Resources.Events.Event_13
            Case 14 : Return My.Resources.Events.Event_14
            Case 15 : Return My.Resources.Events.Event_15
            Case 16 : Return My.Resources.Events.Event_16
            Case 17 : Return My.Resources.Events.Event_17
            Case 18 : Return My.Resources.Events.Event_18
            Case 19 : Return My.Resources.Events.Event_19
            Case 20 : Return My.Resources.Events.Event_20
            Case 21 : Return My.Resources.Events.Event_21
            Case 22 : Return My.Resources.Events.Event_22
            Case 23 : Return My.Resources.Events.Event_23
            Case 24 : Return My.Resources.Events.Event_24
            Case 25 : Return My.Resources.Events.Event_25
            Case 26 : Return My.Resources.Events.Event_26
            Case 27 : Return My.Resources.Events.Event_27
            Case 28 : Return My.Resources.Events.Event_28

            Case 32 : Return My.Resources.Events.Event_32
            Case 33 : Return My.Resources.Events.Event_33
            Case 34 : Return My.Resources.Events.Event_34
            Case 35 : Return My.Resources.Events.Event_35
            Case 36 : Return My.Resources.Events.Event_36
            Case 37 : Return My.Resources.Events.Event_37

            Case 48 : Return My.Resources.Events.Event_48
            Case 49 : Return My.Resources.Events.Event_49
            Case 50 : Return My.Resources.Events.Event_50
            Case 51 : Return My.Resources.Events.Event_51
            Case 52 : Return My.Resources.Events.Event_52
            Case 53 : Return My.Resources.Events.Event_53
            Case 54 : Return My.Resources.Events.Event_54
            Case 55 : Return My.Resources.Events.Event_55
            Case 56 : Return My.Resources.Events.Event_56
            Case 57 : Return My.Resources.Events.Event_57
            Case 58 : Return My.Resources.Events.Event_58

            Case 64 : Return My.Resources.Events.Event_64


            ' Ids with no case, such as 29 to 31, 38 to 47, 59 to 63 and anything above 64, get
            ' the default text with the id appended; 30 gives the default text followed by " (id:
            ' 30)".
            Case Else : Return My.Resources.Events.Event_Default & " (id: " & CStr(idEvento) & ")"
        End Select
    End Function

    Private Shared Function wf_GetIDI(oLanguage As Ixtavex.Common.Idioma.eLanguage, sMessageCAS As String, sMessageCAT As String, sMessageENG As String) As String
        Select Case oLanguage
            ' Cataln and Ingls pick their own message; every other language, SinAsignar included,
            ' gets the Spanish one.
            Case Ixtavex.Common.Idioma.eLanguage.Cataln : Return sMessageCAT
            Case Ixtavex.Common.Idioma.eLanguage.Ingls : Return sMessageENG
            Case Else : Return sMessageCAS
        End Select
    End Function

    ''' <summary>
    ''' Splits the span from _BeginDate to _EndDate into runs of the same activity and adds each
    ''' run's minutes to a fresh ActivityTime. The first run always starts at _BeginDate, not at the
    ''' first record's DateHour.
    ''' </summary>
    Friend Shared Function GetActivityMinutes(_BeginDate As DateTime, _EndDate As DateTime, _Activities As Analize_ActivityRecordCollection) As ActivityTime

        Dim oReturn As New ActivityTime(0, 0, 0, 0, 0)
        Dim oStartDate As DateTime
        Dim oActivity As eActivitatInfo
        Dim bIsManual As Boolean = False

        oStartDate = _BeginDate
        If _Activities.Count = 0 Then
            ' With no records, the whole span counts as Disponibilitat.
            oActivity = eActivitatInfo.Disponibilitat
        Else
            oActivity = _Activities(0).Activity
            bIsManual = _Activities(0).IsManual
            For i As Integer = 1 To _Activities.Count - 1
                With _Activities(i)
                    'MODIFICACIÓ 1.4.2 PER LA DERIVACIÓ MANUAL DE TEMPS
                    If oActivity <> .Activity OrElse (.Activity = eActivitatInfo.Pausa_Descans AndAlso oActivity = eActivitatInfo.Pausa_Descans AndAlso .IsManual <> bIsManual) Then
                        ' The closed run gets the previous activity and manual flag, up to the new
                        ' record's time.
                        oReturn.AddTime(oStartDate, .DateHour, oActivity, bIsManual)
                        oActivity = .Activity
                        'MODIFICACIÓ 1.4.2 PER LA DERIVACIÓ MANUAL DE TEMPS
                        bIsManual = .IsManual
                        oStartDate = .DateHour
                    End If
                End With
            Next
        End If

        ' An end at second 59 is pushed to the next whole minute so the last minute is counted.
        ' For example, begin 00:00, Conduccio at 00:00 and Treball at 01:30, end 23:59:59:
        ' Conduccio gets 90 and Treball runs to the next midnight for 1350, 1440 in all.
        If _EndDate.Second = 59 Then
            oReturn.AddTime(oStartDate, _EndDate.AddSeconds(1), oActivity, bIsManual)
        Else
            oReturn.AddTime(oStartDate, _EndDate, oActivity, bIsManual)
        End If

        Return oReturn

    End Function

    Friend Shared Function GetActivitySeconds(beginDate As DateTime, endDate As DateTime, activities As Analize_ActivityRecordCollection) As ActivityTime

        ' Reuses the minute tally and multiplies each total by 60, so 90 driving minutes become
        ' 5400. Unknown is not passed to the new object and stays 0 there.
        Dim oReturn As ActivityTime = GetActivityMinutes(beginDate, endDate, activities)
        Dim secondsActivity As New ActivityTime(pConvertMinutesToSeconds(oReturn.Pause), _
                                                pConvertMinutesToSeconds(oReturn.Available), _
                                                pConvertMinutesToSeconds(oReturn.Work), _
                                                pConvertMinutesToSeconds(oReturn.Drive), _
                                                pConvertMinutesToSeconds(oReturn.PauseManual))

        Return secondsActivity
    End Function

    Private Shared Function pConvertMinutesToSeconds(minutes As Integer) As Integer
        Return minutes * 60
    End Function

    Friend Shared Function ConvertSecondsToMinutes(seconds As Integer) As Integer
        ' Integer division drops the remainder: 119 seconds gives 1.
        Return seconds \ 60
    End Function

    Friend Shared Function GetDateWithoutSeconds(oDate As DateTime) As DateTime

        ' A date already at second 0 comes back unchanged, milliseconds and Kind included.
        ' Otherwise the new DateTime drops the milliseconds and has Kind Unspecified.
        If oDate.Second = 0 Then Return oDate
        Return New DateTime(oDate.Year, oDate.Month, oDate.Day, oDate.Hour, oDate.Minute, 0)

    End Function

    ''' <summary>
    ''' Running totals for each activity. Each is in minutes when filled by AddTime, but in seconds
    ''' when built by GetActivitySeconds.
    ''' </summary>
    Public Class ActivityTime
        Private m_Pause As Integer
        Private m_Available As Integer
        Private m_Work As Integer
        Private m_Drive As Integer
        Private m_Unknown As Integer
        Private m_PauseManual As Integer

        ''' <summary>
        ''' Unknown has no constructor argument and always starts at 0.
        ''' </summary>
        Friend Sub New(_MinutesPause As Integer, _MinutesAvailable As Integer, _MinutesWork As Integer, _MinutesDrive As Integer, _MinutesPauseManual As Integer)
            m_Pause = _MinutesPause
            m_Available = _MinutesAvailable
            m_Work = _MinutesWork
            m_Drive = _MinutesDrive
            m_PauseManual = _MinutesPauseManual
        End Sub

        ''' <summary> Afegeix temps en funció de l'última activitat encontrada </summary>
        Friend Sub AddTime(_StartHour As DateTime, _FinishHour As DateTime, _Activity As eActivitatInfo, _IsManual As Boolean)
            Dim iMinutes As Integer

            ' Spans longer than 1000 days count as 0 minutes.
            If (_FinishHour - _StartHour).TotalDays > 1000 Then
                iMinutes = 0
            Else
                Dim _FinishHourAux As DateTime = _FinishHour
                ' Only the finish loses its seconds; the start keeps them. CInt then rounds half
                ' to even, so 10:00:30 to 10:05:45 becomes 4.5 and then 4 minutes, and a negative
                ' span is clamped to 0.
                _FinishHourAux = _FinishHourAux.AddSeconds(-_FinishHourAux.Second)
                iMinutes = Math.Max(CInt((_FinishHourAux - _StartHour).TotalMinutes), 0)
            End If

            ' An activity outside these five cases adds nothing.
            Select Case _Activity
                Case eActivitatInfo.Conduccio : m_Drive += iMinutes
                Case eActivitatInfo.Treball : m_Work += iMinutes
                Case eActivitatInfo.Pausa_Descans
                    m_Pause += iMinutes
                    'MODIFICACIÓ 1.4.2 PER LA DERIVACIÓ MANUAL DE TEMPS
                    If _IsManual Then m_PauseManual += iMinutes
                Case eActivitatInfo.Disponibilitat : m_Available += iMinutes
                Case eActivitatInfo.Desconeguda : m_Unknown += iMinutes
            End Select

        End Sub


        ''' <summary> Temps de consum de descans o pausa </summary>
        ''' <remarks>En minuts</remarks>
        Public ReadOnly Property PauseManual As Integer
            Get
                ' Holds only the pause minutes from records flagged IsManual; they are already
                ' included in Pause.
                Return m_PauseManual
            End Get
        End Property

        ''' <summary> Temps de consum de descans o pausa </summary>
        ''' <remarks>En minuts</remarks>
        Public ReadOnly Property Pause As Integer
            Get
                Return m_Pause
            End Get
        End Property

        ''' <summary> Temps d'activitat únicament de disponnibilitat </summary>
        ''' <remarks>En minuts</remarks>
        Public ReadOnly Property Available As Integer
            Get
                Return m_Available
            End Get
        End Property

        ''' <summary> Temps marcat com a desconegut</summary>
        ''' <remarks>En minuts</remarks>
        Public ReadOnly Property Unknown As Integer
            Get
                Return m_Unknown
            End Get
        End Property

        ''' <summary> Temps d'activitat d'altres treballs (membre tripulant)</summary>
        ''' <remarks>En minuts</remarks>
        Public ReadOnly Property Work As Integer
            Get
                Return m_Work
            End Get
        End Property

        ''' <summary> Temps de conducció</summary>
        ''' <remarks>En minuts</remarks>
        Public ReadOnly Property Drive As Integer
            Get
                Return m_Drive
            End Get
        End Property

    End Class

End Class
End Namespace
