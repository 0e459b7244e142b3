''' <summary>
''' Composes, byte by byte, the downloads the readers of DigitalTacho parse: a driver-card file
''' (elementary files [id][appendix][length][data], first or second generation) and a first-generation
''' vehicle-unit file (blocks 76h 01/02/03/05 each followed by its signature). Times are TimeReal:
''' seconds since 1970-01-01. Signatures and certificates are zeros.
''' </summary>
Public Class TachoFiles
    Public Const CardNumber14 As String = "12345678901234"
    Public Const Surname As String = "GARCIA LOPEZ"
    Public Const FirstNames As String = "JUAN"
    Public Const Plate As String = "1234ABC"
    Public Const Spain As Integer = 15
    Public Const Days As Integer = 3
    Public Const KmStart As Integer = 150000
    Public Const KmDay As Integer = 300
    Public Shared ReadOnly FirstDay As New Date(2024, 6, 10)
    ''' <summary>Activity changes of each day: minute, activity (0 rest .. 3 drive), card inserted.</summary>
    Public Shared ReadOnly DayChanges As Integer(,) = {{0, 0, 0}, {360, 2, 1}, {390, 3, 1}, {630, 0, 1}, {675, 3, 1}, {840, 2, 1}, {870, 0, 0}}
    Public Const BeginMinute As Integer = 360
    Public Const EndMinute As Integer = 870

    Public Class Writer
        Private ReadOnly m_Bytes As New List(Of Byte)
        Public Function U8(v As Integer) As Writer
            m_Bytes.Add(CByte(v And 255))
            Return Me
        End Function
        Public Function U16(v As Integer) As Writer
            Return U8(v >> 8).U8(v)
        End Function
        Public Function U24(v As Integer) As Writer
            Return U8(v >> 16).U16(v)
        End Function
        Public Function U32(v As Long) As Writer
            Return U16(CInt(v >> 16)).U16(CInt(v And 65535))
        End Function
        Public Function Time(d As Date) As Writer
            Return U32(CLng((d - New Date(1970, 1, 1)).TotalSeconds))
        End Function
        Public Function Text(s As String, n As Integer) As Writer
            For Each c As Char In s.PadRight(n).Substring(0, n)
                U8(AscW(c))
            Next
            Return Me
        End Function
        ''' <summary>Name / registration text: code page byte (1 = ISO 8859-1) and the text.</summary>
        Public Function Name(s As String, n As Integer) As Writer
            Return U8(1).Text(s, n - 1)
        End Function
        Public Function Zero(n As Integer) As Writer
            For i As Integer = 1 To n
                U8(0)
            Next
            Return Me
        End Function
        Public Function Bytes(b As Byte()) As Writer
            m_Bytes.AddRange(b)
            Return Me
        End Function
        Public ReadOnly Property Length As Integer
            Get
                Return m_Bytes.Count
            End Get
        End Property
        Public Function ToArray() As Byte()
            Return m_Bytes.ToArray()
        End Function
        ''' <summary>Nation and registration (15 bytes).</summary>
        Public Function Vehicle(plate As String) As Writer
            Return U8(Spain).Name(plate, 14)
        End Function
        ''' <summary>Equipment type and card number (18 bytes).</summary>
        Public Function FullCard(type As Integer) As Writer
            Return U8(type).U8(Spain).Text(CardNumber14 & "01", 16)
        End Function
    End Class

    Public Shared Function Day(i As Integer) As Date
        Return FirstDay.AddDays(i)
    End Function
    Public Shared Function ActivityChange(k As Integer) As Integer
        ' slot (bit 15) driver, single, card status (bit 13) 1 = not inserted, activity bits 12-11, minutes.
        Return If(DayChanges(k, 2) = 1, 0, &H2000) Or (DayChanges(k, 1) << 11) Or DayChanges(k, 0)
    End Function

    Private Shared Sub Block(f As Writer, fid As Integer, appendix As Integer, data As Writer, signed As Boolean)
        f.U16(fid).U8(appendix).U16(data.Length).Bytes(data.ToArray())
        If signed Then f.U16(fid).U8(appendix + 1).U16(128).Zero(128)
    End Sub

    ''' <summary>A driver card of the given generation (1 or 2); a block id left out with skipFid; with leftIn the card is never withdrawn.</summary>
    Public Shared Function DriverCard(generation As Integer, Optional skipFid As Integer = -1, Optional leftIn As Boolean = False) As Byte()
        Dim g2 As Boolean = generation = 2
        Dim app As Integer = If(g2, 2, 0)
        Dim blocks As New List(Of KeyValuePair(Of Integer, Writer))
        Dim w As Writer

        w = New Writer().U8(1).U8(If(g2, 1, 0)).U8(0).U8(6).U8(12).U16(5544).U16(84)
        If g2 Then w.U16(84).U16(252).U16(112).U16(84) Else w.U8(84)
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H501, w))

        w = New Writer().U8(Spain).Text(CardNumber14 & "01", 16).Name("DGT MADRID", 36)
        w.Time(New Date(2020, 1, 1)).Time(New Date(2020, 1, 1)).Time(New Date(2029, 12, 31))
        w.Name(Surname, 36).Name(FirstNames, 36).U16(&H1980).U8(&H5).U8(&H20).Text("es", 2)
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H520, w))

        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H50E, New Writer().Time(Day(Days).AddHours(8))))
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H521, New Writer().Name("DGT MADRID", 36).U8(Spain).Text("B-7654321", 16)))

        ' Events: 6 (11 in G2) blocks of 6 records; one event in the first slot. Faults: 2 blocks of 12.
        w = New Writer().U8(5).Time(Day(0).AddHours(10)).Time(Day(0).AddHours(10).AddMinutes(5)).Vehicle(Plate)
        w.Zero(24 * 6 * If(g2, 11, 6) - 24)
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H502, w))
        w = New Writer().U8(&H35).Time(Day(1).AddHours(11)).Time(Day(1).AddHours(11).AddMinutes(30)).Vehicle(Plate)
        w.Zero(24 * 12 * 2 - 24)
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H503, w))

        ' Activities: a cyclic buffer of 5544 bytes, the records one after another from offset 0.
        Dim buffer As New Writer()
        Dim recordLen As Integer = 12 + 2 * DayChanges.GetLength(0)
        For d As Integer = 0 To Days - 1
            buffer.U16(If(d = 0, 0, recordLen)).U16(recordLen).Time(Day(d)).U16(d + 1).U16(KmDay)
            For k As Integer = 0 To DayChanges.GetLength(0) - 1
                buffer.U16(ActivityChange(k) And If(leftIn, Not &H2000, &HFFFF))
            Next
        Next
        w = New Writer().U16(0).U16((Days - 1) * recordLen).Bytes(buffer.ToArray()).Zero(5544 - buffer.Length)
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H504, w))

        ' Vehicles used: newest-record pointer and 84 records (31 bytes, 48 in G2).
        w = New Writer().U16(Days - 1)
        For d As Integer = 0 To Days - 1
            w.U24(KmStart + d * KmDay).U24(KmStart + (d + 1) * KmDay).Time(Day(d).AddMinutes(BeginMinute)).Time(Day(d).AddMinutes(EndMinute)).Vehicle(Plate).U16(d)
            If g2 Then w.Text("VF1234567890ABCDE", 17)
        Next
        w.Zero((84 - Days) * If(g2, 48, 31))
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H505, w))

        ' Places: pointer (1 byte, 2 in G2) and 84 records (10 bytes, 21 in G2): begin and end of each day.
        w = New Writer()
        If g2 Then w.U16(2 * Days - 1) Else w.U8(2 * Days - 1)
        For d As Integer = 0 To Days - 1
            For e As Integer = 0 To 1
                Dim t As Date = Day(d).AddMinutes(If(e = 0, BeginMinute, EndMinute))
                w.Time(t).U8(e).U8(Spain).U8(0).U24(KmStart + (d + e) * KmDay)
                If g2 Then w.Time(t).U8(1).Zero(6)
            Next
        Next
        w.Zero((84 - 2 * Days) * If(g2, 21, 10))
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H506, w))

        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H507, New Writer().Time(Day(Days - 1).AddMinutes(BeginMinute)).Vehicle(Plate)))
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H508, New Writer().Zero(46)))

        ' Specific conditions: a ferry crossing on the second day (types 3 and 4).
        w = New Writer()
        If g2 Then w.U16(1)
        w.Time(Day(1).AddHours(15)).U8(3).Time(Day(1).AddHours(16)).U8(4).Zero(If(g2, 110, 54) * 5)
        blocks.Add(New KeyValuePair(Of Integer, Writer)(&H522, w))

        Dim f As New Writer()
        Block(f, &H2, 0, New Writer().Zero(25), False)
        Block(f, &H5, 0, New Writer().Zero(8), False)
        Block(f, &HC100, app, New Writer().Zero(194), False)
        Block(f, &HC108, app, New Writer().Zero(194), False)
        For Each b As KeyValuePair(Of Integer, Writer) In blocks
            If b.Key <> skipFid Then Block(f, b.Key, app, b.Value, True)
        Next
        Return f.ToArray()
    End Function

    ''' <summary>
    ''' A first-generation vehicle unit: overview, one activity block per day (the driver card inserted
    ''' from BeginMinute to EndMinute), one fault and one event, technical data.
    ''' </summary>
    Public Shared Function VehicleUnit() As Byte()
        Dim f As New Writer()
        f.U8(&H76).U8(1).Zero(388).Text("VF1234567890ABCDE", 17).Vehicle(Plate)
        f.Time(Day(Days).AddHours(9)).Time(Day(0)).Time(Day(Days - 1).AddHours(23)).U8(0).Time(Day(Days).AddHours(9))
        f.FullCard(0).Name("TRANSPORTES", 36).U8(0).U8(0).Zero(128)
        For d As Integer = 0 To Days - 1
            f.U8(&H76).U8(2).Time(Day(d)).U24(KmStart + d * KmDay).U16(1)
            f.Name(Surname, 36).Name(FirstNames, 36).FullCard(1).Time(New Date(2029, 12, 31))
            f.Time(Day(d).AddMinutes(BeginMinute)).U24(KmStart + d * KmDay).U8(0)
            f.Time(Day(d).AddMinutes(EndMinute)).U24(KmStart + (d + 1) * KmDay).Vehicle(Plate).Time(Day(d).AddDays(-1).AddMinutes(EndMinute)).U8(0)
            f.U16(DayChanges.GetLength(0))
            For k As Integer = 0 To DayChanges.GetLength(0) - 1
                f.U16(ActivityChange(k))
            Next
            f.U8(0).U16(0).Zero(128)
        Next
        f.U8(&H76).U8(3)
        f.U8(1).U8(&H31).U8(1).Time(Day(1).AddHours(11)).Time(Day(1).AddHours(11).AddMinutes(10)).FullCard(1).Zero(54)
        f.U8(1).U8(8).U8(1).Time(Day(0).AddHours(10)).Time(Day(0).AddHours(10).AddMinutes(2)).FullCard(1).Zero(54).U8(1)
        f.Zero(9).U8(0).U8(0).Zero(128)
        f.U8(&H76).U8(5).Name("FABRICANTE", 36).Name("CALLE 1", 36).Zero(44).Zero(20).U8(0).Zero(128)
        Return f.ToArray()
    End Function

    ''' <summary>Writes the bytes under a fresh folder of the temp directory with the given name.</summary>
    Public Shared Function Save(fileName As String, content As Byte()) As String
        Dim folder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "tacho_t_" & Guid.NewGuid().ToString("N"))
        System.IO.Directory.CreateDirectory(folder)
        Dim path As String = System.IO.Path.Combine(folder, fileName)
        System.IO.File.WriteAllBytes(path, content)
        Return path
    End Function
End Class
