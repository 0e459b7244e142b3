' Parses one downloaded day of vehicle-unit activity into a vuActivityRecord and collects such
' days in vuActivityData. vuActivityData.DoReadAdd chooses DoRead, DoReadG2 or DoReadG2V2 from the
' generation given to its constructor. Each reader fills the day's date, its midnight odometer and
' its record collections. It does this by consuming the BlockReaderStream in a fixed order from
' its current position, so the reader is left just past the day's data. GetTestActivityData and
' AddTestActivityRecord build and append synthetic days without any parsing.
Imports Ixtavex.Common

Namespace FileTGD.Dictionary

Public Class vuActivityRecord

#Region "Prova"
    ''' <summary>
    ''' When True, DoRead appends one CSV line per card record, holding stream positions and times,
    ''' to a fixed local file named by FileNameProva. When False, which is the default, parsing is
    ''' unaffected.
    ''' </summary>
    Private Shared IsDevProva As Boolean = False
    Private Shared FileNameProva As String = "FileName.csv"
#End Region

    ''' <summary>
    ''' Date of the downloaded day, which stays Constants.DateNull until a reader runs.
    ''' m_KmsMidnight is the odometer at midnight; G1 reads it as a 24-bit unsigned value.
    ''' </summary>
    Private m_TimeReal As DateTime = Constants.DateNull
    Private m_KmsMidnight As Long = 0
    ''' <summary>
    ''' Every collection is created empty with the record, so readers only append and the properties
    ''' never return Nothing. The GNSS collection is filled only by the G2 and G2V2 readers, and the
    ''' border-crossing and load/unload collections only by DoReadG2V2.
    ''' </summary>
    Private m_vuCardIWRecordCollection As vuCardIWRecordCollection = New vuCardIWRecordCollection
    Private m_ActivityRecordInfoCollection As ActivityRecordInfoCollection = New ActivityRecordInfoCollection
    Private m_SpecificConditionCollection As SpecificConditionRecordCollection = New SpecificConditionRecordCollection
    Private m_vuPlacesWorkCollection As vuPlaceWorkRecordCollection = New vuPlaceWorkRecordCollection
    Private m_vuBorderCrossingCollection As vuBorderCrossingRecordCollection = New vuBorderCrossingRecordCollection
    Private m_vuLoadUnloadCollection As vuLoadUnloadRecordCollection = New vuLoadUnloadRecordCollection
    Private m_vuGNSSCDCollection As vuGNSSCDRecordCollection = New vuGNSSCDRecordCollection

    ''' <summary>
    ''' Produces the day as dd/MM/yyyy followed by the odometer in braces; a midnight reading of
    ''' 154230 gives the date then " {154230kms}".
    ''' </summary>
    Public Overrides Function toString() As String
        Dim strResult As String
        strResult = String.Format("{0:dd/MM/yyyy}", m_TimeReal)
        strResult = strResult & " {" & m_KmsMidnight & "kms}"
        Return strResult
    End Function

    Friend Sub New()
        MyBase.New()
    End Sub

    Public ReadOnly Property TimeReal() As DateTime
        Get
            Return m_TimeReal
        End Get
    End Property
    Public ReadOnly Property KmsMidnight() As Long
        Get
            Return m_KmsMidnight
        End Get
    End Property

    Public ReadOnly Property vuCardIWRecordCollection() As vuCardIWRecordCollection
        Get
            Return m_vuCardIWRecordCollection
        End Get
    End Property

    Public ReadOnly Property ActivityRecordInfoCollection() As ActivityRecordInfoCollection
        Get
            Return m_ActivityRecordInfoCollection
        End Get
    End Property

    Public ReadOnly Property vuPlacesWorkCollection() As vuPlaceWorkRecordCollection
        Get
            Return m_vuPlacesWorkCollection
        End Get
    End Property

    Public ReadOnly Property vuGNSSCDCollection() As vuGNSSCDRecordCollection
        Get
            Return m_vuGNSSCDCollection
        End Get
    End Property
    Public ReadOnly Property vuBorderCrossingCollection() As vuBorderCrossingRecordCollection
        Get
            Return m_vuBorderCrossingCollection
        End Get
    End Property

    Public ReadOnly Property vuLoadUnloadCollection() As vuLoadUnloadRecordCollection
        Get
            Return m_vuLoadUnloadCollection
        End Get
    End Property

    Public ReadOnly Property SpecificConditionCollection() As SpecificConditionRecordCollection
        Get
            Return m_SpecificConditionCollection
        End Get
    End Property

    'Ordem da primeira à última inserção de tarjeta.
    '*****************************************
    Friend Sub Sort()
        ' Exchange sort by CardInsertionTime, ascending: for each position i, any later record
        ' with an earlier insertion time is swapped in, so after pass i the earliest remaining
        ' record sits at i. Records with equal times may change their relative order.
        Dim i, j As Integer
        Dim oTemp As vuCardIWRecord
        For i = 0 To m_vuCardIWRecordCollection.Count - 2
            For j = i + 1 To m_vuCardIWRecordCollection.Count - 1
                If m_vuCardIWRecordCollection.Item(i).CardInsertionTime > m_vuCardIWRecordCollection.Item(j).CardInsertionTime Then
                    oTemp = m_vuCardIWRecordCollection.Item(i)
                    m_vuCardIWRecordCollection.Item(i) = m_vuCardIWRecordCollection.Item(j)
                    m_vuCardIWRecordCollection.Item(j) = oTemp
                End If
            Next
        Next
    End Sub

    Friend Function DoRead(ByVal oReader As BlockReaderStream) As Boolean
        Dim byte1 As Byte
        Dim nLen As New Integer()
        Dim i, nBytes, nPosByteInicioRegistro, nByteFechaInsercion As New Long()
        Dim oCardIWRecordNext As vuCardIWRecord
        Dim oActivityRecordInfoNext As ActivityRecordInfo

        ' Start offset of the day, used only in the CSV trace line.
        nPosByteInicioRegistro = oReader.Position
        ' Fixed G1 header: the date of the day, a 24-bit midnight odometer, then a 16-bit count of
        ' the card insertion/withdrawal records that follow.
        m_TimeReal = oReader.ReadRealTime
        m_KmsMidnight = oReader.ReadUInt24
        nLen = oReader.ReadUInt16()

#Region "Prova"
        Dim oFileInfoProva As System.IO.FileInfo = Nothing
        Dim oStreamWriteProva As System.IO.StreamWriter = Nothing
        ' The trace file gets its header row only when it is created; later runs append to the
        ' existing file.
        If IsDevProva Then
            oFileInfoProva = New System.IO.FileInfo("D:\eliminar\veatd\165\" & FileNameProva)
            If oFileInfoProva.Exists Then
                oStreamWriteProva = oFileInfoProva.AppendText
            Else
                System.IO.File.WriteAllText("D:\eliminar\veatd\165\" & FileNameProva, String.Format("{0};{1};{2};{3};{4};{5}{6}", "Byte posición fecha del día", "Fecha del día", "Byte posición fecha inserción", "Fecha inserción", "Byte posición fecha extracción", "Fecha extracción", vbNewLine), System.Text.Encoding.Default)
                oStreamWriteProva = oFileInfoProva.AppendText
            End If
        End If

#End Region

        ' Each card record is read in fixed widths: a 36-byte surname, 36-byte first names, an
        ' 18-byte card number, then expiry, insertion time and odometer, a slot byte, withdrawal
        ' time and odometer, a 15-byte previous registration, the previous withdrawal time and a
        ' manual-input flag byte. A count of 0 runs no iterations.
        For i = 0 To CInt(nLen - 1)
            oCardIWRecordNext = New vuCardIWRecord
            oCardIWRecordNext.m_HolderSurname = oReader.ReadStringISO8859(36)
            oCardIWRecordNext.m_HolderFirstNames = oReader.ReadStringISO8859(36)
            oCardIWRecordNext.m_FullCardNumber.DoRead18(oReader.ReadBytes(18))
            oCardIWRecordNext.m_CardExpiryDate = oReader.ReadRealTime
            ' The stream offsets taken before the insertion and withdrawal times feed only the
            ' trace.
            nByteFechaInsercion = oReader.Position
            oCardIWRecordNext.m_CardInsertionTime = oReader.ReadRealTime
            oCardIWRecordNext.m_VehicleKmsValueAtInsertion = oReader.ReadUInt24
            byte1 = oReader.ReadByte
            ' A slot byte that is not defined in eCardSlotNumber is stored as Undefined instead of
            ' being cast, so an unknown value never becomes an out-of-range enum.
            If [Enum].IsDefined(GetType(eCardSlotNumber), byte1) Then
                oCardIWRecordNext.m_CardSlotNumber = CType(byte1, eCardSlotNumber)
            Else
                oCardIWRecordNext.m_CardSlotNumber = eCardSlotNumber.Undefined
            End If
            nBytes = oReader.Position
            oCardIWRecordNext.m_CardWithdrawalTime = oReader.ReadRealTime
            oCardIWRecordNext.m_VehicleKmsWithdrawal = oReader.ReadUInt24
            oCardIWRecordNext.m_PreviousVehicleRegistration.DoRead15(oReader.ReadBytes(15))
            oCardIWRecordNext.m_PreviousCardWithdrawalTime = oReader.ReadRealTime
            oCardIWRecordNext.m_ManualInputFlag = oReader.ReadByte

#Region "Prova"
            If Not oStreamWriteProva Is Nothing Then
                oStreamWriteProva.WriteLine(String.Format("{0};{1};{2};{3};{4};{5}", nPosByteInicioRegistro, m_TimeReal, nByteFechaInsercion, oCardIWRecordNext.m_CardInsertionTime, nBytes, oCardIWRecordNext.m_CardWithdrawalTime))
            End If
#End Region

            m_vuCardIWRecordCollection.Add(oCardIWRecordNext)
        Next
        If Not oStreamWriteProva Is Nothing Then
            oStreamWriteProva.Close()
        End If

        ' Ordering happens once, after all records are added; the collection's own DoSorting runs
        ' here, not Sort above.
        m_vuCardIWRecordCollection.DoSorting()

        ' Activity changes are 2 bytes each. Their bytes are consumed even when DoRead rejects
        ' one, so the stream stays aligned for the blocks after it.
        nLen = oReader.ReadUInt16()
        For i = 0 To CInt(nLen - 1)
            oActivityRecordInfoNext = New ActivityRecordInfo
            If oActivityRecordInfoNext.DoRead(oReader.ReadBytes(2), True) Then
                m_ActivityRecordInfoCollection.Add(oActivityRecordInfoNext)
            End If
        Next
        m_ActivityRecordInfoCollection.DoSorting()

        ' The places count is a single byte, so there are at most 255 entries. Each entry is an
        ' 18-byte card number followed by a G1 place record whose length comes from
        ' PlaceRecord.GetLenRecordAuth. Rejected entries still consume their bytes.
        Dim nLenPlacesAux As Integer = oReader.ReadByte()
        For i = 0 To nLenPlacesAux - 1
            Dim myPlaceWorkRecord As New vuPlaceWorkRecord()

            myPlaceWorkRecord.FullCardNumber.DoRead18(oReader.ReadBytes(18))
            If (myPlaceWorkRecord.Place.DoReadAuth(oReader.ReadBytes(PlaceRecord.GetLenRecordAuth(eGenerationTacho.G1, True)), eGenerationTacho.G1, True)) Then
                m_vuPlacesWorkCollection.Add(myPlaceWorkRecord)
            End If
        Next

        ' Specific conditions are a 16-bit count of 5-byte records; a record is added only when
        ' DoRead accepts it, but its bytes are read either way.
        Dim nLenSpecificaCond As Integer = oReader.ReadUInt16()
        For i = 0 To nLenSpecificaCond - 1
            Dim mySpecificConditionRecord = New SpecificConditionRecord()

            If mySpecificConditionRecord.DoRead(oReader.ReadBytes(5)) Then
                m_SpecificConditionCollection.Add(mySpecificConditionRecord)
            End If
        Next

        ' Returns True whenever all the reads complete, so the caller's check does not filter out
        ' a G1 day.
        Return True
    End Function

    ''' <summary>
    ''' Builds a synthetic next day for tests. The date is _timeReal, and the odometer is the
    ''' previous day's plus 1000, so 250000 becomes 251000. When the previous day has card records,
    ''' its last one is cloned as a first-slot insertion at _timeReal, withdrawn 45 minutes later.
    ''' Both odometer readings equal the last withdrawal reading, and the previous withdrawal time
    ''' is moved one minute on.
    ''' </summary>
    Public Shared Function GetTestActivityData(ByVal _lastAct As vuActivityRecord, ByVal _timeReal As Date, ByVal _estatTarjeta As eCardState, ByVal _activitat As eActivitatInfo, ByVal _minuts As Integer) As vuActivityRecord
        Dim oTestActivityData = New vuActivityRecord()

        oTestActivityData.m_TimeReal = _timeReal
        oTestActivityData.m_KmsMidnight = _lastAct.KmsMidnight + 1000

        If _lastAct.vuCardIWRecordCollection.Count > 0 Then
            Dim oLastCard = New vuCardIWRecord()
            Dim newCardIW As vuCardIWRecord

            oLastCard = _lastAct.vuCardIWRecordCollection.Item(_lastAct.vuCardIWRecordCollection.Count - 1)
            newCardIW = vuCardIWRecord.GetTestActivityData(oLastCard.HolderSurname, oLastCard.HolderFirstNames, oLastCard.FullCardNumberAndGeneration, oLastCard.CardExpiryDate, _timeReal, oLastCard.VehicleKmsWithdrawal, eCardSlotNumber.FirstSlot, _timeReal.AddMinutes(45), oLastCard.VehicleKmsWithdrawal, oLastCard.PreviousVehicleRegistration, oLastCard.PreviousCardWithdrawalTime.AddMinutes(1), 0)
            oTestActivityData.m_vuCardIWRecordCollection.Add(newCardIW)
        End If

        Return oTestActivityData
    End Function

    Friend Function DoReadG2(ByVal oReader As BlockReaderStream) As Boolean
        Dim arrByteEndRecord As List(Of Date)
        Dim arrKmsMidnugft As List(Of UInt32)

        ' G2 stores the date and the odometer as record-array blocks, and only the last item of
        ' each is kept. The collection reads below must stay in this order because each one
        ' consumes its own block from the stream in turn.
        arrByteEndRecord = FileVU.ReadBlockTimeReal(oReader, FileVU.eRecordType.DateOfDayDownloaded)
        m_TimeReal = FileVU.GetLastItem(arrByteEndRecord)

        arrKmsMidnugft = FileVU.ReadBlockUInt24(oReader, FileVU.eRecordType.OdometerValueMidnight)
        m_KmsMidnight = FileVU.GetLastItem(arrKmsMidnugft)

        m_vuCardIWRecordCollection.DoReadG2(oReader)
        m_vuCardIWRecordCollection.DoSorting()

        m_ActivityRecordInfoCollection.DoReadG2(oReader)
        m_ActivityRecordInfoCollection.DoSorting()

        ' Places and GNSS records are parsed with the G2 generation. This is the only difference
        ' from DoReadG2V2 before the specific conditions.
        m_vuPlacesWorkCollection.DoReadG2(oReader, eGenerationTacho.G2)
        m_vuGNSSCDCollection.DoReadG2(oReader, eGenerationTacho.G2)

        m_SpecificConditionCollection.DoReadG2(oReader)

        Return True
    End Function

    ''' <summary>
    ''' Same sequence as DoReadG2 but with G2V2 layouts, followed by the border-crossing and
    ''' load/unload blocks that only this version reads.
    ''' </summary>
    Friend Function DoReadG2V2(ByVal oReader As BlockReaderStream) As Boolean
        Dim arrByteEndRecord As List(Of Date)
        Dim arrKmsMidnugft As List(Of UInt32)

        arrByteEndRecord = FileVU.ReadBlockTimeReal(oReader, FileVU.eRecordType.DateOfDayDownloaded)
        m_TimeReal = FileVU.GetLastItem(arrByteEndRecord)

        arrKmsMidnugft = FileVU.ReadBlockUInt24(oReader, FileVU.eRecordType.OdometerValueMidnight)
        m_KmsMidnight = FileVU.GetLastItem(arrKmsMidnugft)

        m_vuCardIWRecordCollection.DoReadG2(oReader)
        m_vuCardIWRecordCollection.DoSorting()

        m_ActivityRecordInfoCollection.DoReadG2(oReader)
        m_ActivityRecordInfoCollection.DoSorting()

        m_vuPlacesWorkCollection.DoReadG2(oReader, eGenerationTacho.G2V2)
        m_vuGNSSCDCollection.DoReadG2(oReader, eGenerationTacho.G2V2)

        m_SpecificConditionCollection.DoReadG2(oReader)

        m_vuBorderCrossingCollection.DoReadG2V2(oReader)
        m_vuLoadUnloadCollection.DoReadG2V2(oReader)

        Return True
    End Function
End Class


''' <summary>
''' Growable list of days for one download; the generation fixed at construction decides how every
''' later DoReadAdd parses.
''' </summary>
Public Class vuActivityData
    Dim m_Generation As eGenerationTacho = eGenerationTacho.G1
    Private m_items() As vuActivityRecord
    ''' <summary>
    ''' Number of stored days, which is also the index where the next one goes. m_items stays
    ''' Nothing until the first add and otherwise has exactly this many slots.
    ''' </summary>
    Private m_MaxItems As Integer = 0

    Friend Sub New(ByVal _Generation As eGenerationTacho)
        MyBase.New()
        m_Generation = _Generation
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return m_MaxItems
        End Get
    End Property

    Public Sub AddTestActivityRecord(ByVal _act As vuActivityRecord)
        Me.wf_Add(_act)
    End Sub
    Private Sub wf_Add(ByVal NewValue As vuActivityRecord)
        ' Reallocates the array one slot larger on every add, copying the existing entries.
        ReDim Preserve m_items(m_MaxItems)
        m_items(m_MaxItems) = NewValue
        m_MaxItems = m_MaxItems + 1
    End Sub
    ''' <summary>
    ''' Indexes the array directly, so an index of Count or more, or any index before the first add,
    ''' throws.
    ''' </summary>
    Default Public ReadOnly Property item(ByVal nInd As Integer) As vuActivityRecord
        Get
            Return (CType(m_items(nInd), vuActivityRecord))
        End Get
    End Property

    ''' <summary>
    ''' A generation other than G1, G2 or G2V2 reads nothing and adds nothing, and the stream is
    ''' left where it was.
    ''' </summary>
    Friend Sub DoReadAdd(ByVal oReader As BlockReaderStream)
        Dim _vuActivityRecord As New vuActivityRecord
        If m_Generation = eGenerationTacho.G1 Then
            If _vuActivityRecord.DoRead(oReader) Then
                wf_Add(_vuActivityRecord)
            End If
        ElseIf m_Generation = eGenerationTacho.G2 Then
            If _vuActivityRecord.DoReadG2(oReader) Then
                wf_Add(_vuActivityRecord)
            End If
        ElseIf m_Generation = eGenerationTacho.G2V2 Then
            If _vuActivityRecord.DoReadG2V2(oReader) Then
                wf_Add(_vuActivityRecord)
            End If
        End If
    End Sub
End Class

End Namespace
