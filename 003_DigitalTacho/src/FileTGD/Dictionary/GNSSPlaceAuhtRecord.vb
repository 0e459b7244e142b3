Namespace FileTGD.Dictionary

    ''' <summary>
    ''' Five bytes: a 4-byte time followed by one status byte.
    ''' </summary>
    Public Class PlaceAuthSatusRecord
        ''' <summary>
        ''' DoRead throws rather than returning False when the array length differs from this, so
        ''' callers must pass exactly one record's bytes.
        ''' </summary>
        Friend Const LenRecord As Integer = 5

        Private m_Time As DateTime
        ''' <summary>
        ''' Stays UNDEFINED if DoRead stops before the status byte is read.
        ''' </summary>
        Private m_AuthenticationStatus As ePositionAuthenticationStatus = ePositionAuthenticationStatus.UNDEFINED
        ''' <summary>
        ''' Returns the time, a comma, then the enum member name, so an unread or rejected record
        ''' ends in UNDEFINED.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim Str As String = "Time=" & m_Time.ToString
            Str &= "," & m_AuthenticationStatus.ToString
            Return Str
        End Function

        ''' <summary>
        ''' Only code in the same assembly can create instances, which start empty until DoRead
        ''' fills them.
        ''' </summary>
        Friend Sub New()
        End Sub
        ''' <summary>
        ''' Returns False for an obsolete time or a status byte above 1; on the obsolete-time path
        ''' m_Time already holds the decoded value.
        ''' </summary>
        Friend Function DoRead(ByVal vDatos As Byte()) As Boolean


            If (vDatos.Length <> LenRecord) Then
                Throw New System.Exception("'PlaceAuthSatusRecord' Incorrect size")
            End If

            ' The time is decoded from the first four bytes, and the date check runs before the
            ' status byte is inspected.
            m_Time = BytesConvert.BytesToTimeReal(vDatos, 0)
            If Constants.IsObsoleteDate(m_Time) Then
                Return False
            End If

            '--> Authentication status (1 byte)
            Dim value As Byte = vDatos(4)
            ' Only 0 and 1 are accepted. Any other byte drops the record rather than being cast to
            ' an undefined enum value.
            If (value > 1) Then
                Return False
            End If

            ' The byte is cast straight to the enum, so 0 or 1 becomes the member with that
            ' numeric value.
            m_AuthenticationStatus = CType(value, ePositionAuthenticationStatus)


            Return True
        End Function

        Public ReadOnly Property Time() As DateTime
            Get
                Return m_Time
            End Get

        End Property

        Public ReadOnly Property AuthenticationStatus() As ePositionAuthenticationStatus
            Get
                Return m_AuthenticationStatus
            End Get

        End Property

    End Class
    '#########################################################
    Public Class GNSSAuthStatusADRecord
        ''' <summary>
        ''' Same 5-byte layout and checks as PlaceAuthSatusRecord, so a change to one likely belongs
        ''' in the other too.
        ''' </summary>
        Friend Const LenRecord As Integer = 5

        Private m_Time As DateTime
        Private m_AuthenticationStatus As ePositionAuthenticationStatus = ePositionAuthenticationStatus.UNDEFINED
        Public Overrides Function ToString() As String
            Dim Str As String = "Time=" & m_Time.ToString
            Str &= "," & m_AuthenticationStatus.ToString
            Return Str
        End Function

        ''' <summary>
        ''' The object is meaningful only after DoRead returns True.
        ''' </summary>
        Friend Sub New()
        End Sub
        Friend Function DoRead(ByVal vDatos As Byte()) As Boolean


            If (vDatos.Length <> LenRecord) Then
                Throw New System.Exception("'GNSSAuthStatusADRecord' Incorrect size")
            End If

            ' A rejected date leaves the record with this time set and the status unchanged.
            m_Time = BytesConvert.BytesToTimeReal(vDatos, 0)
            If Constants.IsObsoleteDate(m_Time) Then
                Return False
            End If

            '--> Authentication status (1 byte)
            Dim value As Byte = vDatos(4)
            ' Values above 1 reject the record the same way as the obsolete-date check, returning
            ' False without throwing.
            If (value > 1) Then
                Return False
            End If

            m_AuthenticationStatus = CType(value, ePositionAuthenticationStatus)


            Return True
        End Function

        Public ReadOnly Property Time() As DateTime
            Get
                Return m_Time
            End Get

        End Property

        Public ReadOnly Property AuthenticationStatus() As ePositionAuthenticationStatus
            Get
                Return m_AuthenticationStatus
            End Get

        End Property

    End Class

End Namespace
