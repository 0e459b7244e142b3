' Holds a latitude and longitude stored as signed 3-byte big-endian values in degrees and tenths
' of minutes. DoRead splits the 6 bytes, sign-extends each half, and range-checks both. The
' properties convert the raw values to decimal degrees or to a degree-minute string. In simulated
' mode, the string forms are empty.
Imports DigitalTacho.FileTGD.FileVU

Namespace FileTGD.Dictionary

    Public Class GeoCoordinates
        Friend Const LenRecord As Integer = 6

        ''' <summary>
        ''' For example, 41300 pads to "041300", giving 41 degrees and 300 / 10 = 30 minutes,
        ''' rendered "41° 30'". A negative value keeps its sign in the degree part.
        ''' </summary>
        Private Shared Function ParseIntegerToFormatDMS(ByVal _value As Integer) As String
            Dim sGrade As String
            Dim sMin As String

            Dim cTmp As String = String.Format("{0:000000}", _value)
            sGrade = (CInt(cTmp.Substring(0, cTmp.Length - 3))).ToString()

            ' Precisión a 1 decimal
            sMin = ((CDbl(cTmp.Substring(cTmp.Length - 3, 3)) / 10)).ToString()

            Return String.Format("{0}° {1:00.0}'", sGrade, sMin)
        End Function

        Private Shared Function ParseGNSSPosition(ByVal _value As Integer) As Double
            ' Degrees and tenths of minutes to decimal degrees: 41300 gives 41.5.
            Return (_value \ 1000) + ((_value Mod 1000) / 10.0) / 60.0
        End Function

        ''' <summary>
        ''' Any input other than exactly 3 bytes yields 0.
        ''' </summary>
        Private Shared Function ParseBytes3ToValue(ByVal _Bytes3 As Byte()) As Integer
            If _Bytes3 Is Nothing OrElse _Bytes3.Length <> 3 Then
                Return 0
            End If
            Dim _newBytes As New List(Of Byte)

            ' Reversing the bytes turns the big-endian input into the little-endian order that
            ' BitConverter.ToInt32 reads on little-endian platforms.
            For I As Integer = 2 To 0 Step -1 'Se invierte el array de bytes y se añade que s'ha trobat després de llegir el valor
                _newBytes.Add(_Bytes3(I))
            Next

            ' The top bit of the first (most significant) byte decides the sign-extension byte.
            ' For example, FF FF FF gives -1, and 00 A1 54 gives 41300.
            If CType(_Bytes3(0) >> 7, Byte) = 1 Then ' NEGATIVO 
                _newBytes.Add(&HFF)
            Else ' POSITIVO
                _newBytes.Add(&H0)
            End If

            Return CType(BitConverter.ToInt32(_newBytes.ToArray(), 0), Integer)
        End Function

        Friend m_Latitude As Integer
        Friend m_Longitude As Integer

        Private m_Simulated As Boolean = False
        Friend Sub New()
            Me.New(False)
        End Sub
        Friend Sub New(ByVal _Simulated As Boolean)
            Me.m_Simulated = _Simulated
        End Sub

        Friend Function DoRead(ByVal vDatos As Byte()) As Boolean
            ' Exactly 6 bytes are required: 3 for latitude, then 3 for longitude.
            If vDatos.Length <> 6 Then
                Throw New Exception("'GeoCoordinates' Incorrect size")
            End If


            m_Latitude = ParseBytes3ToValue(BytesConvert.BytesToBytes(vDatos, 0, 3))
            m_Longitude = ParseBytes3ToValue(BytesConvert.BytesToBytes(vDatos, 3, 3))


            ' Latitude should be in the range from -90° to +90°.
            ' Longitude should be in the range from -180° to +180°
            ' do NOT use decimal places;
            ' position is defined as fraction of degree.

            If m_Latitude < -90000 OrElse m_Latitude > 90001 Then Return False
            ' The limits are in the same raw units, so 90000 is 90° and 180000 is 180°.
            If m_Longitude < -180000 OrElse m_Longitude > 180001 Then Return False

            Return True

        End Function

        Public ReadOnly Property Latitude() As Integer
            Get
                Return m_Latitude
            End Get
        End Property
        Public ReadOnly Property Longitude() As Integer
            Get
                Return m_Longitude
            End Get
        End Property

        Public ReadOnly Property LatitudeDecimal() As Double
            Get
                Return ParseGNSSPosition(Latitude)
            End Get
        End Property
        Public ReadOnly Property LongitudeDecimal() As Double
            Get
                Return ParseGNSSPosition(Longitude)
            End Get
        End Property

        Public ReadOnly Property LatitudeFormatDMS() As String
            Get
                If Me.m_Simulated Then
                    Return String.Empty
                End If
                Return ParseIntegerToFormatDMS(Latitude)
            End Get
        End Property
        Public ReadOnly Property LongitudeFormatDMS() As String
            Get
                If Me.m_Simulated Then
                    Return String.Empty
                End If
                Return ParseIntegerToFormatDMS(Longitude)
            End Get
        End Property
    End Class
End Namespace
