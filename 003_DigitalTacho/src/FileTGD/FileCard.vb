Namespace FileTGD
''' <summary>
''' A tachograph card download (.TGD/.DDD/.C1B): a sequence of elementary files, each one
''' [file id (2 bytes)][appendix (1 byte): 0 data / 1 signature of the first generation, 2 data / 3 signature
''' of the second][length (2 bytes)][data]. Each block goes to its parser in FileTGD.Dictionary;
''' Application_Identification comes first because the others are sized by it. Errors are collected in
''' Errors (reading stops after 10), as FileVU does for a vehicle-unit file.
''' </summary>
Public Class FileCard

    ''' <summary>
    ''' File ids as read from the first two header bytes. Second-generation blocks reuse the same
    ''' ids with appendix 2 or 3, so one id can appear once per generation.
    ''' </summary>
    Private Const FID_ICC As Integer = &H2
    Private Const FID_IC As Integer = &H5
    Private Const FID_ApplicationIdentification As Integer = &H501
    Private Const FID_EventsData As Integer = &H502
    Private Const FID_FaultsData As Integer = &H503
    Private Const FID_DriverActivityData As Integer = &H504
    Private Const FID_VehiclesUsed As Integer = &H505
    Private Const FID_Places As Integer = &H506
    Private Const FID_CurrentUsage As Integer = &H507
    Private Const FID_ControlActivityData As Integer = &H508
    Private Const FID_CardDownload As Integer = &H50E
    Private Const FID_Identification As Integer = &H520
    Private Const FID_DrivingLicenceInfo As Integer = &H521
    Private Const FID_SpecificConditions As Integer = &H522
    Private Const FID_VehicleUnitsUsed As Integer = &H523
    Private Const FID_GNSSPlaces As Integer = &H524
    Private Const FID_ApplicationIdentificationV2 As Integer = &H525
    Private Const FID_PlacesAuthentication As Integer = &H526
    Private Const FID_GNSSPlacesAuthentication As Integer = &H527
    Private Const FID_BorderCrossings As Integer = &H528
    Private Const FID_LoadUnloadOperations As Integer = &H529
    Private Const FID_LoadTypeEntries As Integer = &H530
    ''' <summary>
    ''' Certificates are kept only as raw bytes in m_Certificates, for the first-generation chain
    ''' check.
    ''' </summary>
    Private Const FID_CardCertificate As Integer = &HC100
    Private Const FID_CardSignCertificate As Integer = &HC101
    Private Const FID_CACertificate As Integer = &HC108
    Private Const FID_LinkCertificate As Integer = &HC109

    ' Blocks a driver-card download must hold, and those an analysis can do without.
    Private Shared ReadOnly m_DriverCardBlocks As Integer() = {FID_ICC, FID_IC, FID_ApplicationIdentification, FID_CardCertificate, FID_CACertificate,
        FID_Identification, FID_CardDownload, FID_DrivingLicenceInfo, FID_EventsData, FID_FaultsData, FID_DriverActivityData,
        FID_VehiclesUsed, FID_Places, FID_CurrentUsage, FID_ControlActivityData, FID_SpecificConditions}
    ''' <summary>
    ''' ICC, IC, CurrentUsage, ControlActivityData and DrivingLicenceInfo are in both lists.
    ''' Excluding non-critical sections skips parsing them, but wf_ReadBlock records the block
    ''' before skipping, so the all-blocks check still finds them.
    ''' </summary>
    Private Shared ReadOnly m_NonCriticalBlocks As Integer() = {FID_ICC, FID_IC, FID_CurrentUsage, FID_ControlActivityData, FID_DrivingLicenceInfo,
        FID_VehicleUnitsUsed, FID_GNSSPlaces, FID_GNSSPlacesAuthentication, FID_BorderCrossings, FID_LoadUnloadOperations, FID_LoadTypeEntries}

    ''' <summary>
    ''' Holds the first-generation application identification, read from appendix 0.
    ''' </summary>
    Private m_ApplicationIdentification As Dictionary.ApplicationIdentification = Nothing
    ''' <summary>
    ''' Holds the second-generation one, read from appendix 2 under the same file id. The public
    ''' ApplicationIdentification prefers it.
    ''' </summary>
    Private m_ApplicationIdentificationG2 As Dictionary.ApplicationIdentification = Nothing
    ''' <summary>
    ''' Holds the separate V2 block, which is passed to the border-crossing and load parsers.
    ''' </summary>
    Private m_ApplicationIdentificationV2 As Dictionary.ApplicationIdentificationG2V2 = Nothing
    Private m_CardIccIdentification As Dictionary.CardIccIdentification = Nothing
    Private m_CardChipIdentification As Dictionary.CardChipIdentification = Nothing
    Private m_Identification As Dictionary.Identification = Nothing
    Private m_DrivingLicenseInfo As Dictionary.DrivingLicenseInfo = Nothing
    Private m_EventsData As Dictionary.EventsData = Nothing
    Private m_FaultsData As Dictionary.FaultsData = Nothing
    Private m_ActivityData As Dictionary.ActivityData = Nothing
    Private m_VehiclesUsed As Dictionary.VehiclesUsed = Nothing
    Private m_VehicleUnitsUsed As Dictionary.VehicleUnitsUsed = Nothing
    Private m_Places As Dictionary.Places = Nothing
    Private m_PlacesG2Original As Dictionary.Places = Nothing
    Private m_GNSSPlaces As Dictionary.GNSSPlaces = Nothing
    Private m_CurrentUsage As Dictionary.CurrentUsage = Nothing
    Private m_ControlActivity As Dictionary.ControlActivity = Nothing
    Private m_CardDownload As Dictionary.CardDownload = Nothing
    Private m_SpecificConditions As Dictionary.SpecificConditions = Nothing
    Private m_BorderCrossings As Dictionary.BorderCrossings = Nothing
    Private m_LoadUnloadOperations As Dictionary.LoadUnloadOperations = Nothing
    Private m_LoadTypeEntries As Dictionary.LoadTypeEntries = Nothing
    Private m_CompanyActivityData As Dictionary.CompanyActivityData = Nothing

    ''' <summary>
    ''' Starts at G1 and moves on only when a non-G1 block or application identification is read. It
    ''' is never lowered again during one read.
    ''' </summary>
    Private m_Generation As Dictionary.eGenerationTacho = Dictionary.eGenerationTacho.G1
    Private m_PathFileName As String = String.Empty
    Private m_CreationDate As DateTime = DateNull
    ''' <summary>
    ''' Set only by the reading constructor; pInitialize keeps it, so a later DoRead uses the same
    ''' choice.
    ''' </summary>
    Private m_ExcludeNonCriticalSections As Boolean = False
    ''' <summary>Set by the name wrappers (SpainFileDC...): second-generation files are checked through the web service.</summary>
    Friend VerifySignatureWebService As Boolean = True

    ''' <summary>
    ''' Each data block (appendix 0 or 2) with a known id, in file order, including excluded ones.
    ''' Used by wf_ExistBlock and wf_CheckSignature.
    ''' </summary>
    Private m_Blocks As New List(Of FileVU.BlockType)
    ''' <summary>
    ''' Keyed by file id, plus &amp;H10000 for appendix 3, so first- and second-generation
    ''' signatures of one id do not overwrite each other. For example, the G2 signature of &amp;H504
    ''' is stored under &amp;H10504.
    ''' </summary>
    Private m_Signatures As New System.Collections.Generic.Dictionary(Of Integer, Byte())
    ''' <summary>
    ''' Keyed like m_Signatures but by the data block's generation: the G1 card certificate is
    ''' stored under &amp;HC100 and the G2 one under &amp;H1C100.
    ''' </summary>
    Private m_Certificates As New System.Collections.Generic.Dictionary(Of Integer, Byte())
    Private m_errors As New List(Of ErrorItem)
    Private m_IsCertificateValid As Boolean = False
    Private m_IsSignatureValid As Boolean = False
    Private m_ExistAllBlocks As Boolean = False

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Reads at once. Reading problems never escape as exceptions; they are collected in Errors.
    ''' </summary>
    Public Sub New(ByVal fileName As String, ByVal excludeNonCriticalSections As Boolean)
        Me.New()
        m_ExcludeNonCriticalSections = excludeNonCriticalSections
        DoRead(fileName)
    End Sub

#Region "Properties"
    Public ReadOnly Property Errors As List(Of ErrorItem)
        Get
            Return m_errors
        End Get
    End Property
    Public ReadOnly Property PathFileName As String
        Get
            Return m_PathFileName
        End Get
    End Property
    Public ReadOnly Property Generation As Dictionary.eGenerationTacho
        Get
            Return m_Generation
        End Get
    End Property
    Public ReadOnly Property ApplicationIdentification As Dictionary.ApplicationIdentification
        Get
            ' When both generations are present, the second-generation identification wins. This
            ' matches wf_CheckAllBlocks, which reads the card type through this property.
            If m_ApplicationIdentificationG2 IsNot Nothing Then Return m_ApplicationIdentificationG2
            Return m_ApplicationIdentification
        End Get
    End Property
    Public ReadOnly Property Identification As Dictionary.Identification
        Get
            Return m_Identification
        End Get
    End Property
    Public ReadOnly Property DrivingLicenseInfo As Dictionary.DrivingLicenseInfo
        Get
            Return m_DrivingLicenseInfo
        End Get
    End Property
    Public ReadOnly Property EventsData As Dictionary.EventsData
        Get
            Return m_EventsData
        End Get
    End Property
    Public ReadOnly Property FaultsData As Dictionary.FaultsData
        Get
            Return m_FaultsData
        End Get
    End Property
    Public ReadOnly Property ActivityData As Dictionary.ActivityData
        Get
            Return m_ActivityData
        End Get
    End Property
    Public ReadOnly Property VehiclesUsed As Dictionary.VehiclesUsed
        Get
            Return m_VehiclesUsed
        End Get
    End Property
    ''' <summary>Writable: the analysis puts back the places it has completed.</summary>
    Public Property Places As Dictionary.Places
        Get
            Return m_Places
        End Get
        Set(value As Dictionary.Places)
            m_Places = value
        End Set
    End Property
    ''' <summary>The second-generation places as read, before any change made to Places.</summary>
    Public ReadOnly Property PlacesG2Original As Dictionary.Places
        Get
            Return m_PlacesG2Original
        End Get
    End Property
    Public ReadOnly Property GNSSPlaces As Dictionary.GNSSPlaces
        Get
            Return m_GNSSPlaces
        End Get
    End Property
    Public ReadOnly Property ControlActivity As Dictionary.ControlActivity
        Get
            Return m_ControlActivity
        End Get
    End Property
    Public ReadOnly Property CardDownload As Dictionary.CardDownload
        Get
            Return m_CardDownload
        End Get
    End Property
    ''' <summary>The download time the file name carries; DateNull when the name follows no known format.</summary>
    Public ReadOnly Property CreationDate As DateTime
        Get
            Return m_CreationDate
        End Get
    End Property
    ''' <summary>The last card download the card itself recorded; DateNull when not read.</summary>
    Public ReadOnly Property TransferDate As DateTime
        Get
            If m_CardDownload Is Nothing Then Return DateNull
            Return m_CardDownload.LastCardDownload
        End Get
    End Property
    Public ReadOnly Property IsSignatureValid As Boolean
        Get
            Return m_IsSignatureValid
        End Get
    End Property
    Public ReadOnly Property ExistAllBlocks As Boolean
        Get
            Return m_ExistAllBlocks
        End Get
    End Property
    ''' <summary>
    ''' Activities before this date cannot be the holder's: the card was not valid yet (nor were digital
    ''' tachographs in use).
    ''' </summary>
    Public ReadOnly Property MinimumValidDate As Date
        Get
            ' ValidityBegin is used only when it is a real date later than DateBeginTacho.
            ' Otherwise, including when no Identification was read, DateBeginTacho is returned.
            If m_Identification IsNot Nothing AndAlso Not IsObsoleteDate(m_Identification.ValidityBegin) AndAlso m_Identification.ValidityBegin > Constants.DateBeginTacho Then
                Return m_Identification.ValidityBegin
            End If
            Return Constants.DateBeginTacho
        End Get
    End Property
    ''' <summary>
    ''' Out-of-scope (types 1-2) and ferry/train (types 3-4) periods, each begin paired with the next end
    ''' of its kind; a begin with no end stays open.
    ''' </summary>
    Public ReadOnly Property SpecificConditionsPeriods As List(Of Dictionary.SpecificConditionPeriod)
        Get
            ' Each call rebuilds the list from the records, so callers get a new list every time.
            Dim oList As New List(Of Dictionary.SpecificConditionPeriod)
            If m_SpecificConditions Is Nothing Then Return oList
            Dim oRecords As New List(Of Dictionary.SpecificConditionRecord)
            For i As Integer = 0 To m_SpecificConditions.Items.Count - 1
                oRecords.Add(m_SpecificConditions.Items(i))
            Next
            ' Sorting by time lets begins and ends pair in time order, whatever order the records
            ' were stored in.
            oRecords.Sort(Function(a, b) a.Time.CompareTo(b.Time))
            ' Slots 0 to 4 are indexed by begin type; only 1 and 3 are used. An end type minus 1
            ' gives its begin's slot: type 2 closes slot 1, type 4 closes slot 3.
            Dim oOpen(4) As Dictionary.SpecificConditionPeriod
            For Each oRecord As Dictionary.SpecificConditionRecord In oRecords
                Select Case oRecord.Type
                    Case 1, 3
                        ' A begin while one of its kind is open is ignored. For example, type 1 at
                        ' 08:00, type 1 at 09:00 and type 2 at 10:00 give one period, 08:00 to
                        ' 10:00.
                        If oOpen(oRecord.Type) Is Nothing Then
                            ' The period is added to the list at once with DateInfinite as its
                            ' end. Closing it later changes the same object, so an unclosed begin
                            ' stays open in the result.
                            oOpen(oRecord.Type) = New Dictionary.SpecificConditionPeriod(0, oRecord.Time, Constants.DateInfinite, CType(oRecord.Type, Dictionary.SpecificConditionPeriod.Enum_SpecificConditionType))
                            oList.Add(oOpen(oRecord.Type))
                        End If
                    Case 2, 4
                        ' An end with no open begin of its kind is dropped. Types outside 1 to 4
                        ' match no case and are ignored.
                        If oOpen(oRecord.Type - 1) IsNot Nothing Then
                            oOpen(oRecord.Type - 1).EndDateWithSeconds = oRecord.Time
                            oOpen(oRecord.Type - 1) = Nothing
                        End If
                End Select
            Next
            Return oList
        End Get
    End Property
#End Region

#Region "Derived lists"
    ''' <summary>
    ''' Runs a full analysis of the file on every call, so the result should be kept rather than
    ''' asked for again.
    ''' </summary>
    Public Function GetDiscs() As List(Of Dictionary.Analize_DiscoRecord)
        Dim oList As New List(Of Dictionary.Analize_DiscoRecord)
        Dim oAnalize As AnalizeFileDC = AnalizeFileDC.DoAnalize(Me)
        For i As Integer = 0 To oAnalize.Discos.Count - 1
            oList.Add(oAnalize.Discos(i))
        Next
        Return oList
    End Function
    ''' <summary>
    ''' Returns a new list. Adding to it or removing from it leaves m_Places as it is.
    ''' </summary>
    Public Function GetPlaces() As List(Of Dictionary.PlaceRecord)
        Dim oList As New List(Of Dictionary.PlaceRecord)
        If m_Places Is Nothing Then Return oList
        For i As Integer = 0 To m_Places.Items.Count - 1
            oList.Add(m_Places.Items(i))
        Next
        Return oList
    End Function
    ''' <summary>Days in time order, each day's changes in minute order, then the durations.</summary>
    Public Sub SortAndSetActivityDuration()
        ' With no activity data read, nothing is sorted and no durations are set.
        If m_ActivityData Is Nothing Then Return
        m_ActivityData.Items.Sort()
        For j As Integer = 0 To m_ActivityData.Items.Count - 1
            m_ActivityData.Items(j).items.DoSorting()
        Next
        m_ActivityData.Items.SetActivityDuration()
    End Sub
#End Region

#Region "Reading"
    ''' <summary>
    ''' Never throws. Any exception from reading becomes one ErrorItem, and the result is True only
    ''' with no errors at all. A first-generation file with a bad signature can still return True,
    ''' because that check sets IsSignatureValid without adding an error.
    ''' </summary>
    Public Function DoRead(ByVal pathName As String) As Boolean
        Try
            wf_DoRead(pathName)
        Catch ex As Exception
            ' After a new read, this is the fresh list created by pInitialize. A list taken
            ' earlier from Errors still holds the previous read's errors.
            m_errors.Add(New ErrorItem(ex.Message))
        End Try
        Return m_errors.Count = 0
    End Function

    ''' <summary>
    ''' Everything goes back to defaults so one instance can read another file.
    ''' m_ExcludeNonCriticalSections, VerifySignatureWebService and m_Rsa are kept.
    ''' </summary>
    Private Sub pInitialize()
        m_ApplicationIdentification = Nothing : m_ApplicationIdentificationG2 = Nothing : m_ApplicationIdentificationV2 = Nothing
        m_CardIccIdentification = Nothing : m_CardChipIdentification = Nothing : m_Identification = Nothing
        m_DrivingLicenseInfo = Nothing : m_EventsData = Nothing : m_FaultsData = Nothing : m_ActivityData = Nothing
        m_VehiclesUsed = Nothing : m_VehicleUnitsUsed = Nothing : m_Places = Nothing : m_PlacesG2Original = Nothing
        m_GNSSPlaces = Nothing : m_CurrentUsage = Nothing : m_ControlActivity = Nothing : m_CardDownload = Nothing
        m_SpecificConditions = Nothing : m_BorderCrossings = Nothing : m_LoadUnloadOperations = Nothing
        m_LoadTypeEntries = Nothing : m_CompanyActivityData = Nothing
        m_Generation = Dictionary.eGenerationTacho.G1
        m_PathFileName = String.Empty
        m_CreationDate = DateNull
        m_Blocks = New List(Of FileVU.BlockType)
        m_Signatures = New System.Collections.Generic.Dictionary(Of Integer, Byte())
        m_Certificates = New System.Collections.Generic.Dictionary(Of Integer, Byte())
        m_errors = New List(Of ErrorItem)
        m_IsCertificateValid = False
        m_IsSignatureValid = False
        m_ExistAllBlocks = False
    End Sub

    Private Sub wf_DoRead(ByVal sFile As String)
        pInitialize()
        m_PathFileName = sFile

        ' wf_DisplayError always throws, so each failed check here ends the read, and DoRead turns
        ' it into the only error.
        If String.IsNullOrEmpty(sFile) Then wf_DisplayError(1000, My.Resources.Errors.e1000)
        If Not System.IO.File.Exists(sFile) Then wf_DisplayError(1001, My.Resources.Errors.e1001)
        Try
            ' The date comes only from the file name. Any failure to recognise it leaves DateNull
            ' and is not counted as an error.
            m_CreationDate = Tools.GetCreationDateFromFile(System.IO.Path.GetFileName(sFile))
        Catch ex As Exception
            m_CreationDate = DateNull
        End Try

        ' The whole file is loaded into memory; the size limit below is checked only after
        ' loading.
        Dim vBytes As Byte() = System.IO.File.ReadAllBytes(sFile)
        ' 2 Mb at most; the smallest block is 5 bytes of header.
        If vBytes.Length > 2 * 1024 * 1024 Then wf_DisplayError(1002, My.Resources.Errors.e1002)
        ' For example, a 4-byte file cannot hold one 5-byte header, so it fails with error 1003
        ' carrying 4.
        If vBytes.Length < 5 Then wf_DisplayError(1003, My.Resources.Errors.e1003Format(vBytes.Length))

        wf_ReadStream(vBytes)
    End Sub

    ''' <summary>
    ''' Each header is file id (2 bytes), appendix (1) and length (2), with the data starting at
    ''' nPos+5. A block at 100 with length 20 occupies 100 to 124, so the next header starts at 125.
    ''' </summary>
    Private Sub wf_ReadStream(ByVal vBytes As Byte())
        Dim nPos As Integer = 0
        While nPos < vBytes.Length
            ' One to four trailing bytes cannot form a header. The read stops with an error,
            ' keeping every block already read.
            If nPos + 5 > vBytes.Length Then
                m_errors.Add(New ErrorItem(My.Resources.Errors.e2002 & " (" & nPos & ")"))
                Exit While
            End If
            Dim nFid As Integer = BytesConvert.BytesToUInt16(vBytes, nPos)
            Dim nAppendix As Byte = vBytes(nPos + 2)
            Dim nLength As Integer = BytesConvert.BytesToUInt16(vBytes, nPos + 3)
            nPos += 5
            ' A declared length beyond the end of the file stops the read. The message shows the
            ' declared length against the bytes left.
            If nPos + nLength > vBytes.Length Then
                m_errors.Add(New ErrorItem(String.Format("{0:X4}: ", nFid) & My.Resources.Errors.e2003 & " (" & nLength & " > " & (vBytes.Length - nPos) & ")"))
                Exit While
            End If
            Dim vData As Byte() = BytesConvert.BytesToBytes(vBytes, nPos, nLength)
            nPos += nLength

            ' Failures inside one block are caught here, so reading goes on with the next block.
            ' When the count reaches 10, e7000 is added, making 11 entries, and reading stops.
            Try
                Select Case nAppendix
                    Case 0, 2
                        ' Appendix 0 marks a first-generation data block and 2 a second-generation
                        ' one.
                        wf_ReadBlock(nFid, vData, If(nAppendix = 0, Dictionary.eGenerationTacho.G1, Dictionary.eGenerationTacho.G2))
                    Case 1, 3
                        ' A second signature under the same key replaces the first.
                        m_Signatures(nFid + If(nAppendix = 3, &H10000, 0)) = vData
                    Case Else
                        ' An unknown appendix throws. It is caught just below and counts towards
                        ' the limit of 10.
                        wf_DisplayError(2005, My.Resources.Errors.e2005Format(String.Format("{0:X4}/{1}", nFid, nAppendix)))
                End Select
            Catch ex As Exception
                m_errors.Add(New ErrorItem(String.Format("{0:X4}: ", nFid) & ex.Message))
                If m_errors.Count >= 10 Then
                    m_errors.Add(New ErrorItem(My.Resources.Errors.e7000))
                    Exit While
                End If
            End Try
        End While

        ' Also runs after an early stop; any error already collected makes it False.
        m_ExistAllBlocks = wf_CheckAllBlocks()

        ' The generation reached while reading picks the check: G1 files are verified locally with
        ' RSA, all others through the web service. The G1 signature is checked only when the
        ' certificates are valid.
        If m_Generation <> Dictionary.eGenerationTacho.G1 Then
            wf_CheckWebService(vBytes)
        Else
            m_IsCertificateValid = wf_CheckCertificates()
            m_IsSignatureValid = m_IsCertificateValid AndAlso wf_CheckSignature()
        End If
    End Sub

    ''' <summary>
    ''' The block is recorded before anything else, so excluded blocks still count for
    ''' wf_ExistBlock. Only an unknown id removes it again, at the end.
    ''' </summary>
    Private Sub wf_ReadBlock(ByVal nFid As Integer, ByVal vData As Byte(), ByVal _Generation As Dictionary.eGenerationTacho)
        Dim tBlock As New FileVU.BlockType(_Generation)
        tBlock.Header = nFid
        tBlock.vDatos = vData
        tBlock.possibleError = String.Format("{0:X4}", nFid)
        m_Blocks.Add(tBlock)

        ' The first non-G1 block raises the generation to G2. Reading an application
        ' identification or the V2 block can raise it further.
        If _Generation <> Dictionary.eGenerationTacho.G1 AndAlso m_Generation = Dictionary.eGenerationTacho.G1 Then m_Generation = Dictionary.eGenerationTacho.G2
        ' Excluded blocks stop here, after being recorded and after the generation update, but
        ' before any parsing.
        If m_ExcludeNonCriticalSections AndAlso Array.IndexOf(m_NonCriticalBlocks, nFid) >= 0 Then Return

        ' Blocks of the second generation are read with its own application identification.
        Dim tAppDC As Dictionary.ApplicationIdentification = If(_Generation = Dictionary.eGenerationTacho.G1, m_ApplicationIdentification, m_ApplicationIdentificationG2)
        Dim nGeneration As Dictionary.eGenerationTacho = _Generation
        ' Only non-G1 blocks take the generation from their application identification. For
        ' example, if the G2 identification reports a later generation, the G2 blocks are parsed
        ' with that generation.
        If tAppDC IsNot Nothing AndAlso tAppDC.Generation <> Dictionary.eGenerationTacho.UNDEFINED AndAlso _Generation <> Dictionary.eGenerationTacho.G1 Then nGeneration = tAppDC.Generation

        Select Case nFid
            Case FID_ICC
                m_CardIccIdentification = Dictionary.CardIccIdentification.DoRead(vData)
            Case FID_IC
                m_CardChipIdentification = Dictionary.CardChipIdentification.DoRead(vData)
            Case FID_ApplicationIdentification
                ' tAppDC is replaced by the block just read, which is parsed with the block's own
                ' generation; a result of Nothing fails this block.
                tAppDC = Dictionary.ApplicationIdentification.DoRead(vData, _Generation)
                If tAppDC Is Nothing Then Throw New Exception(String.Format(My.Resources.Errors.ValorIncorrectoFormat, "'ApplicationIdentification'"))
                If _Generation = Dictionary.eGenerationTacho.G1 Then
                    m_ApplicationIdentification = tAppDC
                Else
                    m_ApplicationIdentificationG2 = tAppDC
                    m_Generation = tAppDC.Generation
                End If
            Case FID_ApplicationIdentificationV2
                m_ApplicationIdentificationV2 = Dictionary.ApplicationIdentificationG2V2.DoRead(vData)
                m_Generation = Dictionary.eGenerationTacho.G2V2
            Case FID_CardCertificate, FID_CACertificate, FID_CardSignCertificate, FID_LinkCertificate
                ' Certificates are only stored here; wf_CheckCertificates reads just the keys
                ' without &H10000.
                m_Certificates(nFid + If(_Generation = Dictionary.eGenerationTacho.G1, 0, &H10000)) = vData
            Case FID_Identification
                ' Identification needs the application identification of its own generation to
                ' have appeared earlier in the file. Otherwise only this block fails.
                If tAppDC Is Nothing Then Throw New Exception(String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
                m_Identification = Dictionary.Identification.DoRead(vData, tAppDC, nGeneration)
            Case FID_CardDownload
                m_CardDownload = Dictionary.CardDownload.DoRead(vData)
            Case FID_DrivingLicenceInfo
                m_DrivingLicenseInfo = Dictionary.DrivingLicenseInfo.DoRead(vData)
            Case FID_EventsData
                m_EventsData = Dictionary.EventsData.DoRead(vData, tAppDC, nGeneration)
            Case FID_FaultsData
                m_FaultsData = Dictionary.FaultsData.DoRead(vData, tAppDC, nGeneration)
            Case FID_DriverActivityData
                ' Company cards use this file id for company activity. Without an application
                ' identification the data is read as driver activity.
                If tAppDC IsNot Nothing AndAlso tAppDC.TypeOfTachographCardId = Dictionary.eEquipmentType.CompanyCard Then
                    m_CompanyActivityData = Dictionary.CompanyActivityData.DoRead(vData, tAppDC, nGeneration)
                Else
                    m_ActivityData = Dictionary.ActivityData.DoRead(vData, tAppDC)
                End If
            Case FID_VehiclesUsed
                m_VehiclesUsed = Dictionary.VehiclesUsed.DoRead(vData, tAppDC, nGeneration)
            Case FID_Places
                Dim oPlaces As Dictionary.Places = Dictionary.Places.DoRead(vData, tAppDC, nGeneration, False)
                ' G1 places always go to Places. G2 places fill Places only when no G1 places came
                ' before them; a G1 block read later overwrites them.
                If _Generation = Dictionary.eGenerationTacho.G1 Then
                    m_Places = oPlaces
                Else
                    m_PlacesG2Original = oPlaces
                    ' Read again: the analysis changes Places, the original stays as read.
                    If m_Places Is Nothing Then m_Places = Dictionary.Places.DoRead(vData, tAppDC, nGeneration, False)
                End If
            Case FID_CurrentUsage
                m_CurrentUsage = Dictionary.CurrentUsage.DoRead(vData)
            Case FID_ControlActivityData
                m_ControlActivity = Dictionary.ControlActivity.DoRead(vData)
            Case FID_SpecificConditions
                m_SpecificConditions = Dictionary.SpecificConditions.DoRead(vData, tAppDC, nGeneration)
            Case FID_VehicleUnitsUsed
                m_VehicleUnitsUsed = Dictionary.VehicleUnitsUsed.DoRead(vData, tAppDC)
            Case FID_GNSSPlaces
                m_GNSSPlaces = Dictionary.GNSSPlaces.DoRead(vData, tAppDC, nGeneration, False)
            Case FID_PlacesAuthentication, FID_GNSSPlacesAuthentication
                ' Authentication status of the places: kept as a block (signature), not needed by the analysis.
            Case FID_BorderCrossings
                ' These three parsers take the V2 identification rather than tAppDC. Unless the V2
                ' block came earlier in the file, they receive Nothing.
                m_BorderCrossings = Dictionary.BorderCrossings.DoRead(vData, m_ApplicationIdentificationV2)
            Case FID_LoadUnloadOperations
                m_LoadUnloadOperations = Dictionary.LoadUnloadOperations.DoRead(vData, m_ApplicationIdentificationV2)
            Case FID_LoadTypeEntries
                m_LoadTypeEntries = Dictionary.LoadTypeEntries.DoRead(vData, m_ApplicationIdentificationV2)
            Case Else
                ' An unknown id is removed from m_Blocks and then throws, so it counts as an error
                ' and is left out of the signature check.
                m_Blocks.Remove(tBlock)
                wf_DisplayError(2005, My.Resources.Errors.e2005Format(String.Format("{0:X4}", nFid)))
        End Select
    End Sub

    ''' <summary>
    ''' Compares only the header, so a block of either generation satisfies it.
    ''' </summary>
    Private Function wf_ExistBlock(ByVal nFid As Integer) As Boolean
        For Each tBlock As FileVU.BlockType In m_Blocks
            If tBlock.Header = nFid Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Fails on any earlier error, or when there is no application identification or
    ''' Identification. Other card types pass without checking blocks. A driver card stops at its
    ''' first missing block, after adding e3005 for it.
    ''' </summary>
    Private Function wf_CheckAllBlocks() As Boolean
        If m_errors.Count > 0 Then Return False
        If ApplicationIdentification Is Nothing OrElse m_Identification Is Nothing Then Return False
        If ApplicationIdentification.TypeOfTachographCardId <> Dictionary.eEquipmentType.DriverCard Then Return True
        For Each nFid As Integer In m_DriverCardBlocks
            If nFid = FID_CardCertificate OrElse nFid = FID_CACertificate Then
                ' Certificates are not in m_Blocks, so they are looked up in m_Certificates under
                ' either generation's key.
                If Not m_Certificates.ContainsKey(nFid) AndAlso Not m_Certificates.ContainsKey(nFid + &H10000) Then
                    m_errors.Add(New ErrorItem(My.Resources.Errors.e3005Format(String.Format("{0:X4}", nFid))))
                    Return False
                End If
            ElseIf Not wf_ExistBlock(nFid) Then
                m_errors.Add(New ErrorItem(My.Resources.Errors.e3005Format(String.Format("{0:X4}", nFid))))
                Return False
            End If
        Next
        Return True
    End Function

    Private Function wf_CheckCertificates() As Boolean
        ' Both first-generation certificates must be present; without either of them the file is
        ' invalid without calling m_Rsa.
        If Not m_Certificates.ContainsKey(FID_CACertificate) OrElse Not m_Certificates.ContainsKey(FID_CardCertificate) Then Return False
        Return m_Rsa.CheckCertificates(m_Certificates(FID_CACertificate), m_Certificates(FID_CardCertificate))
    End Function
    ''' <summary>
    ''' One SecurityRSA per instance, shared by the certificate check and the signature check.
    ''' </summary>
    Private m_Rsa As New SecurityRSA

    ''' <summary>
    ''' Every first-generation data block but the chip identifications carries a signature of its own.
    ''' A failed check makes IsSignatureValid False; Errors keeps the reading errors.
    ''' </summary>
    Private Function wf_CheckSignature() As Boolean
        For Each tBlock As FileVU.BlockType In m_Blocks
            ' Second-generation blocks, ICC and IC are skipped; a missing signature for any other
            ' block makes the result False.
            If tBlock.Generation <> Dictionary.eGenerationTacho.G1 OrElse tBlock.Header = FID_ICC OrElse tBlock.Header = FID_IC Then Continue For
            If Not m_Signatures.ContainsKey(tBlock.Header) Then Return False
            Dim bSame As Boolean = False
            ' bSame is filled by reference; the first block whose signature does not match ends
            ' the loop with False.
            m_Rsa.CheckSignature(tBlock.vDatos, m_Signatures(tBlock.Header), bSame, String.Empty)
            If Not bSame Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Second generation: the file goes to the web service when it is configured and asked for; with no
    ''' configuration or no answer the file is taken as valid, as FileVU does.
    ''' </summary>
    Private Sub wf_CheckWebService(ByVal vBytes As Byte())
        ' Both flags start as valid, so returning early below leaves the file valid.
        m_IsCertificateValid = True
        m_IsSignatureValid = True
        If Not VerifySignatureWebService OrElse Not Manager.Config.HasInfoTachoG2 Then Return
        Dim _Response As Util.JSONRequest.ResultVerifyTGD = Nothing
        ' The whole file is uploaded. Only the file name is escaped in the query; the hardware
        ' number and the origin go in as their text.
        Call Util.JSONRequest.MyWebClient.UploadBytes(Of Util.JSONRequest.ResultVerifyTGD)(Manager.Config.UrlObratorSignatureG2 & "?fn=" & Uri.EscapeDataString(System.IO.Path.GetFileName(Me.PathFileName)) & "&hn=" & Manager.Config.HardwareNumber & "&or=" & Manager.Config.Origen.ToString, vBytes, _Response)
        If _Response Is Nothing Then Return
        m_IsCertificateValid = _Response.IsValidCertificates
        m_IsSignatureValid = _Response.IsValidSignatures
        ' These errors are added after m_ExistAllBlocks was computed, so they make DoRead return
        ' False but leave ExistAllBlocks as it was.
        If _Response.ErrorValidates IsNot Nothing Then
            For Each _Error As Util.JSONRequest.ResultVerifyTGD.ErrorValidate In _Response.ErrorValidates
                If _Error.ErrorFirma Then
                    ' The hash bytes are shown as hex pairs joined by dashes; for example, bytes
                    ' 171 and 1 give "AB-01".
                    m_errors.Add(New ErrorItem(My.Resources.Errors.e4002Format(_Error.BlockType, "CalculatedHash: [" & BitConverter.ToString(_Error.Signature.ToArray) & "]"), String.Empty))
                Else
                    m_errors.Add(New ErrorItem(_Error.TextError))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Always throws a message of the form "Err: 1001. text". Callers rely on this to stop at the
    ''' check that failed.
    ''' </summary>
    Private Sub wf_DisplayError(ByVal nNumError As Integer, ByVal sMessage As String)
        Throw New Exception(String.Format("Err: {0}. {1}", nNumError, sMessage))
    End Sub
#End Region

End Class
End Namespace
