' Decodes two-byte activity-change records into ActivityRecordInfo objects and keeps them in a
' growable collection that can be sorted by start minute. DoReadG2 pulls each raw record of the
' activity block from the reader, and DoRead unpacks its bit fields. Add then stores the result,
' first forcing solo driving mode on entries whose card is not inserted. Shared factories build
' synthetic entries, including 1439-minute filler entries used to complete a day. IsMidnightEmpty
' flags a card-absent entry at minute zero.
Namespace FileTGD.Dictionary
    Public Class ActivityRecordInfo
        ''' <summary>
        ''' Size in bytes of one raw record; DoRead throws for any other length.
        ''' </summary>
        Friend Const LenRecord As Integer = 2

        Private m_CardSlotNumber As eCardSlotNumber = eCardSlotNumber.Undefined ' 0: slot driver, 1: slot codriver
        Private m_DrivingMode As eDrivingMode = eDrivingMode.Solitario '  0: single, 1: team  (driving mode)
        Private m_IsManual As Boolean = False ' 0: card inserted, 1: manual (card inserted?)
        Private m_EstatTarjeta As eCardState = eCardState.Insertada '  ==> card inserted(01)
        Private m_Activitat As eActivitatInfo = eActivitatInfo.Disponibilitat  '01 ==> availability
        ''' <summary>
        ''' Start minute decoded from the record's trailing bits; DoSorting orders entries by this
        ''' value.
        ''' </summary>
        Private m_Minuts As Integer = 0
        ''' <summary>
        ''' Length in minutes. DoRead never sets it, so it stays 0 unless the Durada setter,
        ''' SetActivityData or a filler factory assigns it.
        ''' </summary>
        Private m_Durada As Integer = 0 ' This field is only for the application

        ''' <summary>
        ''' Pads the minute to four digits, so 75 prints as "0075min", followed by slot, activity,
        ''' card state, mode and manual flag.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim Str As String = String.Format("{0:0000}", m_Minuts) & "min"
            Str &= ", " & m_CardSlotNumber.ToString()
            Str &= ", " & m_Activitat.ToString()
            Str &= ", status:" & m_EstatTarjeta.ToString
            Str &= ", regim:" & m_DrivingMode.ToString
            Str &= ", manual:" & m_IsManual.ToString()
            Return Str
        End Function

        Friend Sub New()
        End Sub

        Public ReadOnly Property CardSlotNumber() As eCardSlotNumber
            Get
                Return Me.m_CardSlotNumber
            End Get
        End Property

        Public Property DrivingMode() As eDrivingMode
            Get
                Return m_DrivingMode
            End Get
            Set(ByVal value As eDrivingMode)
                m_DrivingMode = value
            End Set
        End Property
        Public ReadOnly Property IsManual() As Boolean
            Get
                Return Me.m_IsManual
            End Get
        End Property
        Public ReadOnly Property EstatTarjeta() As eCardState
            Get
                Return Me.m_EstatTarjeta
            End Get
        End Property

        ''' <summary>
        ''' Copies every field except m_Minuts, so the receiver keeps its own start minute while
        ''' taking on the other entry's activity, slot, mode, card state, duration and manual flag.
        ''' </summary>
        Public Sub SetActivityData(ByVal _actInfo As ActivityRecordInfo)
            Me.m_Activitat = _actInfo.m_Activitat
            Me.m_CardSlotNumber = _actInfo.m_CardSlotNumber
            Me.m_DrivingMode = _actInfo.m_DrivingMode
            Me.m_Durada = _actInfo.m_Durada
            Me.m_EstatTarjeta = _actInfo.m_EstatTarjeta
            Me.m_IsManual = _actInfo.m_IsManual
        End Sub

        Public ReadOnly Property Activitat() As eActivitatInfo
            Get
                Return Me.m_Activitat
            End Get
        End Property
        Public ReadOnly Property Minuts() As Integer
            Get
                Return Me.m_Minuts
            End Get
        End Property
        Public Property Durada() As Integer
            Get
                Return Me.m_Durada
            End Get
            Set(ByVal Value As Integer)
                Me.m_Durada = Value
            End Set
        End Property
        Public Sub SetActivity(ByVal _value As eActivitatInfo)
            Me.m_Activitat = _value
        End Sub

        ''' <summary>
        ''' True only for an entry at minute 0 with the card not inserted; any other minute or card
        ''' state gives False.
        ''' </summary>
        Friend ReadOnly Property IsMidnightEmpty() As Boolean
            Get
                '-> Si no hi un registre nomès dger ompli el del dia anterior
                If (m_Minuts = 0 AndAlso m_EstatTarjeta = eCardState.NoInsertada) Then
                    Return True
                End If

                Return False
            End Get
        End Property

        '---------------------------------------------------------------------
        Friend Shared Function GetByOmplirDescansManual() As ActivityRecordInfo
            ' Builds a manual rest entry at minute 0 on the driver slot in solo mode, with the
            ' card not inserted.
            Dim vActive As New ActivityRecordInfo()

            ' Completes with "REST" until the end of the day
            vActive.m_Activitat = eActivitatInfo.Pausa_Descans
            vActive.m_CardSlotNumber = eCardSlotNumber.Driver
            vActive.m_DrivingMode = eDrivingMode.Solitario
            '//->NO Deixo un dia sencer, perquè si ho poso sencer en els manen s'entra en conduccio ininterrompuda 23:59
            vActive.m_Durada = CInt((New TimeSpan(23, 59, 0)).TotalMinutes)
            ' The duration set above is 23 × 60 + 59 = 1439 minutes, one short of the 1440 in a
            ' whole day.
            vActive.m_EstatTarjeta = eCardState.NoInsertada
            vActive.m_IsManual = True
            vActive.m_Minuts = 0

            Return vActive
        End Function
        ''' <summary>
        ''' Takes activity, slot, mode, card state and manual flag from the given entry, but resets
        ''' the start to minute 0 and the duration to 1439. The same activity then covers the day
        ''' from its start.
        ''' </summary>
        Friend Shared Function GetByOmplirActivitatClonada(ByVal _Activitat As ActivityRecordInfo) As ActivityRecordInfo
            Dim vActive As New ActivityRecordInfo()

            '--> Resultant activity
            vActive.m_Activitat = _Activitat.Activitat
            vActive.m_CardSlotNumber = _Activitat.CardSlotNumber
            vActive.m_DrivingMode = _Activitat.DrivingMode
            '//->NO Deixo un dia sencer, perquè si ho poso sencer en els manen s'entra en conduccio ininterrompuda 23:59
            vActive.m_Durada = CInt((New TimeSpan(23, 59, 0)).TotalMinutes)
            vActive.m_EstatTarjeta = _Activitat.EstatTarjeta
            vActive.m_IsManual = _Activitat.IsManual
            vActive.m_Minuts = 0

            Return vActive
        End Function

        ''' <summary>
        ''' Builds an entry from explicit values with IsManual always True and the duration left at
        ''' 0.
        ''' </summary>
        Public Shared Function GetTestActivityData(ByVal _cardSlotNumber As eCardSlotNumber, ByVal _drivingMode As eDrivingMode, _
                                                   ByVal _estatTarjeta As eCardState, ByVal _activitat As eActivitatInfo, ByVal _minuts As Integer) As ActivityRecordInfo
            Dim vActive As New ActivityRecordInfo()
            vActive.m_IsManual = True
            vActive.m_CardSlotNumber = _cardSlotNumber
            vActive.m_DrivingMode = _drivingMode
            vActive.m_EstatTarjeta = _estatTarjeta
            vActive.m_Activitat = _activitat
            vActive.m_Minuts = _minuts

            Return vActive
        End Function

        ''' <summary>
        ''' Expects exactly LenRecord bytes and expands them into a string of '0'/'1' characters.
        ''' Fields are read by character position: slot at 0, mode at 1, card state at 2, activity
        ''' at 3–4, and minutes from 5 onward. Returns True on every path that does not throw.
        ''' </summary>
        Friend Function DoRead(ByVal vDatos As Byte(), ByVal _IsFileVehicle As Boolean) As Boolean
            If vDatos.Length <> LenRecord Then
                Throw New Exception("'ActivityRecordInfo': " & My.Resources.Errors.LongitudIncorrecta)
            End If

            Dim nValue As Byte
            '--> Convert to binary the number
            Dim vBinario As String = BytesConvert.BytesToBinary(vDatos, 0, LenRecord)
            '--> CardSlotNumber (1 Bit)
            nValue = CByte(vBinario.Substring(0, 1))
            ' A slot value not defined in eCardSlotNumber becomes Undefined rather than an
            ' out-of-range enum value.
            If ([Enum].IsDefined(GetType(eCardSlotNumber), nValue)) Then
                m_CardSlotNumber = CType(nValue, eCardSlotNumber)
            Else
                m_CardSlotNumber = eCardSlotNumber.Undefined
            End If
            '--> DrivingMode (1 bit)
            m_DrivingMode = CInt(vBinario.Substring(1, 1))
            '--> CardData (1 bit)
            m_EstatTarjeta = CInt(vBinario.Substring(2, 1))
            '--> Activity (2 bit)
            Dim vStr As String = vBinario.Substring(3, 2)
            ' Maps the two-bit activity code, so "11" gives Conduccio and "00" gives
            ' Pausa_Descans; the four branches cover every possible bit pair.
            If vStr = "00" Then
                m_Activitat = eActivitatInfo.Pausa_Descans
            ElseIf vStr = "01" Then
                m_Activitat = eActivitatInfo.Disponibilitat
            ElseIf vStr = "10" Then
                m_Activitat = eActivitatInfo.Treball
            ElseIf vStr = "11" Then
                m_Activitat = eActivitatInfo.Conduccio
            End If
            '--> Minuts (11 Bit)
            m_Minuts = BytesConvert.GetNumberFromBinary(vBinario.Substring(5))
            '---> If the card is extracted
            If m_EstatTarjeta = eCardState.NoInsertada Then
                ' For a card-absent entry, team mode marks the record as manual. In solo mode the
                ' activity is replaced by Desconeguda unless the data came from a vehicle file,
                ' which DoReadG2 always states.
                If m_DrivingMode = eDrivingMode.Equipo Then
                    m_IsManual = True
                Else
                    '--> Check the trajectory
                    '----> If the trajectory is DigitalTacho keep this registers together the other
                    '----> otherwise will be changed to Unknow
                    '      200802 temporal . No esborrem resultat trajecte deixem tot lo que hi hagi registres
                    If Not _IsFileVehicle Then
                        m_Activitat = eActivitatInfo.Desconeguda
                    End If
                End If
            End If

            Return True
        End Function

    End Class

    ''' <summary>
    ''' Array-backed list in which m_MaxItems, not the array length, is the number of valid entries.
    ''' </summary>
    Public Class ActivityRecordInfoCollection
        ''' <summary>
        ''' Public, and it can still hold an entry past Count after RemoveLast.
        ''' </summary>
        Public m_items() As ActivityRecordInfo
        Private m_MaxItems As Integer = 0

#Region "Helper functions"
        Friend Sub New()
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_MaxItems
            End Get
        End Property
        '---------------------------------------------------------------------                
        '---------------------------------------------------------------------
        Public Sub RemoveLast()
            ' Only lowers the count; the last element stays in the array until the next Add
            ' overwrites that slot.
            m_MaxItems -= 1
        End Sub

        '->Afegeix un valor al final de la llista
        '---------------------------------------------------------------------
        Friend Sub Add(ByVal act As ActivityRecordInfo)
            '-> Eliminem la conducció en equip
            If (act.EstatTarjeta = eCardState.NoInsertada) Then
                ' Changes the caller's object: any card-absent entry loses team mode before it is
                ' stored.
                act.DrivingMode = eDrivingMode.Solitario
            End If
            ' Grows the array by exactly one slot per call while keeping existing entries, so
            ' adding n entries copies the array n times.
            ReDim Preserve m_items(m_MaxItems)
            m_items(m_MaxItems) = act
            m_MaxItems += 1
        End Sub

        '->Retorna un valor, donada una pocisió
        '---------------------------------------------------------------------
        Default Public ReadOnly Property item(ByVal nInd As Integer) As ActivityRecordInfo
            Get
                ' Bounds are checked against the array length, not Count. An unallocated array, or
                ' an index at or past the array end, gives Nothing.
                If Not (m_items Is Nothing) AndAlso nInd < m_items.Length Then
                    Return m_items(nInd)
                End If
                Return Nothing
            End Get
        End Property

        '->Ordenació de la llista, d'acord amb un criteri
        '---------------------------------------------------------------------
        Friend Sub DoSorting()
            Dim IncInd As Integer
            Dim tmp As ActivityRecordInfo

            ' Exchange sort, ascending by Minuts, over the first Count entries; each outer pass
            ' puts the smallest remaining minute at position i. For minutes 30, 10, 20, the first
            ' pass gives 10, 30, 20 and the second gives 10, 20, 30. Entries with equal minutes
            ' may change relative order.
            For i As Integer = 0 To m_MaxItems - 2
                IncInd = i + 1
                For J As Integer = IncInd To m_MaxItems - 1
                    If m_items(i).Minuts > m_items(J).Minuts Then
                        tmp = m_items(i)
                        m_items(i) = m_items(J)
                        m_items(J) = tmp
                    End If
                Next

            Next
        End Sub

#End Region

        Friend Sub DoReadG2(ByVal _Reader As BlockReaderStream)
            Dim VActivityInfo As ActivityRecordInfo

            ' Passes True as the vehicle-file flag, so card-absent solo entries keep their decoded
            ' activity. Since DoRead returns True unless it throws, every record read is added.
            For Each VItemInfo As Byte() In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.ActivityChangeInfo)
                VActivityInfo = New ActivityRecordInfo()
                If (VActivityInfo.DoRead(VItemInfo, True)) Then
                    Me.Add(VActivityInfo)
                End If
            Next
        End Sub

    End Class
End Namespace
