Imports Ixtavex.Common.Tools

Namespace FileTGD
''' <summary>
''' Parses a vehicle unit download, given as a file path or a byte array, into one data object per
''' block kind. It keeps each block's raw bytes and signature for checking, and exposes the parsed
''' data as flattened lists. Each DoRead overload starts by clearing all earlier state.
''' </summary>
Public Class FileVU

    Private m_vuResumHeader As Dictionary.vuResumHeader = Nothing
    Private m_vuActivityData As Dictionary.vuActivityData = Nothing
    Private m_vuEventsFaultsData As Dictionary.vuEventsFaultsData = Nothing
    Private m_vuDetailedSpeedData As Dictionary.vuDetailedSpeedData = Nothing
    Private m_vuTechnicalData As Dictionary.vuTechnicalData = Nothing
    ''' <summary>
    ''' Filled only by tag 0 sub-files and not exposed. pInitialize does not reset it, so a second
    ''' read reuses the same instance.
    ''' </summary>
    Private m_DownloadInterfaceVersion As Dictionary.DownloadInterfaceVersion = Nothing

    ''' <summary>
    ''' Starts as G1 and is changed only when an overview sub-file with tag 33 or 49 is read. Every
    ''' later block is stored with, and signature-checked according to, the value it holds at that
    ''' moment.
    ''' </summary>
    Private m_Generation As Dictionary.eGenerationTacho = Dictionary.eGenerationTacho.G1

    Private m_PathFileName As String = String.Empty
    Private m_MessageError As String = String.Empty

    ''' <summary>
    ''' Certificate and signature checker used only for G1 downloads, by wf_CheckCertificates and
    ''' wf_CheckSignature.
    ''' </summary>
    Dim rsa As New SecurityRSA

    ''' <summary>
    ''' Collects per-block parse failures and signature or validation messages. pInitialize replaces
    ''' the list rather than clearing it, so a reference taken from Errors before a new read will
    ''' not see that read's errors.
    ''' </summary>
    Private m_errors As New List(Of ErrorItem)
    Public ReadOnly Property Errors As List(Of ErrorItem)
        Get
            ' Returns the live list, so callers see, and can change, the same instance the reader
            ' appends to.
            Return m_errors
        End Get
    End Property

    ''' <summary>
    ''' True only when all three flags are set. Only wf_ReadStream sets them, so before a completed
    ''' read this is False. If that read stops after ten errors, the block flag is never set and
    ''' this stays False.
    ''' </summary>
    Public ReadOnly Property IsFileValid As Boolean
        Get
            If Not IsCertificateValid Then Return False
            If Not IsSignatureValid Then Return False

            If Not ExistAllBlocks Then Return False

            Return True
        End Get
    End Property

    ''' <summary>
    ''' Sub-files in stream order, each with its signed data and signature. Slots past m_MaxBlocks -
    ''' 1 hold nothing and must not be read.
    ''' </summary>
    Private m_Blocks As BlockType()
    ''' <summary>
    ''' Count of filled slots in m_Blocks. It is also the index where the next block goes, since
    ''' each store grows the array to m_MaxBlocks + 1 elements first.
    ''' </summary>
    Private m_MaxBlocks As Integer

    ''' <summary>
    ''' These three flags are the inputs to IsFileValid. They are written at the end of
    ''' wf_ReadStream, except m_ExistAllBlocks, which is written just before the generation branch.
    ''' </summary>
    Private m_IsCertificateValid As Boolean = False
    Private m_IsSignatureValid As Boolean = False
    Private m_ExistAllBlocks As Boolean = False

    Public ReadOnly Property Generation As Dictionary.eGenerationTacho
        Get
            Return m_Generation
        End Get
    End Property

    Public ReadOnly Property Blocks(_PrivateKey As String) As BlockType()
        Get
            ' Hands out the parsed block array only when the supplied key equals the expected
            ' string. Any other key gets Nothing, not an empty array.
            If _PrivateKey = "YOUR_PRIVATE_KEY" Then
                Return m_Blocks
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Passes back, through ByRef, the first G2 VU certificate and the first G2 member state
    ''' certificate from the overview. It returns False on a key mismatch or when either list is
    ''' empty. If only the second list is empty, _CertificateSign has already been overwritten
    ''' before the False is returned.
    ''' </summary>
    Public Function ChargeCertificates(_PrivateKey As String, ByRef _CertificateSign As Byte(), ByRef _CertificateMemberState As Byte()) As Boolean
        If _PrivateKey = "YOUR_PRIVATE_KEY" Then
            ' getResumHeader never yields Nothing, because vuResumHeader substitutes a new empty
            ' header. So the real guard here is the Count test.
            If Not getResumHeader Is Nothing AndAlso getResumHeader.m_CertificateVUG2.Count > 0 Then
                _CertificateSign = getResumHeader.m_CertificateVUG2(0)
            Else
                Return False
            End If

            If Not getResumHeader Is Nothing AndAlso getResumHeader.m_CertificateMemberStateG2.Count > 0 Then
                _CertificateMemberState = getResumHeader.m_CertificateMemberStateG2(0)
            Else
                Return False
            End If

            Return True
        Else
            Return False
        End If
    End Function

    Public Sub New()
        pInitialize()
    End Sub
    ''' <summary>
    ''' Any exception from the read is swallowed. Callers must inspect Errors, MessageError or the
    ''' validity flags to learn whether loading worked.
    ''' </summary>
    Public Sub New(ByVal sFile As String)
        Me.New()
        Try
            DoRead(sFile)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Never returns Nothing: with no overview parsed, it returns a fresh empty header each time.
    ''' The other data properties below return Nothing in the same situation.
    ''' </summary>
    Public ReadOnly Property vuResumHeader As Dictionary.vuResumHeader
        Get
            If Not m_vuResumHeader Is Nothing Then
                Return m_vuResumHeader
            Else
                Return New Dictionary.vuResumHeader
            End If
        End Get
    End Property
    Public ReadOnly Property getResumHeader As Dictionary.vuResumHeader
        Get
            Return Me.vuResumHeader
        End Get
    End Property

    Public ReadOnly Property vuActivityData As Dictionary.vuActivityData
        Get
            Return m_vuActivityData
        End Get
    End Property
    ''' <summary>
    ''' Flattens every activity change of every downloaded day into one list, each paired with its
    ''' day's TimeReal. Durations are then filled in by SetActivityDuration. Day order follows
    ''' m_vuActivityData, and change order follows each day's collection.
    ''' </summary>
    Public ReadOnly Property getActivities As List(Of Dictionary.ActivityComplete)
        Get
            Dim myList As New List(Of Dictionary.ActivityComplete)
            If Not m_vuActivityData Is Nothing Then
                For idx As Integer = 0 To m_vuActivityData.Count - 1
                    For idx2 As Integer = 0 To m_vuActivityData(idx).ActivityRecordInfoCollection.Count - 1
                        myList.Add(New Dictionary.ActivityComplete(m_vuActivityData(idx).TimeReal, m_vuActivityData(idx).ActivityRecordInfoCollection(idx2)))
                    Next
                Next
            End If

            SetActivityDuration(myList)

            Return myList
        End Get
    End Property

    ''' <summary>
    ''' Looks forward for the next entry in the same card slot and returns its start minute. A next
    ''' start of 0 is treated as 1440, so an activity followed by one starting at minute 0 runs to
    ''' the end of the day. With no later entry in that slot, the result is also 1440.
    ''' </summary>
    Private Shared Function GetNextActivityMinutesByCardSlot(ByVal myList As List(Of Dictionary.ActivityComplete), ByVal idxItem As Integer) As Integer
        For idx As Integer = idxItem + 1 To myList.Count - 1
            If myList(idx).CardSlotNumber = myList(idxItem).CardSlotNumber Then
                If myList(idx).MinutosActividad = 0 Then
                    Return 24 * 60
                Else
                    Return myList(idx).MinutosActividad
                End If
            End If
        Next

        Return 24 * 60
    End Function
    ''' <summary>
    ''' Duration is the next same-slot start minus this start. Example: a Driver entry at 480
    ''' followed by a Driver entry at 600 gets 120. If the next Driver entry starts at 0, the 480
    ''' entry gets 1440 - 480 = 960. The loop skips the final entry because the line after it always
    ''' measures that one to midnight.
    ''' </summary>
    Private Sub SetActivityDuration(ByVal myList As List(Of Dictionary.ActivityComplete))
        If myList.Count = 0 Then Return

        For idx As Integer = 0 To myList.Count - 2 Step 1
            Dim nextMinutes As Integer = GetNextActivityMinutesByCardSlot(myList, idx)
            myList(idx).DurationInMinutes = nextMinutes - myList(idx).MinutosActividad
        Next

        ' The last entry in the whole list runs to minute 1440 regardless of slot. Example: a
        ' start of 1380 gives 60.
        myList(myList.Count - 1).DurationInMinutes = 24 * 60 - myList(myList.Count - 1).MinutosActividad
    End Sub

    ''' <summary>
    ''' Flattens the places recorded on every day into one list, each tagged with that day's
    ''' TimeReal. It returns an empty list when no activity block was read.
    ''' </summary>
    Public ReadOnly Property getPlaces As List(Of Dictionary.PlaceComplete)
        Get
            Dim myList As New List(Of Dictionary.PlaceComplete)
            If Not m_vuActivityData Is Nothing Then
                For idx As Integer = 0 To m_vuActivityData.Count - 1
                    For idx2 As Integer = 0 To m_vuActivityData(idx).vuPlacesWorkCollection.Count - 1
                        myList.Add(New Dictionary.PlaceComplete(m_vuActivityData(idx).TimeReal, m_vuActivityData(idx).vuPlacesWorkCollection(idx2)))
                    Next
                Next
            End If

            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Pairs each place with the card insertion record whose FullCardNumber matches the place's
    ''' card number, giving one entry per card per date. Places with no matching card are skipped.
    ''' Both source lists must be non-empty, or the result is empty.
    ''' </summary>
    Public ReadOnly Property getDiesConduits As List(Of Dictionary.DiaConduit)
        Get
            Dim myList As New List(Of Dictionary.DiaConduit)

            Dim _Places As List(Of Dictionary.PlaceComplete) = Me.getPlaces
            Dim _CardIw As List(Of Dictionary.CardIwComplete) = Me.getCardIWs

            If Not _Places Is Nothing AndAlso _Places.Count > 0 AndAlso Not _CardIw Is Nothing AndAlso _CardIw.Count > 0 Then
                For Each itemPlace As Dictionary.PlaceComplete In _Places
                    ' While the result is still empty, each place searches the whole card list. So
                    ' a first place with no match does not stop the next place from starting the
                    ' list.
                    If myList.Count = 0 Then
                        For Each itemCard As Dictionary.CardIwComplete In _CardIw
                            If itemPlace.CardNumber = itemCard.FullCardNumber Then
                                myList.Add(New Dictionary.DiaConduit(itemPlace, itemCard))
                                Exit For
                            End If
                        Next
                    Else
                        ' Same card as the last entry: a new entry is added only when the date
                        ' changes, and it reuses that entry's CardIW without searching again. A
                        ' second place for the same card on the same date is dropped.
                        If itemPlace.CardNumber = myList.Item(myList.Count - 1).CardNumber Then
                            If itemPlace.Time.Date <> myList.Item(myList.Count - 1).Time.Date Then
                                myList.Add(New Dictionary.DiaConduit(itemPlace, myList.Item(myList.Count - 1).CardIW))
                            End If
                        Else
                            For Each itemCard As Dictionary.CardIwComplete In _CardIw
                                If itemPlace.CardNumber = itemCard.FullCardNumber Then
                                    myList.Add(New Dictionary.DiaConduit(itemPlace, itemCard))
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Next
            End If

            Return myList
        End Get
    End Property
    Public ReadOnly Property getCardIWs As List(Of Dictionary.CardIwComplete)
        Get
            Return Me.getCardIWs(False)
        End Get
    End Property
    ''' <summary>
    ''' Builds the card insertion list day by day. Each day's record is sorted in place first, so
    ''' calling this property reorders the stored data. _ByContenido is passed through unchanged to
    ''' GetCardsIwComplete.
    ''' </summary>
    Public ReadOnly Property getCardIWs(ByVal _ByContenido As Boolean) As List(Of Dictionary.CardIwComplete)
        Get
            Dim myList As New List(Of Dictionary.CardIwComplete)
            If Not m_vuActivityData Is Nothing Then
                For idx As Integer = 0 To m_vuActivityData.Count - 1
                    '--- Ordena los datos por si cabe
                    Call m_vuActivityData.Item(idx).Sort()

                    ' The odometer value at the previous day's midnight, or -1 for the first day.
                    ' It is handed to GetCardsIwComplete alongside the current day.
                    Dim _Km_Large As Long = -1
                    If idx > 0 Then _Km_Large = m_vuActivityData.Item(idx - 1).KmsMidnight

                    If m_vuActivityData(idx).vuCardIWRecordCollection.Count = 0 Then
                        ' A day without card records still contributes, but only when the previous
                        ' midnight odometer is positive and differs from this day's. Example:
                        ' previous 120500 and current 120500 adds nothing, while 120500 and 120650
                        ' does. Because of the -1, an empty first day never contributes.
                        If _Km_Large > 0 AndAlso _Km_Large <> m_vuActivityData(idx).KmsMidnight Then
                            myList.AddRange(Dictionary.CardIwComplete.GetCardsIwComplete(m_vuActivityData(idx), _Km_Large, _ByContenido))
                        End If
                    Else
                        myList.AddRange(Dictionary.CardIwComplete.GetCardsIwComplete(m_vuActivityData(idx), _Km_Large, _ByContenido))
                    End If
                Next
            End If
            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Detects a distance gap between the last listed withdrawal and the next insertion, and builds
    ''' a Driver slot record spanning it. Both its times and odometer values are taken from the two
    ''' neighbouring cards.
    ''' </summary>
    Private Sub VerifyCardNotInserted(ByVal myList As List(Of Dictionary.CardIwComplete), ByVal myCard As Dictionary.CardIwComplete)
        If myList.Count = 0 Then Return

        If myList.Item(myList.Count - 1).VehicleKmsWithdrawal < myCard.VehicleKmsValueAtInsertion Then
            Dim myiCard As New Dictionary.vuCardIWRecord

            myiCard.m_CardInsertionTime = myList.Item(myList.Count - 1).CardWithdrawalTime
            myiCard.m_CardWithdrawalTime = myCard.CardInsertionTime

            ' Keeps insertion before withdrawal. Example: if the previous withdrawal was 10:05 and
            ' the next insertion 10:00, the record's insertion becomes 09:59.
            If myiCard.m_CardInsertionTime > myiCard.m_CardWithdrawalTime Then
                myiCard.m_CardInsertionTime = myiCard.m_CardWithdrawalTime.AddMinutes(-1)
            End If

            myiCard.m_CardSlotNumber = Dictionary.eCardSlotNumber.Driver
            myiCard.m_VehicleKmsValueAtInsertion = myList.Item(myList.Count - 1).VehicleKmsWithdrawal
            myiCard.m_VehicleKmsWithdrawal = myCard.VehicleKmsValueAtInsertion

            Dim _Time As DateTime = myList.Item(myList.Count - 1).CardWithdrawalTime.AddMinutes(1)
            If _Time > myCard.CardInsertionTime Then _Time = myCard.CardInsertionTime.AddMinutes(-1)

        End If
    End Sub

    ''' <summary>
    ''' Copies the over-speeding events into a new list. Adding or removing entries in the result
    ''' leaves the stored collection unchanged, and with no events block the list is empty.
    ''' </summary>
    Public ReadOnly Property getOverSpeeds As List(Of Dictionary.vuOverSpeedingEventRecord)
        Get
            Dim myList As New List(Of Dictionary.vuOverSpeedingEventRecord)
            If Not m_vuEventsFaultsData Is Nothing Then
                For idx As Integer = 0 To m_vuEventsFaultsData.vuOverSpeedingEventsData.Count - 1
                    myList.Add(m_vuEventsFaultsData.vuOverSpeedingEventsData(idx))
                Next
            End If
            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Reads the field directly rather than through vuResumHeader. With no overview parsed, the
    ''' null access throws and the catch returns an empty list.
    ''' </summary>
    Public ReadOnly Property getControlActivities As List(Of Dictionary.vuControlActivityRecord)
        Get
            Dim myList As New List(Of Dictionary.vuControlActivityRecord)

            Try
                For idx As Integer = 0 To m_vuResumHeader.vuControlActivityData.Count - 1
                    myList.Add(m_vuResumHeader.vuControlActivityData(idx))
                Next
            Catch ex As Exception
            End Try

            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Returns a new list of the stored event records. It is empty when no events-and-faults block
    ''' was read.
    ''' </summary>
    Public ReadOnly Property getEvents As List(Of Dictionary.vuEventRecord)
        Get
            Dim myList As New List(Of Dictionary.vuEventRecord)
            If Not m_vuEventsFaultsData Is Nothing Then
                For idx As Integer = 0 To m_vuEventsFaultsData.vuEventsData.Count - 1
                    myList.Add(m_vuEventsFaultsData.vuEventsData(idx))
                Next
            End If
            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Wraps every GNSS record of every day in a report item, keeping day order and in-day order.
    ''' </summary>
    Public ReadOnly Property getGNSS As List(Of Dictionary.GNSSItemReport)
        Get
            Dim myList As New List(Of Dictionary.GNSSItemReport)
            If Not m_vuActivityData Is Nothing Then
                For idx As Integer = 0 To m_vuActivityData.Count - 1
                    For idx2 As Integer = 0 To m_vuActivityData(idx).vuGNSSCDCollection.Count - 1
                        myList.Add(New Dictionary.GNSSItemReport(m_vuActivityData(idx).vuGNSSCDCollection(idx2)))
                    Next
                Next
            End If

            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Flattens load and unload records across all days into one new list.
    ''' </summary>
    Public ReadOnly Property getLoadUnload As List(Of Dictionary.vuLoadUnloadRecord)
        Get
            Dim myList As New List(Of Dictionary.vuLoadUnloadRecord)
            If Not m_vuActivityData Is Nothing Then
                For idx As Integer = 0 To m_vuActivityData.Count - 1
                    For idx2 As Integer = 0 To m_vuActivityData(idx).vuLoadUnloadCollection.Count - 1
                        myList.Add(m_vuActivityData(idx).vuLoadUnloadCollection(idx2))
                    Next
                Next
            End If
            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Flattens border crossing records across all days into one new list.
    ''' </summary>
    Public ReadOnly Property getBorderCrossing As List(Of Dictionary.vuBorderCrossingRecord)
        Get
            Dim myList As New List(Of Dictionary.vuBorderCrossingRecord)
            If Not m_vuActivityData Is Nothing Then
                For idx As Integer = 0 To m_vuActivityData.Count - 1
                    For idx2 As Integer = 0 To m_vuActivityData(idx).vuBorderCrossingCollection.Count - 1
                        myList.Add(m_vuActivityData(idx).vuBorderCrossingCollection(idx2))
                    Next
                Next
            End If
            Return myList
        End Get
    End Property
    ''' <summary>
    ''' The Nothing test on the header always passes, since getResumHeader substitutes an empty
    ''' header. The check on vuCompanyLockData is the one that matters.
    ''' </summary>
    Public ReadOnly Property getCompanyLockData As List(Of Dictionary.vuCompanyLockRecord)
        Get
            Dim myList As New List(Of Dictionary.vuCompanyLockRecord)
            If Not Me.getResumHeader Is Nothing AndAlso Not Me.getResumHeader.vuCompanyLockData Is Nothing Then
                For idx As Integer = 0 To Me.getResumHeader.vuCompanyLockData.Count - 1
                    myList.Add(Me.getResumHeader.vuCompanyLockData(idx))
                Next
            End If
            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Returns a new list of the stored fault records. It is empty when no events-and-faults block
    ''' was read.
    ''' </summary>
    Public ReadOnly Property getFaults As List(Of Dictionary.vuFaultRecord)
        Get
            Dim myList As New List(Of Dictionary.vuFaultRecord)
            If Not m_vuEventsFaultsData Is Nothing Then
                For idx As Integer = 0 To m_vuEventsFaultsData.vuFaultsData.Count - 1
                    myList.Add(m_vuEventsFaultsData.vuFaultsData(idx))
                Next
            End If
            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Lists the per-day activity records themselves, in stored order, without flattening their
    ''' contents.
    ''' </summary>
    Public ReadOnly Property getActivityData As List(Of Dictionary.vuActivityRecord)
        Get
            Dim myList As New List(Of Dictionary.vuActivityRecord)
            If Not m_vuActivityData Is Nothing Then
                For idx As Integer = 0 To m_vuActivityData.Count - 1
                    myList.Add(m_vuActivityData(idx))
                Next
            End If
            Return myList
        End Get
    End Property

    Public ReadOnly Property vuEventsFaultsData As Dictionary.vuEventsFaultsData
        Get
            Return m_vuEventsFaultsData
        End Get
    End Property
    Public ReadOnly Property getEventsFaultsData As Dictionary.vuEventsFaultsData
        Get
            Return Me.vuEventsFaultsData
        End Get
    End Property
    Public ReadOnly Property vuDetailedSpeedData As Dictionary.vuDetailedSpeedData
        Get
            Return m_vuDetailedSpeedData
        End Get
    End Property
    ''' <summary>
    ''' With no detailed speed block, the null field throws inside the Try, and an empty list is
    ''' returned.
    ''' </summary>
    Public ReadOnly Property getDetailedSpeedData As List(Of Dictionary.vuSpeedRecord)
        Get
            Dim myList As New List(Of Dictionary.vuSpeedRecord)

            Try
                For idx As Integer = 0 To m_vuDetailedSpeedData.Count - 1
                    myList.Add(m_vuDetailedSpeedData.Item(idx))
                Next
            Catch ex As Exception
            End Try

            Return myList
        End Get
    End Property
    Public ReadOnly Property vuTechnicalData As Dictionary.vuTechnicalData
        Get
            Return m_vuTechnicalData
        End Get
    End Property
    Public ReadOnly Property getTechnicalData As Dictionary.vuTechnicalData
        Get
            Return Me.vuTechnicalData
        End Get
    End Property

    ''' <summary>
    ''' Copies calibrations and sorts them by the record type's own comparison. If anything throws,
    ''' including a missing technical data block, the list gathered so far is returned, possibly
    ''' unsorted.
    ''' </summary>
    Public ReadOnly Property getCalibrations As List(Of Dictionary.vuCalibrationRecord)
        Get
            Dim myList As New List(Of Dictionary.vuCalibrationRecord)

            Try
                For idx As Integer = 0 To vuTechnicalData.vuCalibrations.Count - 1
                    myList.Add(vuTechnicalData.vuCalibrations.Item(idx))
                Next

                myList.Sort()
            Catch ex As Exception
            End Try

            Return myList
        End Get
    End Property
    ''' <summary>
    ''' Returns an empty string instead of failing when technical data or its identification is
    ''' missing.
    ''' </summary>
    Public ReadOnly Property getTachographIdentification As String
        Get
            Try
                Return vuTechnicalData.vuIdentification.ToString
            Catch ex As Exception
            End Try
            Return String.Empty
        End Get
    End Property
    ''' <summary>
    ''' Same fallback as getTachographIdentification, applied to the paired sensor.
    ''' </summary>
    Public ReadOnly Property getTachographSensorPaired As String
        Get
            Try
                Return vuTechnicalData.vuSensorPaired.ToString
            Catch ex As Exception
            End Try
            Return String.Empty
        End Get
    End Property
    Public ReadOnly Property PathFileName As String
        Get
            Return m_PathFileName
        End Get
    End Property
    Public ReadOnly Property IsSignatureValid() As Boolean
        Get
            Return m_IsSignatureValid
        End Get
    End Property
    Public ReadOnly Property IsCertificateValid() As Boolean
        Get
            Return m_IsCertificateValid
        End Get
    End Property
    Public ReadOnly Property ExistAllBlocks() As Boolean
        Get
            Return m_ExistAllBlocks
        End Get
    End Property

    Public ReadOnly Property MessageError() As String
        Get
            Return m_MessageError
        End Get
    End Property

    ''' <summary>
    ''' Returns False when the read threw, for example on a missing file or an oversize stream, or
    ''' when any error was collected, including signature failures. Test data is added only after an
    ''' error-free read.
    ''' </summary>
    Public Function DoRead(ByVal pathName As String) As Boolean
        Try
            wf_DoRead(pathName)

            If Me.Errors.Count > 0 Then
                Return False
            End If

            AddTestData()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Always False, so AddTestData never changes the parsed data.
    ''' </summary>
    Private Function CanAddTestData() As Boolean
        Return False
    End Function
    Public Sub AddTestData()
        If Not CanAddTestData() Then Exit Sub

        Dim _today As Date = Today
        AddActivityItems(_today)
    End Sub

    ''' <summary>
    ''' Uses the last day that has card records as the template, then appends a generated day for
    ''' diskDate with five fixed Driver slot entries. The numbers 40, 90, 45, 10 and 33 are passed
    ''' as given to the generators.
    ''' </summary>
    Private Sub AddActivityItems(ByVal diskDate As Date)
        Dim base As New Dictionary.vuActivityRecord

        For idx = 0 To m_vuActivityData.Count - 1
            If m_vuActivityData(idx).vuCardIWRecordCollection.Count > 0 Then
                base = m_vuActivityData(idx)
            End If
        Next

        Dim _activity As Dictionary.vuActivityRecord = Dictionary.vuActivityRecord.GetTestActivityData(base, diskDate, Dictionary.eCardState.Insertada, Dictionary.eActivitatInfo.Conduccio, 40)

        _activity.ActivityRecordInfoCollection.Add(Dictionary.ActivityRecordInfo.GetTestActivityData(Dictionary.eCardSlotNumber.Driver, Dictionary.eDrivingMode.Solitario, Dictionary.eCardState.Insertada, Dictionary.eActivitatInfo.Conduccio, 90))
        _activity.ActivityRecordInfoCollection.Add(Dictionary.ActivityRecordInfo.GetTestActivityData(Dictionary.eCardSlotNumber.Driver, Dictionary.eDrivingMode.Solitario, Dictionary.eCardState.Insertada, Dictionary.eActivitatInfo.Pausa_Descans, 45))
        _activity.ActivityRecordInfoCollection.Add(Dictionary.ActivityRecordInfo.GetTestActivityData(Dictionary.eCardSlotNumber.Driver, Dictionary.eDrivingMode.Solitario, Dictionary.eCardState.NoInsertada, Dictionary.eActivitatInfo.Desconeguda, 10))
        _activity.ActivityRecordInfoCollection.Add(Dictionary.ActivityRecordInfo.GetTestActivityData(Dictionary.eCardSlotNumber.Driver, Dictionary.eDrivingMode.Solitario, Dictionary.eCardState.Insertada, Dictionary.eActivitatInfo.Treball, 33))
        _activity.ActivityRecordInfoCollection.Add(Dictionary.ActivityRecordInfo.GetTestActivityData(Dictionary.eCardSlotNumber.Driver, Dictionary.eDrivingMode.Solitario, Dictionary.eCardState.Insertada, Dictionary.eActivitatInfo.Disponibilitat, 33))

        m_vuActivityData.AddTestActivityRecord(_activity)
    End Sub
    Private Sub AddActivityItem(ByVal _act As Dictionary.vuActivityRecord, ByVal _cardSlotNumber As Dictionary.eCardSlotNumber, ByVal _drivingMode As Dictionary.eDrivingMode, ByVal _estatTarjeta As Dictionary.eCardState, ByVal _activitat As Dictionary.eActivitatInfo, ByVal _minuts As Integer)
    End Sub

    ''' <summary>
    ''' Unlike the path overload, this one leaves PathFileName empty. In the G2 upload, the fn
    ''' parameter is therefore empty too. Test data is never added here.
    ''' </summary>
    Public Function DoRead(ByVal bArray As Byte()) As Boolean
        Try
            Call pInitialize()
            wf_ReadStream(bArray)

            If Me.Errors.Count > 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns every parsed block and message to the empty state before a new read. ReDim
    ''' m_Blocks(0) leaves a single empty slot, which the first stored block overwrites because
    ''' m_MaxBlocks is 0.
    ''' </summary>
    Private Sub pInitialize()
        m_vuResumHeader = Nothing
        m_vuActivityData = Nothing
        m_vuEventsFaultsData = Nothing
        m_vuDetailedSpeedData = Nothing
        m_vuTechnicalData = Nothing

        m_Generation = Dictionary.eGenerationTacho.G1

        m_MaxBlocks = 0
        ReDim m_Blocks(0)
        m_IsSignatureValid = False
        m_ExistAllBlocks = False

        m_PathFileName = String.Empty
        m_MessageError = String.Empty

        m_errors = New List(Of ErrorItem)
    End Sub

    ''' <summary>
    ''' wf_DisplayError always throws, so an empty name or a missing file ends the read before the
    ''' file is opened. The exception reaches DoRead with only MessageError set.
    ''' </summary>
    Private Sub wf_DoRead(ByVal sFile As String)
        Call pInitialize()
        m_PathFileName = sFile

        If sFile = String.Empty Then
            Call wf_DisplayError(1000, My.Resources.Errors.e1000)
        End If
        If System.IO.File.Exists(sFile) = False Then
            Call wf_DisplayError(1001, My.Resources.Errors.e1001)
        End If

        Dim flLength As Int32
        Dim oFileInfo As System.IO.FileInfo
        Dim tFLstream As System.IO.FileStream = Nothing
        Dim tArray As Byte() = Nothing

        oFileInfo = New System.IO.FileInfo(sFile)
        tFLstream = System.IO.File.OpenRead(sFile)
        ' CInt on the length is safe for accepted inputs, because wf_ReadStream rejects anything
        ' over 2 MB right after.
        flLength = CInt(tFLstream.Length)

        ReDim tArray(flLength - 1)
        tFLstream.Read(tArray, 0, flLength)
        tFLstream.Close()
        tFLstream.Dispose()

        Call wf_ReadStream(tArray)
    End Sub
    Private Sub wf_ReadStream(ByVal vBytes As Byte())

        '-------------------------------------------------------------------------------
        'Verificación tamaño.
        '2Mb max.
        '-------------------------------------------------------------------------------
        If vBytes.Length > 2 * 1024 * 1024 Then
            ' Throws before any parsing, so an oversize stream leaves Errors empty and reports
            ' only through MessageError and DoRead returning False.
            wf_DisplayError(1002, My.Resources.Errors.e1002)
        End If

        '-------------------------------------------------------------------------------
        'Verificación mínimo longitud de datos:
        '-------------------------------------------------------------------------------
        If vBytes.Length < 100 Then
            wf_DisplayError(1003, My.Resources.Errors.e1003)
        End If

        Dim tMemoryStream As New IO.MemoryStream(vBytes)
        ' The block reader wraps the memory stream. Each wf_ReadSubArchivo call consumes one tag,
        ' its data and its signature from the current position.
        Dim blockStream As New BlockReaderStream(tMemoryStream)

        '-------------------------------------------------------------------------------
        'Lectura SubArchivo a SubArchivo: 
        '-------------------------------------------------------------------------------
        While blockStream.Position < blockStream.Length - 1
            ' A failed sub-file is logged, and the loop continues from wherever the stream was
            ' left. The loop stops once one byte or fewer remain.
            Try
                Call wf_ReadSubArchivo(blockStream)
            Catch ex As Exception
                m_errors.Add(New ErrorItem(ex.Message))
                ' On the tenth error, a closing message is appended and the method leaves early.
                ' The block, certificate and signature flags then stay False.
                If m_errors.Count >= 10 Then
                    m_errors.Add(New ErrorItem(My.Resources.Errors.e7000))
                    Exit Sub
                End If
            End Try
        End While

        ' Computed before the generation branch, so errors added by the G2 service response below
        ' do not affect it. They still make DoRead return False.
        m_ExistAllBlocks = Me.wf_CheckAllBlocks()

        If m_Generation <> Dictionary.eGenerationTacho.G1 Then
            Dim _Response As Util.JSONRequest.ResultVerifyTGD = Nothing
            If Manager.Config.HasInfoTachoG2 Then
                ' For G2 and G2V2, the whole download is posted to the configured verification
                ' address. The query carries the file name, hardware number and origin, and the
                ' answer sets both validity flags.
                Call Util.JSONRequest.MyWebClient.UploadBytes(Of Util.JSONRequest.ResultVerifyTGD)(Manager.Config.UrlObratorSignatureG2 & "?fn=" & Uri.EscapeDataString(IO.Path.GetFileName(Me.PathFileName)) & "&hn=" & Manager.Config.HardwareNumber & "&or=" & Manager.Config.Origen.ToString, vBytes, _Response)

                If _Response IsNot Nothing Then
                    m_IsCertificateValid = _Response.IsValidCertificates
                    m_IsSignatureValid = _Response.IsValidSignatures

                    If _Response IsNot Nothing AndAlso _Response.ErrorValidates IsNot Nothing Then
                        For Each _Error As Util.JSONRequest.ResultVerifyTGD.ErrorValidate In _Response.ErrorValidates
                            If _Error.ErrorFirma Then
                                ' A signature error is reported with its block type and the
                                ' signature bytes rendered by BitConverter.ToString, such as
                                ' "0A-1B-FF".
                                m_errors.Add(New ErrorItem(My.Resources.Errors.e4002Format(_Error.BlockType, "CalculatedHash: [" & BitConverter.ToString(_Error.Signature.ToArray) & "]"), String.Empty))
                            Else
                                m_errors.Add(New ErrorItem(_Error.TextError))
                            End If
                        Next
                    End If

                Else
                    m_IsCertificateValid = True
                    m_IsSignatureValid = True
                End If
            Else
                m_IsCertificateValid = True
                m_IsSignatureValid = True
            End If
        Else
            ' G1 files are checked locally. wf_CheckCertificates reads the overview fields, so a
            ' file without an overview block throws here, and DoRead returns False.
            m_IsCertificateValid = Me.wf_CheckCertificates()
            m_IsSignatureValid = Me.wf_CheckSignature()
        End If

    End Sub
    ''' <summary>
    ''' Reads one sub-file: a marker byte, a tag byte, the block body through the matching parser,
    ''' then the signature. It stores the signed bytes and the signature as a BlockType. tPosition
    ''' marks where the signed data starts.
    ''' </summary>
    Private Sub wf_ReadSubArchivo(ByVal blockStream As BlockReaderStream)
        Dim header As Byte = 0
        Dim templong As Long
        Dim tPosition As Long

        '------------------------------------------------------------------------------------------
        'El primer byte debería ser el caracter 'v' (118), sino......
        '------------------------------------------------------------------------------------------
        If blockStream.ReadByte <> 118 Then
            ' wf_DisplayError throws, so the Return is never reached. The reported position is
            ' that of the bad marker byte.
            wf_DisplayError(2001, My.Resources.Errors.e2001Format(blockStream.Position - 1))
            Return
        End If

        '------------------------------------------------------------------------------------------
        'Determinamos el tipo de Bloque, el siguiente byte es el tipo.
        '------------------------------------------------------------------------------------------
        header = blockStream.ReadByte
        ' The position just after the tag. Signed data is measured from here to the end of the
        ' body.
        tPosition = blockStream.Position
        Dim possibleError As String = String.Empty

        Select Case header
            Case 0
                '0 - (G2V2); Bloque desconocido pero obligatorio en versiones G2
                If m_DownloadInterfaceVersion Is Nothing Then m_DownloadInterfaceVersion = New Dictionary.DownloadInterfaceVersion
                ' This tag does not change m_Generation, so its signature is read in whatever
                ' format earlier blocks set: 128 bytes while still G1.
                m_DownloadInterfaceVersion.DoReadG2V2(blockStream)
                possibleError = "DownloadInterfaceVersion"
            Case 1
                '------------------------------------------------------------------------------------------
                '01 – VU Overview
                '------------------------------------------------------------------------------------------
                If m_vuResumHeader Is Nothing Then m_vuResumHeader = New Dictionary.vuResumHeader
                m_vuResumHeader.DoReadG1(blockStream)
                ' The first 2 * 194 = 388 bytes of the G1 overview are left out of the stored
                ' data, so the signature check does not cover them. Example: with the tag at
                ' offset 1, tPosition goes from 2 to 390, and vDatos starts there.
                tPosition = tPosition + 194 + 194
                possibleError = My.Resources.Errors.e6001Format(m_vuResumHeader.CurrentDateTime.ToString("d"))

            Case 2
                '02 – VU Activities
                If m_vuActivityData Is Nothing Then m_vuActivityData = New Dictionary.vuActivityData(Dictionary.eGenerationTacho.G1)
                m_vuActivityData.DoReadAdd(blockStream)
                ' Indexes the last day, so it relies on DoReadAdd appending at least one record.
                ' The message names that day's date for later error reports.
                possibleError = My.Resources.Errors.e6002Format(m_vuActivityData(m_vuActivityData.Count - 1).TimeReal.ToString("d"))
            Case 3
                '------------------------------------------------------------------------------------------
                '03 - VU Events and Faults
                '------------------------------------------------------------------------------------------
                If m_vuEventsFaultsData Is Nothing Then m_vuEventsFaultsData = New Dictionary.vuEventsFaultsData
                m_vuEventsFaultsData.DoReadAdd(blockStream, Dictionary.eGenerationTacho.G1)
                possibleError = My.Resources.Errors.e6003
            Case 4
                '------------------------------------------------------------------------------------------
                '04 - VU Detailed Speed
                '------------------------------------------------------------------------------------------
                If m_vuDetailedSpeedData Is Nothing Then m_vuDetailedSpeedData = New Dictionary.vuDetailedSpeedData
                m_vuDetailedSpeedData.DoReadAddG1(blockStream)
                ' A speed block may add no records, so the count is checked before indexing the
                ' last one.
                If m_vuDetailedSpeedData.Count <> 0 Then
                    possibleError = My.Resources.Errors.e6004Format(m_vuDetailedSpeedData(m_vuDetailedSpeedData.Count - 1).BeginTime.ToString("d"))
                Else
                    possibleError = "vuDetailedSpeedData"
                End If
            Case 5
                '------------------------------------------------------------------------------------------
                '05 - VU Technical Data 
                '------------------------------------------------------------------------------------------
                If m_vuTechnicalData Is Nothing Then m_vuTechnicalData = New Dictionary.vuTechnicalData
                m_vuTechnicalData.DoReadAdd(blockStream, Dictionary.eGenerationTacho.G1)
                possibleError = My.Resources.Errors.e6005

            Case 33, 49 '21H, 31H
                ' Tag 33 marks G2 and tag 49 marks G2V2. Every block stored after this one uses
                ' the matching signature format.
                If header = 33 Then
                    m_Generation = Dictionary.eGenerationTacho.G2
                Else
                    m_Generation = Dictionary.eGenerationTacho.G2V2
                End If

                '------------------------------------------------------------------------------------------
                '21 – VU Overview
                Debug.Print(blockStream.Position)
                '------------------------------------------------------------------------------------------
                If m_vuResumHeader Is Nothing Then m_vuResumHeader = New Dictionary.vuResumHeader
                If header = 49 Then
                    ' The G2 parser gets the body start so it can locate its own records relative
                    ' to it.
                    m_vuResumHeader.DoReadG2(blockStream, tPosition, Dictionary.eGenerationTacho.G2V2)
                Else
                    m_vuResumHeader.DoReadG2(blockStream, tPosition, Dictionary.eGenerationTacho.G2)
                End If
                possibleError = My.Resources.Errors.e6001Format(m_vuResumHeader.CurrentDateTime.ToString("d"))

            Case 34
                '------------------------------------------------------------------------------------------
                '22 – VU Activities
                '------------------------------------------------------------------------------------------
                If m_vuActivityData Is Nothing Then m_vuActivityData = New Dictionary.vuActivityData(Dictionary.eGenerationTacho.G2)
                m_vuActivityData.DoReadAdd(blockStream)
                possibleError = My.Resources.Errors.e6002Format(m_vuActivityData(m_vuActivityData.Count - 1).TimeReal.ToString("d"))

            ' Tags 35 and 51 share the G2 parser. The same pairing holds for 36/52, while 37 and
            ' 53 choose G2 or G2V2 below.
            Case 35, 51
                '------------------------------------------------------------------------------------------
                '23 - VU Events and Faults
                '------------------------------------------------------------------------------------------
                If m_vuEventsFaultsData Is Nothing Then m_vuEventsFaultsData = New Dictionary.vuEventsFaultsData
                m_vuEventsFaultsData.DoReadAdd(blockStream, Dictionary.eGenerationTacho.G2)
                possibleError = My.Resources.Errors.e6003

            Case 36, 52
                '------------------------------------------------------------------------------------------
                '24 - VU Detailed Speed
                '------------------------------------------------------------------------------------------
                If m_vuDetailedSpeedData Is Nothing Then m_vuDetailedSpeedData = New Dictionary.vuDetailedSpeedData
                m_vuDetailedSpeedData.DoReadAddG2(blockStream)
                If m_vuDetailedSpeedData.Count <> 0 Then
                    possibleError = My.Resources.Errors.e6004Format(m_vuDetailedSpeedData(m_vuDetailedSpeedData.Count - 1).BeginTime.ToString("d"))
                Else
                    possibleError = "vuDetailedSpeedData"
                End If

            Case 37, 53
                '------------------------------------------------------------------------------------------
                '25 - VU Technical Data 
                '------------------------------------------------------------------------------------------
                If m_vuTechnicalData Is Nothing Then m_vuTechnicalData = New Dictionary.vuTechnicalData
                If header = 53 Then
                    m_vuTechnicalData.DoReadAdd(blockStream, Dictionary.eGenerationTacho.G2V2)
                Else
                    m_vuTechnicalData.DoReadAdd(blockStream, Dictionary.eGenerationTacho.G2)
                End If
                possibleError = My.Resources.Errors.e6005

            Case 50
                '------------------------------------------------------------------------------------------
                '32 – Perfil Distancia - VU Activities 
                '------------------------------------------------------------------------------------------
                If m_vuActivityData Is Nothing Then m_vuActivityData = New Dictionary.vuActivityData(Dictionary.eGenerationTacho.G2V2)
                m_vuActivityData.DoReadAdd(blockStream)
                possibleError = My.Resources.Errors.e6002Format(m_vuActivityData(m_vuActivityData.Count - 1).TimeReal.ToString("d"))


            Case Else
                '----------------------------------------------------------------------------------------------------
                'No puede ser 6 a 8 ni 9 a 32: Bloques  de Tarjeta.
                'Bloques que se asertan que solo pueden existir en las Tarjetas.
                '----------------------------------------------------------------------------------------------------
                wf_DisplayError(2006, My.Resources.Errors.e2006Format(header), blockStream.Position - 1)
                Return

        End Select

        '----------------------------------------------------------------------------------------------------
        'Leyendo la Firma.
        'Los 128 bytes a continuación
        '----------------------------------------------------------------------------------------------------

        If Me.m_Generation = Dictionary.eGenerationTacho.G1 Then
            ' After reading the body, the stream is rewound to tPosition to copy the exact body
            ' bytes. It then continues into the signature, so the stream ends just past the whole
            ' sub-file.
            templong = blockStream.Position
            blockStream.Position = tPosition

            Dim tBlock As New BlockType(Me.m_Generation)
            tBlock.Header = header
            tBlock.vDatos = blockStream.ReadBytes(CInt(templong - tPosition))
            ' G1 signatures are a fixed 128 bytes right after the body.
            tBlock.vSignature = blockStream.ReadBytes(128)
            tBlock.possibleError = possibleError
            ' Grows the array by one while keeping earlier blocks, then stores the new block and
            ' advances the count.
            ReDim Preserve m_Blocks(m_MaxBlocks)
            m_Blocks(m_MaxBlocks) = tBlock
            m_MaxBlocks = m_MaxBlocks + 1
        Else
            templong = blockStream.Position
            blockStream.Position = tPosition

            Dim tBlock As New BlockType(Me.m_Generation)
            tBlock.Header = header
            tBlock.vDatos = blockStream.ReadBytes(CInt(templong - tPosition))
            ' G2 signatures are read as a record array of the Signature type. A different type
            ' byte throws e2004, and that error is logged by the caller's loop.
            tBlock.vSignatureG2 = ReadBlockBytes(blockStream, eRecordType.Signature)
            tBlock.possibleError = possibleError
            ReDim Preserve m_Blocks(m_MaxBlocks)
            m_Blocks(m_MaxBlocks) = tBlock
            m_MaxBlocks = m_MaxBlocks + 1
        End If
    End Sub
    ''' <summary>
    ''' Fails at once if any parse error was logged. Otherwise it requires an overview, activity,
    ''' events and technical block in any generation; detailed speed is optional. A missing overview
    ''' returns False without adding an error.
    ''' </summary>
    Private Function wf_CheckAllBlocks() As Boolean
        If Me.m_errors.Count > 0 Then Return False

        If Not Me.wf_ExistBlock(&H1) AndAlso Not Me.wf_ExistBlock(&H21) AndAlso Not Me.wf_ExistBlock(&H31) Then Return False
        If Not Me.wf_ExistBlock(&H2) AndAlso Not Me.wf_ExistBlock(&H22) AndAlso Not Me.wf_ExistBlock(&H32) Then
            Errors.Add(New ErrorItem("Falta bloque " & My.Resources.Errors.e6002Format("")))
            Return False
        End If
        If Not Me.wf_ExistBlock(&H3) AndAlso Not Me.wf_ExistBlock(&H23) AndAlso Not Me.wf_ExistBlock(&H33) Then
            Errors.Add(New ErrorItem("Falta bloque " & My.Resources.Errors.e6003))
            Return False
        End If
        If Not Me.wf_ExistBlock(&H5) AndAlso Not Me.wf_ExistBlock(&H25) AndAlso Not Me.wf_ExistBlock(&H35) Then
            Errors.Add(New ErrorItem("Falta bloque " & My.Resources.Errors.e6005))
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Linear scan over the filled slots only, so the empty trailing slot from pInitialize is never
    ''' read.
    ''' </summary>
    Private Function wf_ExistBlock(ByVal nHeader As Integer) As Boolean
        For idxBlock As Integer = 0 To m_MaxBlocks - 1
            If m_Blocks(idxBlock).Header = nHeader Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Checks the G1 VU certificate against the member state certificate taken from the parsed
    ''' overview.
    ''' </summary>
    Private Function wf_CheckCertificates() As Boolean
        If rsa.CheckCertificates(m_vuResumHeader.m_CertificateMemberState, m_vuResumHeader.m_CertificateVU) = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' True when every byte is 0, and also for an empty array.
    ''' </summary>
    Private Function IsSignatureEmpty(sig As Byte()) As Boolean
        For i As Integer = 0 To sig.Length - 1
            If sig(i).ToString() <> "0" Then Return False
        Next
        Return True
    End Function
    ''' <summary>
    ''' Joins the bytes as decimal numbers with no separator, for example {1, 23, 4} gives "1234".
    ''' </summary>
    Private Function GetSignatureValues(vSignature As Byte()) As String
        Dim result As String = String.Empty

        For i As Integer = 0 To vSignature.Length - 1
            result = result & vSignature(i)
        Next

        Return result
    End Function
    ''' <summary>
    ''' Checks every stored block. A G1 block counts as failed when the flag read back from
    ''' CheckSignature is False. Any non-G1 block fails outright. Each failed G1 block adds an error
    ''' carrying its possibleError text.
    ''' </summary>
    Private Function wf_CheckSignature() As Boolean
        Dim result As Boolean = True
        Dim blnInvalidSignature As Boolean = False

        For idxBlock As Integer = 0 To m_MaxBlocks - 1
            If m_Blocks(idxBlock).Generation = Dictionary.eGenerationTacho.G1 Then

                rsa.CheckSignature(m_Blocks(idxBlock).vDatos, m_Blocks(idxBlock).vSignature, blnInvalidSignature, String.Empty)
                If blnInvalidSignature = False Then
                    If IsSignatureEmpty(m_Blocks(idxBlock).vSignature) Then
                        ' An all-zero signature is reported by block index rather than by its
                        ' bytes.
                        Errors.Add(New ErrorItem(m_Blocks(idxBlock).possibleError, My.Resources.Errors.e4005Format(idxBlock)))
                    Else
                        Errors.Add(New ErrorItem(m_Blocks(idxBlock).possibleError, GetSignatureValues(m_Blocks(idxBlock).vSignature)))
                    End If
                    result = False
                End If
            Else
                result = False
            End If
        Next

        Return result
    End Function
    ''' <summary>
    ''' Always throws. This overload omits the position from the message.
    ''' </summary>
    Private Sub wf_DisplayError(ByVal nNumError As Integer, ByVal sMessage As String)
        wf_DisplayError(nNumError, sMessage, -1)
    End Sub
    Private Sub wf_DisplayError(ByVal nNumError As Integer, ByVal sMessage As String, ByVal position As Long)
        If position = -1 Then
            ' Example: position 1234 with error 2006 gives "Pos: 1234, Err: 2006. text". Without a
            ' position, the result is "Err: 2006. text".
            Me.m_MessageError = String.Format("Err: {1}. {2}", position, nNumError, sMessage)
        Else
            Me.m_MessageError = String.Format("Pos: {0}, Err: {1}. {2}", position, nNumError, sMessage)
        End If
        Throw New Exception(Me.m_MessageError)
    End Sub

    ''' <summary>
    ''' Reads a G2 record array: a type byte that must match the expected one, a UInt16 record size,
    ''' a UInt16 record count, then count records. Example: type Signature, size 64, count 1 gives
    ''' one 64-byte array. A count of 0 gives an empty list.
    ''' </summary>
    Friend Shared Function ReadBlockBytes(ByVal _Reader As BlockReaderStream, ByVal _RecordType As eRecordType) As List(Of Byte())
        Dim _RecordType2 As eRecordType = _Reader.ReadByte
        If _RecordType2 <> _RecordType Then
            Throw New Exception(My.Resources.Errors.e2004)
        End If
        Dim _Segment_Length As UInt32 = _Reader.ReadUInt16()
        Dim _Number_of_Segments As UInt32 = _Reader.ReadUInt16()

        Dim _List As New List(Of Byte())

        For idx As UInt32 = 1 To _Number_of_Segments
            Call _List.Add(_Reader.ReadBytes(CInt(_Segment_Length)))
        Next

        Return _List
    End Function
    ''' <summary>
    ''' Same header layout. Each record is read with ReadRealTime, and the size field is consumed
    ''' but not used.
    ''' </summary>
    Friend Shared Function ReadBlockTimeReal(ByVal _Reader As BlockReaderStream, ByVal _RecordType As eRecordType) As List(Of DateTime)
        Dim _RecordType2 As eRecordType = _Reader.ReadByte
        If _RecordType2 <> _RecordType Then
            Throw New Exception(My.Resources.Errors.e2004)
        End If
        Dim _Segment_Length As UInt32 = _Reader.ReadUInt16()
        Dim _Number_of_Segments As UInt32 = _Reader.ReadUInt16()

        Dim _List As New List(Of DateTime)

        For idx As UInt32 = 1 To _Number_of_Segments
            Call _List.Add(_Reader.ReadRealTime())
        Next

        Return _List
    End Function
    ''' <summary>
    ''' Same header layout. Each record becomes a string of the stated record size.
    ''' </summary>
    Friend Shared Function ReadBlockString(ByVal _Reader As BlockReaderStream, ByVal _RecordType As eRecordType) As List(Of String)
        Dim _RecordType2 As eRecordType = _Reader.ReadByte
        If _RecordType2 <> _RecordType Then
            Throw New Exception(My.Resources.Errors.e2004)
        End If
        Dim _Segment_Length As UInt32 = _Reader.ReadUInt16()
        Dim _Number_of_Segments As UInt32 = _Reader.ReadUInt16()

        Dim _List As New List(Of String)

        For idx As UInt32 = 1 To _Number_of_Segments
            Call _List.Add(_Reader.ReadString(CInt(_Segment_Length)))
        Next

        Return _List
    End Function
    ''' <summary>
    ''' Same header layout, but each item is read as a fixed two-byte value whatever the size field
    ''' says.
    ''' </summary>
    Friend Shared Function ReadBlockUInt16(ByVal _Reader As BlockReaderStream, ByVal _RecordType As eRecordType) As List(Of UInt32)
        Dim _RecordType2 As eRecordType = _Reader.ReadByte
        If _RecordType2 <> _RecordType Then
            Throw New Exception(My.Resources.Errors.e2004)
        End If
        Dim _Segment_Length As UInt32 = _Reader.ReadUInt16()
        Dim _Number_of_Segments As UInt32 = _Reader.ReadUInt16()

        Dim _List As New List(Of UInt32)

        For idx As UInt32 = 1 To _Number_of_Segments
            Call _List.Add(_Reader.ReadUInt16())
        Next

        Return _List
    End Function
    ''' <summary>
    ''' Same header layout, with each item read as a three-byte value.
    ''' </summary>
    Friend Shared Function ReadBlockUInt24(ByVal _Reader As BlockReaderStream, ByVal _RecordType As eRecordType) As List(Of UInt32)
        Dim _RecordType2 As eRecordType = _Reader.ReadByte
        If _RecordType2 <> _RecordType Then
            Throw New Exception(My.Resources.Errors.e2004)
        End If
        Dim _Segment_Length As UInt32 = _Reader.ReadUInt16()
        Dim _Number_of_Segments As UInt32 = _Reader.ReadUInt16()

        Dim _List As New List(Of UInt32)

        For idx As UInt32 = 1 To _Number_of_Segments
            Call _List.Add(_Reader.ReadUInt24())
        Next

        Return _List
    End Function
    ''' <summary>
    ''' Same header layout, with each item read as a single byte.
    ''' </summary>
    Friend Shared Function ReadBlockByte(ByVal _Reader As BlockReaderStream, ByVal _RecordType As eRecordType) As List(Of Byte)
        Dim _RecordType2 As eRecordType = _Reader.ReadByte
        If _RecordType2 <> _RecordType Then
            Throw New Exception(My.Resources.Errors.e2004)
        End If
        Dim _Segment_Length As UInt32 = _Reader.ReadUInt16()
        Dim _Number_of_Segments As UInt32 = _Reader.ReadUInt16()

        Dim _List As New List(Of Byte)

        For idx As UInt32 = 1 To _Number_of_Segments
            Call _List.Add(_Reader.ReadByte())
        Next

        Return _List
    End Function
    ''' <summary>
    ''' Returns the default of t, Nothing for reference types and 0 for numbers, when the list is
    ''' Nothing or empty.
    ''' </summary>
    Friend Shared Function GetLastItem(Of t)(ByVal _Llista As List(Of t)) As t
        If Not _Llista Is Nothing AndAlso _Llista.Count > 0 Then
            Return _Llista.Item(_Llista.Count - 1)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' One sub-file as read. It holds the tag, the signed body bytes, a 128-byte G1 signature or a
    ''' G2 signature record list, and the message used if its signature fails.
    ''' </summary>
    Public Class BlockType
        Public Header As Integer
        Public vDatos() As Byte
        Public vSignature As Byte()
        Public possibleError As String
        Public vSignatureG2 As List(Of Byte())
        ''' <summary>
        ''' Fixed at construction. wf_CheckSignature uses it to decide how the block is checked.
        ''' </summary>
        Private m_Generation As Dictionary.eGenerationTacho = Dictionary.eGenerationTacho.UNDEFINED
        Public ReadOnly Property Generation As Dictionary.eGenerationTacho
            Get
                Return m_Generation
            End Get
        End Property
        Public Sub New(ByVal _Generation As Dictionary.eGenerationTacho)
            m_Generation = _Generation
        End Sub
    End Class
    ''' <summary>
    ''' Type codes that open each G2 record array. ReadBlock* compares the byte it reads against one
    ''' of these before reading any records.
    ''' </summary>
    Public Enum eRecordType As Byte
        UNDEFINED = 0
        ActivityChangeInfo = 1
        CardSlotsStatus = 2
        CurrentDateTime = 3
        MemberStateCertificate = 4
        OdometerValueMidnight = 5
        DateOfDayDownloaded = 6
        SensorPaired = 7
        Signature = 8
        SpecificConditionRecord = 9
        VehicleIdentificationNumber = 10
        VehicleRegistrationNumber = 11
        VuCalibrationRecord = 12
        VuCardIWRecord = 13
        VuCardRecord = 14
        VuCertificate = 15
        VuCompanyLocksRecord = 16
        VuControlActivityRecord = 17
        VuDetailedSpeedBlock = 18
        VuDownloadablePeriod = 19
        VuDownloadActivityData = 20
        VuEventRecord = 21
        VuGNSSCDRecord = 22
        VuITSConsentRecord = 23
        VuFaultRecord = 24
        VuIdentification = 25
        VuOverSpeedingControlData = 26
        VuOverSpeedingEventRecord = 27
        VuPlaceDailyWorkPeriodRecord = 28
        VuTimeAdjustmentGNSSRecord = 29
        VuTimeAdjustmentRecord = 30
        VuPowerSupplyInterruptionRecord = 31
        SensorPairedRecord = 32
        SensorExternalGNSSCoupledRecord = 33
        VuBorderCrossingRecord = 34
        VuLoadUnloadRecord = 35
        VehicleRegistrationIdentification = 36
        ' Names the record classes use.
        CalibrationRecordG2 = 12 : vuEvent = 21 : ITS_Consent_record_G2 = 23 : VuFaultBlock = 24 : VuOverSpeedingEventData = 27
        ''' <summary>
        ''' These names, like those on the line before, are aliases that share values with the
        ''' entries above, so they compare equal to them.
        ''' </summary>
        vuTimeAdjustmentGNSS = 29 : vuTimeAdjustment = 30 : PowerSupplyInterruptionRecordG2 = 31 : SensorExternalGNSSCoupledRecordG2 = 33
    End Enum

End Class
End Namespace
