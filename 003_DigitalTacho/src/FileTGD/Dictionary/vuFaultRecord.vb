' Decodes vehicle-unit fault records from fixed byte layouts into vuFaultRecord objects and
' gathers them through vuFaultRecordCollection. DoReadG1 takes the 82-byte first-generation layout
' with four plain card numbers. DoReadG2 takes the second-generation layout, which has four
' card-number-and-generation fields plus manufacturer data. It also fills each plain slot field
' from the matching generation-aware field, so the plain slot properties return card numbers for
' both generations. The collection's item reader always uses the G2 layout.
Imports Ixtavex.Common

Namespace FileTGD.Dictionary

Public Class vuFaultRecord

    ''' <summary>
    ''' Size of a G1 record: the type and purpose bytes, two 4-byte times from offset 2, then four
    ''' 18-byte card numbers at offsets 10, 28, 46 and 64, ending at 82.
    ''' </summary>
    Friend Const LenRecord As Integer = 82
    Private m_Type As Byte = 0
    Private m_RecordPurpose As Byte = 0
    Private m_BeginTime As DateTime = Constants.DateNull
    Private m_EndTime As DateTime = Constants.DateNull
    Private m_DriverSlotBegin As FullCardNumber = New FullCardNumber
    Private m_CoDriverSlotBegin As FullCardNumber = New FullCardNumber
    Private m_DriverSlotEnd As FullCardNumber = New FullCardNumber
    Private m_CoDriverSlotEnd As FullCardNumber = New FullCardNumber

    ''' <summary>
    ''' Filled only by DoReadG2; after a G1 read these stay as newly constructed objects.
    ''' </summary>
    Private m_DriverAndGenerationSlotBegin As FullCardNumberAndGeneration = New FullCardNumberAndGeneration
    Private m_CoDriverAndGenerationSlotBegin As FullCardNumberAndGeneration = New FullCardNumberAndGeneration
    Private m_DriverAndGenerationSlotEnd As FullCardNumberAndGeneration = New FullCardNumberAndGeneration
    Private m_CoDriverAndGenerationSlotEnd As FullCardNumberAndGeneration = New FullCardNumberAndGeneration
    Private m_ManufacturerCode As Byte = 0
    Private m_ManufacturerSpecificErrorCode As String = String.Empty

    ''' <summary>
    ''' The summary shows only the begin-time driver and co-driver cards, not the end cards.
    ''' </summary>
    Public Overrides Function toString() As String
        Dim strResult As String
        strResult = String.Format("Type: {0} Time: {1}-{2}, SlotD:{3}, SlotCD:{4}", m_Type, m_BeginTime, m_EndTime, m_DriverSlotBegin.toString, m_CoDriverSlotBegin.toString)

        Return strResult
    End Function

    Public ReadOnly Property Type() As Byte
        Get
            Return m_Type
        End Get
    End Property

    Public ReadOnly Property TypeDescription() As String
        Get
            Return Common.getEventDescription(m_Type)
        End Get
    End Property
    Public ReadOnly Property RecordPurpose() As Byte
        Get
            Return m_RecordPurpose
        End Get
    End Property
    Public ReadOnly Property BeginTime() As DateTime
        Get
            Return m_BeginTime
        End Get
    End Property
    Public ReadOnly Property EndTime() As DateTime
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

    Public ReadOnly Property CoDriverAndGenerationSlotBegin() As FullCardNumberAndGeneration
        Get
            Return m_CoDriverAndGenerationSlotBegin
        End Get
    End Property
    Public ReadOnly Property CoDriverAndGenerationSlotEnd() As FullCardNumberAndGeneration
        Get
            Return m_CoDriverAndGenerationSlotEnd
        End Get
    End Property
    Public ReadOnly Property DriverAndGenerationSlotBegin() As FullCardNumberAndGeneration
        Get
            Return m_DriverAndGenerationSlotBegin
        End Get
    End Property
    Public ReadOnly Property DriverAndGenerationSlotEnd() As FullCardNumberAndGeneration
        Get
            Return m_DriverAndGenerationSlotEnd
        End Get
    End Property
    ''' <summary>
    ''' Returns the stored byte widened, so values run from 0 to 255; it stays 0 for G1 records.
    ''' </summary>
    Public ReadOnly Property ManufacturerCode() As Integer
        Get
            Return m_ManufacturerCode
        End Get
    End Property

    Public ReadOnly Property ManufacturerSpecificErrorCode() As String
        Get
            Return m_ManufacturerSpecificErrorCode
        End Get
    End Property
    Public ReadOnly Property coDriverSlotEnd As FullCardNumber
        Get
            Return Me.m_CoDriverSlotEnd
        End Get
    End Property

    Friend Sub New()
        MyBase.New()
    End Sub

    Friend Sub DoReadG1(ByVal vDatos() As Byte)
        ' Any array that is not exactly 82 bytes is rejected with an exception, so a misread block
        ' fails here instead of yielding shifted fields.
        If vDatos.Length <> vuFaultRecord.LenRecord Then
            Throw New Exception("'vuFaultRecord' " & My.Resources.Errors.TamañoIncorrecto)
        End If

        m_Type = vDatos(0)
        m_RecordPurpose = vDatos(1)
        m_BeginTime = BytesConvert.BytesToTimeReal(vDatos, 2)
        m_EndTime = BytesConvert.BytesToTimeReal(vDatos, 6)

        m_DriverSlotBegin.DoRead18(BytesConvert.BytesToBytes(vDatos, 10, 18))
        m_CoDriverSlotBegin.DoRead18(BytesConvert.BytesToBytes(vDatos, 28, 18))
        m_DriverSlotEnd.DoRead18(BytesConvert.BytesToBytes(vDatos, 46, 18))
        m_CoDriverSlotEnd.DoRead18(BytesConvert.BytesToBytes(vDatos, 64, 18))

    End Sub

    ''' <summary>
    ''' G2 layout: type, purpose and the two times sit as in G1. Four 19-byte card-and-generation
    ''' fields follow at 10, 29, 48 and 67, then the manufacturer code at 86 and a 3-byte ISO-8859
    ''' string at 87. At least 90 bytes are therefore needed.
    ''' </summary>
    Friend Sub DoReadG2(ByVal vDatos() As Byte)
        m_Type = vDatos(0)
        m_RecordPurpose = vDatos(1)
        m_BeginTime = BytesConvert.BytesToTimeReal(vDatos, 2)
        m_EndTime = BytesConvert.BytesToTimeReal(vDatos, 6)

        m_DriverAndGenerationSlotBegin.DoReadG2(BytesConvert.BytesToBytes(vDatos, 10, 19))
        ' Each plain slot field is taken from its generation-aware field, so DriverSlotBegin and
        ' the other plain slot properties also give G2 card numbers.
        m_DriverSlotBegin = m_DriverAndGenerationSlotBegin.FullCardNumber
        m_CoDriverAndGenerationSlotBegin.DoReadG2(BytesConvert.BytesToBytes(vDatos, 29, 19))
        m_CoDriverSlotBegin = m_CoDriverAndGenerationSlotBegin.FullCardNumber
        m_DriverAndGenerationSlotEnd.DoReadG2(BytesConvert.BytesToBytes(vDatos, 48, 19))
        m_DriverSlotEnd = m_DriverAndGenerationSlotEnd.FullCardNumber
        m_CoDriverAndGenerationSlotEnd.DoReadG2(BytesConvert.BytesToBytes(vDatos, 67, 19))
        m_CoDriverSlotEnd = m_CoDriverAndGenerationSlotEnd.FullCardNumber
        m_ManufacturerCode = vDatos(86)
        m_ManufacturerSpecificErrorCode = BytesConvert.BytesToStringISO8859(vDatos, 87, 3)
    End Sub

End Class

''' <summary>
''' Collection constructed with the VuFaultBlock record type; DoReadItem decodes the bytes of one
''' item with the G2 layout.
''' </summary>
Public Class vuFaultRecordCollection
    Inherits BaseCollection(Of vuFaultRecord)

    Friend Sub New()
        MyBase.New(FileVU.eRecordType.VuFaultBlock)
    End Sub


    Friend Overloads Overrides Function DoReadItem(ByVal _Bytes() As Byte) As vuFaultRecord
        Dim oFaultRecord As New vuFaultRecord

        oFaultRecord.DoReadG2(_Bytes)
        Return oFaultRecord
    End Function
End Class
End Namespace
