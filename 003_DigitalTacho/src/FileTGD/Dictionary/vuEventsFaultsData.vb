' Decodes the events and faults section of a vehicle unit download into typed records and groups
' them in vuEventsFaultsData. For first-generation data, DoReadAddG1 walks the stream itself: for
' each section it reads a count byte, then that many fixed-length records, in a set order. For
' second-generation data, DoReadAddG2 lets each collection read its own record blocks through the
' DoReadG2 it inherits from BaseCollection, and each DoReadItem override here decodes one block.
' G2 card fields are parsed into a FullCardNumberAndGeneration, whose FullCardNumber then replaces
' the plain card field, so both properties share one object.
Namespace FileTGD.Dictionary

    Public Class vuEventRecord
        ''' <summary>
        ''' Applies only to the G1 layout. DoReadG2 reads a longer record, up to byte 90.
        ''' </summary>
        Friend Const LenRecord As Integer = 83 '1 + 1 + 2⋅4 + 4 ⋅ 18 + 1
        Private m_Type As Byte = 0
        Private m_RecordPurpose As Byte = 0
        Private m_BeginTime As Date = Constants.DateNull
        Private m_EndTime As Date = Constants.DateNull
        Private m_DriverSlotBegin As New FullCardNumber
        Private m_CoDriverSlotBegin As New FullCardNumber
        Private m_DriverSlotEnd As New FullCardNumber
        Private m_CoDriverSlotEnd As New FullCardNumber
        Private m_SimilarEventsNumber As Byte = 0

        ''' <summary>
        ''' Used only by DoReadG2. After a G2 read, each matching plain slot field is replaced by
        ''' the wrapper's FullCardNumber.
        ''' </summary>
        Private m_DriverAndGenerationSlotBegin As FullCardNumberAndGeneration = New FullCardNumberAndGeneration
        Private m_CoDriverAndGenerationSlotBegin As FullCardNumberAndGeneration = New FullCardNumberAndGeneration
        Private m_DriverAndGenerationSlotEnd As FullCardNumberAndGeneration = New FullCardNumberAndGeneration
        Private m_CoDriverAndGenerationSlotEnd As FullCardNumberAndGeneration = New FullCardNumberAndGeneration
        ''' <summary>
        ''' The manufacturer code and error code are set only by DoReadG2, so for G1 records they
        ''' stay 0 and empty.
        ''' </summary>
        Private m_ManufacturerCode As Byte = 0
        Private m_ManufacturerSpecificErrorCode As String = String.Empty


        Public Overrides Function ToString() As String
            Dim Result As String = ""
            ' Only the begin slots are printed; end slots and similar-event count are left out.
            Result = String.Format("Type: {0} Time: {1}-{2}, SlotD:{3}, SlotCD:{4}", m_Type, m_BeginTime, m_EndTime, m_DriverSlotBegin.ToString, m_CoDriverSlotBegin.ToString)
            Return Result
        End Function

        Public ReadOnly Property Type() As Byte
            Get
                Return m_Type
            End Get
        End Property

        Public ReadOnly Property TypeDescription() As String
            Get
                ' The text comes from Common.getEventDescription keyed on the raw type byte, so it
                ' follows whatever that lookup does for unknown codes.
                Return Common.getEventDescription(m_Type)
            End Get
        End Property

        Public ReadOnly Property RecordPurpose() As Byte
            Get
                Return m_RecordPurpose
            End Get
        End Property

        Public ReadOnly Property BeginTime() As Date
            Get
                Return m_BeginTime
            End Get
        End Property

        Public ReadOnly Property EndTime() As Date
            Get
                Return m_EndTime
            End Get
        End Property

        Public ReadOnly Property DriverSlotBegin() As FullCardNumber
            Get
                Return m_DriverSlotBegin
            End Get
        End Property

        Public ReadOnly Property CoDriverSlotBegin() As FullCardNumber
            Get
                Return m_CoDriverSlotBegin
            End Get
        End Property

        Public ReadOnly Property DriverSlotEnd() As FullCardNumber
            Get
                Return m_DriverSlotEnd
            End Get
        End Property

        Public ReadOnly Property CoDriverSlotEnd() As FullCardNumber
            Get
                Return m_CoDriverSlotEnd
            End Get
        End Property

        Public ReadOnly Property DriverAndGenerationSlotBegin As FullCardNumberAndGeneration
            Get
                Return m_DriverAndGenerationSlotBegin
            End Get
        End Property


        Public ReadOnly Property CoDriverAndGenerationSlotBegin As FullCardNumberAndGeneration
            Get
                Return m_CoDriverAndGenerationSlotBegin
            End Get
        End Property

        Public ReadOnly Property DriverAndGenerationSlotEnd As FullCardNumberAndGeneration
            Get
                Return m_DriverAndGenerationSlotEnd
            End Get
        End Property

        Public ReadOnly Property CoDriverAndGenerationSlotEnd As FullCardNumberAndGeneration
            Get
                Return m_CoDriverAndGenerationSlotEnd
            End Get
        End Property

        Public ReadOnly Property SimilarEventsNumber() As Byte
            Get
                Return m_SimilarEventsNumber
            End Get
        End Property

        Public ReadOnly Property ManufacturerCode As Byte
            Get
                Return m_ManufacturerCode
            End Get
        End Property

        Public ReadOnly Property ManufacturerSpecificErrorCode As String
            Get
                Return m_ManufacturerSpecificErrorCode
            End Get
        End Property

        Friend Sub New()
        End Sub

        ''' <summary>
        ''' G1 layout: four 18-byte card numbers at offsets 10, 28, 46 and 64, with the
        ''' similar-events count at 82. An array that is not exactly 83 bytes throws before any
        ''' field is changed.
        ''' </summary>
        Friend Sub DoReadG1(ByVal vDatos() As Byte)
            If vDatos.Length <> LenRecord Then Throw New Exception("'vuEventRecord' " & My.Resources.Errors.TamañoIncorrecto)
            m_Type = vDatos(0)
            m_RecordPurpose = vDatos(1)
            m_BeginTime = BytesConvert.BytesToTimeReal(vDatos, 2)
            m_EndTime = BytesConvert.BytesToTimeReal(vDatos, 6)
            m_DriverSlotBegin.DoRead18(BytesConvert.BytesToBytes(vDatos, 10, 18))
            m_CoDriverSlotBegin.DoRead18(BytesConvert.BytesToBytes(vDatos, 28, 18))
            m_DriverSlotEnd.DoRead18(BytesConvert.BytesToBytes(vDatos, 46, 18))
            m_CoDriverSlotEnd.DoRead18(BytesConvert.BytesToBytes(vDatos, 64, 18))
            m_SimilarEventsNumber = vDatos(82)
        End Sub

        ''' <summary>
        ''' Each card field widens to 19 bytes, which shifts the offsets to 10, 29, 48 and 67
        ''' (10+19=29, and so on). The count moves to 86, the manufacturer code to 87 and a 3-byte
        ''' error code to 88–90, so at least 91 bytes are required.
        ''' </summary>
        Friend Sub DoReadG2(ByVal vDatos() As Byte)
            m_Type = vDatos(0)
            m_RecordPurpose = vDatos(1)
            m_BeginTime = BytesConvert.BytesToTimeReal(vDatos, 2)
            m_EndTime = BytesConvert.BytesToTimeReal(vDatos, 6)

            m_DriverAndGenerationSlotBegin.DoReadG2(BytesConvert.BytesToBytes(vDatos, 10, 19))
            ' Replaces the FullCardNumber created at construction with the wrapper's, so
            ' DriverSlotBegin reflects the G2 bytes.
            m_DriverSlotBegin = m_DriverAndGenerationSlotBegin.FullCardNumber
            m_CoDriverAndGenerationSlotBegin.DoReadG2(BytesConvert.BytesToBytes(vDatos, 29, 19))
            m_CoDriverSlotBegin = m_CoDriverAndGenerationSlotBegin.FullCardNumber

            m_DriverAndGenerationSlotEnd.DoReadG2(BytesConvert.BytesToBytes(vDatos, 48, 19))
            m_DriverSlotEnd = m_DriverAndGenerationSlotEnd.FullCardNumber
            m_CoDriverAndGenerationSlotEnd.DoReadG2(BytesConvert.BytesToBytes(vDatos, 67, 19))
            m_CoDriverSlotEnd = m_CoDriverAndGenerationSlotEnd.FullCardNumber

            m_SimilarEventsNumber = vDatos(86)
            m_ManufacturerCode = vDatos(87)
            m_ManufacturerSpecificErrorCode = BytesConvert.BytesToString(vDatos, 88, 3)
        End Sub

    End Class


    Public Class vuEventRecordCollection
        Inherits BaseCollection(Of vuEventRecord)
        Friend Sub New()
            MyBase.New(FileVU.eRecordType.vuEvent)
        End Sub

        ''' <summary>
        ''' Items in this collection are always decoded with the G2 layout; G1 events are added
        ''' directly by DoReadAddG1 instead.
        ''' </summary>
        Friend Overrides Function DoReadItem(ByVal _Bytes() As Byte) As vuEventRecord
            Dim _item As vuEventRecord = New vuEventRecord
            _item.DoReadG2(_Bytes)
            Return _item
        End Function

    End Class


    Public Class vuOverSpeedingControl
        ''' <summary>
        ''' The 9 bytes are laid out as follows: last control time at 0, first control time at 4,
        ''' and a one-byte count at 8.
        ''' </summary>
        Friend Const LenRecord As Integer = 9

        Private m_LastOverspeedControlTime As Date = Constants.DateNull
        Private m_FirstOverspeedControlTime As Date = Constants.DateNull
        Private m_NumberOfOverspeedSince As Byte = 0

        Public Overrides Function ToString() As String
            Dim Result As String
            Result = String.Format("OverspeedControlTime: First:{0}-Last:{1}, Nº:{2}", m_FirstOverspeedControlTime, m_LastOverspeedControlTime, m_NumberOfOverspeedSince)
            Return Result
        End Function


        Public ReadOnly Property LastOverspeedControlTime() As Date
            Get
                Return m_LastOverspeedControlTime
            End Get
        End Property


        Public ReadOnly Property FirstOverspeedControlTime() As Date
            Get
                Return m_FirstOverspeedControlTime
            End Get
        End Property

        Public ReadOnly Property NumberOfOverspeedSince() As Byte
            Get
                Return m_NumberOfOverspeedSince
            End Get
        End Property

        Friend Sub New()
        End Sub

        ''' <summary>
        ''' Any length other than 9 throws, and the stored order puts the last time before the first
        ''' time.
        ''' </summary>
        Friend Sub DoRead(ByVal vDatos() As Byte)
            If vDatos.Length <> LenRecord Then Throw New Exception("'vuOverSpeedingControl' " & My.Resources.Errors.TamañoIncorrecto)
            m_LastOverspeedControlTime = BytesConvert.BytesToTimeReal(vDatos, 0)
            m_FirstOverspeedControlTime = BytesConvert.BytesToTimeReal(vDatos, 4)
            m_NumberOfOverspeedSince = vDatos(8)
        End Sub

        ''' <summary>
        ''' Produces one vuOverSpeedingControl per VuOverSpeedingControlData block. Each block must
        ''' be exactly 9 bytes, or DoRead throws.
        ''' </summary>
        Friend Shared Function DoReadG2(ByVal _Reader As BlockReaderStream) As List(Of vuOverSpeedingControl)
            Dim _result As List(Of vuOverSpeedingControl) = New List(Of vuOverSpeedingControl)
            Dim _item As vuOverSpeedingControl
            For Each vDatosBloque As Byte() In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuOverSpeedingControlData)
                _item = New vuOverSpeedingControl
                _item.DoRead(vDatosBloque)
                _result.Add(_item)
            Next
            Return _result
        End Function

    End Class


    Public Class vuOverSpeedingEventRecord
        ''' <summary>
        ''' G1 size: 12 header bytes, an 18-byte card number at 12–29 and the similar-events count
        ''' at 30.
        ''' </summary>
        Friend Const LenRecord As Integer = 31
        Private m_Type As Byte = 0
        Private m_RecordPurpose As Byte = 0
        Private m_BeginTime As Date = Constants.DateNull
        Private m_EndTime As Date = Constants.DateNull
        Private m_MaxSpeedValue As Byte = 0
        Private m_AverageSpeedValue As Byte = 0
        Private m_DriverSlotBegin As New FullCardNumber
        Private m_SimilarEventsNumber As Byte = 0

        Private m_DriverAndGenerationSlotBegin As FullCardNumberAndGeneration = New FullCardNumberAndGeneration

        Public Overrides Function ToString() As String
            Dim Result As String
            Result = String.Format("Time: {0}-{1}, MaxSpeed:{2}, AverageSpeed:{3}, Driver:{4}", m_BeginTime, m_EndTime, m_MaxSpeedValue, m_AverageSpeedValue, m_DriverSlotBegin.CardNumber.ToString)
            Return Result
        End Function

        Public ReadOnly Property Type() As Byte
            Get
                Return m_Type
            End Get
        End Property

        Public ReadOnly Property RecordPurpose() As Byte
            Get
                Return m_RecordPurpose
            End Get
        End Property

        Public ReadOnly Property BeginTime() As Date
            Get
                Return m_BeginTime
            End Get
        End Property

        Public ReadOnly Property EndTime() As Date
            Get
                Return m_EndTime
            End Get
        End Property

        Public ReadOnly Property MaxSpeedValue() As Byte
            Get
                Return m_MaxSpeedValue
            End Get
        End Property

        Public ReadOnly Property AverageSpeedValue() As Byte
            Get
                Return m_AverageSpeedValue
            End Get
        End Property

        Public ReadOnly Property DriverSlotBegin() As FullCardNumber
            Get
                Return m_DriverSlotBegin
            End Get
        End Property

        Public ReadOnly Property DriverAndGenerationSlotBegin() As FullCardNumberAndGeneration
            Get
                Return m_DriverAndGenerationSlotBegin
            End Get
        End Property

        Public ReadOnly Property SimilarEventsNumber() As Byte
            Get
                Return m_SimilarEventsNumber
            End Get
        End Property

        Friend Sub New()
        End Sub

        Friend Sub DoRead(ByVal vDatos() As Byte, ByVal _Generation As eGenerationTacho)
            ' The length is checked only for G1. G2 input is not compared with LenRecord.
            If _Generation = eGenerationTacho.G1 AndAlso vDatos.Length <> LenRecord Then Throw New Exception("'vuOverSpeedingEventRecord'" & My.Resources.Errors.TamañoIncorrecto)
            m_Type = vDatos(0)
            m_RecordPurpose = vDatos(1)
            m_BeginTime = BytesConvert.BytesToTimeReal(vDatos, 2)
            m_EndTime = BytesConvert.BytesToTimeReal(vDatos, 6)
            m_MaxSpeedValue = vDatos(10)
            m_AverageSpeedValue = vDatos(11)
            If _Generation = eGenerationTacho.G1 Then
                m_DriverSlotBegin.DoRead18(BytesConvert.BytesToBytes(vDatos, 12, 18))
                m_SimilarEventsNumber = vDatos(30)
            Else
                m_DriverAndGenerationSlotBegin.DoReadG2(BytesConvert.BytesToBytes(vDatos, 12, 19))
                m_DriverSlotBegin = m_DriverAndGenerationSlotBegin.FullCardNumber
                ' In G2 the 19-byte card field spans 12–30, so the count sits at index 31, which
                ' equals LenRecord. The G2 record therefore needs at least 32 bytes.
                m_SimilarEventsNumber = vDatos(LenRecord)
            End If
        End Sub
    End Class


    Public Class vuOverSpeedingEventRecordCollection
        Inherits BaseCollection(Of vuOverSpeedingEventRecord)

        Friend Sub New()
            MyBase.New(FileVU.eRecordType.VuOverSpeedingEventData)
        End Sub

        Friend Overrides Function DoReadItem(ByVal _Bytes() As Byte) As vuOverSpeedingEventRecord
            Dim _item As vuOverSpeedingEventRecord = New vuOverSpeedingEventRecord
            ' Every block in this collection is treated as G2.
            _item.DoRead(_Bytes, eGenerationTacho.G2)
            Return _item
        End Function
    End Class


    Public Class vuTimeAdjustmentGNSSRecord
        Friend Const LenRecord As Integer = 4
        Private m_OldTime As Date = Constants.DateNull
        Private m_NewTime As Date = Constants.DateNull

        Public Overrides Function ToString() As String
            Dim Result As String
            Result = String.Format("OldTime: {0}, NewTime:{1}", m_OldTime, m_NewTime)
            Return Result
        End Function

        Public ReadOnly Property OldTime() As Date
            Get
                Return m_OldTime
            End Get
        End Property

        Public ReadOnly Property NewTime() As Date
            Get
                Return m_NewTime
            End Get
        End Property

        Friend Sub New()
        End Sub

        ''' <summary>
        ''' Two 4-byte times are read at offsets 0 and 4 whatever the generation, so the array must
        ''' hold at least 8 bytes.
        ''' </summary>
        Friend Sub DoRead(ByVal vDatos() As Byte, ByVal _Generation As eGenerationTacho)
            m_OldTime = BytesConvert.BytesToTimeReal(vDatos, 0)
            m_NewTime = BytesConvert.BytesToTimeReal(vDatos, 4)
        End Sub

    End Class

    Public Class vuTimeAdjustmentGNSSRecordCollection
        Inherits BaseCollection(Of vuTimeAdjustmentGNSSRecord)

        Friend Sub New()
            MyBase.New(FileVU.eRecordType.vuTimeAdjustmentGNSS)
        End Sub
        Friend Overrides Function DoReadItem(ByVal _Bytes() As Byte) As vuTimeAdjustmentGNSSRecord
            Dim _item As vuTimeAdjustmentGNSSRecord = New vuTimeAdjustmentGNSSRecord
            _item.DoRead(_Bytes, eGenerationTacho.G2)
            Return _item
        End Function
    End Class

    Public Class vuTimeAdjustmentRecord
        ''' <summary>
        ''' 98 bytes = two 4-byte times + a 36-byte name + a 36-byte address + an 18-byte card
        ''' number. This size is checked only on the G1 path.
        ''' </summary>
        Friend Const LenRecord As Integer = 98
        Private m_OldTime As Date = Constants.DateNull
        Private m_NewTime As Date = Constants.DateNull
        Private m_workshopName As String = String.Empty
        Private m_workshopAddress As String = String.Empty
        Private m_workshopCardNumber As New FullCardNumber

        Private m_workshopCardNumberAndGeneration As New FullCardNumberAndGeneration
        ''' <summary>
        ''' The code page fields are filled only by the G2 branch of DoRead; for G1 records they
        ''' stay UNDEFINED.
        ''' </summary>
        Private m_workshopNameCodePage As eCodePage = eCodePage.UNDEFINED
        Private m_workshopAddressCodePage As eCodePage = eCodePage.UNDEFINED


        Public Overrides Function ToString() As String
            Dim Result As String
            Result = String.Format("OldTime: {0}, NewTime:{1}, workshopName:{2}", m_OldTime, m_NewTime, m_workshopName)
            Return Result
        End Function

        Public ReadOnly Property OldTime() As Date
            Get
                Return m_OldTime
            End Get
        End Property

        Public ReadOnly Property NewTime() As Date
            Get
                Return m_NewTime
            End Get
        End Property

        Public ReadOnly Property workshopName() As String
            Get
                Return m_workshopName
            End Get
        End Property

        Public ReadOnly Property workshopAddress() As String
            Get
                Return m_workshopAddress
            End Get
        End Property

        Public ReadOnly Property workshopCardNumber() As FullCardNumber
            Get
                Return m_workshopCardNumber
            End Get
        End Property

        Friend Sub New()
        End Sub

        Friend Sub DoRead(ByVal vDatos() As Byte, ByVal _Generation As eGenerationTacho)
            If _Generation = eGenerationTacho.G1 Then
                If vDatos.Length <> LenRecord Then Throw New Exception("'vuTimeAdjustmentRecord'  " & My.Resources.Errors.TamañoIncorrecto)
                m_OldTime = BytesConvert.BytesToTimeReal(vDatos, 0)
                m_NewTime = BytesConvert.BytesToTimeReal(vDatos, 4)
                m_workshopName = BytesConvert.BytesToStringISO8859(vDatos, 8, 36)
                m_workshopAddress = BytesConvert.BytesToStringISO8859(vDatos, 44, 36)
                m_workshopCardNumber.DoRead18(BytesConvert.BytesToBytes(vDatos, 80, 18))
            Else
                m_OldTime = BytesConvert.BytesToTimeReal(vDatos, 0)
                m_NewTime = BytesConvert.BytesToTimeReal(vDatos, 4)

                ' G2 puts one code page byte before both name and address, leaving 35 text bytes
                ' each (9–43 and 45–79). The card field grows to 19 bytes at 80–98, so a G2 record
                ' needs 99 bytes.
                m_workshopNameCodePage = CType(vDatos(8), eCodePage)
                m_workshopName = BytesConvert.BytesToStringISO8859(vDatos, 9, 35)
                m_workshopAddressCodePage = CType(vDatos(44), eCodePage)
                m_workshopAddress = BytesConvert.BytesToStringISO8859(vDatos, 45, 35)
                m_workshopCardNumberAndGeneration.DoReadG2(BytesConvert.BytesToBytes(vDatos, 80, 19))
                m_workshopCardNumber = m_workshopCardNumberAndGeneration.FullCardNumber

            End If
        End Sub

    End Class

    Public Class vuTimeAdjustmentRecordCollection
        Inherits BaseCollection(Of vuTimeAdjustmentRecord)
        Friend Sub New()
            MyBase.New(FileVU.eRecordType.vuTimeAdjustment)
        End Sub

        Friend Overrides Function DoReadItem(ByVal _Bytes() As Byte) As vuTimeAdjustmentRecord
            Dim _item As vuTimeAdjustmentRecord = New vuTimeAdjustmentRecord
            _item.DoRead(_Bytes, eGenerationTacho.G2)
            ' Time adjustments read through the collection always use the G2 layout.
            Return _item
        End Function
    End Class

    Public Class vuEventsFaultsData

        ''' <summary>
        ''' The collections are created once and appended to by each DoReadAdd call, so reading
        ''' twice accumulates records. The single overspeed control, by contrast, is replaced on
        ''' each read.
        ''' </summary>
        Private m_vuFaultRecordCollection As vuFaultRecordCollection = New vuFaultRecordCollection
        Private m_vuEventRecordCollection As vuEventRecordCollection = New vuEventRecordCollection
        Private m_vuOverSpeedingControl As vuOverSpeedingControl = New vuOverSpeedingControl
        Private m_vuOverSpeedingEventRecordCollection As vuOverSpeedingEventRecordCollection = New vuOverSpeedingEventRecordCollection
        Private m_vuTimeAdjustmentRecordCollection As vuTimeAdjustmentRecordCollection = New vuTimeAdjustmentRecordCollection
        Private m_vuTimeAdjustmentGNSSRecordCollectionG2 As New vuTimeAdjustmentGNSSRecordCollection

        ''' <summary>
        ''' Holds every G2 overspeed control block. The vuOverSpeedingControl property exposes one
        ''' of them, chosen by FileVU.GetLastItem.
        ''' </summary>
        Private m_vuOverSpeedingControlG2 As New List(Of vuOverSpeedingControl)


        Public ReadOnly Property vuFaultsData() As vuFaultRecordCollection
            Get
                Return m_vuFaultRecordCollection
            End Get
        End Property

        Public ReadOnly Property vuEventsData() As vuEventRecordCollection
            Get
                Return m_vuEventRecordCollection
            End Get
        End Property

        Public ReadOnly Property vuOverSpeedingControl() As vuOverSpeedingControl
            Get
                Return m_vuOverSpeedingControl
            End Get
        End Property
        Public ReadOnly Property vuOverSpeedingEventsData() As vuOverSpeedingEventRecordCollection
            Get
                Return m_vuOverSpeedingEventRecordCollection
            End Get
        End Property

        Public ReadOnly Property vuTimeAdjustmentsData() As vuTimeAdjustmentRecordCollection
            Get
                Return m_vuTimeAdjustmentRecordCollection
            End Get
        End Property


        Public ReadOnly Property vuTimeAdjustmentGNSSRecordCollectionG2() As vuTimeAdjustmentGNSSRecordCollection
            Get
                Return m_vuTimeAdjustmentGNSSRecordCollectionG2
            End Get
        End Property

        ''' <summary>
        ''' Sections must be read in this order, because each read advances the shared reader:
        ''' faults, events, overspeed control, overspeed events, time adjustments.
        ''' </summary>
        Friend Function DoReadAddG1(ByVal oReader As BlockReaderStream) As Boolean

            Dim CantLeer, i As Integer


            ' Each section starts with a one-byte count, so a section holds 0–255 records, each
            ' read as a fixed-size slice.
            CantLeer = oReader.ReadByte
            For i = 0 To CantLeer - 1
                Dim oItem As vuFaultRecord
                oItem = New vuFaultRecord
                ' G1 fault records are taken as 82-byte slices.
                oItem.DoReadG1(oReader.ReadBytes(82))
                Me.m_vuFaultRecordCollection.Add(oItem)
            Next

            CantLeer = oReader.ReadByte
            For i = 0 To CantLeer - 1
                Dim OEvent As vuEventRecord
                OEvent = New vuEventRecord
                OEvent.DoReadG1(oReader.ReadBytes(vuEventRecord.LenRecord))
                Me.m_vuEventRecordCollection.Add(OEvent)
            Next

            ' This section has no count byte; exactly one 9-byte control record sits between the
            ' events and the overspeed events.
            m_vuOverSpeedingControl = New vuOverSpeedingControl
            m_vuOverSpeedingControl.DoRead(oReader.ReadBytes(vuOverSpeedingControl.LenRecord))

            CantLeer = oReader.ReadByte
            For i = 0 To CantLeer - 1
                Dim OEvent As vuOverSpeedingEventRecord
                OEvent = New vuOverSpeedingEventRecord
                ' LenRecord is 31 bytes here, which matches the G1 length check inside DoRead.
                OEvent.DoRead(oReader.ReadBytes(vuOverSpeedingEventRecord.LenRecord), eGenerationTacho.G1)
                Me.m_vuOverSpeedingEventRecordCollection.Add(OEvent)
            Next

            CantLeer = oReader.ReadByte
            For i = 0 To CantLeer - 1
                Dim oItem As vuTimeAdjustmentRecord
                oItem = New vuTimeAdjustmentRecord
                ' Each G1 time adjustment is a 98-byte slice. A shorter slice from the end of the
                ' stream fails the size check in DoRead.
                oItem.DoRead(oReader.ReadBytes(vuTimeAdjustmentRecord.LenRecord), eGenerationTacho.G1)
                Me.m_vuTimeAdjustmentRecordCollection.Add(oItem)
            Next

            ' Returns True whenever the loop finishes. A record slice of the wrong length surfaces
            ' as an exception from the record readers, not as False.
            Return True
        End Function


        ''' <summary>
        ''' G2 order: faults, events, overspeed controls, overspeed events, time adjustments. Each
        ''' reader consumes its own blocks from the same stream, so this order must match the data.
        ''' </summary>
        Friend Function DoReadAddG2(ByVal oReader As BlockReaderStream) As Boolean
            m_vuFaultRecordCollection.DoReadG2(oReader)
            m_vuEventRecordCollection.DoReadG2(oReader)
            m_vuOverSpeedingControlG2 = vuOverSpeedingControl.DoReadG2(oReader)
            ' The single control property is taken from the G2 list through FileVU.GetLastItem, so
            ' callers can use the same accessor for both generations.
            m_vuOverSpeedingControl = FileVU.GetLastItem(m_vuOverSpeedingControlG2)
            m_vuOverSpeedingEventRecordCollection.DoReadG2(oReader)
            m_vuTimeAdjustmentRecordCollection.DoReadG2(oReader)
            Return True
        End Function

        ''' <summary>
        ''' Any generation other than G1 takes the G2 path.
        ''' </summary>
        Friend Function DoReadAdd(ByVal oReader As BlockReaderStream, ByVal _Generation As eGenerationTacho) As Boolean
            If _Generation = eGenerationTacho.G1 Then
                Return DoReadAddG1(oReader)
            Else
                Return DoReadAddG2(oReader)
            End If
        End Function

        Friend Sub New()

        End Sub
    End Class
End Namespace
