' Decodes per-second vehicle speeds into minute-aligned vuSpeedRecord objects and stores them in
' vuDetailedSpeedData. Each raw record is 4 bytes of start time plus 60 speed bytes. When the
' start time does not fall on a whole minute, DoRead splits the bytes across the current minute
' and a following record for the next minute. vuDetailedSpeedData.wf_Add merges a record that
' falls in the same minute as the last stored one. After a block is read, every start time is
' truncated to its minute, so consecutive entries cover different minutes, each with seconds 0 to
' 59.
Imports Ixtavex.Common

Namespace FileTGD.Dictionary

Public Class vuSpeedRecord

    'A. G1
    Friend Const LenRecord As Integer = 64 'Byte
    ''' <summary>
    ''' Start of the minute the speeds belong to. DoRead may leave a nonzero second here until
    ''' ReiniciarSegonsBeginTime clears it.
    ''' </summary>
    Private m_BeginTime As DateTime = Constants.DateNull
    ''' <summary>
    ''' Speed for each second 0 to 59 of the minute; seconds with no data hold 0.
    ''' </summary>
    Private m_SpeedBySecond(59) As Byte
    ''' <summary>
    ''' True when the raw record started mid-minute, which means its tail bytes were moved into
    ''' m_NextvuSpeedRecord.
    ''' </summary>
    Private m_HasContinue As Boolean = False
    Private m_NextvuSpeedRecord As vuSpeedRecord = Nothing


    Public ReadOnly Property BeginTime() As DateTime
        Get
            Return m_BeginTime
        End Get
    End Property
    ''' <summary>
    ''' Valid indices are 0 to 59; any other index throws from the array access.
    ''' </summary>
    Public ReadOnly Property SpeedBySecond(ByVal nIndSecond As Integer) As Byte
        Get
            Return m_SpeedBySecond(nIndSecond)
        End Get
    End Property

    Friend ReadOnly Property HasContinue() As Boolean
        Get
            Return m_HasContinue
        End Get
    End Property

    ''' <summary>
    ''' Subtracts the current seconds, so 10:15:20 becomes 10:15:00; any milliseconds are left
    ''' unchanged.
    ''' </summary>
    Friend Sub ReiniciarSegonsBeginTime()
        m_BeginTime = m_BeginTime.AddSeconds(0 - m_BeginTime.Second)
    End Sub

    Friend ReadOnly Property NextvuSpeedRecord() As vuSpeedRecord
        Get
            Return m_NextvuSpeedRecord
        End Get
    End Property

    ''' <summary>
    ''' There is one such property per second, Speed_00 to Speed_59, each returning SpeedBySecond at
    ''' the index in its name.
    ''' </summary>
    Public ReadOnly Property Speed_00() As Byte
        Get
            Return Me.SpeedBySecond(0)
        End Get
    End Property

    Public ReadOnly Property Speed_01() As Byte
        Get
            Return Me.SpeedBySecond(1)
        End Get
    End Property

    Public ReadOnly Property Speed_02() As Byte
        Get
            Return Me.SpeedBySecond(2)
        End Get
    End Property
    Public ReadOnly Property Speed_03() As Byte
        Get
            Return Me.SpeedBySecond(3)
        End Get
    End Property
    Public ReadOnly Property Speed_04() As Byte
        Get
            Return Me.SpeedBySecond(4)
        End Get
    End Property
    Public ReadOnly Property Speed_05() As Byte
        Get
            Return Me.SpeedBySecond(5)
        End Get
    End Property
    Public ReadOnly Property Speed_06() As Byte
        Get
            Return Me.SpeedBySecond(6)
        End Get
    End Property
    Public ReadOnly Property Speed_07() As Byte
        Get
            Return Me.SpeedBySecond(7)
        End Get
    End Property

    Public ReadOnly Property Speed_08() As Byte
        Get
            Return Me.SpeedBySecond(8)
        End Get
    End Property
    Public ReadOnly Property Speed_09() As Byte
        Get
            Return Me.SpeedBySecond(9)
        End Get
    End Property

    Public ReadOnly Property Speed_10() As Byte
        Get
            Return Me.SpeedBySecond(10)
        End Get
    End Property
    Public ReadOnly Property Speed_11() As Byte
        Get
            Return Me.SpeedBySecond(11)
        End Get
    End Property
    Public ReadOnly Property Speed_12() As Byte
        Get
            Return Me.SpeedBySecond(12)
        End Get
    End Property
    Public ReadOnly Property Speed_13() As Byte
        Get
            Return Me.SpeedBySecond(13)
        End Get
    End Property
    Public ReadOnly Property Speed_14() As Byte
        Get
            Return Me.SpeedBySecond(14)
        End Get
    End Property
    Public ReadOnly Property Speed_15() As Byte
        Get
            Return Me.SpeedBySecond(15)
        End Get
    End Property
    Public ReadOnly Property Speed_16() As Byte
        Get
            Return Me.SpeedBySecond(16)
        End Get
    End Property
    Public ReadOnly Property Speed_17() As Byte
        Get
            Return Me.SpeedBySecond(17)
        End Get
    End Property
    Public ReadOnly Property Speed_18() As Byte
        Get
            Return Me.SpeedBySecond(18)
        End Get
    End Property
    Public ReadOnly Property Speed_19() As Byte
        Get
            Return Me.SpeedBySecond(19)
        End Get
    End Property
    Public ReadOnly Property Speed_20() As Byte
        Get
            Return Me.SpeedBySecond(20)
        End Get
    End Property

    Public ReadOnly Property Speed_21() As Byte
        Get
            Return Me.SpeedBySecond(21)
        End Get
    End Property
    Public ReadOnly Property Speed_22() As Byte
        Get
            Return Me.SpeedBySecond(22)
        End Get
    End Property
    Public ReadOnly Property Speed_23() As Byte
        Get
            Return Me.SpeedBySecond(23)
        End Get
    End Property
    Public ReadOnly Property Speed_24() As Byte
        Get
            Return Me.SpeedBySecond(24)
        End Get
    End Property
    Public ReadOnly Property Speed_25() As Byte
        Get
            Return Me.SpeedBySecond(25)
        End Get
    End Property
    Public ReadOnly Property Speed_26() As Byte
        Get
            Return Me.SpeedBySecond(26)
        End Get
    End Property
    Public ReadOnly Property Speed_27() As Byte
        Get
            Return Me.SpeedBySecond(27)
        End Get
    End Property
    Public ReadOnly Property Speed_28() As Byte
        Get
            Return Me.SpeedBySecond(28)
        End Get
    End Property
    Public ReadOnly Property Speed_29() As Byte
        Get
            Return Me.SpeedBySecond(29)
        End Get
    End Property
    Public ReadOnly Property Speed_30() As Byte
        Get
            Return Me.SpeedBySecond(30)
        End Get
    End Property
    Public ReadOnly Property Speed_31() As Byte
        Get
            Return Me.SpeedBySecond(31)
        End Get
    End Property
    Public ReadOnly Property Speed_32() As Byte
        Get
            Return Me.SpeedBySecond(32)
        End Get
    End Property
    Public ReadOnly Property Speed_33() As Byte
        Get
            Return Me.SpeedBySecond(33)
        End Get
    End Property
    Public ReadOnly Property Speed_34() As Byte
        Get
            Return Me.SpeedBySecond(34)
        End Get
    End Property
    Public ReadOnly Property Speed_35() As Byte
        Get
            Return Me.SpeedBySecond(35)
        End Get
    End Property
    Public ReadOnly Property Speed_36() As Byte
        Get
            Return Me.SpeedBySecond(36)
        End Get
    End Property
    Public ReadOnly Property Speed_37() As Byte
        Get
            Return Me.SpeedBySecond(37)
        End Get
    End Property
    Public ReadOnly Property Speed_38() As Byte
        Get
            Return Me.SpeedBySecond(38)
        End Get
    End Property
    Public ReadOnly Property Speed_39() As Byte
        Get
            Return Me.SpeedBySecond(39)
        End Get
    End Property
    Public ReadOnly Property Speed_40() As Byte
        Get
            Return Me.SpeedBySecond(40)
        End Get
    End Property
    Public ReadOnly Property Speed_41() As Byte
        Get
            Return Me.SpeedBySecond(41)
        End Get
    End Property
    Public ReadOnly Property Speed_42() As Byte
        Get
            Return Me.SpeedBySecond(42)
        End Get
    End Property
    Public ReadOnly Property Speed_43() As Byte
        Get
            Return Me.SpeedBySecond(43)
        End Get
    End Property
    Public ReadOnly Property Speed_44() As Byte
        Get
            Return Me.SpeedBySecond(44)
        End Get
    End Property
    Public ReadOnly Property Speed_45() As Byte
        Get
            Return Me.SpeedBySecond(45)
        End Get
    End Property
    Public ReadOnly Property Speed_46() As Byte
        Get
            Return Me.SpeedBySecond(46)
        End Get
    End Property
    Public ReadOnly Property Speed_47() As Byte
        Get
            Return Me.SpeedBySecond(47)
        End Get
    End Property
    Public ReadOnly Property Speed_48() As Byte
        Get
            Return Me.SpeedBySecond(48)
        End Get
    End Property
    Public ReadOnly Property Speed_49() As Byte
        Get
            Return Me.SpeedBySecond(49)
        End Get
    End Property
    Public ReadOnly Property Speed_50() As Byte
        Get
            Return Me.SpeedBySecond(50)
        End Get
    End Property
    Public ReadOnly Property Speed_51() As Byte
        Get
            Return Me.SpeedBySecond(51)
        End Get
    End Property
    Public ReadOnly Property Speed_52() As Byte
        Get
            Return Me.SpeedBySecond(52)
        End Get
    End Property
    Public ReadOnly Property Speed_53() As Byte
        Get
            Return Me.SpeedBySecond(53)
        End Get
    End Property
    Public ReadOnly Property Speed_54() As Byte
        Get
            Return Me.SpeedBySecond(54)
        End Get
    End Property
    Public ReadOnly Property Speed_55() As Byte
        Get
            Return Me.SpeedBySecond(55)
        End Get
    End Property
    Public ReadOnly Property Speed_56() As Byte
        Get
            Return Me.SpeedBySecond(56)
        End Get
    End Property
    Public ReadOnly Property Speed_57() As Byte
        Get
            Return Me.SpeedBySecond(57)
        End Get
    End Property
    Public ReadOnly Property Speed_58() As Byte
        Get
            Return Me.SpeedBySecond(58)
        End Get
    End Property
    Public ReadOnly Property Speed_59() As Byte
        Get
            Return Me.SpeedBySecond(59)
        End Get
    End Property


    Friend Sub New()
        MyBase.New()
    End Sub

    Friend Function DoRead(ByVal vDatos() As Byte) As Boolean
        Dim nSecBegin As Integer = 0
        Dim vDatosAux() As Byte

        ' Only the 64-byte layout is accepted; blocks passed in by DoReadAddG2 must have the same
        ' size or this throws.
        If vDatos.Length <> vuSpeedRecord.LenRecord Then
            Throw New Exception("'vuSpeedRecord': " & My.Resources.Errors.LongitudIncorrecta)
        End If

        'Get Minut time
        m_BeginTime = BytesConvert.BytesToTimeReal(vDatos, 0)
        ' A start second of s means byte 4 holds second s of this minute; a nonzero s makes the
        ' record straddle two minutes.
        nSecBegin = m_BeginTime.Second
        m_HasContinue = Not (nSecBegin = 0)
        If Not m_HasContinue Then
            'Obtenemos las velocidades del minuto (60 bytes)
            m_SpeedBySecond = BytesConvert.BytesToBytes(vDatos, 4, 60)
        Else
            ' Worked example with s = 20: bytes 4 to 43 (40 speeds) become seconds 20 to 59 here,
            ' and seconds 0 to 19 are zeroed. Bytes 44 to 63 (20 speeds) become seconds 0 to 19 of
            ' the next record, whose seconds 20 to 59 are zeroed.
            Dim nIndAux As Integer
            Dim i As Integer

            'El primer registro es el del comienzo del minuto
            '-------------------------------------------------
            'Obtenemos las velocidades del minuto hasta el cambio
            vDatosAux = BytesConvert.BytesToBytes(vDatos, 4, 60 - nSecBegin)

            'Rellenamos los primeros segundos a cero (hasta que empieze el nuevo minuto)
            For i = 0 To nSecBegin - 1
                m_SpeedBySecond(i) = 0
            Next

            'Obtenemos las velocidades del nuevo minuto, desde los segundos del primer registro
            nIndAux = 0
            For i = nSecBegin To 59
                m_SpeedBySecond(i) = vDatosAux(nIndAux)
                nIndAux = nIndAux + 1
            Next

            'El segundo registro es el del cambio del minuto
            '------------------------------------------------
            m_NextvuSpeedRecord = New vuSpeedRecord
            ' The next record starts one minute later but keeps second s until the collection
            ' truncates it. It is not stored here; callers add it when HasContinue is True.
            m_NextvuSpeedRecord.m_BeginTime = m_BeginTime.AddMinutes(1)
            'Obtenemos las velocidades del minuto hasta el cambio
            vDatosAux = BytesConvert.BytesToBytes(vDatos, 4 + (60 - nSecBegin), nSecBegin)
            'Obtenemos los segundos validos
            For i = 0 To vDatosAux.Length - 1
                m_NextvuSpeedRecord.m_SpeedBySecond(i) = vDatosAux(i)
            Next
            'Rellenamos a cero los que faltan
            For i = vDatosAux.Length To 59
                m_NextvuSpeedRecord.m_SpeedBySecond(i) = 0
            Next
        End If


        ' Returns True whenever the length check passes, so the callers' checks never skip a
        ' record.
        Return True
    End Function

    ''' <summary>
    ''' Only the seconds that are 0 in _Item take nonzero values from _Complement. Where both have
    ''' data, _Item's value wins, so the record stored first takes precedence.
    ''' </summary>
    Friend Shared Sub UneixMinut(ByVal _Item As vuSpeedRecord, ByVal _Complement As vuSpeedRecord)
        For i As Integer = 0 To 59
            If _Complement.m_SpeedBySecond(i) <> 0 AndAlso _Item.m_SpeedBySecond(i) = 0 Then
                _Item.m_SpeedBySecond(i) = _Complement.m_SpeedBySecond(i)
            End If
        Next
    End Sub

End Class

Public Class vuDetailedSpeedData

    ''' <summary>
    ''' The array grows by one slot per appended record, and m_MaxItems is both the count and the
    ''' next free index. The array stays Nothing until the first append.
    ''' </summary>
    Private m_items() As vuSpeedRecord
    Private m_MaxItems As Integer = 0

    Friend Sub New()
        MyBase.New()
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxItems
        End Get
    End Property

    ''' <summary>
    ''' Runs at the end of each read so that every exposed BeginTime is a whole minute. Records from
    ''' earlier blocks are already truncated and stay unchanged, and nothing happens while the array
    ''' is empty.
    ''' </summary>
    Private Sub pReiniciarSegonsVelocitats()
        Dim oVuspeedRecord As vuSpeedRecord
        If m_items Is Nothing Then Exit Sub
        For Each oVuspeedRecord In m_items
            oVuspeedRecord.ReiniciarSegonsBeginTime()
        Next
    End Sub

    ''' <summary>
    ''' Compares the two times with their seconds removed, so 10:15:20 and 10:15:45 match, while
    ''' 10:15:59 and 10:16:00 do not.
    ''' </summary>
    Private Function pMateixMinut(ByVal _itemAnterior As DateTime, ByVal _itemSeguent As DateTime) As Boolean
        If _itemAnterior.AddSeconds(0 - _itemAnterior.Second) = _itemSeguent.AddSeconds(0 - _itemSeguent.Second) Then
            Return True
        End If
        Return False
    End Function
    Private Sub wf_Add(ByVal NewValue As vuSpeedRecord)
        Dim oItemAnterior As vuSpeedRecord = Nothing

        '1: Parar atenció on el registre anterior esta en el mateix minut
        If m_MaxItems > 0 Then
            oItemAnterior = m_items(m_MaxItems - 1)
        End If

        ' Only the last stored record is compared, which joins the tail of a mid-minute split with
        ' the next raw record of that minute. For example, a record at 10:00:20 yields a 10:00
        ' record and a 10:01 tail holding seconds 0 to 19. A following record at 10:01:20 merges
        ' into that tail and fills seconds 20 to 59, and its own 10:02 tail is appended. The
        ' merged record itself is not stored.
        If Not oItemAnterior Is Nothing AndAlso pMateixMinut(oItemAnterior.BeginTime, NewValue.BeginTime) Then
            vuSpeedRecord.UneixMinut(oItemAnterior, NewValue)
        Else
            ReDim Preserve m_items(m_MaxItems)
            m_items(m_MaxItems) = NewValue
            m_MaxItems = m_MaxItems + 1
        End If

    End Sub

    ''' <summary>
    ''' Direct array access; indices outside 0 to Count - 1 throw.
    ''' </summary>
    Default Public ReadOnly Property item(ByVal nInd As Integer) As vuSpeedRecord
        Get
            Return (CType(m_items(nInd), vuSpeedRecord))
        End Get
    End Property

    Friend Sub DoReadAddG1(ByVal oReader As BlockReaderStream)
        Dim nLen As Integer
        Dim _vuSpeedRecord As vuSpeedRecord
        Dim i As Integer

        ' G1 uses a 16-bit count followed by that many 64-byte records. A continuation record is
        ' added right after its parent, so the minute comparison sees them in time order.
        nLen = oReader.ReadUInt16()
        For i = 0 To nLen - 1
            _vuSpeedRecord = New vuSpeedRecord
            If _vuSpeedRecord.DoRead(oReader.ReadBytes(vuSpeedRecord.LenRecord)) Then
                wf_Add(_vuSpeedRecord)
                If _vuSpeedRecord.HasContinue Then
                    wf_Add(_vuSpeedRecord.NextvuSpeedRecord)
                End If
            End If
        Next i
        pReiniciarSegonsVelocitats()
    End Sub

    Friend Sub DoReadAddG2(ByVal oReader As BlockReaderStream)
        Dim oBytesByDailyWorkPeriod As List(Of Byte())
        Dim oBytesByVehicle As Byte()
        Dim oVuSpeedRecord As vuSpeedRecord

        ' G2 gets one byte array per record from the block reader, and each array is decoded
        ' exactly like a G1 record.
        oBytesByDailyWorkPeriod = FileVU.ReadBlockBytes(oReader, FileVU.eRecordType.VuDetailedSpeedBlock)
        For Each oBytesByVehicle In oBytesByDailyWorkPeriod
            oVuSpeedRecord = New vuSpeedRecord
            If oVuSpeedRecord.DoRead(oBytesByVehicle) Then
                wf_Add(oVuSpeedRecord)
                If oVuSpeedRecord.HasContinue Then
                    wf_Add(oVuSpeedRecord.NextvuSpeedRecord)
                End If
            End If
        Next
        pReiniciarSegonsVelocitats()
    End Sub
End Class
End Namespace
