''' <summary>
''' Writes a small first-generation driver-card download for the tests: the blocks a driver card
''' holds as [file id (2)][appendix (1)][length (2)][data], big-endian: application identification,
''' empty events and faults, and the daily activity records in the cyclic activity buffer.
''' </summary>
Friend Class TarjetaConductor
    Private Const LongitudActividades As Integer = 5544
    Private ReadOnly m_Registros As New List(Of Byte())

    ''' <summary>
    ''' One day's activity changes, as pairs of minute of the day and activity (0 break, 1
    ''' availability, 2 work, 3 driving); the driver slot, single driving, card inserted.
    ''' </summary>
    Friend Sub Dia(fecha As Date, ParamArray cambios() As Integer)
        Dim datos As New List(Of Byte)
        Dim longitud As Integer = 12 + cambios.Length
        Dim anterior As Integer = If(m_Registros.Count = 0, 0, m_Registros(m_Registros.Count - 1).Length)
        datos.AddRange(U16(anterior))
        datos.AddRange(U16(longitud))
        Dim segundos As UInteger = CUInt((fecha.Date - #1/1/1970#).TotalSeconds)
        datos.AddRange({CByte(segundos >> 24), CByte((segundos >> 16) And &HFF), CByte((segundos >> 8) And &HFF), CByte(segundos And &HFF)})
        datos.AddRange(U16(m_Registros.Count + 1)) ' presence counter
        datos.AddRange(U16(300)) ' distance
        For i As Integer = 0 To cambios.Length - 1 Step 2
            datos.AddRange(U16((cambios(i + 1) << 11) Or cambios(i)))
        Next
        m_Registros.Add(datos.ToArray)
    End Sub

    Friend Sub Escribir(ruta As String)
        Dim buffer(LongitudActividades - 1) As Byte
        Dim posicion As Integer = 0, ultimo As Integer = 0
        For Each registro As Byte() In m_Registros
            ultimo = posicion
            Array.Copy(registro, 0, buffer, posicion, registro.Length)
            posicion += registro.Length
        Next
        Dim actividad As New List(Of Byte)
        actividad.AddRange(U16(0))
        actividad.AddRange(U16(ultimo))
        actividad.AddRange(buffer)

        Using f As New IO.FileStream(ruta, IO.FileMode.Create)
            ' Driver card, G1, 6 events and 12 faults per type, activity buffer, 84 vehicles, 84 places.
            Bloque(f, &H501, New Byte() {1, 0, 1, 6, 12, CByte(LongitudActividades >> 8), CByte(LongitudActividades And &HFF), 0, 84, 84})
            Bloque(f, &H502, New Byte(6 * 6 * 24 - 1) {})
            Bloque(f, &H503, New Byte(2 * 12 * 24 - 1) {})
            Bloque(f, &H504, actividad.ToArray)
        End Using
    End Sub

    Private Shared Sub Bloque(f As IO.Stream, fid As Integer, datos As Byte())
        f.Write(U16(fid), 0, 2)
        f.WriteByte(0)
        f.Write(U16(datos.Length), 0, 2)
        f.Write(datos, 0, datos.Length)
    End Sub

    Private Shared Function U16(valor As Integer) As Byte()
        Return {CByte((valor >> 8) And &HFF), CByte(valor And &HFF)}
    End Function
End Class
