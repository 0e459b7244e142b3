Imports System
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Public Class Serializer
    ''' <summary>
    ''' Both methods reuse this field, so overlapping calls on one instance would overwrite each
    ''' other's text.
    ''' </summary>
    Dim str As String
    ''' <summary>
    ''' Binary-serializes the object and writes each byte as two uppercase hex digits; for example,
    ''' byte 10 becomes "A" from Hex and is padded to "0A".
    ''' </summary>
    Public Function Serialitza(ByVal objecte) As String
        Dim bf As IFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim myStream As New MemoryStream
        bf.Serialize(myStream, objecte)
        Dim i As Integer

        str = ""


        For i = 0 To myStream.Length - 1
            myStream.Position = i
            Dim paraula As String = Hex(myStream.ReadByte)
            If paraula.Length = 1 Then
                paraula = "0" & paraula
            End If
            str = str & paraula
        Next

        myStream.Close()

        Return str
    End Function

    ''' <summary>
    ''' Reverses Serialitza by turning each two-character pair back into a byte and deserializing
    ''' the stream from position 0.
    ''' </summary>
    Public Function DesSerialitzar(ByVal str_ As String)
        str = str_
        Dim i As Integer
        Dim myStream As New MemoryStream
        Dim n As Integer = str.Length / 2
        Dim hexstr As String
        Dim nSt As Short


        ' The loop writes pairs 0 to n-2 and leaves i at n-1, and the Try block writes the final
        ' pair. For "0A1B", n is 2, so the loop writes 0A and the tail writes 1B.
        For i = 0 To n - 2
            myStream.Position = i
            nSt = i * 2
            hexstr = "&H" & str.Substring(nSt, 2)
            ' The "&H" prefix makes the VB string-to-number conversion read the pair as hex, so
            ' "&H0A" gives 10.
            myStream.WriteByte(Convert.ToByte(Int(hexstr)))
        Next

        Try
            myStream.Position = i
            nSt = i * 2
            hexstr = "&H" & str.Substring(nSt, 2)
            myStream.WriteByte(Convert.ToByte(Int(hexstr)))
        Catch ex As Exception
        End Try


        Dim dese As IFormatter = New BinaryFormatter()

        myStream.Position = 0

        Dim objecte As Object = dese.Deserialize(myStream)

        myStream.Close()


        Return objecte
    End Function

End Class
