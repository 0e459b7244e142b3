' Decodes four kinds of G2 vehicle-unit records from byte arrays: inserted cards, ITS consent
' entries, power supply interruptions and externally coupled GNSS sensors. Each record class is
' built empty through a Friend constructor. A single DoRead call then fills it by cutting its
' input at fixed absolute offsets with BytesConvert, and read-only properties expose the values.
' Each collection class passes its FileVU record type to BaseCollection and overrides DoReadItem
' to turn one item's bytes into one record. Only the card collection checks whether its record was
' read successfully.
Option Strict On

Namespace FileTGD.Dictionary

    ''' <summary>
    ''' One card entry of 45 bytes: 19 bytes of card number and generation, 8 bytes of extended
    ''' serial number, 2 bytes of structure version and 16 bytes of card number.
    ''' </summary>
    Public Class VuCardRecord

        Private m_CardNumberAndGenerationInformation As New FullCardNumberAndGeneration
        Private m_CardExtendedSerialNumber As New ExtendedSerialNumber
        Private m_CardStructureVersion As String = String.Empty
        ''' <summary>
        ''' Stays UNDEFINED when the two structure-version bytes cannot be obtained as a 2-byte
        ''' array.
        ''' </summary>
        Private m_GenerationVersion As eGenerationTacho = eGenerationTacho.UNDEFINED
        Private m_CardNumber As New CardNumber

        Friend Sub New()

        End Sub


        ''' <summary>
        ''' Returns False as soon as the first or second sub-read fails, leaving the later fields at
        ''' their defaults; otherwise the result is that of the final card-number read.
        ''' </summary>
        Friend Function DoRead(vDatos() As Byte) As Boolean

            If Not m_CardNumberAndGenerationInformation.DoReadG2(BytesConvert.BytesToBytes(vDatos, 0, 19)) Then
                Return False
            End If

            If Not m_CardExtendedSerialNumber.DoRead(BytesConvert.BytesToBytes(vDatos, 19, 8)) Then
                Return False
            End If
            ' Bytes 27 and 28 are kept twice: as text here, and as raw bytes below to derive the
            ' generation.
            m_CardStructureVersion = BytesConvert.BytesToString(vDatos, 27, 2)

            Dim vBytes() As Byte = BytesConvert.BytesToBytes(vDatos, 27, 2)

            If vBytes IsNot Nothing AndAlso vBytes.Length = 2 Then

                ' A first byte of 1 means G2, refined to G2V2 when the second byte is also 1; any
                ' other first byte means G1. Example: {1,1} gives G2V2, {1,0} gives G2, {0,1}
                ' gives G1.
                If vBytes(0) = 1 Then
                    If vBytes(1) = 1 Then
                        m_GenerationVersion = eGenerationTacho.G2V2
                    Else
                        m_GenerationVersion = eGenerationTacho.G2
                    End If
                Else
                    m_GenerationVersion = eGenerationTacho.G1
                End If
            End If

            ' The card number occupies bytes 29..44 and is read with the 16-byte reader.
            Return m_CardNumber.DoRead16(BytesConvert.BytesToBytes(vDatos, 29, 16))

        End Function

        Public ReadOnly Property GenerationVersion As eGenerationTacho
            Get
                Return m_GenerationVersion
            End Get
        End Property

        Public ReadOnly Property CardExtendedSerialNumber() As ExtendedSerialNumber
            Get
                Return m_CardExtendedSerialNumber
            End Get
        End Property
        Public ReadOnly Property CardStructureVersion() As String
            Get
                Return m_CardStructureVersion
            End Get
        End Property
        Public ReadOnly Property CardNumber() As CardNumber
            Get
                Return m_CardNumber
            End Get
        End Property

    End Class
    Public Class VuCardCollection
        Inherits BaseCollection(Of VuCardRecord)

        Public Sub New()
            MyBase.New(FileVU.eRecordType.VuCardRecord)
        End Sub
        ''' <summary>
        ''' Returns Nothing when VuCardRecord.DoRead reports failure, so a partly filled record is
        ''' never handed back.
        ''' </summary>
        Friend Overrides Function DoReadItem(_Bytes() As Byte) As VuCardRecord
            Dim oVuCardRecord As New VuCardRecord

            If oVuCardRecord.DoRead(_Bytes) Then
                Return oVuCardRecord
            Else
                Return Nothing
            End If

        End Function


    End Class

    ''' <summary>
    ''' One 20-byte consent entry: a 19-byte card number and generation block followed by a single
    ''' consent flag byte.
    ''' </summary>
    Public Class VuITSConsentRecord

        Private m_CardNumberAndGeneration As New FullCardNumberAndGeneration
        Private m_Consent As Boolean = False

        Friend Sub New()

        End Sub

        Friend Sub DoRead(vDatos() As Byte)

            m_CardNumberAndGeneration.DoReadG2(BytesConvert.BytesToBytes(vDatos, 0, 19))
            ' Only the exact value 1 counts as consent; 0 and every other byte give False.
            m_Consent = (vDatos(19) = 1)

        End Sub

        Public ReadOnly Property CardNumberAndGeneration() As FullCardNumberAndGeneration
            Get
                Return m_CardNumberAndGeneration
            End Get
        End Property
        Public ReadOnly Property HasConsent() As Boolean
            Get
                Return m_Consent
            End Get
        End Property

    End Class
    Public Class VuITSConsentCollection
        Inherits BaseCollection(Of VuITSConsentRecord)

        Public Sub New()
            MyBase.New(FileVU.eRecordType.ITS_Consent_record_G2)
        End Sub
        ''' <summary>
        ''' The record is returned whatever its fields hold, because VuITSConsentRecord.DoRead
        ''' reports no result.
        ''' </summary>
        Friend Overrides Function DoReadItem(_Bytes() As Byte) As VuITSConsentRecord
            Dim oVuITSConsentRecord As New VuITSConsentRecord

            oVuITSConsentRecord.DoRead(_Bytes)

            Return oVuITSConsentRecord


        End Function

    End Class

    ''' <summary>
    ''' One 87-byte interruption event: type and purpose bytes, begin and end times of 4 bytes each,
    ''' four 19-byte card blocks, and a count of similar events in the last byte.
    ''' </summary>
    Public Class VuPowerSupplyInterruptionRecord


        Private m_EventType As Byte = 0
        Private m_EventRecordPurporse As Byte = 0
        Private m_EventBeginTime As Date
        Private m_EventEndTime As Date
        Private m_DriverAndGenerationSlotBegin As New FullCardNumberAndGeneration
        Private m_CoDriverAndGenerationSlotBegin As New FullCardNumberAndGeneration
        Private m_DriverAndGenerationSlotEnd As New FullCardNumberAndGeneration
        Private m_CoDriverAndGenerationSlotEnd As New FullCardNumberAndGeneration
        Private m_SimilarEventsNumber As Byte
        Friend Sub New()

        End Sub

        Friend Sub DoRead(vDatos() As Byte)

            m_EventType = vDatos(0)
            m_EventRecordPurporse = vDatos(1)
            ' The times sit at 2..5 and 6..9, so the card blocks start at 10 and follow every 19
            ' bytes: 10, 29, 48, 67.
            m_EventBeginTime = BytesConvert.BytesToTimeReal(vDatos, 2)
            m_EventEndTime = BytesConvert.BytesToTimeReal(vDatos, 6)
            ' In the byte layout the begin blocks come before the end blocks: driver
            ' begin, co-driver begin, driver end, co-driver end. This is the order the fields
            ' are declared in.
            m_DriverAndGenerationSlotBegin.DoReadG2(BytesConvert.BytesToBytes(vDatos, 10, 19))
            ' The four blocks are read independently, so reading driver end before co-driver begin
            ' does not change the result; only the offsets tie each field to its place.
            m_DriverAndGenerationSlotEnd.DoReadG2(BytesConvert.BytesToBytes(vDatos, 48, 19))
            m_CoDriverAndGenerationSlotBegin.DoReadG2(BytesConvert.BytesToBytes(vDatos, 29, 19))
            m_CoDriverAndGenerationSlotEnd.DoReadG2(BytesConvert.BytesToBytes(vDatos, 67, 19))
            ' Byte 86 is the highest index read, so the input must hold at least 87 bytes.
            m_SimilarEventsNumber = vDatos(86)

        End Sub

        Public ReadOnly Property EventType() As Byte
            Get
                Return m_EventType
            End Get
        End Property

        ''' <summary>
        ''' The text comes from Common.getEventDescription for the raw event type byte.
        ''' </summary>
        Public ReadOnly Property TypeDescription As String
            Get
                Return Common.getEventDescription(m_EventType)
            End Get
        End Property

        Public ReadOnly Property EventRecordPurporse() As Byte
            Get
                Return m_EventRecordPurporse
            End Get
        End Property
        Public ReadOnly Property EventBeginTime() As Date
            Get
                Return m_EventBeginTime
            End Get
        End Property
        Public ReadOnly Property EventEndTime() As Date
            Get
                Return m_EventEndTime
            End Get
        End Property
        Public ReadOnly Property DriverAndGenerationSlotBegin() As FullCardNumberAndGeneration
            Get
                Return m_DriverAndGenerationSlotBegin
            End Get
        End Property
        Public ReadOnly Property CoDriverAndGenerationSlotBegin() As FullCardNumberAndGeneration
            Get
                Return m_CoDriverAndGenerationSlotBegin
            End Get
        End Property
        Public ReadOnly Property DriverAndGenerationSlotEnd() As FullCardNumberAndGeneration
            Get
                Return m_DriverAndGenerationSlotEnd
            End Get
        End Property
        Public ReadOnly Property CoDriverAndGenerationSlotEnd() As FullCardNumberAndGeneration
            Get
                Return m_CoDriverAndGenerationSlotEnd
            End Get
        End Property
        Public ReadOnly Property SimilarEventsNumber() As Byte
            Get
                Return m_SimilarEventsNumber
            End Get
        End Property


    End Class
    Public Class VuPowerSupplyInterruptionCollection
        Inherits BaseCollection(Of VuPowerSupplyInterruptionRecord)

        Public Sub New()
            MyBase.New(FileVU.eRecordType.PowerSupplyInterruptionRecordG2)
        End Sub
        Friend Overrides Function DoReadItem(_Bytes() As Byte) As VuPowerSupplyInterruptionRecord
            Dim oVuPowerSupplyInterruptionRecord As New VuPowerSupplyInterruptionRecord

            oVuPowerSupplyInterruptionRecord.DoRead(_Bytes)

            Return oVuPowerSupplyInterruptionRecord


        End Function

    End Class


    Public Class SensorExternalGNSSCoupledRecordCollection
        Inherits BaseCollection(Of SensorExternalGNSSCoupledRecord)

        Public Sub New()
            MyBase.New(FileVU.eRecordType.SensorExternalGNSSCoupledRecordG2)
        End Sub
        ''' <summary>
        ''' Returns the record once its DoRead has run, with no success check, unlike
        ''' VuCardCollection.
        ''' </summary>
        Friend Overrides Function DoReadItem(_Bytes() As Byte) As SensorExternalGNSSCoupledRecord
            Dim oSensorExternalGNSSCoupledRecord As New SensorExternalGNSSCoupledRecord

            oSensorExternalGNSSCoupledRecord.DoRead(_Bytes)

            Return oSensorExternalGNSSCoupledRecord


        End Function

    End Class

End Namespace
