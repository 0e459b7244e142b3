' Reads tachograph fields from a byte array in memory at offsets the caller passes, with no
' cursor, so the same buffer can be read in any order. Each getter passes the shared buffer to
' BytesConvert, so the big-endian and string rules match those of BlockReaderStream.
Namespace FileTGD
Friend Class BytesFunction
    Private m_Buffer As Byte()

    Friend Sub New(_Buffer As Byte())
        m_Buffer = _Buffer
    End Sub

#Region "Properties"
    Public ReadOnly Property Length As Long
        Get
            Return m_Buffer.Length
        End Get
    End Property
#End Region

    Public Function GetByte(nPosition As Integer) As Byte
        Return m_Buffer(nPosition)
    End Function
    Public Function GetBytes(nPosition As Integer, nSize As Integer) As Byte()
        Dim nBytes(nSize - 1) As Byte

        For i = 0 To nSize - 1
            ' Copies nSize bytes starting at nPosition; a range past the end of the buffer raises
            ' IndexOutOfRangeException.
            nBytes(i) = m_Buffer(i + nPosition)
        Next

        Return nBytes
    End Function
    Public Function GetString(nPosition As Integer, nSize As Integer) As String
        Return BytesConvert.BytesToString(m_Buffer, nPosition, nSize)
    End Function
    Public Function GetStringBCD(nPosition As Integer, nSize As Integer) As String
        Return BytesConvert.BytesToStringBCD(m_Buffer, nPosition, nSize)
    End Function
    Public Function GetStringIA5(nPosition As Integer, nSize As Integer) As String
        ' Same mapping as GetString: bytes 255 and below 32 become spaces, and the result is
        ' trimmed.
        Return BytesConvert.BytesToString(m_Buffer, nPosition, nSize)
    End Function
    Public Function GetStringISO8859(nPosition As Integer, nSize As Integer) As String
        ' The byte at nPosition is taken as a code-page marker and skipped, so the text comes only
        ' from the next nSize - 1 bytes.
        Return BytesConvert.BytesToStringISO8859(m_Buffer, nPosition, nSize)
    End Function

    Public Function GetTimeReal(nPosition As Integer) As DateTime
        Return BytesConvert.BytesToTimeReal(m_Buffer, nPosition)
    End Function
    Public Function GetUInt32(nPosition As Integer) As UInt32
        Return BytesConvert.BytesToUint32(m_Buffer, nPosition)
    End Function

    Public Function GetUInt24(nPosition As Integer) As UInt32
        Return BytesConvert.BytesToUint24(m_Buffer, nPosition)
    End Function

    Public Function GetUInt16(nPosition As Integer) As UInt16
        Return BytesConvert.BytesToUInt16(m_Buffer, nPosition)
    End Function
End Class
End Namespace
