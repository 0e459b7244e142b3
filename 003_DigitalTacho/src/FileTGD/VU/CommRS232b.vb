' Wraps a SerialPort for request and response exchanges, pacing writes and bounding reads with
' timers measured from the last send. Open checks that the port object still exists and that its
' name is among the names the system reports, then opens it. SendData waits until IntervalNextSend
' ms have passed since the previous send, discards pending output and writes. Receive polls until
' the requested byte count is buffered or IntervalNextResponse ms after the last send have passed.
' These methods do not throw on failure: they return False or -1 and leave a short text in
' LastError.
Imports System.IO.Ports

Namespace FileTGD.VU
    Friend Class CommRS232b
        Implements IDisposable

        ''' <summary>
        ''' Created in the constructor and set to Nothing only by Dispose; Validate reports whether
        ''' it still exists.
        ''' </summary>
        Private m_SerialPort As System.IO.Ports.SerialPort
        ''' <summary>
        ''' These settings are kept as given, so ToString can still report them after the port
        ''' object is gone.
        ''' </summary>
        Private m_Name As String
        Private m_StopBits As System.IO.Ports.StopBits
        Private m_DataBits As Integer
        Private m_Parity As System.IO.Ports.Parity
        Private m_BaudRate As Integer
        ''' <summary>
        ''' Minimum gap in ms before the next write, counted from m_LastSend; stays 0, meaning no
        ''' wait, until set.
        ''' </summary>
        Private m_IntervalNextSend As Integer
        ''' <summary>
        ''' Longest wait in ms for Receive, counted from m_LastSend rather than from the call to
        ''' Receive.
        ''' </summary>
        Private m_IntervalNextResponse As Integer
        Private m_LastResponse As DateTime

        ''' <summary>
        ''' Starts at DateTime.MinValue, so the first SendData does not wait; both a write and a
        ''' receive that finds bytes update it.
        ''' </summary>
        Private m_LastSend As DateTime
        ''' <summary>
        ''' Open state as tracked by this class: set by Open, cleared by Close, and not read back
        ''' from the port.
        ''' </summary>
        Private m_IsOpened As Boolean

        ''' <summary>
        ''' Builds the SerialPort but does not open it; Open must succeed before sending or
        ''' receiving.
        ''' </summary>
        Public Sub New(_PortName As String, _BaudRate As Integer, _Parity As System.IO.Ports.Parity, _DataBits As Integer, _StopBits As System.IO.Ports.StopBits)
            m_Name = _PortName
            m_BaudRate = _BaudRate
            m_Parity = _Parity
            m_DataBits = _DataBits
            m_StopBits = _StopBits
            m_SerialPort = New System.IO.Ports.SerialPort(_PortName, _BaudRate, _Parity, _DataBits, _StopBits)
        End Sub

        Public ReadOnly Property Validate As Boolean
            Get
                Return Not m_SerialPort Is Nothing
            End Get
        End Property
#Region "IDisposable Support"
        Private m_disposedValue As Boolean ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(disposing As Boolean)
            If Not Me.m_disposedValue Then
                If disposing Then
                End If
            End If
            Me.m_disposedValue = True
        End Sub
        ''' <summary>
        ''' Closes first so the open flag is cleared, then disposes and drops the port, which makes
        ''' Validate false and makes any later Open fail with "Invalid Port".
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Close()
            If m_SerialPort IsNot Nothing Then m_SerialPort.Dispose()
            m_SerialPort = Nothing
            Me.Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
        Protected Overrides Sub Finalize()
            Me.Close()
        End Sub
#End Region

        Private m_LastError As String
        ''' <summary>
        ''' Returns False with LastError set when the port was disposed, its name is not currently
        ''' listed, or this instance already opened it; exceptions from SerialPort.Open are not
        ''' caught and reach the caller.
        ''' </summary>
        Public Function Open() As Boolean
            If Not Validate Then
                m_LastError = "Invalid Port: " & ToString()
                Return False
            End If
            If Not pCheckPort(m_Name) Then
                m_LastError = "Invalid Port: " & ToString()
                Return False
            End If
            If IsOpen Then
                m_LastError = "Port yet opened"
                Return False
            End If
            m_SerialPort.Open()
            ' Set only after Open returns, so an Open that throws leaves IsOpen False.
            m_IsOpened = True
            Return True
        End Function
        ''' <summary>
        ''' Compares case-insensitively after trimming the stored name only, so " com3 " matches
        ''' "COM3"; a blank name returns False without listing ports.
        ''' </summary>
        Private Shared Function pCheckPort(_Name As String) As Boolean
            _Name = _Name.Trim.ToUpper
            If _Name.Length > 0 Then
                For Each _port As String In System.IO.Ports.SerialPort.GetPortNames
                    If _port.ToUpper = _Name Then
                        Return True
                    End If
                Next
            End If
            Return False
        End Function
        Public ReadOnly Property IsOpen As Boolean
            Get
                Return m_IsOpened
            End Get
        End Property
        ''' <summary>
        ''' Does nothing unless marked open; errors while closing are swallowed and the flag is
        ''' cleared anyway, then it waits 100 ms before returning.
        ''' </summary>
        Public Sub Close()
            If Me.IsOpen Then
                Try
                    m_SerialPort.Close()
                    Threading.Thread.Sleep(100)
                Catch ex As Exception
                End Try
                m_IsOpened = False
            End If
        End Sub

        Public ReadOnly Property LastError As String
            Get
                Return m_LastError
            End Get
        End Property

        ''' <summary>
        ''' Returns the whole array length on success or -1. It runs in this order: wait for the
        ''' send interval, discard queued output, write, and record the send time.
        ''' </summary>
        Public Function SendData(_Data() As Byte) As Integer
            If Not Me.IsOpen Then
                m_LastError = "Not opened"
                Return -1
            End If
            If _Data Is Nothing OrElse _Data.Length = 0 Then
                m_LastError = "Data Invalid"
                Return -1
            End If
            Dim _Length As Integer = _Data.Length
            ' Example: with IntervalNextSend 200 and the previous send 50 ms ago, it sleeps 150
            ' ms; after more than 200 ms it sleeps 0.
            Dim _Time As Integer = pTimeWaiting(m_LastSend, Me.m_IntervalNextSend)
            Threading.Thread.Sleep(_Time) ' Wait
            ClearOutBuffer()
            Try
                m_LastError = String.Empty
                m_SerialPort.Write(_Data, 0, _Length)
                ' Recorded only after Write returns, so a failed write leaves the pacing and
                ' Receive deadline based on the earlier send.
                m_LastSend = DateTime.Now
                Return _Length
            Catch ex As ArgumentNullException
                m_LastError = "ArgumentNull"
                Return -1
            Catch ex As InvalidOperationException
                m_LastError = "InvalidOperation"
                Return -1
            Catch ex As ArgumentOutOfRangeException
                m_LastError = "ArgumentOutOfRange"
                Return -1
            Catch ex As ArgumentException
                m_LastError = "Argument"
                Return -1
            Catch ex As TimeoutException
                m_LastError = "Timeout"
                Return -1
            Catch ex As Exception
                m_LastError = ex.Message
                Return -1
            End Try
        End Function
        ''' <summary>
        ''' Returns the ms left until _Operation plus _Interval, never negative. Ticks are 100 ns,
        ''' so dividing by 10000 gives ms: a deadline 1,504,000 ticks ahead gives 150.4, and CLng
        ''' rounds it to 150.
        ''' </summary>
        Private Shared Function pTimeWaiting(_Operation As DateTime, _Interval As Integer) As Integer
            Dim _Timeout = _Operation.AddMilliseconds(_Interval)
            Dim _Time As Long = CLng((_Timeout.Ticks - DateTime.Now.Ticks) / 10000)
            Dim _TimeInt As Integer
            ' Clamped before CInt, which would overflow. This happens, for example, when
            ' m_LastSend is still MinValue and the difference is hugely negative; Math.Max then
            ' turns it into 0.
            If _Time > Integer.MaxValue Then
                _TimeInt = Integer.MaxValue
            ElseIf _Time < Integer.MinValue Then
                _TimeInt = Integer.MinValue
            Else
                _TimeInt = CInt(_Time)
            End If
            Return Math.Max(0, _TimeInt)
        End Function

        ''' <summary>
        ''' Used in Open's error text. After Dispose it builds the text from the stored settings;
        ''' otherwise it reads the live port, including buffer sizes.
        ''' </summary>
        Public Overrides Function ToString() As String
            If Not Validate Then
                Dim _TextErr As String = "NOT VALIDATE= " & m_Name & ":"
                _TextErr &= m_BaudRate.ToString & ","
                _TextErr &= m_Parity.ToString & ","
                _TextErr &= m_DataBits.ToString & ","
                _TextErr &= m_StopBits.ToString
                Return _TextErr
            End If
            Dim _text As String = m_SerialPort.PortName & ":"
            _text &= m_SerialPort.BaudRate.ToString & ","
            _text &= m_SerialPort.Parity.ToString & ","
            _text &= m_SerialPort.DataBits.ToString & ","
            _text &= m_SerialPort.StopBits.ToString
            _text &= " [BufferRead-Size:" & m_SerialPort.ReadBufferSize.ToString & "]"
            _text &= " [BufferWrite-Size:" & m_SerialPort.WriteBufferSize.ToString & "]"
            Try ' Mono's SerialPort has no ReceivedBytesThreshold (it throws NotImplementedException): left out there.
                _text &= " [ReceivedBytesThreshold: " & m_SerialPort.ReceivedBytesThreshold.ToString & "]"
            Catch ex As NotImplementedException
            End Try
            Return _text
        End Function
        Public Sub ClearBuffer()
            ClearInBuffer()
            ClearOutBuffer()
        End Sub
        Public Sub ClearOutBuffer()
            ' SerialPort's discard methods throw on a closed port, so they are only called while
            ' marked open.
            If Me.IsOpen Then
                m_SerialPort.DiscardOutBuffer()
            End If
        End Sub
        Public Sub ClearInBuffer()
            If Me.IsOpen Then
                m_SerialPort.DiscardInBuffer()
            End If
        End Sub
        ''' <summary>
        ''' Fills _Length bytes of the caller-allocated _Data from _Start and returns _Length, or
        ''' returns -1. _Data must not be Nothing, because its Length is read before the Try.
        ''' </summary>
        Public Function Receive(ByRef _Data() As Byte, _Start As Integer, _Length As Integer) As Integer
            If Not Me.IsOpen Then
                m_LastError = "Not is opened"
                Return -1
            End If
            If _Length <= 0 OrElse _Start < 0 Then
                m_LastError = "Invalid arguments"
                Return -1
            End If
            If _Start + _Length > _Data.Length Then
                m_LastError = "Invalid arguments"
                Return -1
            End If
            Dim _BytesToRead As Integer = 0
            Dim _NumBytesRecibidos As Integer = 0
            m_LastError = String.Empty
            Try
                ' Example: with IntervalNextResponse 500 and Receive called 300 ms after the send,
                ' it waits at most 200 ms. With an interval of 0 the deadline has already passed,
                ' so the buffer is checked once without waiting.
                Dim _TimeOutRecibir As DateTime = m_LastSend.AddMilliseconds(m_IntervalNextResponse)
                While DateTime.Compare(DateTime.Now, _TimeOutRecibir) < 0 AndAlso m_SerialPort.BytesToRead < _Length
                    System.Threading.Thread.Sleep(1)
                End While
                _BytesToRead = m_SerialPort.BytesToRead
                ' If no bytes are buffered, it fails and leaves the timestamps untouched. If some
                ' but too few are buffered, it fails and leaves those bytes in the input buffer.
                If _BytesToRead <= 0 Then
                    m_LastError = "Zero bytesToRead"
                    _NumBytesRecibidos = -1
                Else
                    If _BytesToRead < _Length Then
                        m_LastError = "Invalid bytesToRead"
                        _NumBytesRecibidos = -1
                    Else
                        _NumBytesRecibidos = m_SerialPort.Read(_Data, _Start, _Length)
                    End If
                    ' Any bytes present, even a short count, restart both timers, so the next send
                    ' pacing and the next Receive deadline count from now.
                    m_LastResponse = DateTime.Now
                    m_LastSend = m_LastResponse
                End If
                ' SerialPort.Read can return fewer bytes than asked; anything other than the exact
                ' count is reported as -1.
                If _NumBytesRecibidos > 0 AndAlso _NumBytesRecibidos <> _Length Then
                    m_LastError = "Invalid Read"
                    _NumBytesRecibidos = -1
                End If

            Catch ex As TimeoutException
                m_LastError = "Timeout"
                _NumBytesRecibidos = -1
            Catch ex As ArgumentNullException
                m_LastError = "ArgumentNull"
                _NumBytesRecibidos = -1
            Catch ex As InvalidOperationException
                m_LastError = "InvalidOperation"
                _NumBytesRecibidos = -1
            Catch ex As ArgumentOutOfRangeException
                m_LastError = "ArgumentOutOfRange"
                _NumBytesRecibidos = -1
            Catch ex As ArgumentException
                m_LastError = "Argument"
                _NumBytesRecibidos = -1
            Catch ex As Exception
                m_LastError = ex.Message
                _NumBytesRecibidos = -1
            End Try
            Return _NumBytesRecibidos
        End Function
        Public ReadOnly Property StopBits As System.IO.Ports.StopBits
            Get
                Return m_StopBits
            End Get
        End Property
        Public ReadOnly Property DataBits As Integer
            Get
                Return m_DataBits
            End Get
        End Property
        Public ReadOnly Property Parity As System.IO.Ports.Parity
            Get
                Return m_Parity
            End Get
        End Property
        Public Property BaudRate As Integer
            Get
                Return m_BaudRate
            End Get
            Set(value As Integer)
                m_BaudRate = value
                ' Applied to the live port at once; after Dispose the port is Nothing and this
                ' setter cannot be used.
                m_SerialPort.BaudRate = m_BaudRate
            End Set
        End Property
        Public Property IntervalNextSend As Integer
            Get
                Return m_IntervalNextSend
            End Get
            Set(value As Integer)
                ' Negative values are stored as 0.
                If value < 0 Then
                    m_IntervalNextSend = 0
                Else
                    m_IntervalNextSend = value
                End If
            End Set
        End Property
        Public Property IntervalNextResponse As Integer
            Get
                Return m_IntervalNextResponse
            End Get
            Set(value As Integer)
                If value < 0 Then
                    m_IntervalNextResponse = 0
                Else
                    m_IntervalNextResponse = value
                End If
            End Set
        End Property
    End Class
End Namespace
