' Decodes one GNSS place: a 4-byte TimeReal, an accuracy byte at offset 4, 6 bytes of coordinates,
' and an optional authentication-status byte at offset 11. GetLenRecordByAuth fixes the expected
' size from the tachograph generation and the auth flag, and DoReadAuth validates and parses
' against it. The authentication status can also be set afterwards, either from a matching
' GNSSAuthStatusADRecord or directly. The simulated flag is passed on to GeoCoordinates so that
' both suppress their text output.
Imports DigitalTacho.FileTGD.FileVU

Namespace FileTGD.Dictionary
Public Class GNSSPlaceRecord
    ''' <summary>
    ''' Time (4) + accuracy (1) + coordinates (6) = 11 bytes; the auth variant adds one status byte,
    ''' giving 12.
    ''' </summary>
    Private Const LenRecordG2 As Integer = 11

    Private Const LenRecordG2_WithAuth As Integer = 12

    ' Codigo de 'G2' y 'G2 v2'
    'EntryTime	TimeReal	4 Byte
    'GNSSAccuracy	unsigned	4 Bits
    'GeoCoordinates	GeoCoordinates	6 Bytes
    'PositionAuthenticationStatus_G2_V2	PositionAuthenticationStatus_G2_V2	4 Bits
    Friend m_Time As DateTime = DateNull
    Friend m_GNSSAccuracy As Byte
    Friend m_GeoCoodinates As GeoCoordinates = Nothing
    Friend m_AuthenticationStatus As ePositionAuthenticationStatus = ePositionAuthenticationStatus.UNDEFINED
    Private m_Simulated As Boolean = False
    Friend Sub New()
        Me.New(False)
    End Sub
    Friend Sub New(ByVal _Simulated As Boolean)
        Me.m_Simulated = _Simulated
        m_GeoCoodinates = New GeoCoordinates(Me.m_Simulated)
    End Sub

    ''' <summary>
    ''' A simulated record renders as an empty string.
    ''' </summary>
    Public Overrides Function ToString() As String
        If Me.m_Simulated Then
            Return String.Empty
        End If

        Return String.Format("{0:dd/MM/yy HH:mm} Ac: {1:00} Lat: {2:000.000000000}({4:000000}) Lon: {3:000.000000000}({5:000000}){6})", Time, GNSSAccuracy, GeoCoodinates.LatitudeDecimal, GeoCoodinates.LongitudeDecimal, GeoCoodinates.Latitude, GeoCoodinates.Longitude, "")
    End Function


    ''' <summary>
    ''' Only G2V2 with auth gives 12. Any other generation gives 0, so DoReadAuth rejects any
    ''' non-empty buffer for it.
    ''' </summary>
    Friend Shared Function GetLenRecordByAuth(ByVal _Generation As eGenerationTacho, ByVal _HasAuth As Boolean) As Integer
        Select Case _Generation
            Case eGenerationTacho.G2V2
                If _HasAuth Then
                    Return LenRecordG2_WithAuth
                Else
                    Return LenRecordG2
                End If
            Case eGenerationTacho.G2
                Return LenRecordG2
            Case Else
                Return 0
        End Select
    End Function


    ' Autenticacion
    Friend Function DoReadAuth(ByVal vDatos As Byte(), ByVal _Generation As eGenerationTacho, ByVal _HasAuth As Boolean) As Boolean
        If vDatos.Length <> GetLenRecordByAuth(_Generation, _HasAuth) Then
            Throw New Exception("'GeoCoordinates' Incorrect size")
        End If

        m_Time = BytesConvert.BytesToTimeReal(vDatos, 0)

        ' A time flagged by IsObsoleteDate ends the parse before the accuracy and coordinates are
        ' read.
        If IsObsoleteDate(m_Time) Then Return False

        m_GNSSAccuracy = vDatos(4)

        ' Replaces the coordinates built by the constructor, keeping the simulated flag.
        m_GeoCoodinates = New GeoCoordinates(Me.m_Simulated)

        ' Coordinates occupy bytes 5 to 10. An out-of-range latitude or longitude makes the whole
        ' record fail.
        If Not m_GeoCoodinates.DoRead(BytesConvert.BytesToBytes(vDatos, 5, 6)) Then
            Return False
        End If


        Select Case _Generation
            Case eGenerationTacho.G2V2
                If _HasAuth Then
                    ' The status byte sits just after the 11-byte base record, at offset 11.
                    m_AuthenticationStatus = CType(vDatos(LenRecordG2), ePositionAuthenticationStatus)
                End If
        End Select

        Return True
    End Function


    Public ReadOnly Property AuthenticationStatus() As ePositionAuthenticationStatus
        Get
            Return m_AuthenticationStatus
        End Get
    End Property
    Public ReadOnly Property Time() As DateTime
        Get
            Return m_Time
        End Get
    End Property
    Public ReadOnly Property GNSSAccuracy() As Byte
        Get
            Return m_GNSSAccuracy
        End Get
    End Property
    Public ReadOnly Property GeoCoodinates() As GeoCoordinates
        Get
            Return m_GeoCoodinates
        End Get
    End Property

    Friend Function setAuthenticationStatus(ByVal _GNSS As GNSSAuthStatusADRecord) As Boolean
        ' Applies the status only when the times match exactly, and returns False on Nothing or on
        ' a mismatch.
        If _GNSS Is Nothing OrElse _GNSS.Time <> Me.Time Then Return False
        Me.m_AuthenticationStatus = _GNSS.AuthenticationStatus
        Return True
    End Function
    Friend Sub setAuthenticationStatus(ByVal _AuthenticationStatus As ePositionAuthenticationStatus)
        Me.m_AuthenticationStatus = _AuthenticationStatus
    End Sub
End Class

End Namespace
