' Describes one fault or event occurrence for analysis: its category, a numeric event code, begin
' and end times, vehicle, card number and slot. For over-speed events only, it also carries a
' maximum and an average speed. Other code fills the Friend fields, and
' Analize_FaultEventRecordCollection.Add merges records through them; the public side is
' read-only.
Namespace FileTGD.Dictionary

Public Class Analize_FaultEventRecord
    'Cat ;DateIni;DateFi;Vehicle;SlotNumber;CardNumber; Fet ;MaxSpV;AvrageSpV
    'Unknown; <DateIni>  ;<DateFi> ; SenseInfo; <SlotNumber>  ; SenseInfo ; 0         ; 0; 0
    Friend m_FaultEvent As eAnalizeCategoryEvent = eAnalizeCategoryEvent.Undefined
    ''' <summary>
    ''' Event code returned by Type and turned into text by Common.getEventDescription in ToString.
    ''' </summary>
    Friend eventId As Byte = 0
    Friend m_BeginDate As DateTime
    Friend m_EndDate As DateTime
    ''' <summary>
    ''' Vehicle and card number start as fresh instances, so ToString and the collection's IsEquals
    ''' and IsSameValues comparisons have an object to work on unless a caller replaces them.
    ''' </summary>
    Friend m_Vehicle As VehicleRegistrationIdentification = New VehicleRegistrationIdentification
    Friend m_FullCardNumber As FullCardNumber = New FullCardNumber
    Friend m_CardSlotNumber As eCardSlotNumber = eCardSlotNumber.Undefined
    Friend m_MaxSpeedValue As Byte = 0
    Friend m_AverageSpeedValue As Byte = 0

    Public Overrides Function ToString() As String
        Dim ret As String

        ' Category name, then the code in brackets, then its description, followed by the dates,
        ' slot, vehicle and card.
        ret = m_FaultEvent.ToString & ": " & "(" & eventId & ")" & DigitalTacho.FileTGD.Common.getEventDescription(eventId)
        ret = ret & ", " & m_BeginDate.ToString
        ret = ret & ", " & m_EndDate.ToString
        ret = ret & ", " & m_CardSlotNumber.ToString
        ret = ret & ", " & m_Vehicle.ToString
        ret = ret & ", " & m_FullCardNumber.ToString

        ' Speeds are appended only for OverSpeed, in the form "max: average km/h".
        If (m_FaultEvent = eAnalizeCategoryEvent.OverSpeed) Then ret = ret & ", " & m_MaxSpeedValue & ": " & m_AverageSpeedValue & " km/h"

        Return ret
    End Function
    Public ReadOnly Property FaultEvent() As eAnalizeCategoryEvent
        Get
            Return m_FaultEvent
        End Get
    End Property
    Public ReadOnly Property Type() As Byte
        Get
            Return eventId
        End Get
    End Property
    Public ReadOnly Property BeginDate() As DateTime
        Get
            Return m_BeginDate
        End Get
    End Property
    Public ReadOnly Property EndDate() As DateTime
        Get
            Return m_EndDate
        End Get
    End Property
    Public ReadOnly Property Vehicle() As VehicleRegistrationIdentification
        Get
            Return m_Vehicle
        End Get
    End Property
    Public ReadOnly Property FullCardNumber() As FullCardNumber
        Get
            Return m_FullCardNumber
        End Get
    End Property
    Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
        Get
            Return m_CardSlotNumber
        End Get
    End Property
    ''' <summary>
    ''' Both speed getters return 0 for every category except OverSpeed, whatever the field holds.
    ''' </summary>
    Public ReadOnly Property MaxSpeedValue() As Byte
        Get
            If (m_FaultEvent = eAnalizeCategoryEvent.OverSpeed) Then
                Return m_MaxSpeedValue
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property AverageSpeedValue() As Byte
        Get
            If (m_FaultEvent = eAnalizeCategoryEvent.OverSpeed) Then
                Return m_AverageSpeedValue
            Else
                Return 0
            End If

        End Get
    End Property

End Class
End Namespace
