' Parses a fixed 437-byte block. Bytes 0–193 and 194–387 are copied into two arrays, 388–404 are
' read as the BastidorNumber text, and 405–419 are read by VehicleRegistrationIdentification.
' Offsets 420, 424, 428 and 433 hold 4-byte big-endian second counts turned into dates, and byte
' 432 holds two card slot codes. Validate is True only when the block is long enough and the
' registration parses. GetName uses the parsed values to build a file name.
Namespace FileTGD.VU
    Friend Class ResumData
        Public Const LENGTH As Integer = 437
        Private m_CertificateMemberState() As Byte
        Private m_CertificateVU() As Byte
        Private m_BastidorNumber As String = String.Empty
        Private m_VRI As FileTGD.Dictionary.VehicleRegistrationIdentification = Nothing

        Private m_fechaOperacion As Date = Nothing
        Private m_fechaMin As Date = Nothing
        Private m_fechaMax As Date = Nothing
        Private m_fechaAnterior As Date = Nothing
        Private m_tipoTarjeta1 As String = String.Empty
        Private m_tipoTarjeta2 As String = String.Empty

        Private m_Validate As Boolean = False

        ''' <summary>
        ''' Input shorter than LENGTH leaves every field at its default; bytes beyond 437 are
        ''' ignored. If DoRead15 fails, the arrays and BastidorNumber are already filled but the
        ''' dates stay Nothing and Validate stays False.
        ''' </summary>
        Public Sub New(_Data As Byte(), _Generation As FileTGD.Dictionary.eGenerationTacho)
            If _Data.Length < LENGTH Then Return

            m_CertificateMemberState = pGetBytes(_Data, 0, 194)
            m_CertificateVU = pGetBytes(_Data, 194, 194)
            m_BastidorNumber = pGetString(_Data, 388, 17)

            m_VRI = New FileTGD.Dictionary.VehicleRegistrationIdentification
            If Not m_VRI.DoRead15(pGetBytes(_Data, 405, 15)) Then Exit Sub

            m_fechaOperacion = pGetTimeReal(_Data, 420)
            m_fechaMin = pGetTimeReal(_Data, 424)
            m_fechaMax = pGetTimeReal(_Data, 428)

            m_tipoTarjeta1 = pCardSlotsStatusInfo(_Data(432), 0)
            m_tipoTarjeta2 = pCardSlotsStatusInfo(_Data(432), 1)
            ' A zero count at offset 433 would give 1970-01-01, so FechaMin is used instead.
            If pGetTimeRealU(_Data, 433) > 0 Then
                m_fechaAnterior = pGetTimeReal(_Data, 433)
            Else
                m_fechaAnterior = m_fechaMin
            End If

            m_Validate = True
        End Sub

        Public ReadOnly Property Validate As Boolean
            Get
                Return m_Validate
            End Get
        End Property

        ''' <summary>
        ''' m_VRI is created only when the data was at least LENGTH long, so Matricula and Pais need
        ''' that.
        ''' </summary>
        Public ReadOnly Property Matricula As String
            Get
                Return m_VRI.Matricula
            End Get
        End Property
        Public ReadOnly Property Pais As String
            Get
                Return m_VRI.Nation.AlphaCode
            End Get
        End Property
        Public ReadOnly Property BastidorNumber As String
            Get
                Return m_BastidorNumber
            End Get
        End Property
        Public ReadOnly Property tipoTarjeta1 As String
            Get
                Return m_tipoTarjeta1
            End Get
        End Property
        Public ReadOnly Property tipoTarjeta2 As String
            Get
                Return m_tipoTarjeta2
            End Get
        End Property
        Public ReadOnly Property FechaOperacion As Date
            Get
                Return m_fechaOperacion
            End Get
        End Property
        Public ReadOnly Property FechaMin As Date
            Get
                Return m_fechaMin
            End Get
        End Property
        Public ReadOnly Property FechaMax As Date
            Get
                Return m_fechaMax
            End Get
        End Property
        Public ReadOnly Property FechaAnterior As Date
            Get
                Return m_fechaAnterior
            End Get
        End Property
        ''' <summary>
        ''' Slot 0 uses the low nibble and slot 1 the high nibble, compared without shifting.
        ''' Example: &amp;H21 gives "conductor" for slot 0 and "centro de ensayo" for slot 1. Codes
        ''' 5 to 15, or any ranura other than 0 or 1, give "desconocido".
        ''' </summary>
        Private Shared Function pCardSlotsStatusInfo(ByVal valor As Byte, ByVal ranura As Byte) As String
            If ranura = 0 Then
                Dim _Valor = valor And &HF
                Select Case _Valor
                    Case 0 : Return "nada"
                    Case 1 : Return "conductor"
                    Case 2 : Return "centro de ensayo"
                    Case 3 : Return "control"
                    Case 4 : Return "empresa"
                    Case Else : Return "desconocido"
                End Select
            ElseIf ranura = 1 Then
                Dim _Valor = valor And &HF0
                Select Case _Valor
                    Case 0 : Return "nada"
                    Case &H10 : Return "conductor"
                    Case &H20 : Return "centro de ensayo"
                    Case &H30 : Return "control"
                    Case &H40 : Return "empresa"
                    Case Else : Return "desconocido"
                End Select
            End If
            Return "desconocido"
        End Function
        Private Shared Function pGetTimeRealU(_Data As Byte(), _Offset As Integer) As UInteger
            Return UtilRecuperar.Bytes2UInt32(_Data, _Offset)
        End Function
        ''' <summary>
        ''' Reads 4 bytes big-endian as seconds after 1970-01-01; bytes 00 00 0E 10 give 3600, which
        ''' is 01:00 that day.
        ''' </summary>
        Private Shared Function pGetTimeReal(_Data As Byte(), _Offset As Integer) As Date
            Dim _UVal = pGetTimeRealU(_Data, _Offset)
            Return UtilRecuperar.Seg1_1_1970aFecha(_UVal)
        End Function
        ''' <summary>
        ''' Copies without bounds checks of its own; the constructor's length check keeps every
        ''' offset used inside the 437 bytes.
        ''' </summary>
        Private Shared Function pGetBytes(_Data As Byte(), _offset As Integer, _size As Integer) As Byte()
            Dim _Out(_size - 1) As Byte
            For _i = 0 To _size - 1
                _Out(_i) = _Data(_i + _offset)
            Next
            Return _Out
        End Function
        ''' <summary>
        ''' Bytes &amp;HFF and codes below 32 become spaces, and the result is trimmed, so "ABC"
        ''' followed by fourteen &amp;HFF bytes gives "ABC".
        ''' </summary>
        Private Shared Function pGetString(_Data As Byte(), _offset As Integer, _size As Integer) As String
            Dim _Out As String = String.Empty
            For _i = _offset To _offset + _size - 1
                If _Data(_i) = &HFF OrElse _Data(_i) < 32 Then
                    _Out &= " "
                Else
                    _Out &= Chr(_Data(_i))
                End If
            Next
            Return _Out.Trim()
        End Function
        ''' <summary>
        ''' Returns an empty string unless the constructor finished parsing.
        ''' </summary>
        Public Function GetName(_FormatFileName As IFileInfo.eFormats) As String
            If Not m_Validate Then Return String.Empty
            Return Builder.CreateVU(_FormatFileName, m_VRI.Nation.AlphaCode, Me.m_VRI.Matricula, Me.m_BastidorNumber, Me.m_fechaOperacion)
        End Function
    End Class
End Namespace
