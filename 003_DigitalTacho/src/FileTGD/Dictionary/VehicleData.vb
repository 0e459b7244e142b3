' Turns raw record bytes from a BlockReaderStream into typed record objects and keeps them in
' simple growable collections. Each collection's read method asks FileVU.ReadBlockBytes for the
' byte arrays of one record type. It passes each array to the matching record class, which cuts
' fixed-offset fields out with BytesConvert and nested readers, and then appends the result. The
' load/unload, border-crossing, place and GNSS collections drop records whose read returns False.
' The card insertion collection adds every record but may merge it into the previous one. Every
' collection grows its array by one slot per Add, and m_MaxItems holds the live count.
Option Strict On
Option Explicit On



Namespace FileTGD.Dictionary

    ''' <summary>
    ''' One card insertion/withdrawal record: holder names, card identity, slot, the times and
    ''' odometer values at insertion and withdrawal, and previous-vehicle details. Fields are Friend
    ''' so vuCardIWRecordCollection.Add can overwrite the withdrawal values of a stored record in
    ''' place, while outside callers only see read-only properties.
    ''' </summary>
    Public Class vuCardIWRecord
        Friend m_HolderSurname As String
        Friend m_HolderFirstNames As String
        Friend m_FullCardNumberAndGeneration As FullCardNumberAndGeneration
        ''' <summary>
        ''' m_FullCardNumber mirrors m_FullCardNumberAndGeneration.FullCardNumber once a reader has
        ''' run, and it is the copy that IsSameValues compares.
        ''' </summary>
        Friend m_FullCardNumber As FullCardNumber
        Friend m_CardExpiryDate As Date
        Friend m_CardSlotNumber As eCardSlotNumber
        Friend m_CardInsertionTime As Date
        ''' <summary>
        ''' Filled from a 24-bit unsigned value by DoReadG2, so it ranges 0 to 16,777,215 and always
        ''' fits an Integer.
        ''' </summary>
        Friend m_VehicleKmsValueAtInsertion As Integer
        Friend m_CardWithdrawalTime As Date
        Friend m_VehicleKmsWithdrawal As Integer
        Friend m_PreviousVehicleRegistration As VehicleRegistrationIdentification
        Friend m_PreviousCardWithdrawalTime As Date
        ''' <summary>
        ''' Set only by DoReadG2 from a single byte; GetTestActivityData leaves the constructor's
        ''' UNDEFINED.
        ''' </summary>
        Friend m_PreviousVehicleGeneration As eGenerationTacho
        Friend m_ManualInputFlag As Byte

        ''' <summary>
        ''' Joins slot, holder names, insertion-&gt;withdrawal times and km at insertion-&gt;km at
        ''' withdrawal with commas, e.g. "&lt;slot&gt;,Name: &lt;surname&gt;
        ''' &lt;first&gt;,&lt;in&gt;-&gt;&lt;out&gt;,1200-&gt;1350 kms". The dates use the current
        ''' culture's Date.ToString format.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sRet As String = Me.m_CardSlotNumber.ToString
            sRet = sRet & ",Name: " & Me.m_HolderSurname & " " & Me.m_HolderFirstNames
            sRet = sRet & "," & Me.m_CardInsertionTime.ToString & "->" & Me.m_CardWithdrawalTime.ToString
            sRet = sRet & "," & Me.m_VehicleKmsValueAtInsertion.ToString & "->" & Me.m_VehicleKmsWithdrawal.ToString & " kms"
            Return sRet
        End Function


        ''' <summary>
        ''' Gives every reference field a non-Nothing object and every date Constants.DateNull, so
        ''' ToString, IsSameValues and the getters work on a record no reader has filled.
        ''' m_ManualInputFlag keeps its default 0.
        ''' </summary>
        Friend Sub New()
            Me.m_HolderSurname = String.Empty
            Me.m_HolderFirstNames = String.Empty
            Me.m_FullCardNumber = New FullCardNumber
            Me.m_FullCardNumberAndGeneration = New FullCardNumberAndGeneration
            Me.m_CardExpiryDate = Constants.DateNull
            Me.m_CardSlotNumber = eCardSlotNumber.Undefined
            Me.m_CardInsertionTime = Constants.DateNull
            Me.m_VehicleKmsValueAtInsertion = 0
            Me.m_CardWithdrawalTime = Constants.DateNull
            Me.m_VehicleKmsWithdrawal = 0
            Me.m_PreviousVehicleRegistration = New VehicleRegistrationIdentification
            Me.m_PreviousCardWithdrawalTime = Constants.DateNull
            Me.m_PreviousVehicleGeneration = eGenerationTacho.UNDEFINED
        End Sub

        ''' <summary>
        ''' Builds a record from values instead of bytes. If _fullCardNumberAndGeneration is
        ''' Nothing, that field becomes Nothing while m_FullCardNumber keeps the constructor's empty
        ''' instance. m_PreviousVehicleGeneration has no parameter and stays UNDEFINED.
        ''' </summary>
        Friend Shared Function GetTestActivityData(ByVal _holderSurname As String, ByVal _holderFirstNames As String, _
                                ByVal _fullCardNumberAndGeneration As FullCardNumberAndGeneration, ByVal _cardExpiryDate As Date, _
                                ByVal _cardInsertionTime As Date, ByVal _vehicleKmsValueAtInsertion As Integer, _
                                ByVal _cardSlotNumber As eCardSlotNumber, ByVal _cardWithdrawalTime As Date, _
                                ByVal _vehicleKmsWithdrawal As Integer, ByVal _previousVehicleRegistration As VehicleRegistrationIdentification, _
                                ByVal _previousCardWithdrawalTime As Date, ByVal _manualInputFlag As Byte) As vuCardIWRecord
            Dim a As New vuCardIWRecord
            a.m_HolderSurname = _holderSurname
            a.m_HolderFirstNames = _holderFirstNames
            a.m_FullCardNumberAndGeneration = _fullCardNumberAndGeneration
            ' The card number is copied out only when a card object was passed, so a Nothing
            ' argument does not replace the default m_FullCardNumber.
            If Not a.m_FullCardNumberAndGeneration Is Nothing Then
                a.m_FullCardNumber = a.m_FullCardNumberAndGeneration.FullCardNumber
            End If
            a.m_CardExpiryDate = _cardExpiryDate
            a.m_CardInsertionTime = _cardInsertionTime
            a.m_VehicleKmsValueAtInsertion = _vehicleKmsValueAtInsertion
            a.m_CardSlotNumber = _cardSlotNumber
            a.m_CardWithdrawalTime = _cardWithdrawalTime
            a.m_VehicleKmsWithdrawal = _vehicleKmsWithdrawal
            a.m_PreviousVehicleRegistration = _previousVehicleRegistration
            a.m_PreviousCardWithdrawalTime = _previousCardWithdrawalTime
            a.m_ManualInputFlag = _manualInputFlag

            Return a
        End Function

        ''' <summary>
        ''' Decodes one record whose fields sit back to back: names at 0 and 36, card 72, expiry 91,
        ''' insertion 95, km 99, slot 102, withdrawal 103, km 107, previous registration 110,
        ''' previous withdrawal 125, generation 129 and manual flag 130. _Bytes therefore needs at
        ''' least 131 bytes. The gaps between offsets show each TimeReal takes four bytes and each
        ''' Uint24 takes three.
        ''' </summary>
        Friend Shared Function DoReadG2(ByVal _Bytes() As Byte) As vuCardIWRecord
            Dim a As New vuCardIWRecord

            ' Each name is a fixed 36-byte field decoded as ISO 8859 text.
            a.m_HolderSurname = BytesConvert.BytesToStringISO8859(_Bytes, 0, 36)
            a.m_HolderFirstNames = BytesConvert.BytesToStringISO8859(_Bytes, 36, 36)

            ' The 19-byte card block is parsed into the instance the constructor created. Its
            ' Boolean result is not tested, so the record is returned whatever that parse reports.
            a.m_FullCardNumberAndGeneration.DoReadG2(BytesConvert.BytesToBytes(_Bytes, 72, 19))
            If Not a.m_FullCardNumberAndGeneration Is Nothing Then
                a.m_FullCardNumber = a.m_FullCardNumberAndGeneration.FullCardNumber
            End If
            a.m_CardExpiryDate = BytesConvert.BytesToTimeReal(_Bytes, 91)
            a.m_CardInsertionTime = BytesConvert.BytesToTimeReal(_Bytes, 95)
            ' CInt cannot overflow here, because a three-byte unsigned value is at most
            ' 16,777,215.
            a.m_VehicleKmsValueAtInsertion = CInt(BytesConvert.BytesToUint24(_Bytes, 99))
            Dim b As Byte = _Bytes(102)
            ' Slot bytes that are not members of eCardSlotNumber fall back to Undefined, so the
            ' enum field only ever holds a named value.
            If [Enum].IsDefined(GetType(eCardSlotNumber), b) Then
                a.m_CardSlotNumber = CType(b, eCardSlotNumber)
            Else
                a.m_CardSlotNumber = eCardSlotNumber.Undefined
            End If
            a.m_CardWithdrawalTime = BytesConvert.BytesToTimeReal(_Bytes, 103)
            a.m_VehicleKmsWithdrawal = CInt(BytesConvert.BytesToUint24(_Bytes, 107))
            ' The 15-byte previous-vehicle registration is parsed into the constructor's instance
            ' through DoRead15.
            a.m_PreviousVehicleRegistration.DoRead15(BytesConvert.BytesToBytes(_Bytes, 110, 15))
            a.m_PreviousCardWithdrawalTime = BytesConvert.BytesToTimeReal(_Bytes, 125)
            ' Unlike the slot, the generation byte is cast without an IsDefined check, so any byte
            ' value is stored as it is.
            a.m_PreviousVehicleGeneration = CType(_Bytes(129), eGenerationTacho)
            a.m_ManualInputFlag = _Bytes(130)

            Return a
        End Function


        ''' <summary>
        ''' Returns True only when every listed field equals its counterpart. The card is compared
        ''' through m_FullCardNumber's EquipmentType and CardNumber.IsSameValues, and the previous
        ''' registration through IsEquals. m_FullCardNumberAndGeneration and
        ''' m_PreviousVehicleGeneration take no part in the result. Passing Nothing throws a
        ''' NullReferenceException at the first member access.
        ''' </summary>
        Friend Function IsSameValues(ByVal _vuCardIWRecord As vuCardIWRecord) As Boolean
            Dim a As vuCardIWRecord = _vuCardIWRecord
            If a.m_HolderSurname = Me.m_HolderSurname AndAlso a.m_HolderFirstNames = Me.m_HolderFirstNames AndAlso _
                    a.m_FullCardNumber.EquipmentType = Me.m_FullCardNumber.EquipmentType AndAlso _
                    a.m_FullCardNumber.CardNumber.IsSameValues(Me.m_FullCardNumber.CardNumber) AndAlso _
                    a.m_CardExpiryDate = Me.m_CardExpiryDate AndAlso _
                    a.m_CardSlotNumber = Me.m_CardSlotNumber AndAlso a.m_CardInsertionTime = Me.m_CardInsertionTime AndAlso _
                    a.m_VehicleKmsValueAtInsertion = Me.m_VehicleKmsValueAtInsertion AndAlso _
                    a.m_CardWithdrawalTime = Me.m_CardWithdrawalTime AndAlso _
                    a.m_VehicleKmsWithdrawal = Me.m_VehicleKmsWithdrawal AndAlso _
                    a.m_PreviousVehicleRegistration.IsEquals(Me.m_PreviousVehicleRegistration) AndAlso _
                    a.m_PreviousCardWithdrawalTime = Me.m_PreviousCardWithdrawalTime AndAlso _
                    a.m_ManualInputFlag = Me.m_ManualInputFlag Then

                Return True
            End If
            Return False
        End Function

        ReadOnly Property HolderSurname() As String
            Get
                Return Me.m_HolderSurname
            End Get
        End Property
        ReadOnly Property HolderFirstNames() As String
            Get
                Return Me.m_HolderFirstNames
            End Get
        End Property
        ReadOnly Property FullCardNumberAndGeneration() As FullCardNumberAndGeneration
            Get
                Return Me.m_FullCardNumberAndGeneration
            End Get
        End Property
        ReadOnly Property FullCardNumber() As FullCardNumber
            Get
                Return Me.m_FullCardNumber
            End Get
        End Property
        ReadOnly Property CardExpiryDate() As Date
            Get
                Return Me.m_CardExpiryDate
            End Get
        End Property
        ReadOnly Property CardSlotNumber() As eCardSlotNumber
            Get
                Return Me.m_CardSlotNumber
            End Get
        End Property
        ReadOnly Property CardInsertionTime() As Date
            Get
                Return Me.m_CardInsertionTime
            End Get
        End Property
        ReadOnly Property VehicleKmsValueAtInsertion() As Integer
            Get
                Return Me.m_VehicleKmsValueAtInsertion
            End Get
        End Property
        ReadOnly Property CardWithdrawalTime() As Date
            Get
                Return Me.m_CardWithdrawalTime
            End Get
        End Property
        ReadOnly Property VehicleKmsWithdrawal() As Integer
            Get
                Return Me.m_VehicleKmsWithdrawal
            End Get
        End Property
        ReadOnly Property PreviousVehicleRegistration() As VehicleRegistrationIdentification
            Get
                Return Me.m_PreviousVehicleRegistration
            End Get
        End Property
        ReadOnly Property PreviousCardWithdrawalTime() As Date
            Get
                Return Me.m_PreviousCardWithdrawalTime
            End Get
        End Property
        ReadOnly Property PreviousVehicleGeneration() As eGenerationTacho
            Get
                Return Me.m_PreviousVehicleGeneration
            End Get
        End Property
        ReadOnly Property ManualInputFlag() As Byte
            Get
                Return Me.m_ManualInputFlag
            End Get
        End Property
    End Class


    ''' <summary>
    ''' Ordered list of card insertion records. Add may fold a record into the last one, and
    ''' DoSorting reorders the items in place by insertion time.
    ''' </summary>
    Public Class vuCardIWRecordCollection
        ''' <summary>
        ''' Stays Nothing until the first Add. After each Add its length equals m_MaxItems, which is
        ''' both the count and the next free index.
        ''' </summary>
        Private m_items() As vuCardIWRecord
        Private m_MaxItems As Integer

        Friend Sub New()
            Me.m_MaxItems = 0
        End Sub

        ReadOnly Property Count() As Integer
            Get
                Return Me.m_MaxItems
            End Get
        End Property

        ''' <summary>
        ''' Appends card, or folds it into the last stored record. When the last record has the same
        ''' surname, first names and insertion time, and its withdrawal year is after 2100, only its
        ''' withdrawal time and km are overwritten and card is discarded. Example: the last record
        ''' is for holder A B, inserted 08:00, with a withdrawal year above 2100. A new A B record
        ''' inserted 08:00, withdrawn 17:00 at 1350 km, updates the last record to 17:00 and 1350,
        ''' and Count stays the same. Only the immediately preceding item is checked.
        ''' </summary>
        Friend Sub Add(ByVal card As vuCardIWRecord)

            If (Me.m_MaxItems > 0) Then
                If (Me.m_items(Me.m_MaxItems - 1).HolderSurname = card.HolderSurname) AndAlso _
                        (Me.m_items(Me.m_MaxItems - 1).HolderFirstNames = card.HolderFirstNames) AndAlso _
                        (Me.m_items(Me.m_MaxItems - 1).CardInsertionTime = card.CardInsertionTime) Then
                    'sono uguali nome e data inserimento vecchio e nuovo
                    If Me.m_items(Me.m_MaxItems - 1).CardWithdrawalTime.Year > 2100 Then
                        Me.m_items(Me.m_MaxItems - 1).m_CardWithdrawalTime = card.CardWithdrawalTime
                        Me.m_items(Me.m_MaxItems - 1).m_VehicleKmsWithdrawal = card.VehicleKmsWithdrawal
                        Exit Sub
                    End If
                End If
            End If

            ' ReDim Preserve allocates an array one slot longer and copies the existing
            ' references, so every Add copies the whole array.
            ReDim Preserve Me.m_items(Me.m_MaxItems)
            Me.m_items(Me.m_MaxItems) = card
            Me.m_MaxItems += 1

        End Sub

        ''' <summary>
        ''' Zero-based indexer. Before the first Add the array is Nothing, so any index throws.
        ''' Otherwise indices from Count upward are out of range, because the array length equals
        ''' Count. The setter swaps a reference without changing Count.
        ''' </summary>
        Default Property item(ByVal nInd As Integer) As vuCardIWRecord
            Get
                Return Me.m_items(nInd)
            End Get
            Set(ByVal Value As vuCardIWRecord)
                Me.m_items(nInd) = Value
            End Set
        End Property

        ''' <summary>
        ''' Exchange sort in ascending CardInsertionTime order. For each NSource, every later item
        ''' with an earlier time is swapped into that position, so after each outer pass NSource
        ''' holds the earliest remaining time. Example with times 10, 8, 9: the first pass gives 8,
        ''' 10, 9, and the second pass gives 8, 9, 10. The sort is not stable: 5a, 5b, 3 becomes 3,
        ''' 5b, 5a. With zero or one item the loops do not run.
        ''' </summary>
        Friend Sub DoSorting()
            Dim NSource, NDest As Integer
            Dim c As vuCardIWRecord

            For NSource = 0 To Me.m_MaxItems - 2
                For NDest = NSource + 1 To Me.m_MaxItems - 1
                    If Me.m_items(NSource).CardInsertionTime > Me.m_items(NDest).CardInsertionTime Then
                        c = Me.m_items(NSource)
                        Me.m_items(NSource) = Me.m_items(NDest)
                        Me.m_items(NDest) = c
                    End If
                Next
            Next
        End Sub


        'Lettura oggetto dal buffer Smartcard
        Friend Sub DoReadG2(ByVal _Reader As BlockReaderStream)

            Dim a As vuCardIWRecord
            ' Each VuCardIWRecord byte array is decoded and sent through Add, so consecutive
            ' matching records can merge. No record is rejected here, and this method does not
            ' sort; DoSorting is a separate step.
            For Each _Bytes As Byte() In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuCardIWRecord)

                a = vuCardIWRecord.DoReadG2(_Bytes)
                Me.Add(a)
            Next

        End Sub

    End Class


    ''' <summary>
    ''' One load/unload operation: time, operation type, the cards in the driver and co-driver
    ''' slots, an authenticated GNSS place and the odometer value.
    ''' </summary>
    Public Class vuLoadUnloadRecord
        Friend m_Time As Date
        Friend m_OperationType As eOperationType

        Friend m_FullCardNumberAndGenerationDriverSlot As FullCardNumberAndGeneration
        Friend m_FullCardNumberAndGenerationCodriverSlot As FullCardNumberAndGeneration
        Friend m_GNSSPlaceAuthRecord As GNSSPlaceRecord
        Friend m_Kms As UInteger
        ''' <summary>
        ''' Space-joins driver card, co-driver card, GNSS place and km. Time and operation type are
        ''' not part of the text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sVal As String = Me.m_FullCardNumberAndGenerationDriverSlot.ToString
            sVal = sVal & " " & Me.m_FullCardNumberAndGenerationCodriverSlot.ToString
            sVal = sVal & " " & Me.m_GNSSPlaceAuthRecord.ToString
            sVal = sVal & " " & Me.m_Kms.ToString
            Return sVal
        End Function

        ''' <summary>
        ''' m_Time and m_Kms keep their type defaults until DoReadG2V2 fills them.
        ''' </summary>
        Friend Sub New()
            Me.m_OperationType = eOperationType.UNDEFINED
            Me.m_FullCardNumberAndGenerationDriverSlot = New FullCardNumberAndGeneration
            Me.m_FullCardNumberAndGenerationCodriverSlot = New FullCardNumberAndGeneration
            Me.m_GNSSPlaceAuthRecord = New GNSSPlaceRecord
        End Sub

        ReadOnly Property FullCardNumberAndGenerationDriverSlot() As FullCardNumberAndGeneration
            Get
                Return Me.m_FullCardNumberAndGenerationDriverSlot
            End Get
        End Property
        ReadOnly Property Kms() As UInteger
            Get
                Return Me.m_Kms
            End Get
        End Property

        ReadOnly Property Time() As Date
            Get
                Return Me.m_Time
            End Get
        End Property
        ReadOnly Property OperationType() As eOperationType
            Get
                Return Me.m_OperationType
            End Get
        End Property
        ReadOnly Property GNSSPlaceAuthRecord As GNSSPlaceRecord
            Get
                Return Me.m_GNSSPlaceAuthRecord
            End Get
        End Property
        ReadOnly Property FullCardNumberAndGenerationCodriverSlot() As FullCardNumberAndGeneration
            Get
                Return Me.m_FullCardNumberAndGenerationCodriverSlot
            End Get
        End Property

        ''' <summary>
        ''' G2V2 layout: time at 0, operation byte at 4, driver card 5–23, co-driver card 24–42,
        ''' then a GNSS place from 43 whose length L is GetLenRecordByAuth(G2V2, True), then a
        ''' three-byte odometer at 43+L. It returns False at the first failing nested read. Fields
        ''' read before that stay set, but the collection discards the instance.
        ''' </summary>
        Friend Function DoReadG2V2(ByVal _Bytes() As Byte) As Boolean

            Me.m_Time = BytesConvert.BytesToTimeReal(_Bytes, 0)
            ' The operation byte is cast directly, with no check that it names an eOperationType
            ' member.
            Me.m_OperationType = CType(_Bytes(4), eOperationType)
            If (Me.m_FullCardNumberAndGenerationDriverSlot.DoReadG2(BytesConvert.BytesToBytes(_Bytes, 5, 19)) = False) Then
                Return False
            End If
            If (Me.m_FullCardNumberAndGenerationCodriverSlot.DoReadG2(BytesConvert.BytesToBytes(_Bytes, 24, 19)) = False) Then
                Return False
            End If
            If (Me.m_GNSSPlaceAuthRecord.DoReadAuth(BytesConvert.BytesToBytes(_Bytes, 43, GNSSPlaceRecord.GetLenRecordByAuth(eGenerationTacho.G2V2, True)), eGenerationTacho.G2V2, True) = False) Then
                Return False
            End If
            Me.m_Kms = BytesConvert.BytesToUint24(_Bytes, 43 + GNSSPlaceRecord.GetLenRecordByAuth(eGenerationTacho.G2V2, True))

            Return True
        End Function

    End Class


    ''' <summary>
    ''' One border crossing: cards in both slots, countries left and entered, authenticated GNSS
    ''' place and odometer. The Visual* properties give display text and fall back to empty values
    ''' instead of throwing when a part is Nothing.
    ''' </summary>
    Public Class vuBorderCrossingRecord
        Friend m_FullCardNumberAndGenerationDriverSlot As FullCardNumberAndGeneration
        Friend m_FullCardNumberAndGenerationCodriverSlot As FullCardNumberAndGeneration
        Friend m_CountryLeft As Country
        Friend m_CountryEntered As Country
        Friend m_GNSSPlaceAuthRecord As GNSSPlaceRecord
        Friend m_Kms As UInteger

        Public Overrides Function ToString() As String

            Dim sVal As String = Me.m_FullCardNumberAndGenerationDriverSlot.ToString
            sVal = sVal & " " & Me.m_FullCardNumberAndGenerationCodriverSlot.ToString
            sVal = sVal & " " & Me.m_CountryLeft.ToString
            sVal = sVal & " " & Me.m_CountryEntered.ToString
            sVal = sVal & " " & Me.m_GNSSPlaceAuthRecord.ToString
            sVal = sVal & " " & Me.m_Kms.ToString

            Return sVal

        End Function

        Friend Sub New()
            Me.m_FullCardNumberAndGenerationDriverSlot = New FullCardNumberAndGeneration
            Me.m_FullCardNumberAndGenerationCodriverSlot = New FullCardNumberAndGeneration
            Me.m_CountryLeft = New Country
            Me.m_CountryEntered = New Country
            Me.m_GNSSPlaceAuthRecord = New GNSSPlaceRecord
        End Sub

        ''' <summary>
        ''' Returns the same value as TimeGNSS. For a Date, Return Nothing yields Date.MinValue, not
        ''' a null.
        ''' </summary>
        ReadOnly Property VisualData() As Date
            Get
                If (Me.m_GNSSPlaceAuthRecord Is Nothing) Then
                    Return Nothing
                End If
                Return Me.m_GNSSPlaceAuthRecord.Time
            End Get
        End Property

        ''' <summary>
        ''' Walks driver slot → FullCardNumber → CardNumber and returns Number14 only when every
        ''' link is set, otherwise String.Empty. VisualCardNumberCoDriver repeats this for the
        ''' co-driver slot.
        ''' </summary>
        ReadOnly Property VisualCardNumberDriver() As String
            Get
                If (Not Me.m_FullCardNumberAndGenerationDriverSlot Is Nothing) Then
                    If (Not Me.m_FullCardNumberAndGenerationDriverSlot.FullCardNumber Is Nothing) Then
                        If (Not Me.m_FullCardNumberAndGenerationDriverSlot.FullCardNumber.CardNumber Is Nothing) Then
                            Return Me.m_FullCardNumberAndGenerationDriverSlot.FullCardNumber.CardNumber.Number14
                        End If
                    End If
                End If
                Return String.Empty
            End Get
        End Property
        ReadOnly Property VisualCardNumberCoDriver() As String
            Get
                If (Not Me.m_FullCardNumberAndGenerationCodriverSlot Is Nothing) Then
                    If (Not Me.m_FullCardNumberAndGenerationCodriverSlot.FullCardNumber Is Nothing) Then
                        If (Not Me.m_FullCardNumberAndGenerationCodriverSlot.FullCardNumber.CardNumber Is Nothing) Then
                            Return Me.m_FullCardNumberAndGenerationCodriverSlot.FullCardNumber.CardNumber.Number14
                        End If
                    End If
                End If
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' DMS-formatted latitude, or String.Empty when the GNSS record or its coordinates are
        ''' missing. VisualLongitude follows the same rule.
        ''' </summary>
        ReadOnly Property VisualLatitude() As String
            Get
                If (Me.m_GNSSPlaceAuthRecord Is Nothing OrElse Me.m_GNSSPlaceAuthRecord.GeoCoodinates Is Nothing) Then
                    Return String.Empty
                End If
                Return Me.m_GNSSPlaceAuthRecord.GeoCoodinates.LatitudeFormatDMS
            End Get
        End Property
        ReadOnly Property VisualLongitude() As String
            Get
                If (Me.m_GNSSPlaceAuthRecord Is Nothing OrElse Me.m_GNSSPlaceAuthRecord.GeoCoodinates Is Nothing) Then
                    Return String.Empty
                End If
                Return Me.m_GNSSPlaceAuthRecord.GeoCoodinates.LongitudeFormatDMS
            End Get
        End Property
        ''' <summary>
        ''' Country description, or String.Empty when no Country object is set. VisualCountryEntered
        ''' works the same way.
        ''' </summary>
        ReadOnly Property VisualCountryLeft() As String
            Get
                If (Me.m_CountryLeft Is Nothing) Then
                    Return String.Empty
                End If
                Return Me.m_CountryLeft.Description
            End Get
        End Property
        ReadOnly Property VisualCountryEntered() As String
            Get
                If (Me.m_CountryEntered Is Nothing) Then
                    Return String.Empty
                End If
                Return Me.m_CountryEntered.Description
            End Get
        End Property


        ReadOnly Property FullCardNumberAndGenerationDriverSlot() As FullCardNumberAndGeneration
            Get
                Return Me.m_FullCardNumberAndGenerationDriverSlot
            End Get
        End Property
        ReadOnly Property Kms() As UInteger
            Get
                Return Me.m_Kms
            End Get
        End Property

        ReadOnly Property TimeGNSS() As Date
            Get
                If (Me.GNSSPlaceAuthRecord Is Nothing) Then
                    Return Nothing
                End If
                Return Me.GNSSPlaceAuthRecord.Time
            End Get
        End Property

        ReadOnly Property GNSSPlaceAuthRecord() As GNSSPlaceRecord
            Get
                Return Me.m_GNSSPlaceAuthRecord
            End Get
        End Property

        ReadOnly Property FullCardNumberAndGenerationCodriverSlot() As FullCardNumberAndGeneration
            Get
                Return Me.m_FullCardNumberAndGenerationCodriverSlot
            End Get
        End Property
        ReadOnly Property CountryLeft() As Country
            Get
                Return Me.m_CountryLeft
            End Get
        End Property
        ReadOnly Property CountryEntered() As Country
            Get
                Return Me.m_CountryEntered
            End Get
        End Property

        ''' <summary>
        ''' Layout: driver card 0–18, co-driver card 19–37, country-left byte 38, country-entered
        ''' byte 39, then a GNSS place from 40 with length L from GetLenRecordByAuth(G2V2, True),
        ''' then a three-byte odometer at 40+L. Both countries are replaced by objects from
        ''' Common.GetCountryFromNumericCode. The constructor's Country instances therefore remain
        ''' only when a card read fails first.
        ''' </summary>
        Friend Function DoReadG2V2(ByVal _Bytes() As Byte) As Boolean

            If (Me.m_FullCardNumberAndGenerationDriverSlot.DoReadG2(BytesConvert.BytesToBytes(_Bytes, 0, 19)) = False) Then
                Return False
            End If
            If (Me.m_FullCardNumberAndGenerationCodriverSlot.DoReadG2(BytesConvert.BytesToBytes(_Bytes, 19, 19)) = False) Then
                Return False
            End If

            Me.m_CountryLeft = Common.GetCountryFromNumericCode(_Bytes(38))
            Me.m_CountryEntered = Common.GetCountryFromNumericCode(_Bytes(39))

            If (Me.m_GNSSPlaceAuthRecord.DoReadAuth(BytesConvert.BytesToBytes(_Bytes, 40, GNSSPlaceRecord.GetLenRecordByAuth(eGenerationTacho.G2V2, True)), eGenerationTacho.G2V2, True) = False) Then
                Return False
            End If
            Me.m_Kms = BytesConvert.BytesToUint24(_Bytes, 40 + GNSSPlaceRecord.GetLenRecordByAuth(eGenerationTacho.G2V2, True))

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Pairs a card with a place record from a daily work period. It keeps both the
    ''' generation-aware card and the FullCardNumber taken from it.
    ''' </summary>
    Public Class vuPlaceWorkRecord
        Friend m_FullCardNumber As FullCardNumber
        Friend m_FullCardNumberAndGeneration As FullCardNumberAndGeneration
        Friend m_Place As PlaceRecord

        ''' <summary>
        ''' Text is the card number followed by the place, separated by a space; the
        ''' generation-aware card is not included.
        ''' </summary>
        Public Overrides Function ToString() As String

            Dim sVal As String = Me.m_FullCardNumber.ToString
            sVal = sVal & " " & Me.m_Place.ToString

            Return sVal

        End Function

        Friend Sub New()
            Me.m_FullCardNumber = New FullCardNumber
            Me.m_FullCardNumberAndGeneration = New FullCardNumberAndGeneration
            Me.m_Place = New PlaceRecord
        End Sub

        ReadOnly Property FullCardNumber() As FullCardNumber
            Get
                Return Me.m_FullCardNumber
            End Get
        End Property
        ReadOnly Property FullCardNumberAndGeneration() As FullCardNumberAndGeneration
            Get
                Return Me.m_FullCardNumberAndGeneration
            End Get
        End Property
        ReadOnly Property Place() As PlaceRecord
            Get
                Return Me.m_Place
            End Get
        End Property

        ''' <summary>
        ''' Layout: a 19-byte card at 0, then a place record from 19 whose length comes from
        ''' PlaceRecord.GetLenRecordAuth(_Generation, True), so the generation decides how many
        ''' bytes are read. A False from either nested read makes the whole record fail. The card
        ''' number is copied only when it is not Nothing, which leaves the constructor's instance in
        ''' place otherwise.
        ''' </summary>
        Friend Function DoReadG2(ByVal _Bytes() As Byte, ByVal _Generation As eGenerationTacho) As Boolean

            If (Me.m_FullCardNumberAndGeneration.DoReadG2(BytesConvert.BytesToBytes(_Bytes, 0, 19)) = False) Then
                Return False
            End If
            If Not Me.m_FullCardNumberAndGeneration Is Nothing AndAlso Not Me.m_FullCardNumberAndGeneration.FullCardNumber Is Nothing Then
                Me.m_FullCardNumber = Me.m_FullCardNumberAndGeneration.FullCardNumber
            End If
            If (Me.m_Place.DoReadAuth(BytesConvert.BytesToBytes(_Bytes, 19, PlaceRecord.GetLenRecordAuth(_Generation, True)), _Generation, True) = False) Then
                Return False
            End If
            Return True

        End Function

    End Class

    ''' <summary>
    ''' Append-only list of work-period place records; Add does no merging or deduplication.
    ''' </summary>
    Public Class vuPlaceWorkRecordCollection
        Private m_items() As vuPlaceWorkRecord
        Private m_MaxItems As Integer

        Friend Sub New()
            Me.m_MaxItems = 0
        End Sub

        ReadOnly Property Count() As Integer
            Get
                Return Me.m_MaxItems
            End Get
        End Property

        Friend Sub Add(ByVal NewValue As vuPlaceWorkRecord)
            ' Each Add reallocates the array one slot longer and copies existing references.
            ReDim Preserve Me.m_items(Me.m_MaxItems)
            Me.m_items(Me.m_MaxItems) = NewValue
            Me.m_MaxItems += 1
        End Sub

        ''' <summary>
        ''' Read-only indexer; before the first Add the array is Nothing, so any index throws.
        ''' </summary>
        Default ReadOnly Property item(ByVal nInd As Integer) As vuPlaceWorkRecord
            Get
                Return Me.m_items(nInd)
            End Get
        End Property

        ''' <summary>
        ''' For each VuPlaceDailyWorkPeriodRecord array, a fresh record is parsed with the caller's
        ''' generation and added only when parsing returns True. Count can therefore be lower than
        ''' the number of arrays read.
        ''' </summary>
        Friend Sub DoReadG2(ByVal _Reader As BlockReaderStream, ByVal _Generation As eGenerationTacho)

            For Each _Bytes As Byte() In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuPlaceDailyWorkPeriodRecord)

                Dim a As New vuPlaceWorkRecord

                If (a.DoReadG2(_Bytes, _Generation) = True) Then
                    Me.Add(a)
                End If

            Next

        End Sub

    End Class


    ''' <summary>
    ''' Append-only list of load/unload records with the same growth and indexing rules as the other
    ''' collections.
    ''' </summary>
    Public Class vuLoadUnloadRecordCollection
        Private m_items() As vuLoadUnloadRecord
        Private m_MaxItems As Integer

        Friend Sub New()
            Me.m_MaxItems = 0
        End Sub

        ReadOnly Property Count() As Integer
            Get
                Return Me.m_MaxItems
            End Get
        End Property

        Friend Sub Add(ByVal NewValue As vuLoadUnloadRecord)
            ReDim Preserve Me.m_items(Me.m_MaxItems)
            Me.m_items(Me.m_MaxItems) = NewValue
            Me.m_MaxItems += 1
        End Sub

        Default ReadOnly Property item(ByVal nInd As Integer) As vuLoadUnloadRecord
            Get
                Return Me.m_items(nInd)
            End Get
        End Property

        ''' <summary>
        ''' Parses each VuLoadUnloadRecord array with the G2V2 layout and keeps only records whose
        ''' read returns True.
        ''' </summary>
        Friend Sub DoReadG2V2(ByVal _Reader As BlockReaderStream)

            For Each _Bytes As Byte() In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuLoadUnloadRecord)

                Dim a As New vuLoadUnloadRecord

                If (a.DoReadG2V2(_Bytes) = True) Then
                    Me.Add(a)
                End If

            Next

        End Sub

    End Class


    ''' <summary>
    ''' Append-only list of border-crossing records with the same growth and indexing rules as the
    ''' other collections.
    ''' </summary>
    Public Class vuBorderCrossingRecordCollection
        Private m_items() As vuBorderCrossingRecord
        Private m_MaxItems As Integer

        Friend Sub New()
            Me.m_MaxItems = 0
        End Sub

        ReadOnly Property Count() As Integer
            Get
                Return Me.m_MaxItems
            End Get
        End Property

        Friend Sub Add(ByVal NewValue As vuBorderCrossingRecord)
            ReDim Preserve Me.m_items(Me.m_MaxItems)
            Me.m_items(Me.m_MaxItems) = NewValue
            Me.m_MaxItems += 1
        End Sub

        Default ReadOnly Property item(ByVal nInd As Integer) As vuBorderCrossingRecord
            Get
                Return Me.m_items(nInd)
            End Get
        End Property

        ''' <summary>
        ''' Parses each VuBorderCrossingRecord array with the G2V2 layout and keeps only records
        ''' whose read returns True.
        ''' </summary>
        Friend Sub DoReadG2V2(ByVal _Reader As BlockReaderStream)

            For Each _Bytes As Byte() In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuBorderCrossingRecord)

                Dim a As New vuBorderCrossingRecord

                If (a.DoReadG2V2(_Bytes) = True) Then
                    Me.Add(a)
                End If

            Next

        End Sub

    End Class

    ''' <summary>
    ''' One GNSS record with time, both slot cards, a GNSS place and the odometer. Its fields are
    ''' Private, so it is only filled through DoReadG2.
    ''' </summary>
    Public Class vuGNSSCDRecord
        Private m_Time As Date
        Private m_FullCardNumberAndGenerationDriverSlot As FullCardNumberAndGeneration
        Private m_FullCardNumberAndGenerationCodriverSlot As FullCardNumberAndGeneration
        Private m_GNSSPlaceRecord As GNSSPlaceRecord
        Private m_vehicleOdometerValue As UInteger

        Friend Sub New()
            Me.m_FullCardNumberAndGenerationDriverSlot = New FullCardNumberAndGeneration
            Me.m_FullCardNumberAndGenerationCodriverSlot = New FullCardNumberAndGeneration
            Me.m_GNSSPlaceRecord = New GNSSPlaceRecord
        End Sub

        ReadOnly Property Time() As Date
            Get
                Return Me.m_Time
            End Get
        End Property
        ReadOnly Property FullCardNumberAndGenerationDriverSlot() As FullCardNumberAndGeneration
            Get
                Return Me.m_FullCardNumberAndGenerationDriverSlot
            End Get
        End Property
        ReadOnly Property FullCardNumberAndGenerationCodriverSlot() As FullCardNumberAndGeneration
            Get
                Return Me.m_FullCardNumberAndGenerationCodriverSlot
            End Get
        End Property
        ReadOnly Property GNSSPlaceRecord() As GNSSPlaceRecord
            Get
                Return Me.m_GNSSPlaceRecord
            End Get
        End Property
        ''' <summary>
        ''' Exposed as Integer. The stored value comes from three bytes, at most 16,777,215, so CInt
        ''' cannot overflow.
        ''' </summary>
        ReadOnly Property vehicleOdometerValue() As Integer
            Get
                Return CInt(Me.m_vehicleOdometerValue)
            End Get
        End Property

        ''' <summary>
        ''' Layout: time 0–3, driver card 4–22, co-driver card 23–41, then a GNSS place from 42
        ''' whose length L depends on _Generation, then a three-byte odometer at 42+L. Only a GNSS
        ''' read failure returns False; the card parse results are ignored, so the record is kept
        ''' whatever those reads return.
        ''' </summary>
        Friend Function DoReadG2(ByVal _Bytes() As Byte, ByVal _Generation As eGenerationTacho) As Boolean

            Me.m_Time = BytesConvert.BytesToTimeReal(_Bytes, 0)
            Me.m_FullCardNumberAndGenerationDriverSlot.DoReadG2(BytesConvert.BytesToBytes(_Bytes, 4, 19))
            Me.m_FullCardNumberAndGenerationCodriverSlot.DoReadG2(BytesConvert.BytesToBytes(_Bytes, 23, 19))

            If (Me.m_GNSSPlaceRecord.DoReadAuth(BytesConvert.BytesToBytes(_Bytes, 42, GNSSPlaceRecord.GetLenRecordByAuth(_Generation, True)), _Generation, True) = False) Then
                Return False
            End If
            Me.m_vehicleOdometerValue = BytesConvert.BytesToUint24(_Bytes, 42 + GNSSPlaceRecord.GetLenRecordByAuth(_Generation, True))

            Return True

        End Function

    End Class

    ''' <summary>
    ''' Append-only list of GNSS records with the same growth and indexing rules as the other
    ''' collections.
    ''' </summary>
    Public Class vuGNSSCDRecordCollection
        Private m_items() As vuGNSSCDRecord
        Private m_MaxItems As Integer

        Friend Sub New()
            Me.m_MaxItems = 0
        End Sub

        ReadOnly Property Count() As Integer
            Get
                Return Me.m_MaxItems
            End Get
        End Property

        Friend Sub Add(ByVal NewValue As vuGNSSCDRecord)
            ReDim Preserve Me.m_items(Me.m_MaxItems)
            Me.m_items(Me.m_MaxItems) = NewValue
            Me.m_MaxItems += 1
        End Sub

        Default ReadOnly Property item(ByVal nInd As Integer) As vuGNSSCDRecord
            Get
                Return Me.m_items(nInd)
            End Get
        End Property

        ''' <summary>
        ''' Parses each VuGNSSCDRecord array with the caller's generation, which sets the GNSS place
        ''' length, and keeps only records whose read returns True.
        ''' </summary>
        Friend Sub DoReadG2(ByVal _Reader As BlockReaderStream, ByVal _Generation As eGenerationTacho)

            For Each _Bytes As Byte() In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuGNSSCDRecord)

                Dim a As New vuGNSSCDRecord

                If (a.DoReadG2(_Bytes, _Generation) = True) Then
                    Me.Add(a)
                End If

            Next

        End Sub

    End Class

End Namespace
