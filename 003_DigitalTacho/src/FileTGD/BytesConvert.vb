Namespace FileTGD
''' <summary>
''' Private constructor: this class has only shared members and cannot be created.
''' </summary>
Class BytesConvert

    Private Sub New()

    End Sub

#Region " Real és la representació semblant a TimeT, però usada pel tacògraf "
    ''' <summary>
    ''' Big-endian seconds counted from 1970-01-01 00:00 (UTC), so 3600 gives 01:00 of that day. A
    ''' value of 0 maps to Constants.DateInfinite instead.
    ''' </summary>
    Friend Shared Function BytesToTimeReal(vDatos As Byte(), nPos As Integer) As DateTime
        Dim nAnyActual As UInt32

        nAnyActual = BytesToUint32(vDatos, nPos)
        If nAnyActual = 0 Then Return Constants.DateInfinite

        Dim oRetorn = New DateTime(1970, 1, 1, 0, 0, 0)

        oRetorn = oRetorn.AddSeconds(nAnyActual)

        Return oRetorn
    End Function

#End Region

#Region "Conversors Matemàtics"

    ''' <summary> Donat un array de bytes, en llegeix un UInt32 </summary>
    Friend Shared Function BytesToUint32(vDatos As Byte(), nPos As Integer) As UInt32
        Dim nReturn As UInt32
        ' Each byte is cast to UInt32 before the shift; shifting a Byte masks the count to 0–7.
        ' Bytes 01 02 03 04 give &H01020304 = 16909060.
        nReturn = CType(vDatos(nPos + 0), UInt32) << 24 Or
                  CType(vDatos(nPos + 1), UInt32) << 16 Or
                  CType(vDatos(nPos + 2), UInt32) << 08 Or
                   vDatos(nPos + 3)
        Return nReturn
    End Function

    ''' <summary> Donat un array de bytes, en llegeix un UInt24 (Fa servir un UInt32 de resultat) </summary>
    Friend Shared Function BytesToUint24(vDatos As Byte(), nPos As Integer) As UInt32
        Dim nReturn As UInt32
        nReturn = CType(vDatos(nPos), UInt32) << 16 Or
                  CType(vDatos(nPos + 1), UInt32) << 08 Or
                   vDatos(nPos + 2)

        Return nReturn
    End Function

    Friend Shared Function BytesToUInt16(vDatos As Byte(), nPos As Integer) As UInt16

        Dim nReturn As UInt16
        ' The cast to UInt16 before shifting is needed for the same reason: 12 34 gives &H1234 =
        ' 4660.
        nReturn = CType(vDatos(nPos), UInt16) << 8 Or vDatos(nPos + 1)

        Return nReturn
    End Function

#End Region

    ''' <summary> Convertir des de byte() a String </summary>
    Friend Shared Function BytesToString(vDatos As Byte(), nPos As Integer, nSize As Integer) As String
        Dim sReturn As String
        Dim i As Integer

        sReturn = String.Empty
        For i = nPos To nPos + nSize - 1
            If vDatos(i) = 255 OrElse vDatos(i) < 32 Then
                sReturn = sReturn & " "
            Else
                sReturn = sReturn & Chr(vDatos(i))
            End If
        Next

        Return sReturn.Trim
    End Function

    ''' <summary>
    ''' Copies nSize bytes; a range past the end of vDatos throws IndexOutOfRangeException.
    ''' </summary>
    Friend Shared Function BytesToBytes(vDatos As Byte(), nPos As Integer, nSize As Integer) As Byte()
        Dim nReturn(nSize - 1) As Byte
        For i = 0 To nSize - 1
            nReturn(i) = vDatos(nPos + i)
        Next

        Return nReturn
    End Function

    ''' <summary> Convertir des de byte() a String en BCD </summary>
    Friend Shared Function BytesToStringBCD(vDatos As Byte(), nPos As Integer, nSize As Integer) As String
        Dim sReturn As String
        Dim i As Integer

        sReturn = String.Empty
        For i = nPos To nPos + nSize - 1
            sReturn &= String.Format("{0:X2}", vDatos(i))
        Next

        Return sReturn
    End Function


    ''' <summary> Donat un array de bytes representa el binari equivalent del número numèric, en format de String </summary>
    Friend Shared Function BytesToBinary(vDatos As Byte(), nPos As Integer, nSize As Integer) As String

        Dim stringInference As String
        Dim sReturn As String = String.Empty
        For i = nPos To nPos + nSize - 1
            stringInference = String.Format("{0:X2}", vDatos(i))
            sReturn &= wf_ByteToStringBinary(stringInference.Chars(0)) & wf_ByteToStringBinary(stringInference.Chars(1))
        Next

        Return sReturn
    End Function

    Private Shared Function wf_ByteToStringBinary(sChr As String) As String
        Select Case sChr
            Case "0" : Return "0000"
            Case "1" : Return "0001"
            Case "2" : Return "0010"
            Case "3" : Return "0011"
            Case "4" : Return "0100"
            Case "5" : Return "0101"
            Case "6" : Return "0110"
            Case "7" : Return "0111"
            Case "8" : Return "1000"
            Case "9" : Return "1001"
            Case "A" : Return "1010"
            Case "B" : Return "1011"
            Case "C" : Return "1100"
            Case "D" : Return "1101"
            Case "E" : Return "1110"
            Case "F" : Return "1111"
            Case Else : Return "----"
        End Select
    End Function

    ''' <summary> Llegir un numero a partir d'un String que representa un array de bytes  </summary>
    Friend Shared Function GetNumberFromBinary(sBinary As String) As Integer
        Dim nReturn As Integer
        Dim ii As Integer

        nReturn = 0
        ii = 0
        For i = sBinary.Length - 1 To 0 Step -1
            If sBinary.Chars(i) = "1" Then
                nReturn = nReturn + CInt(Math.Pow(2, ii))
            End If
            ii = ii + 1
        Next

        Return nReturn
    End Function

    '===================== limitar conversor ==============
    Friend Shared Function BytesToStringISO8859(vDatos() As Byte, nPos As Integer, nSize As Integer) As String
        Dim codeCharacters As Byte = vDatos(nPos)

        Dim sReturn As String = BytesToString(vDatos, nPos + 1, nSize - 1)

        Select Case codeCharacters
            Case 1 'ISO-8859-1

            Case 2 'ISO-8859-2

            Case 3 'ISO-8859-3

            Case 4 'ISO-8859-4

            Case 5 'ISO-8859-5

            Case 6 'ISO-8859-6

            Case 7 'ISO-8859-7

            Case 8 'ISO-8859-8

            Case 9 'ISO-8859-9

            Case 10 'ISO-8859-10

            Case 11 'ISO-8859-11

            Case 12 ' → vacant

            Case 13 'ISO-8859-13

            Case 14 'ISO-8859-14

            Case 15 'ISO-8859-15

        End Select

        Return sReturn.Trim
    End Function

End Class
End Namespace
