' Splits one day's vehicle activity record into consecutive time ranges, each either a card-in
' period taken from the card insertion/withdrawal records or a gap between such periods, and
' exposes the kept ranges with holder, card and odometer data. pGetRangs walks the day from
' midnight, using pSearchFirstInsertion and pSearchFirstExtraction to find the next card period
' and adding generated ranges for the gaps; the content mode instead makes one range per card
' record. Each RangDataHora resolves its card record, its start and end odometer readings and
' whether driving occurred, then narrows its times to the driving it contains. GetCardsIwComplete
' keeps the ranges whose Valid is true and copies their values into instances through the private
' constructor.
Option Infer On

Imports System.Linq

Namespace FileTGD.Dictionary
Public Class CardIwComplete

    Private m_card As vuCardIWRecord
    Private m_dateActivity As DateTime
    Private m_DateActivityFinal As DateTime

    Private m_KmsMidnight As Long
    Private m_KmsIni As Long
    Private m_KmsFi As Long

    Private m_KmsMidnightOld As Long

    Private m_vuActivityRecord As vuActivityRecord

    ''' <summary>
    ''' DateTime is a value type, so Nothing here is its default value; the search functions return
    ''' it to mean not found and IsDateNull tests for it.
    ''' </summary>
    Private Shared Function GetDateNull() As DateTime
        Return Nothing
    End Function

    Private Shared Function IsDateNull(ByVal _Data As DateTime) As Boolean
        Return _Data = GetDateNull()
    End Function


    ''' <summary>
    ''' Returns the insertion time of the first record, in collection order, inserted at or after
    ''' _Inici, so the collection order decides which card period comes next.
    ''' </summary>
    Private Shared Function pSearchFirstInsertion(ByVal _Inici As DateTime, ByVal _vuCardIWRecordCollection As vuCardIWRecordCollection) As DateTime


        Dim iResult As DateTime = GetDateNull()
        Dim iCardIw As vuCardIWRecord
        Dim i As Integer

        For i = 0 To _vuCardIWRecordCollection.Count - 1
            iCardIw = _vuCardIWRecordCollection(i)
            If iCardIw.CardInsertionTime >= _Inici Then
                Return iCardIw.CardInsertionTime
            End If
        Next

        ' With no insertion after _Inici, a start exactly at midnight lying inside the first
        ' record's insertion-withdrawal span is returned itself, so a card left in from the day
        ' before still opens a range at 00:00; anything else gives the not-found value.
        If iResult = GetDateNull() Then

            If _vuCardIWRecordCollection.Count > 0 Then
                If _vuCardIWRecordCollection(0).CardInsertionTime < _Inici AndAlso _vuCardIWRecordCollection(0).CardWithdrawalTime > _Inici Then
                    If _Inici.TimeOfDay.TotalMinutes = 0 Then
                        iResult = _Inici
                    End If
                End If
            End If
        End If

        Return iResult

    End Function

    ''' <summary>
    ''' Returns the first withdrawal, in collection order, at or after _Inici, or the not-found
    ''' value when none qualifies.
    ''' </summary>
    Private Shared Function pSearchFirstExtraction(ByVal _Inici As DateTime, ByVal _vuCardIWRecordCollection As vuCardIWRecordCollection) As DateTime
        Dim iResult As DateTime = GetDateNull()
        Dim iCardIw As vuCardIWRecord
        Dim i As Integer
        For i = 0 To _vuCardIWRecordCollection.Count - 1
            iCardIw = _vuCardIWRecordCollection(i)
            If iCardIw.CardWithdrawalTime >= _Inici Then
                Return iCardIw.CardWithdrawalTime
            End If
        Next
        Return iResult
    End Function


    ''' <summary>
    ''' Content mode: one range per card record with its exact times and its index, so each range
    ''' takes card and odometer values straight from that record and skips the search and trimming
    ''' done for day ranges.
    ''' </summary>
    Private Shared Function pGetRangsContingut(ByVal _vuActivityRecord As vuActivityRecord) As Generic.List(Of RangDataHora)

        Dim iResult As New Generic.List(Of RangDataHora)

        Dim iCard As vuCardIWRecord

        Dim i As Integer

        For i = 0 To _vuActivityRecord.vuCardIWRecordCollection.Count - 1
            iCard = _vuActivityRecord.vuCardIWRecordCollection(i)

            iResult.Add(New RangDataHora(iCard.CardInsertionTime, iCard.CardWithdrawalTime, False, _vuActivityRecord, _vuActivityRecord.KmsMidnight, i))

        Next

        Return iResult

    End Function
    Private Shared Function pGetRangs(ByVal _vuActivityRecord As vuActivityRecord, ByVal _KmsMidnightOld As Long) As Generic.List(Of RangDataHora)
        Return pGetRangs(_vuActivityRecord, _KmsMidnightOld, False)
    End Function

    Private Shared Function pGetRangs(ByVal _vuActivityRecord As vuActivityRecord, ByVal _KmsMidnightOld As Long, ByVal _ByContenido As Boolean) As Generic.List(Of RangDataHora)
        If _ByContenido Then
            Return pGetRangsContingut(_vuActivityRecord)
        End If


        Dim iDayRecord As vuActivityRecord
        Dim iInsert As DateTime

        Dim iExtract As DateTime
        Dim iExtractWithOutIntervals As DateTime

        iDayRecord = _vuActivityRecord

        ' Only the date of TimeReal is used; the day runs from its midnight to 23:59, the end that
        ' ranges here are clamped to.
        Dim iDayRecordTime As DateTime = iDayRecord.TimeReal

        Dim iDia As DateTime = iDayRecordTime.Date
        Dim iDiaFi As DateTime = iDayRecordTime.Date.AddDays(1)

        Dim iListResults As New Generic.List(Of RangDataHora)

        Dim iInicio As DateTime = iDia

        ' Each pass finds the next card period from iInicio, which then moves to the real end of
        ' the range just added. Example with cards 08:00-12:00 and 14:00-18:00: the passes give
        ' generated 00:00-08:00, card 08:00-12:00, generated 12:00-14:00, card 14:00-18:00, and
        ' finally generated 18:00-23:59.
        While iInicio < iDiaFi

            iInsert = pSearchFirstInsertion(iInicio, iDayRecord.vuCardIWRecordCollection)
            iExtract = pSearchFirstExtraction(iInsert, iDayRecord.vuCardIWRecordCollection)
            ' Searching withdrawals from iInicio rather than from the insertion exposes a
            ' withdrawal that precedes the next insertion, meaning a card was already in at
            ' iInicio.
            iExtractWithOutIntervals = pSearchFirstExtraction(iInicio, iDayRecord.vuCardIWRecordCollection)

            If iInsert > iExtractWithOutIntervals Then
                ' Only at midnight is such a card treated as left in from the previous day; it
                ' becomes a card range from 00:00 to that withdrawal.
                If iInicio = iDayRecordTime.Date Then
                    iListResults.Add(New RangDataHora(iInicio, iExtractWithOutIntervals, False, _vuActivityRecord, _KmsMidnightOld))
                End If
            End If

            ' No further card period: a day without ranges becomes one generated 00:00-23:59
            ' range; otherwise the rest of the day after the last range becomes a generated range
            ' unless that range already ends at 23:59 of its end date.
            If IsDateNull(iInsert) OrElse IsDateNull(iExtract) Then
                If iListResults.Count = 0 Then
                    iListResults.Add(New RangDataHora(iDayRecordTime.Date, iDayRecordTime.Date.AddDays(1).AddMinutes(-1), True, _vuActivityRecord, _KmsMidnightOld))
                Else
                    If iListResults(iListResults.Count - 1).DataHoraFiReal <> iListResults(iListResults.Count - 1).DataHoraFi.Date.AddDays(1).AddMinutes(-1) Then
                        iListResults.Add(New RangDataHora(iListResults(iListResults.Count - 1).DataHoraFiReal, iListResults(iListResults.Count - 1).DataHoraFi.Date.AddDays(1).AddMinutes(-1), True, _vuActivityRecord, _KmsMidnightOld))
                    End If

                End If
                Exit While
            End If


            ' A card inserted exactly at midnight opens the day with its own range and no leading
            ' gap; a withdrawal on a later day is cut to 23:59.
            If iListResults.Count = 0 AndAlso iInsert.TimeOfDay = New TimeSpan(0) Then
                If iExtract.Date > iDayRecordTime.Date Then iExtract = iDayRecordTime.Date.AddDays(1).AddMinutes(-1)
                iListResults.Add(New RangDataHora(iInsert, iExtract, False, _vuActivityRecord, _KmsMidnightOld))
                iInicio = iListResults(iListResults.Count - 1).DataHoraFiReal
                Continue While
            End If


            ' The first range of the day is the generated gap from midnight to the first
            ' insertion.
            If iListResults.Count = 0 Then iListResults.Add(New RangDataHora(iDayRecordTime.Date, iInsert, True, _vuActivityRecord, _KmsMidnightOld))

            ' Any interval between the previous range's real end and this insertion becomes a
            ' generated gap; an insertion earlier than that end adds nothing.
            If iListResults(iListResults.Count - 1).DataHoraFiReal <> iInsert AndAlso iInsert >= iListResults(iListResults.Count - 1).DataHoraFiReal Then
                iListResults.Add(New RangDataHora(iListResults(iListResults.Count - 1).DataHoraFiReal, iInsert, True, _vuActivityRecord, _KmsMidnightOld))
            End If


            ' Periods starting before or ending after this day are clamped to 00:00 and 23:59 so
            ' every range stays inside it; a period left with no length stops the scan.
            If iInsert.Date < iDayRecordTime.Date Then iInsert = iDayRecordTime.Date
            If iExtract.Date > iDayRecordTime.Date Then iExtract = iDayRecordTime.Date.AddDays(1).AddMinutes(-1)

            If iInsert >= iExtract Then Exit While

            iListResults.Add(New RangDataHora(iInsert, iExtract, False, _vuActivityRecord, _KmsMidnightOld))

            ' DataHoraFiReal rather than DataHoraFi, because the constructor may already have
            ' trimmed DataHoraFi to the end of driving and the scan must go on from the period's
            ' real end.
            iInicio = iListResults(iListResults.Count - 1).DataHoraFiReal

        End While


        Return iListResults
    End Function

    Public Shared Function GetCardsIwComplete(ByVal _vuActivityRecord As vuActivityRecord, ByVal _KmsMidnightOld As Long) As Generic.List(Of CardIwComplete)
        Return GetCardsIwComplete(_vuActivityRecord, _KmsMidnightOld, False)
    End Function
    ''' <summary>
    ''' _ByContenido selects one range per card record; otherwise the day is split into card and gap
    ''' ranges.
    ''' </summary>
    Public Shared Function GetCardsIwComplete(ByVal _vuActivityRecord As vuActivityRecord, ByVal _KmsMidnightOld As Long, ByVal _ByContenido As Boolean) As Generic.List(Of CardIwComplete)
        Dim iResult As New Generic.List(Of CardIwComplete)

        Dim iListRangs = pGetRangs(_vuActivityRecord, _KmsMidnightOld, _ByContenido)

        Dim iCard As vuCardIWRecord = Nothing
        Dim i As Integer

        For i = 0 To iListRangs.Count - 1
            ' Ranges failing Valid are dropped, such as gaps with no driver-slot driving or no
            ' distance; the times passed on are the possibly trimmed DataHoraIni and DataHoraFi.
            If iListRangs(i).Valid Then
                iResult.Add(New CardIwComplete(iListRangs(i).DataHoraIni, iListRangs(i).DataHoraFi, _vuActivityRecord, iListRangs(i).vuCardIWRecord, iListRangs(i).KmsIni, iListRangs(i).KmsFi))
            End If
        Next

        Return iResult

    End Function


    ''' <summary>
    ''' Private, so instances come from GetCardsIwComplete with times and odometer values already
    ''' resolved by a RangDataHora.
    ''' </summary>
    Private Sub New(ByVal _DateActivity As DateTime, ByVal _DateActivityFinal As DateTime, ByVal _vuActivityRecord As vuActivityRecord, ByVal cardRecord As vuCardIWRecord, ByVal _KmsIni As Long, ByVal _KmsFi As Long)

        m_dateActivity = _DateActivity
        m_DateActivityFinal = _DateActivityFinal
        m_card = cardRecord
        m_KmsIni = _KmsIni
        m_KmsFi = _KmsFi
        m_KmsMidnight = _vuActivityRecord.KmsMidnight
        m_vuActivityRecord = _vuActivityRecord

        If m_KmsMidnightOld < 0 AndAlso m_vuActivityRecord.vuCardIWRecordCollection.Count > 0 Then
            m_KmsMidnightOld = m_vuActivityRecord.vuCardIWRecordCollection(0).VehicleKmsValueAtInsertion
        End If

    End Sub

    Public ReadOnly Property KmsMidnight() As Long
        Get
            Return m_KmsMidnight
        End Get
    End Property

    Public ReadOnly Property HolderCompleteName() As String
        Get
            ' A range may carry no card record, so the name falls back to a localized no-card
            ' text; otherwise surname and first names are joined by a comma with no space.
            If m_card Is Nothing OrElse m_card.HolderSurname = String.Empty Then
                Return My.Resources.DigitalTacho.NoDriverCard
            End If
            Return m_card.HolderSurname & "," & m_card.HolderFirstNames
        End Get
    End Property
    Public ReadOnly Property HolderSurname() As String
        Get
            ' The card-dependent properties return empty, Nothing, 0 or Undefined when no card
            ' record is attached.
            If m_card Is Nothing Then Return String.Empty
            Return m_card.HolderSurname
        End Get
    End Property
    Public ReadOnly Property HolderFirstNames() As String
        Get
            If m_card Is Nothing Then Return String.Empty
            Return m_card.HolderFirstNames
        End Get
    End Property

    Public ReadOnly Property FullCardNumber() As String
        Get
            If m_card Is Nothing Then Return String.Empty
            Return m_card.FullCardNumber.CardNumber.Number14.ToString()
        End Get
    End Property

    Public ReadOnly Property FullCardNumberAndGeneration() As String
        Get
            If m_card Is Nothing Then Return String.Empty
            Return m_card.FullCardNumberAndGeneration.FullCardNumber.CardNumber.Number14.ToString()
        End Get
    End Property
    Public ReadOnly Property DataFullCardNumber() As FullCardNumber
        Get
            If m_card Is Nothing Then Return Nothing
            Return m_card.FullCardNumber
        End Get
    End Property

    Public ReadOnly Property ManualInputFlag() As Byte
        Get
            If m_card Is Nothing Then Return 0
            Return m_card.ManualInputFlag
        End Get
    End Property


    Public ReadOnly Property DataFullCardNumberAndGeneration() As FullCardNumberAndGeneration
        Get
            If m_card Is Nothing Then Return Nothing
            Return m_card.FullCardNumberAndGeneration
        End Get
    End Property
    Public ReadOnly Property CardExpiryDate() As DateTime
        Get
            If m_card Is Nothing Then Return Nothing
            Return m_card.CardExpiryDate
        End Get
    End Property

    Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
        Get
            If m_card Is Nothing Then Return eCardSlotNumber.Undefined
            Return m_card.CardSlotNumber
        End Get
    End Property

    ''' <summary>
    ''' The range start, possibly moved to the first driving minute, not the card record's own
    ''' insertion time; CardWithdrawalTime likewise returns the range end.
    ''' </summary>
    Public ReadOnly Property CardInsertionTime() As DateTime
        Get
            Return m_dateActivity
        End Get
    End Property

    ''' <summary>
    ''' CInt on the Long reading throws OverflowException when the value lies outside the Integer
    ''' range.
    ''' </summary>
    Public ReadOnly Property VehicleKmsValueAtInsertion() As Integer
        Get
            Return CInt(m_KmsIni)
        End Get
    End Property

    Public ReadOnly Property CardWithdrawalTime() As DateTime
        Get
            Return m_DateActivityFinal
        End Get
    End Property

    Public ReadOnly Property VehicleKmsWithdrawal() As Integer
        Get
            Return CInt(m_KmsFi)
        End Get
    End Property

    Public ReadOnly Property PreviousVehicleRegistration() As String
        Get
            If m_card Is Nothing Then Return String.Empty
            Return m_card.PreviousVehicleRegistration.ToString()
        End Get
    End Property
    Public ReadOnly Property DataPreviousVehicleRegistration() As VehicleRegistrationIdentification
        Get
            If m_card Is Nothing Then Return Nothing
            Return m_card.PreviousVehicleRegistration
        End Get
    End Property
    Public ReadOnly Property PreviousCardWithdrawalTime() As DateTime
        Get
            If m_card Is Nothing Then Return Nothing
            Return m_card.PreviousCardWithdrawalTime
        End Get
    End Property

    ''' <summary>
    ''' Ranges clamped to the day end at 23:59, so a range from 18:00 to the end of the day gives 5
    ''' hours 59 minutes.
    ''' </summary>
    Public ReadOnly Property TotalTimeInUse() As TimeSpan
        Get
            Return CardWithdrawalTime - CardInsertionTime
        End Get
    End Property

    ''' <summary>
    ''' Either reading at or above Constants.MAXIM_KMS gives 0; otherwise withdrawal minus
    ''' insertion, so 1200 to 1350 gives 150.
    ''' </summary>
    Public ReadOnly Property TotalKms() As Integer
        Get
            If VehicleKmsValueAtInsertion >= Constants.MAXIM_KMS OrElse VehicleKmsWithdrawal >= Constants.MAXIM_KMS Then Return 0
            Return VehicleKmsWithdrawal - VehicleKmsValueAtInsertion
        End Get
    End Property

    ''' <summary>
    ''' One time range of the day, built from a card record or generated for a gap between card
    ''' periods; the constructor resolves its card record and odometer readings and then narrows its
    ''' start and end.
    ''' </summary>
    Private Class RangDataHora


        Private m_KmsIni As Long
        Private m_KmsFi As Long

        ''' <summary>
        ''' DataHoraIni and DataHoraFi may be narrowed to the driving inside the range; the Real
        ''' fields, set only in the constructor, keep the bounds the range was built with and serve
        ''' for chaining ranges and matching card records.
        ''' </summary>
        Private m_DataHoraIni As DateTime
        Private m_DataHoraFi As DateTime
        Private m_DataHoraIniReal As DateTime
        Private m_DataHoraFiReal As DateTime

        ''' <summary>
        ''' True for gap ranges made without a card period; it changes how card records are matched
        ''' and how Valid is judged.
        ''' </summary>
        Private m_Generat As Boolean
        Private m_vuCardIWRecord As vuCardIWRecord

        Private m_HasConduccions As Boolean = False

        Public ReadOnly Property KmsIni() As Long
            Get
                Return m_KmsIni
            End Get
        End Property

        Public ReadOnly Property KmsFi() As Long
            Get
                Return m_KmsFi
            End Get
        End Property

        Public ReadOnly Property DataHoraIni() As DateTime
            Get
                Return m_DataHoraIni
            End Get
        End Property

        Public ReadOnly Property DataHoraFi() As DateTime
            Get
                Return m_DataHoraFi
            End Get
        End Property

        Public ReadOnly Property DataHoraIniReal() As DateTime
            Get
                Return m_DataHoraIniReal
            End Get
        End Property

        Public ReadOnly Property DataHoraFiReal() As DateTime
            Get
                Return m_DataHoraFiReal
            End Get
        End Property

        Public ReadOnly Property Generat() As Boolean
            Get
                Return m_Generat
            End Get
        End Property

        ''' <summary>
        ''' A card range counts when a card record was found for it; a gap counts only when the
        ''' odometer moved, its start reading is not negative and driver-slot driving falls inside
        ''' it.
        ''' </summary>
        Public ReadOnly Property Valid() As Boolean
            Get
                If Constants.IsObsoleteDate(DataHoraFi) Then Return False
                If Generat = False Then
                    If Not m_vuCardIWRecord Is Nothing Then Return True
                Else
                    If KmsIni = KmsFi OrElse KmsIni < 0 Then Return False
                    If HasConduccions Then Return True
                End If

                Return False
            End Get
        End Property

        Public ReadOnly Property vuCardIWRecord() As vuCardIWRecord
            Get
                Return m_vuCardIWRecord
            End Get
        End Property

        ''' <summary>
        ''' Runs before pAcotarTemps, so the driving check and the midnight test see the bounds as
        ''' built rather than the trimmed ones.
        ''' </summary>
        Private Sub pChargeExtraData(ByVal _vuActivityRecord As vuActivityRecord, ByVal _KmsMidnightOld As Long)

            If _vuActivityRecord Is Nothing Then Return
            If _vuActivityRecord.ActivityRecordInfoCollection Is Nothing Then Return
            Dim iActivityRecordInfo As ActivityRecordInfo
            Dim i As Integer
            For i = 0 To _vuActivityRecord.ActivityRecordInfoCollection.Count - 1
                iActivityRecordInfo = _vuActivityRecord.ActivityRecordInfoCollection(i)
                ' Minuts is compared with the minutes past midnight of the bounds, so a range
                ' ending at 23:59 includes entries up to minute 1439.
                If iActivityRecordInfo.Minuts >= DataHoraIni.TimeOfDay.TotalMinutes Then
                    If iActivityRecordInfo.Minuts <= DataHoraFi.TimeOfDay.TotalMinutes Then
                        If iActivityRecordInfo.Activitat = eActivitatInfo.Conduccio Then
                            If iActivityRecordInfo.CardSlotNumber = eCardSlotNumber.Driver Then
                                m_HasConduccions = True
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next

            ' A range starting at midnight takes its start reading from the caller's
            ' _KmsMidnightOld, unless a card record matching the start below overrides it.
            If DataHoraIni.TimeOfDay.TotalMinutes = 0 Then
                m_KmsIni = _KmsMidnightOld
            End If

            Dim iCard As vuCardIWRecord

            ' Readings come from card records whose insertion or withdrawal lies exactly on a real
            ' bound: a gap ending at an insertion takes that insertion's reading, a range starting
            ' at a withdrawal takes the withdrawal's; later checks and later records overwrite
            ' earlier ones.
            For i = 0 To _vuActivityRecord.vuCardIWRecordCollection.Count - 1
                iCard = _vuActivityRecord.vuCardIWRecordCollection(i)
                If iCard.CardInsertionTime = DataHoraFiReal Then
                    m_KmsFi = iCard.VehicleKmsValueAtInsertion
                End If

                If iCard.CardWithdrawalTime = DataHoraIniReal Then
                    m_KmsIni = iCard.VehicleKmsWithdrawal
                End If

                If iCard.CardWithdrawalTime = DataHoraFiReal Then
                    m_KmsFi = iCard.VehicleKmsWithdrawal
                End If
                If iCard.CardInsertionTime = DataHoraIniReal Then
                    m_KmsIni = iCard.VehicleKmsValueAtInsertion
                End If

            Next


            ' When no end reading was found, the activity record's KmsMidnight is used.
            If KmsFi = 0 Then
                m_KmsFi = _vuActivityRecord.KmsMidnight
            End If
        End Sub

        ReadOnly Property HasConduccions() As Boolean
            Get
                Return m_HasConduccions
            End Get
        End Property


        ''' <summary>
        ''' Finds the first and last driving entries, in any slot, whose minute lies inside the
        ''' range; the start moves to the first, the end to the next entry of the same slot after
        ''' the last. Example: range 08:00-12:00 with driving at 08:30 and 10:00 and that slot's
        ''' next entry at 10:45 becomes 08:30-10:45; with no driving inside, both bounds stay.
        ''' </summary>
        Private Sub pAcotarTemps(ByVal _vuActivityRecord As vuActivityRecord)
            Dim iRecord As vuCardIWRecord = vuCardIWRecord

            Dim IndexIni As Integer = -1
            Dim IndexFi As Integer = -1

            Dim i As Integer
            Dim iActivityRecordInfo As ActivityRecordInfo
            For i = 0 To _vuActivityRecord.ActivityRecordInfoCollection.Count - 1

                iActivityRecordInfo = _vuActivityRecord.ActivityRecordInfoCollection(i)
                If iActivityRecordInfo.Activitat = eActivitatInfo.Conduccio Then
                    If DataHoraIni.TimeOfDay.TotalMinutes <= iActivityRecordInfo.Minuts Then
                        If DataHoraFi.TimeOfDay.TotalMinutes >= iActivityRecordInfo.Minuts Then
                            IndexIni = i
                            Exit For
                        End If
                    End If
                End If
            Next

            For i = _vuActivityRecord.ActivityRecordInfoCollection.Count - 1 To 0 Step -1
                iActivityRecordInfo = _vuActivityRecord.ActivityRecordInfoCollection(i)
                If iActivityRecordInfo.Activitat = eActivitatInfo.Conduccio Then
                    If DataHoraIni.TimeOfDay.TotalMinutes <= iActivityRecordInfo.Minuts Then
                        If DataHoraFi.TimeOfDay.TotalMinutes >= iActivityRecordInfo.Minuts Then
                            IndexFi = i
                            Exit For
                        End If
                    End If
                End If
            Next

            If IndexIni > -1 Then
                m_DataHoraIni = DataHoraIni.Date.AddMinutes(_vuActivityRecord.ActivityRecordInfoCollection(IndexIni).Minuts)
            End If
            ' When the last driving entry is the final entry of the collection there is nothing
            ' after it, so the end stays unchanged.
            If IndexFi > -1 AndAlso IndexFi < _vuActivityRecord.ActivityRecordInfoCollection.Count - 1 Then
                Dim iAI As ActivityRecordInfo = _vuActivityRecord.ActivityRecordInfoCollection(IndexFi)

                ' If no later entry shares the slot, the entry directly after the last driving one
                ' ends the range.
                Dim iIndexNewFi As Integer = IndexFi + 1
                For i = IndexFi + 1 To _vuActivityRecord.ActivityRecordInfoCollection.Count - 1
                    If iAI.CardSlotNumber = _vuActivityRecord.ActivityRecordInfoCollection(i).CardSlotNumber Then
                        iIndexNewFi = i
                        Exit For
                    End If
                Next


                m_DataHoraFi = DataHoraFi.Date.AddMinutes(_vuActivityRecord.ActivityRecordInfoCollection(iIndexNewFi).Minuts)
            End If

        End Sub

        ''' <summary>
        ''' Finds the card record for the given bounds and, when a record matches both bounds
        ''' exactly, writes its readings into _KmsIni and _KmsFi.
        ''' </summary>
        Private Function pGetCardIWRecord(ByVal _Inici As DateTime, ByRef _Final As DateTime, ByVal _vuActivityRecord As vuActivityRecord, ByRef _KmsIni As Long, ByRef _KmsFi As Long) As vuCardIWRecord

            Dim iResult As vuCardIWRecord = Nothing
            Dim i As Integer

            For i = 0 To _vuActivityRecord.vuCardIWRecordCollection.Count - 1
                Dim icardIw As vuCardIWRecord = _vuActivityRecord.vuCardIWRecordCollection(i)

                Dim iInsercioTarjeta As DateTime = icardIw.CardInsertionTime
                Dim iExtraccioTarjeta As DateTime = icardIw.CardWithdrawalTime
                ' A card range matches on either bound, a generated range only on both; the first
                ' match ends the search.
                If (Generat = False AndAlso (iInsercioTarjeta = _Inici OrElse iExtraccioTarjeta = _Final)) OrElse (Generat = True AndAlso iInsercioTarjeta = _Inici AndAlso iExtraccioTarjeta = _Final) Then
                    iResult = _vuActivityRecord.vuCardIWRecordCollection(i)
                    If iInsercioTarjeta = _Inici AndAlso iExtraccioTarjeta = _Final Then
                        _KmsIni = iResult.VehicleKmsValueAtInsertion
                        ' The end reading is the withdrawal value only when the period ends on the
                        ' day it started; otherwise it is the activity record's KmsMidnight.
                        If _Inici.Date = _Final.Date Then
                            _KmsFi = iResult.VehicleKmsWithdrawal
                        Else
                            _KmsFi = _vuActivityRecord.KmsMidnight
                        End If
                    End If
                    Exit For
                ElseIf iInsercioTarjeta <= _Inici AndAlso iExtraccioTarjeta >= _Final Then
                    iResult = _vuActivityRecord.vuCardIWRecordCollection(i)

                End If
            Next
            ' A range crossing midnight gets _Final set to 23:59 of its start day.
            If _Inici.Date <> _Final.Date Then
                _Final = _Inici.Date.AddDays(1).AddMinutes(-1)
            End If


            Return iResult
        End Function

        Friend Sub New(ByVal _DataHoraIni As DateTime, ByVal _DataHoraFi As DateTime, ByVal _Generat As Boolean, ByVal _vuActivityRecord As vuActivityRecord, ByVal _KmsMidnightOld As Long)
            Me.New(_DataHoraIni, _DataHoraFi, _Generat, _vuActivityRecord, _KmsMidnightOld, -1)
        End Sub


        Friend Sub New(ByVal _DataHoraIni As DateTime, ByVal _DataHoraFi As DateTime, ByVal _Generat As Boolean, ByVal _vuActivityRecord As vuActivityRecord, ByVal _KmsMidnightOld As Long, ByVal _IndexConcret As Integer)
            m_DataHoraIni = _DataHoraIni
            m_DataHoraFi = _DataHoraFi

            m_DataHoraIniReal = _DataHoraIni
            m_DataHoraFiReal = _DataHoraFi

            m_Generat = _Generat

            ' A given index takes that card record and its own readings directly, as content mode
            ' needs, with no search, extra data or trimming.
            If _IndexConcret > -1 Then
                m_vuCardIWRecord = _vuActivityRecord.vuCardIWRecordCollection(_IndexConcret)
                m_KmsIni = vuCardIWRecord.VehicleKmsValueAtInsertion
                m_KmsFi = vuCardIWRecord.VehicleKmsWithdrawal

            Else
                ' The order matters: the record and readings come first, pChargeExtraData then
                ' adjusts readings and finds driving using the built bounds, and only then does
                ' pAcotarTemps narrow DataHoraIni and DataHoraFi.
                m_vuCardIWRecord = pGetCardIWRecord(DataHoraIniReal, DataHoraFiReal, _vuActivityRecord, m_KmsIni, m_KmsFi)
                pChargeExtraData(_vuActivityRecord, _KmsMidnightOld)
                pAcotarTemps(_vuActivityRecord)
            End If

        End Sub
    End Class

End Class
End Namespace
