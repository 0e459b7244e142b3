' Wraps a stream and reads tachograph file fields from its current position, moving the position
' forward by each field's width. The number and time readers build big-endian values through
' BytesConvert, and the string readers map bytes to text there too, so callers must set Position
' or read fields in the file's exact order.
Namespace FileTGD
Friend Class BlockReaderStream

    Private m_Stream As IO.Stream

    Friend Sub New(_Stream As IO.Stream)
        m_Stream = _Stream
    End Sub

#Region "Properties"
    Public ReadOnly Property Length As Long
        Get
            Return m_Stream.Length
        End Get
    End Property
    Public Property Position As Long
        Get
            Return m_Stream.Position
        End Get
        Set(value As Long)
            m_Stream.Position = value
        End Set
    End Property
#End Region

    Public Function ReadByte() As Byte
        ' Stream.ReadByte returns -1 at end of stream, and CByte(-1) raises an OverflowException
        ' instead of returning a byte.
        Return CByte(m_Stream.ReadByte())
    End Function


    Public Function ReadBytes(nSize As Integer) As Byte()
        Dim nBytes(nSize - 1) As Byte
        m_Stream.Read(nBytes, 0, nSize)
        Return nBytes
    End Function
    Public Function ReadString(nSize As Integer) As String
        Dim nBytes(nSize - 1) As Byte
        m_Stream.Read(nBytes, 0, nSize)
        Return BytesConvert.BytesToString(nBytes, 0, nSize)
    End Function

    Public Function ReadStringISO8859(nSize As Integer) As String
        Dim nBytes(nSize - 1) As Byte
        m_Stream.Read(nBytes, 0, nSize)
        Return BytesConvert.BytesToStringISO8859(nBytes, 0, nSize)
    End Function
    ''' <summary>
    ''' Four bytes of seconds counted from 1970-01-01; 00 00 0E 10 is 3600 and gives 01:00 that day,
    ''' while zero gives Constants.DateInfinite.
    ''' </summary>
    Public Function ReadRealTime() As DateTime
        Dim nBytes(3) As Byte
        nBytes = ReadBytes(4)
        Return BytesConvert.BytesToTimeReal(nBytes, 0)
    End Function
    ''' <summary>
    ''' The high byte comes first, so 01 02 gives 258; the UInt16 result widens to the declared
    ''' UInt32.
    ''' </summary>
    Public Function ReadUInt16() As UInt32
        Dim nBytes(1) As Byte
        m_Stream.Read(nBytes, 0, 2)
        Return BytesConvert.BytesToUInt16(nBytes, 0)
    End Function
    Public Function ReadUInt24() As UInt32
        Dim nBytes(2) As Byte
        m_Stream.Read(nBytes, 0, 3)
        Return BytesConvert.BytesToUint24(nBytes, 0)
    End Function
    Public Function ReadUInt32() As UInt32
        Dim nBytes(3) As Byte
        m_Stream.Read(nBytes, 0, 4)
        Return BytesConvert.BytesToUint32(nBytes, 0)
    End Function

End Class
End Namespace
