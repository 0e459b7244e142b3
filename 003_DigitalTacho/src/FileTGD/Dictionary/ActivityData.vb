' Decodes a daily activity block into ActivityData. DoRead checks the input length against
' ApplicationIdentification, then walks the records of a wrap-around buffer starting at an offset
' read from the header. pDoReadActivity turns each record into an ActivityRecord. The records are
' sorted by time, each record's entries are sorted, and SetActivityDuration derives how long each
' entry lasts. DeleteAtDate later removes one entry, matched by day and minute, and relies on that
' time order.
Imports DigitalTacho.FileTGD.FileVU

Namespace FileTGD.Dictionary
Public Class ActivityRecord
    Friend m_Time As DateTime = DateNull
    Friend m_PresenceCounter As Integer = 0 ' Contador presencia
    Friend m_DistanceKm As Integer = 0 'Distancia recorrida en 0 hasta 2000 km

    ''' <summary>
    ''' Example output: the time, then ",PresenceCounter=3 120 km (ItemsInfo:5)".
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim [cStr] As String
        [cStr] = m_Time.ToString()
        [cStr] += ",PresenceCounter=" & m_PresenceCounter.ToString()
        [cStr] += " " & m_DistanceKm.ToString() & " km"
        [cStr] += " (ItemsInfo:" & items.Count & ")"
        Return [cStr]
    End Function

    Friend Sub New()
    End Sub

    ' Fecha/Hora del cambio de valores
    Public ReadOnly Property Time() As DateTime
        Get
            Return m_Time
        End Get
    End Property

    ' Número que indica la presencia del conductor
    Public ReadOnly Property PresenceCounter() As Integer
        Get
            Return m_PresenceCounter
        End Get
    End Property

    ' Distancia recorrida este bloque de actividad 0 ... 2000km
    Public ReadOnly Property DistanceKm() As Integer
        Get
            Return m_DistanceKm
        End Get
    End Property


    ''' <summary>
    ''' Replaces the whole entry collection rather than merging into it.
    ''' </summary>
    Public Sub Setitems(ByVal _acts As ActivityRecordInfoCollection)
        m_items = _acts
    End Sub

    Private m_items As New ActivityRecordInfoCollection

    Public ReadOnly Property items() As ActivityRecordInfoCollection
        Get
            Return m_items
        End Get
    End Property

End Class

Public Class ActivityRecordCollection
    Private m_items() As ActivityRecord
    Private m_MaxItems As Integer = 0
    ''' <summary>
    ''' Expects at least one record, since it reads m_items(0) before any check. Seconds are dropped
    ''' so that the target can equal a day start plus whole minutes.
    ''' </summary>
    Friend Sub DeleteAtDate(ByVal fecha As DateTime)
        fecha = fecha.AddSeconds(-fecha.Second)
        Dim d As DateTime = m_items(0).Time.Date
        Dim I As Integer = 0
        ' Stops at the first record whose day is not before the target day, or at the last record.
        ' This only finds the right day because Sort has put the records in time order.
        While d < fecha.Date And I < m_MaxItems - 1
            I += 1
            d = m_items(I).Time.Date
        End While
        Dim f As DateTime
        Dim cI As Integer = 0
        ' Walks the entries of the matching day until the day start plus Minuts reaches the
        ' target. For example, a target of 08:30 matches an entry whose Minuts is 510.
        If d = m_items(I).Time.Date Then
            If m_items(I).items.Count > 0 Then
                f = d.AddMinutes(m_items(I).items(0).Minuts)
            Else
                f = d
            End If
            While f < fecha And cI < m_items(I).items.Count - 1
                cI += 1
                f = d.AddMinutes(m_items(I).items(cI).Minuts)
            End While
        End If
        ' Only an exact minute match deletes anything. Later entries shift down one slot, so the
        ' last slot holds a duplicate, which RemoveLast then drops.
        If f = fecha Then
            For cI2 As Integer = cI To m_items(I).items.Count - 2
                m_items(I).items.m_items(cI2) = m_items(I).items.m_items(cI2 + 1)
            Next
            m_items(I).items.RemoveLast()
        End If
    End Sub

    Friend Sub New()
    End Sub
    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxItems
        End Get
    End Property
    ''' <summary>
    ''' Grows the array by exactly one slot per call, so Count always equals the array length.
    ''' </summary>
    Friend Sub Add(ByVal NewValue As ActivityRecord)
        ReDim Preserve m_items(m_MaxItems)
        m_items(m_MaxItems) = NewValue
        m_MaxItems += 1
    End Sub
    Default Public ReadOnly Property item(ByVal nInd As Integer) As ActivityRecord
        Get
            Return m_items(nInd)
        End Get
    End Property

    ''' <summary>
    ''' Pairwise exchange sort by Time, ascending; it is quadratic, but the record counts involved
    ''' are small.
    ''' </summary>
    Friend Sub Sort()
        Dim c As ActivityRecord
        For I As Integer = 0 To m_MaxItems - 2
            For K As Integer = I + 1 To m_MaxItems - 1
                If m_items(I).Time > m_items(K).Time Then
                    c = m_items(I)
                    m_items(I) = m_items(K)
                    m_items(K) = c
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Each entry lasts until the next entry's minute, and the last entry lasts until midnight
    ''' (1440 minutes). For example, entries at 0, 480 and 540 get durations 480, 60 and 900. This
    ''' needs the entries already sorted, which DoRead does first.
    ''' </summary>
    Public Sub SetActivityDuration()
        Dim Duracio As Integer
        For I As Integer = 0 To m_MaxItems - 1
            For K As Integer = 0 To m_items(I).items.Count - 2
                Duracio = m_items(I).items(K + 1).Minuts
                m_items(I).items(K).Durada = Duracio - m_items(I).items(K).Minuts
            Next
            If m_items(I).items.Count > 0 Then
                m_items(I).items(m_items(I).items.Count - 1).Durada = 24 * 60 - m_items(I).items(m_items(I).items.Count - 1).Minuts
            End If
        Next
    End Sub
End Class

Public Class ActivityData
    Private m_items As New ActivityRecordCollection()

    Public ReadOnly Property Items() As ActivityRecordCollection
        Get
            Return m_items
        End Get
    End Property

    ' Responsabilidad interna de la clase
    Friend Sub New()
    End Sub

    Public Sub DeleteAtDate(ByVal fecha As DateTime)
        items.DeleteAtDate(fecha)
    End Sub

    ' Construimos la tabla maestra de la configuración de la actividad diaria
    Friend Shared Function DoRead(ByVal vDatos() As Byte, ByVal tAppDC As ApplicationIdentification) As ActivityData
        ' The input is a 4-byte header followed by ActivityStructureLength bytes of ring buffer.
        ' For example, a structure length of 100 requires exactly 104 bytes.
        If tAppDC Is Nothing Then
            Throw New Exception(String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
        End If
        If tAppDC.ActivityStructureLength <= 0 Then
            Throw New Exception(String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'ActivityStructureLength'", "'ApplicationIdentification'"))
        End If
        If vDatos.Length <> tAppDC.ActivityStructureLength + 4 Then
            Throw New Exception(My.Resources.Errors.LongitudIncorrecta)
        End If
        Dim TempActividad As New ActivityData()
        Dim tRegActividad As ActivityRecord

        Dim lLenRegDato As UInt16, lLenReg As UInt16, lLenRegActiv As UInt16
        Dim lIndice As Integer
        Dim lInicio As Integer
        Dim j1 As Integer

        Dim pData As BytesFunction = New BytesFunction(vDatos)
        Dim pData2 As BytesFunction
        ' Tamaño del buffer donde se encuentran los registros
        Dim lMaxTamañoBuffer As Integer = Convert.ToInt32(tAppDC.ActivityStructureLength)

        ' Array de bytes que lee byte a byte del fichero para obtener la estructura
        Dim vBaseDatosRegActiv() As Byte = {0, 0}
        ' Array de bytes donde estan los datos para construir un registro 
        Dim vBaseDatosReg() As Byte = {0, 0}

        ' Obtenemos caracteristicas de los datos, ocupan una posición dos bytes
        lLenReg = pData.GetUInt16(0)
        ' The first header word is where the walk starts, and the second is the position that
        ' marks the last record.
        lLenRegDato = pData.GetUInt16(2)
        ' pData2 holds only the ring buffer, so the indices used below are offsets inside it, not
        ' inside vDatos.
        pData2 = New BytesFunction(pData.GetBytes(4, tAppDC.ActivityStructureLength))


        ' An end marker past the buffer end could never be reached by the walk, so it is rejected
        ' up front.
        If lLenRegDato > lMaxTamañoBuffer Then
            Throw New Exception(String.Format(My.Resources.Errors.MarcaFinalFicheroIncorrectaValorEsperadoFormat, lMaxTamañoBuffer, lLenRegDato))
        End If

        lIndice = lLenReg
        lInicio = lIndice
        ' Obtenemos la Actividad Diaria
        Do
            lInicio = lIndice

            ' Obtenemos la marca de Actividad y el tamaño
            For j1 = 0 To 1
                ' Skips two bytes before the length word. An index equal to the buffer size wraps
                ' to 0 before it is advanced.
                If lIndice = lMaxTamañoBuffer Then
                    lIndice = 0
                End If
                lIndice = lIndice + 1
            Next

            ' Reads the record's length word, wrapping across the buffer end.
            For j1 = 0 To 1
                If lIndice = lMaxTamañoBuffer Then lIndice = 0
                vBaseDatosRegActiv(j1) = pData2.GetByte(lIndice)
                lIndice = lIndice + 1
            Next

            ' Leemos el contenido del Registro del 'Buffer de Actividad'
            lLenRegActiv = BytesConvert.BytesToUInt16(vBaseDatosRegActiv, 0)

            ' A zero length word ends the walk without error.
            If lLenRegActiv <> 0 Then
                ' Corregimos la longitud real del registro, hay que restar la marca de fin y su longitud
                ' que hay al final, estos datos NO corresponden al registro de actividad
                ' Ya que se exporta dos veces
                lLenRegActiv = lLenRegActiv - 4
                ' The stored length includes 4 trailing bytes that are not record data. For
                ' example, a stored 20 gives 16 bytes: an 8-byte header and four 2-byte entries. A
                ' stored 12 gives a record with no entries.
                If lLenRegActiv < 8 OrElse lLenRegActiv > 2000 Then
                    Throw New Exception(String.Format(My.Resources.Errors.SegmentoXLongitudIncorectaYRangoZFormat, "'ActivityRecord'", lLenRegActiv, "[8 - 2000]"))
                End If

                ' Construimos el registro
                ReDim vBaseDatosReg(lLenRegActiv - 1)
                For j1 = 0 To lLenRegActiv - 1
                    ' Wraps the index to the buffer start so that a record split across the end is
                    ' read contiguously.
                    If lIndice = lMaxTamañoBuffer OrElse lLenReg > 0 AndAlso lIndice >= lMaxTamañoBuffer Then
                        lIndice = 0
                    End If
                    vBaseDatosReg(j1) = pData2.GetByte(lIndice)
                    lIndice = lIndice + 1
                Next


                ' Esta rutina lee en BufferDatos lo copia a la estructura
                tRegActividad = pDoReadActivity(New BytesFunction(vBaseDatosReg), lLenRegActiv)
                If tRegActividad Is Nothing Then Return Nothing
                ' The loop then ends if this record began at the end marker, or at the buffer end
                ' when the marker is 0.
                TempActividad.Items.Add(tRegActividad)

                ' Si dimos la vuelta completa al buffer, salir....
                If lInicio = lLenRegDato OrElse (lInicio = lMaxTamañoBuffer AndAlso lLenRegDato = 0) Then Exit Do
            Else
                Exit Do
            End If
        Loop

        ' Records are read in buffer order, which need not be time order, so they are sorted here
        ' before the durations are computed.
        TempActividad.Items.Sort()

        ' Entry order matters for SetActivityDuration, which subtracts each entry's minute from
        ' the next one's.
        For j = 0 To TempActividad.Items.Count - 1
            TempActividad.Items(j).items.DoSorting()
        Next
        TempActividad.Items.SetActivityDuration()


        Return TempActividad
    End Function

    ' Rutina que almacena una actividad en la estructura maestra:
    Private Shared Function pDoReadActivity(ByVal pTempBuffer As BytesFunction, ByVal nLenRegA As Integer) As ActivityRecord
        ' Fixed layout: a TimeReal at offset 0, the presence counter at 4 and the distance at 6,
        ' each UInt16.
        Dim tRegActividad As New ActivityRecord()

        tRegActividad.m_Time = pTempBuffer.GetTimeReal(0)
        tRegActividad.m_PresenceCounter = pTempBuffer.GetUInt16(4)
        tRegActividad.m_DistanceKm = pTempBuffer.GetUInt16(6)

        If nLenRegA > 8 Then
            Dim lnLen As Integer = 2
            ' Each remaining 2-byte pair is one entry. For example, 14 bytes give (14 - 8) / 2 = 3
            ' entries.
            Dim nSubItems As Integer = CInt((nLenRegA - 8) / lnLen)
            For j As Integer = 0 To nSubItems - 1
                Try
                    Dim pril As New ActivityRecordInfo()
                    ' An entry that fails to decode, or that throws, is skipped, and the remaining
                    ' pairs are still read.
                    If pril.DoRead(pTempBuffer.GetBytes(8 + j * lnLen, lnLen), False) Then
                        tRegActividad.items.Add(pril)
                    End If
                Catch ex As Exception
                End Try
            Next
        End If

        Return tRegActividad
    End Function


End Class
End Namespace
