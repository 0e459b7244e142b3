' Stand-in for a first-generation vehicle unit on its serial download line (the device 003 FileTGD/VU/Communication.vb
' downloads from). scripts/devices.sh runs it under socat, its standard input and output joined to a pseudo-terminal,
' each time the program opens that terminal. It answers the download session as a VU does: start of communication,
' diagnostic session, baud-rate changes (nothing to change on a pseudo-terminal), request upload, then each data
' transfer request (overview, activities of a day, events and faults, detailed speed, technical data) with that
' block of the VU file given, split in sub-messages of at most 255 bytes acknowledged by the program; a day the file
' lacks is refused (request out of range); stop and end of communication.
' The VU file is a download as the program writes it: each block is 76h, its transfer type (TREP) and its data.
' Usage: mono VuDevice.exe <VU file>
Imports System.IO

Public Module VuDevice

    Private m_input As Stream
    Private m_output As Stream
    Private m_blocks As New List(Of KeyValuePair(Of Byte, Byte()))
    ' The transfer under way: its TREP, its data and the last part sent.
    Private m_trep As Byte
    Private m_data As Byte()
    Private m_parts As Integer

    Public Function Main(ByVal args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: VuDevice.exe <VU file>")
            Return 2
        End If
        ReadBlocks(File.ReadAllBytes(args(0)))
        m_input = Console.OpenStandardInput()
        m_output = Console.OpenStandardOutput()
        Do
            Dim frame As Byte() = ReadFrame()
            If frame Is Nothing Then Return 0
            If Not Answer(frame) Then Return 0
        Loop
    End Function

#Region " Frames "

    ''' <summary>The next request: format byte, target, source, [length], data, checksum. Nothing at end of input.</summary>
    Private Function ReadFrame() As Byte()
        Do
            Dim head As Byte() = ReadBytes(3)
            If head Is Nothing Then Return Nothing
            If (head(0) And &HC0) <> &H80 Then Continue Do
            Dim length As Integer = head(0) And &H3F
            Dim lengthByte As Byte() = New Byte() {}
            If length = 0 Then
                lengthByte = ReadBytes(1)
                If lengthByte Is Nothing Then Return Nothing
                length = lengthByte(0)
            End If
            Dim rest As Byte() = ReadBytes(length + 1)
            If rest Is Nothing Then Return Nothing
            Dim frame As New List(Of Byte)(head)
            frame.AddRange(lengthByte)
            frame.AddRange(rest)
            Dim bytes As Byte() = frame.ToArray()
            If CheckSum(bytes, bytes.Length - 1) = bytes(bytes.Length - 1) Then Return bytes
        Loop
    End Function

    Private Function ReadBytes(ByVal _count As Integer) As Byte()
        Dim result(_count - 1) As Byte
        Dim read As Integer = 0
        While read < _count
            Dim n As Integer = m_input.Read(result, read, _count - read)
            If n <= 0 Then Return Nothing
            read += n
        End While
        Return result
    End Function

    Private Function CheckSum(ByVal _data As Byte(), ByVal _count As Integer) As Byte
        Dim sum As Integer = 0
        For i As Integer = 0 To _count - 1
            sum += _data(i)
        Next
        Return CByte(sum Mod 256)
    End Function

    ''' <summary>Sends a response frame: 80h, F0h (to the program), EEh (from the VU), length, data, checksum.</summary>
    Private Sub Send(ByVal ParamArray _data As Byte())
        Dim frame As New List(Of Byte) From {&H80, &HF0, &HEE, CByte(_data.Length)}
        frame.AddRange(_data)
        frame.Add(CheckSum(frame.ToArray(), frame.Count))
        Dim bytes As Byte() = frame.ToArray()
        m_output.Write(bytes, 0, bytes.Length)
        m_output.Flush()
    End Sub

    Private Sub Refuse(ByVal _sid As Byte, ByVal _code As Byte)
        Send(&H7F, _sid, _code)
    End Sub

#End Region

#Region " Session "

    ''' <summary>Answers one request; False when the session ends.</summary>
    Private Function Answer(ByVal _frame As Byte()) As Boolean
        Dim dataStart As Integer = If((_frame(0) And &H3F) = 0, 4, 3)
        Dim sid As Byte = _frame(dataStart)
        Dim args As Byte() = New Byte(_frame.Length - dataStart - 3) {}
        Array.Copy(_frame, dataStart + 1, args, 0, args.Length)
        Select Case sid
            Case &H81 ' start communication
                Send(&HC1, &HEA, &H8F)
            Case &H10 ' start diagnostic session
                Send(&H50, &H81)
            Case &H87 ' link control: verify a baud rate (answered), then change to it (no answer)
                If args.Length >= 1 AndAlso args(0) = 1 Then Send(&HC7, &H1)
            Case &H35 ' request upload
                Send(&H75, &H0, &HFF)
            Case &H36 ' transfer data request
                If args.Length < 1 Then
                    Refuse(sid, &H13)
                Else
                    StartTransfer(args)
                End If
            Case &H83 ' acknowledge sub-message: the part asked for
                If args.Length < 3 OrElse m_data Is Nothing Then
                    Refuse(sid, &H22)
                Else
                    SendPart(args(1) * 256 + args(2))
                End If
            Case &H37 ' request transfer exit
                m_data = Nothing
                Send(&H77)
            Case &H82 ' stop communication
                Send(&HC2)
                Return False
            Case Else
                Refuse(sid, &H11)
        End Select
        Return True
    End Function

    Private Sub StartTransfer(ByVal _args As Byte())
        Dim trep As Byte = _args(0)
        Dim data As Byte() = Nothing
        If trep = 2 Then
            If _args.Length >= 5 Then
                Dim day As Long = (CLng(_args(1)) << 24 Or CLng(_args(2)) << 16 Or CLng(_args(3)) << 8 Or _args(4)) \ 86400
                For Each b As KeyValuePair(Of Byte, Byte()) In m_blocks
                    If b.Key = 2 AndAlso BigEndian(b.Value, 0, 4) \ 86400 = day Then data = b.Value
                Next
            End If
        Else
            For Each b As KeyValuePair(Of Byte, Byte()) In m_blocks
                If b.Key = trep Then data = b.Value
            Next
        End If
        If data Is Nothing Then
            Refuse(&H36, &H31)
            Return
        End If
        m_trep = trep
        m_data = data
        If data.Length <= 252 Then
            ' The whole block in one message (shorter than a full sub-message).
            Dim message As New List(Of Byte) From {&H76, trep}
            message.AddRange(data)
            Send(message.ToArray())
            m_data = Nothing
        Else
            SendPart(1)
        End If
    End Sub

    ''' <summary>Sub-message n (from 1): 76h, TREP, n, up to 251 bytes; a part shorter than that is the last.</summary>
    Private Sub SendPart(ByVal _n As Integer)
        Dim start As Integer = (_n - 1) * 251
        Dim count As Integer = Math.Max(0, Math.Min(251, m_data.Length - start))
        Dim message As New List(Of Byte) From {&H76, m_trep, CByte(_n >> 8), CByte(_n And &HFF)}
        If count > 0 Then message.AddRange(m_data.Skip(start).Take(count))
        Send(message.ToArray())
    End Sub

#End Region

#Region " VU file "

    Private Function BigEndian(ByVal _data As Byte(), ByVal _at As Integer, ByVal _size As Integer) As Long
        Dim v As Long = 0
        For i As Integer = 0 To _size - 1
            v = (v << 8) Or _data(_at + i)
        Next
        Return v
    End Function

    ''' <summary>Splits the VU file into its blocks (76h, TREP, data), each block's size known from its records.</summary>
    Private Sub ReadBlocks(ByVal _file As Byte())
        Dim p As Integer = 0
        While p + 2 <= _file.Length
            If _file(p) <> &H76 Then Throw New InvalidDataException("No block at byte " & p)
            Dim trep As Byte = _file(p + 1)
            Dim start As Integer = p + 2
            Dim e As Integer = start
            Select Case trep
                Case 1 ' overview: certificates, VIN, registration, date, period, slots, last download; locks; controls
                    e += 194 + 194 + 17 + 15 + 4 + 8 + 1 + 58
                    e = Records(_file, e, 1, 98)
                    e = Records(_file, e, 1, 31)
                Case 2 ' activities of a day: date, odometer; card insertions; activity changes; places; conditions
                    e += 4 + 3
                    e = Records(_file, e, 2, 129)
                    e = Records(_file, e, 2, 2)
                    e = Records(_file, e, 1, 28)
                    e = Records(_file, e, 2, 5)
                Case 3 ' faults; events; over-speeding control; over-speeding events; time adjustments
                    e = Records(_file, e, 1, 82)
                    e = Records(_file, e, 1, 83)
                    e += 9
                    e = Records(_file, e, 1, 31)
                    e = Records(_file, e, 1, 98)
                Case 4 ' detailed speed blocks
                    e = Records(_file, e, 2, 64)
                Case 5 ' VU identification, paired sensor; calibrations
                    e += 116 + 20
                    e = Records(_file, e, 1, 167)
                Case Else
                    Throw New InvalidDataException("Unknown transfer type " & trep & " at byte " & p)
            End Select
            e += 128 ' signature
            If e > _file.Length Then Throw New InvalidDataException("Block " & trep & " at byte " & p & " is cut short")
            Dim data(e - start - 1) As Byte
            Array.Copy(_file, start, data, 0, data.Length)
            m_blocks.Add(New KeyValuePair(Of Byte, Byte())(trep, data))
            p = e
        End While
    End Sub

    ''' <summary>Skips a record list: its count (on countSize bytes) and the records.</summary>
    Private Function Records(ByVal _file As Byte(), ByVal _at As Integer, ByVal _countSize As Integer, ByVal _recordSize As Integer) As Integer
        If _at + _countSize > _file.Length Then Throw New InvalidDataException("File cut short at byte " & _at)
        Return _at + _countSize + CInt(BigEndian(_file, _at, _countSize)) * _recordSize
    End Function

#End Region

End Module
