Namespace FileTGD.Dictionary
    ''' <summary>
    ''' 24-byte record: byte 0 is the type, bytes 1-4 the begin time, bytes 5-8 the end time, and
    ''' bytes 9-23 the vehicle registration.
    ''' </summary>
    Public Class EventFaultRecord
        Friend Const LenRecord As Integer = 24

#Region "Private vars"

        Private m_Type As Byte = 0
        Private m_BeginTime As DateTime = DateNull
        Private m_EndTime As DateTime = DateNull
        Private m_Vehicle As New VehicleRegistrationIdentification()
        ''' <summary>
        ''' DoRead never sets these two speeds; they stay 0 unless assigned.
        ''' </summary>
        Private _maximumSpeed As Integer
        Private _averageSpeed As Integer
#End Region

        Public Overrides Function ToString() As String
            Dim Str As String = "Type:" & getEventDescription(m_Type)
            Str &= " Begin:" & m_BeginTime.ToString
            Str &= " End:" & m_EndTime.ToString
            Str &= " Vehicle:" & m_Vehicle.ToString
            Return Str
        End Function

#Region "Public interface"

        Public ReadOnly Property TypeDescription() As String
            Get
                Return getEventDescription(m_Type)
            End Get
        End Property

        Public Property Type() As Byte
            Get
                Return m_Type
            End Get
            Set(ByVal value As Byte)
                m_Type = value
            End Set
        End Property

        Public Property BeginTime() As DateTime
            Get
                Return m_BeginTime
            End Get
            Set(ByVal value As DateTime)
                m_BeginTime = value
            End Set
        End Property

        Public Property EndTime() As DateTime
            Get
                Return m_EndTime
            End Get
            Set(ByVal value As DateTime)
                m_EndTime = value
            End Set
        End Property
        Public Property Vehicle() As VehicleRegistrationIdentification
            Get
                Return m_Vehicle
            End Get
            Set(ByVal value As VehicleRegistrationIdentification)
                m_Vehicle = value
            End Set
        End Property

        Public Property MaximumSpeed() As Integer
            Get
                Return _maximumSpeed
            End Get
            Set(ByVal value As Integer)
                _maximumSpeed = value
            End Set
        End Property

        Public Property AverageSpeed() As Integer
            Get
                Return _averageSpeed
            End Get
            Set(ByVal value As Integer)
                _averageSpeed = value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Throws on a wrong size. Returns False, so the record is dropped, for an obsolete begin
        ''' date, an invalid period or an unresolved nation.
        ''' </summary>
        Friend Function DoRead(ByVal vDatos() As Byte, ByVal _Generation As eGenerationTacho) As Boolean

            If (vDatos.Length <> LenRecord) Then
                Throw New Exception("'EventFaultRecord' Incorrect size")
            End If

            m_Type = vDatos(0)
            m_BeginTime = BytesConvert.BytesToTimeReal(vDatos, 1)
            m_EndTime = BytesConvert.BytesToTimeReal(vDatos, 5)

            '-> We can not read a date manually entered
            If (IsObsoleteDate(m_BeginTime)) Then

                Return False
            End If

            If Not IsPeriodeValid(m_BeginTime, m_EndTime) Then
                '--> When the registration and deregistration is empty se produces this situation. Do nothing  18/03/2009
                '--> For the equivalent digital card info cards (GPS system generation 1) the informed fields could have a bad value
                '--> In these fields we find the informations to link the record of gps.
                '--> For the cardMaster informations 12/01/2013
                ' 26/03/2014
                ' Aquest camp ja no és correcte, ja que algunes targetes es va informar malament.
                ' Per exemple una targeta esta informada amb la data 2017.
                ' Cada vegada que alguns grups han intentant carregar el fitxer gdd al welvalix s'ha clavava.
                Return False
            End If

            ' 24 - 9 = 15 bytes, so the registration runs to the last byte of the record.
            m_Vehicle.DoRead15(BytesConvert.BytesToBytes(vDatos, 9, 15))

            ' Reaching this check means m_Vehicle has already been partly filled, even when the
            ' record is then rejected.
            If (m_Vehicle.Nation Is Nothing) Then
                Return False
            End If

            Return True

        End Function

    End Class

    ''' <summary>
    ''' Unlike ActivityRecordInfoCollection, item() here throws on an index outside the array
    ''' instead of returning Nothing.
    ''' </summary>
    Public Class EventFaultRecordCollection
        Private m_items() As EventFaultRecord
        Private m_MaxItems As Integer = 0

#Region "Helper functions"
        Friend Sub New()
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxItems
            End Get
        End Property

        Friend Sub Add(ByVal NewValue As EventFaultRecord)
            ReDim Preserve m_items(m_MaxItems)
            m_items(m_MaxItems) = NewValue
            m_MaxItems += 1
        End Sub

        'Devuelve un valor, dada una posición
        '---------------------------------------------------------------------
        Default Public ReadOnly Property item(ByVal nInd As Integer) As EventFaultRecord
            Get
                Return m_items(nInd)
            End Get
        End Property
#End Region

    End Class
End Namespace
