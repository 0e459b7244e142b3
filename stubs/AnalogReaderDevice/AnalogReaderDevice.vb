' Stand-in for the serial analogue-disc reader (the device 005 AnalogReader.vb reads through System.IO.Ports).
' scripts/devices.sh runs it under socat, its standard input and output joined to a pseudo-terminal, each time the
' program opens that terminal. It then announces itself with its revision line, and after a pause (the disc going
' in) sends the disc read from a small text file: the start time, each activity with its duration, and the end.
' Lines end in CR; the keyword takes the first six columns, as AnalogReader splits them.
' Disc file (one item a line, '#' starts a comment):  START hh:mm  then  DRIVE|WORK|AVAILABILITY|REST hh:mm  ...
' Usage: mono AnalogReaderDevice.exe <disc file> [seconds before the disc]
Imports System.IO
Imports System.Text

Public Module AnalogReaderDevice

    Private Const Revision As String = "SMARTREADER USB REV. 00.05.0F"

    Public Function Main(ByVal args As String()) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: AnalogReaderDevice.exe <disc file> [seconds before the disc]")
            Return 2
        End If
        Dim lines As List(Of String) = ReadDisc(args(0))
        Dim wait As Double = 2
        If args.Length > 1 Then wait = Double.Parse(args(1), Globalization.CultureInfo.InvariantCulture)

        Dim output As Stream = Console.OpenStandardOutput()
        Threading.Thread.Sleep(200)
        Send(output, Revision)
        Threading.Thread.Sleep(CInt(wait * 1000))
        For Each line As String In lines
            Send(output, line)
            ' One line a read: AnalogReader takes a single line each time data arrives.
            Threading.Thread.Sleep(250)
        Next
        Send(output, "FINISH")
        ' Stays until the program closes the port (end of input).
        Dim input As Stream = Console.OpenStandardInput()
        Dim buffer(255) As Byte
        While input.Read(buffer, 0, buffer.Length) > 0
        End While
        Return 0
    End Function

    Private Sub Send(ByVal _output As Stream, ByVal _line As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(_line & vbCr)
        _output.Write(bytes, 0, bytes.Length)
        _output.Flush()
    End Sub

    ''' <summary>The disc's lines as the reader sends them.</summary>
    Private Function ReadDisc(ByVal _file As String) As List(Of String)
        Dim result As New List(Of String)
        For Each raw As String In File.ReadAllLines(_file)
            Dim line As String = raw
            If line.Contains("#") Then line = line.Substring(0, line.IndexOf("#"c))
            Dim parts As String() = line.Trim().Split(New Char() {" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length < 2 Then Continue For
            Dim time As TimeSpan = TimeSpan.Parse(parts(1))
            Dim hhmm As String = String.Format("{0:00}:{1:00}", time.Hours, time.Minutes)
            Select Case parts(0).ToUpperInvariant()
                Case "START" : result.Add(String.Format("{0,-6}{1}", "START", hhmm))
                Case "REST", "PAUSE" : result.Add(String.Format("{0,-6}{1}", "{R =", hhmm))
                Case "DRIVE" : result.Add(String.Format("{0,-6}{1}", "}D =", hhmm))
                Case "AVAILABILITY" : result.Add(String.Format("{0,-6}{1}", "|A =", hhmm))
                Case "WORK" : result.Add(String.Format("{0,-6}{1}", "~W =", hhmm))
                Case Else : Throw New InvalidDataException("Unknown disc line: " & raw)
            End Select
        Next
        Return result
    End Function

End Module
