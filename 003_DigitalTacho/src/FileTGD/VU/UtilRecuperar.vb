' Shared, stateless helpers for byte handling. They cover masked array comparison, string padding,
' hex dump text, and conversion between DateTime and seconds after 1970-01-01. They also cover
' sub-array copies and big-endian conversion of 16- and 32-bit unsigned values.
Namespace FileTGD.VU
    Friend Class UtilRecuperar
        Public Shared Function ArraysCoincidentes(datos1 As Byte(), datos2 As Byte(), valorIgnorar As Byte) As Boolean
            Dim _NumIguales As Integer = Math.Min(datos1.Length, datos2.Length)
            Return ArraysCoincidentes(datos1, datos2, _NumIguales, valorIgnorar)
        End Function
        ''' <summary>
        ''' t is capped to both lengths, and any position where either array holds valorIgnorar is
        ''' skipped. Example: {1,&amp;HFF,3} and {1,7,3} ignoring &amp;HFF give True. When t is 0 or
        ''' less, the result is True.
        ''' </summary>
        Public Shared Function ArraysCoincidentes(datos1 As Byte(), datos2 As Byte(), t As Integer, valorIgnorar As Byte) As Boolean
            t = Math.Min(t, Math.Min(datos1.Length, datos2.Length))
            For i As Integer = 0 To t - 1
                If datos1(i) = valorIgnorar OrElse datos2(i) = valorIgnorar Then Continue For
                If datos1(i) <> datos2(i) Then Return False
            Next
            Return True
        End Function
        ''' <summary>
        ''' Adds valorRelleno once per missing character: ("7","0",3,True) gives "007". A
        ''' two-character fill adds two characters per step, and a valor already at tamano or longer
        ''' comes back unchanged.
        ''' </summary>
        Public Shared Function CompletaValor(valor As String, valorRelleno As String, tamano As Integer, ponerRellenoAlPrincipio As Boolean) As String
            Dim restante As Integer = tamano - valor.Length
            For i As Integer = 0 To restante - 1
                If ponerRellenoAlPrincipio Then
                    valor = valorRelleno & valor
                Else
                    valor = valor & valorRelleno
                End If
            Next
            Return valor
        End Function
        ''' <summary>
        ''' Returns "[NO RESPONSE]" for a null or empty array or one shorter than _Len; _Len 0 on a
        ''' non-empty array gives "[]".
        ''' </summary>
        Public Shared Function BytesToHexString(_Data As Byte(), _Len As Integer) As String
            If _Data Is Nothing OrElse _Data.Length = 0 OrElse _Data.Length < _Len Then Return "[NO RESPONSE]"
            Return pBytesToHexString(_Data, 0, _Len - 1)
        End Function
        ''' <summary>
        ''' The start is raised to 0 and the end is cut at the array's end. {0:X} does not pad, so
        ''' bytes 5, 10 and 255 print as "[5 A FF]".
        ''' </summary>
        Public Shared Function BytesToHexString(datos As Byte(), ByVal inicio As Integer, ByVal tamano As Integer) As String
            If (inicio < 0) Then inicio = 0
            Dim fin As Integer = Math.Min(inicio + tamano, datos.Length) - 1
            Return pBytesToHexString(datos, inicio, fin)
        End Function
        Private Shared Function pBytesToHexString(_Data As Byte(), ByVal _Start As Integer, ByVal _Finish As Integer) As String
            Dim _Out As String = "["
            For _i As Integer = _Start To _Finish
                _Out &= String.Format("{0:X} ", _Data(_i))
            Next _i
            Return _Out.Trim & "]"
        End Function
        ''' <summary>
        ''' 62135596800 is the number of seconds from 0001-01-01 to 1970-01-01. Ticks are taken as
        ''' they are, whatever the DateTimeKind, and CLng rounds the seconds. Earlier dates give 0,
        ''' and results past UInteger range make CUInt throw.
        ''' </summary>
        Public Shared Function Fecha2Seg1_1_1970(startDate As DateTime) As UInteger
            Dim _MinSeg As Long = 62135596800
            Dim _Seg As Long
            Try
                _Seg = CLng(startDate.Ticks / 10000000)
            Catch ex As Exception
                _Seg = _MinSeg
            End Try
            If _Seg < _MinSeg Then _Seg = _MinSeg
            Return CUInt(_Seg - _MinSeg)
        End Function
        Public Shared Function Seg1_1_1970aFecha(segundos As Double) As DateTime
            Dim _1Enero1970 As New DateTime(1970, 1, 1)
            Return _1Enero1970.AddSeconds(segundos)
        End Function
        ''' <summary>
        ''' Text that cannot be converted to a Double yields 1970-01-01 itself.
        ''' </summary>
        Public Shared Function Seg1_1_1970aFecha(segundos As String) As DateTime
            Try
                Return Seg1_1_1970aFecha(Convert.ToDouble(segundos))
            Catch ex As Exception
            End Try
            Return New DateTime(1970, 1, 1)
        End Function
        ''' <summary>
        ''' Returns an empty array when the range runs past the end, _Start is negative or _Size is
        ''' below 1.
        ''' </summary>
        Public Shared Function SubArray(_Data() As Byte, _Start As Integer, _Size As Integer) As Byte()
            Dim _Length As Integer = _Data.Length
            If _Start + _Size > _Length OrElse _Start < 0 OrElse _Size < 1 Then Return New Byte() {}
            Dim _Out(_Size - 1) As Byte
            For _I As Integer = _Start To _Start + _Size - 1
                _Out(_I - _Start) = _Data(_I)
            Next
            Return _Out
        End Function
        ''' <summary>
        ''' Big-endian: &amp;H1234 gives {&amp;H12, &amp;H34}.
        ''' </summary>
        Public Shared Function UInt16toByteArray(ByVal n As UInt16) As Byte()
            Dim data(1) As Byte
            data(0) = CByte((n And &HFF00) >> 8)
            data(1) = CByte(n And &HFF)
            Return data
        End Function
        Public Shared Function UInt32toByteArray(ByVal n As UInt32) As Byte()
            Dim data(3) As Byte
            data(0) = CByte((n >> 24) And &HFFUL)
            data(1) = CByte((n >> 16) And &HFFUL)
            data(2) = CByte((n >> 8) And &HFFUL)
            data(3) = CByte(n And &HFFUL)
            Return data
        End Function
        ''' <summary>
        ''' Always two uppercase digits: 10 gives "0A".
        ''' </summary>
        Public Shared Function Byte2HexString(dato As Byte) As String
            Dim _Out As String = dato.ToString("X")
            If _Out.Length < 2 Then _Out = "0" & _Out
            Return _Out
        End Function
        ''' <summary>
        ''' Each byte maps to the character with the same code, and bytes below 32 become "?". A
        ''' short array returns error text instead of throwing.
        ''' </summary>
        Public Shared Function Bytes2String(datos As Byte(), posicion As Integer, tamano As Integer) As String
            If datos.Length < posicion + tamano Then Return "ERROR length=" & datos.Length & " position=" & posicion & " size=" & tamano
            Dim cadena As New System.Text.StringBuilder
            For i As Integer = posicion To posicion + tamano - 1
                If datos(i) >= 32 Then
                    cadena.Append(Convert.ToChar(datos(i)))
                Else
                    cadena.Append("?")
                End If
            Next i
            Return cadena.ToString
        End Function
        ''' <summary>
        ''' The bytes are reversed before BitConverter, so big-endian input reads correctly on
        ''' little-endian machines: {&amp;H01,&amp;H02} gives 258.
        ''' </summary>
        Public Shared Function Bytes2UInt16(datos As Byte(), posicion As Integer) As UInt16
            Dim b(1) As Byte
            b(0) = datos(posicion + 1)
            b(1) = datos(posicion)
            Return BitConverter.ToUInt16(b, 0)
        End Function
        ''' <summary>
        ''' Same reversal for four bytes: {0,0,&amp;H0E,&amp;H10} gives 3600.
        ''' </summary>
        Public Shared Function Bytes2UInt32(datos As Byte(), posicion As Integer) As UInt32
            Dim b(3) As Byte
            b(0) = datos(posicion + 3)
            b(1) = datos(posicion + 2)
            b(2) = datos(posicion + 1)
            b(3) = datos(posicion)
            Return BitConverter.ToUInt32(b, 0)
        End Function
    End Class
End Namespace
