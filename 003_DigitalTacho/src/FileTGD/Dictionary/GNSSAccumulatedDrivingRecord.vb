' Parses circular-buffer sections of a tachograph card file into record lists and turns GNSS
' records into display values. Each DoRead first checks the record count taken from the
' application identification. It then requires the byte length to equal that count times the
' record size plus a header holding a slot index. Next it reads slots from the one after that
' index to the end, then wraps to read slot 0 through the index, so the slot at the header index
' always comes last. Per-record helpers append a record only when that record's own DoRead returns
' True. GNSSItemReport wraps either a card GNSS record or a vuGNSSCDRecord and gives each property
' one result shape for either source.
Namespace FileTGD.Dictionary

    '² 4.4.1.   Byte contents

    Public Class GNSSItemReport
        ''' <summary>
        ''' Each constructor sets only one of these two fields. Every property checks m_GNSS first
        ''' and uses m_vuGNSS only when m_GNSS is Nothing.
        ''' </summary>
        Private m_GNSS As GNSSAccumulatedDrivingRecord = Nothing
        Private m_vuGNSS As vuGNSSCDRecord = Nothing

        ''' <summary>
        ''' Wraps a card-side record; m_vuGNSS stays Nothing.
        ''' </summary>
        Public Sub New(ByVal _GNSS As GNSSAccumulatedDrivingRecord)
            m_GNSS = _GNSS
        End Sub

        ''' <summary>
        ''' Wraps a vuGNSSCDRecord; m_GNSS stays Nothing, so every property reads from this record.
        ''' </summary>
        Public Sub New(ByVal _GNSS As vuGNSSCDRecord)
            m_vuGNSS = _GNSS
        End Sub

        ''' <summary>
        ''' Returns the timestamp of the wrapping record, not the time stored in its
        ''' GNSSPlaceRecord; DateGNSS gives that one.
        ''' </summary>
        Public ReadOnly Property DateHead() As Date
            Get
                If (m_GNSS Is Nothing) Then
                    Return m_vuGNSS.Time
                End If
                Return m_GNSS.Time
            End Get
        End Property

        ''' <summary>
        ''' Returns the odometer value of whichever record is wrapped, read as UInt32 and returned
        ''' as Integer.
        ''' </summary>
        Public ReadOnly Property Kms() As Integer
            Get
                If (m_GNSS Is Nothing) Then
                    Return m_vuGNSS.vehicleOdometerValue
                End If
                Return m_GNSS.vehicleOdometerValue
            End Get
        End Property

        ''' <summary>
        ''' Returns 0 when the wrapped record has no GNSSPlaceRecord, as happens for a card record
        ''' whose DoReadAuth stopped at an obsolete time.
        ''' </summary>
        Public ReadOnly Property Accuracy() As Byte
            Get
                Dim oGNSSPlaceRecord As GNSSPlaceRecord = Nothing
                If (m_GNSS Is Nothing) Then
                    oGNSSPlaceRecord = m_vuGNSS.GNSSPlaceRecord
                Else
                    oGNSSPlaceRecord = m_GNSS.GNSSPlaceRecord
                End If
                If (oGNSSPlaceRecord Is Nothing) Then
                    Return 0
                End If
                Return oGNSSPlaceRecord.GNSSAccuracy
            End Get
        End Property

        ''' <summary>
        ''' Returns the place record's own time, or Constants.DateNull when no place record exists,
        ''' so callers can tell a missing fix from a real date.
        ''' </summary>
        Public ReadOnly Property DateGNSS() As Date
            Get
                Dim oGNSSPlaceRecord As GNSSPlaceRecord = Nothing
                If (m_GNSS Is Nothing) Then
                    oGNSSPlaceRecord = m_vuGNSS.GNSSPlaceRecord
                Else
                    oGNSSPlaceRecord = m_GNSS.GNSSPlaceRecord
                End If
                If (oGNSSPlaceRecord Is Nothing) Then
                    Return Constants.DateNull
                End If
                Return oGNSSPlaceRecord.Time
            End Get
        End Property

        ''' <summary>
        ''' Returns String.Empty when either the place record or its coordinates are missing;
        ''' otherwise it returns the latitude in DMS form.
        ''' </summary>
        Public ReadOnly Property Latitude() As String
            Get
                Dim oGNSSPlaceRecord As GNSSPlaceRecord = Nothing
                If (m_GNSS Is Nothing) Then
                    oGNSSPlaceRecord = m_vuGNSS.GNSSPlaceRecord
                Else
                    oGNSSPlaceRecord = m_GNSS.GNSSPlaceRecord
                End If
                If (oGNSSPlaceRecord Is Nothing) OrElse (oGNSSPlaceRecord.GeoCoodinates Is Nothing) Then
                    Return String.Empty
                End If
                Return oGNSSPlaceRecord.GeoCoodinates.LatitudeFormatDMS
            End Get
        End Property

        ''' <summary>
        ''' Returns the longitude in DMS form, with the same empty-string fallback as Latitude.
        ''' </summary>
        Public ReadOnly Property Longitude() As String
            Get
                Dim oGNSSPlaceRecord As GNSSPlaceRecord = Nothing
                If (m_GNSS Is Nothing) Then
                    oGNSSPlaceRecord = m_vuGNSS.GNSSPlaceRecord
                Else
                    oGNSSPlaceRecord = m_GNSS.GNSSPlaceRecord
                End If
                If (oGNSSPlaceRecord Is Nothing) OrElse (oGNSSPlaceRecord.GeoCoodinates Is Nothing) Then
                    Return String.Empty
                End If
                Return oGNSSPlaceRecord.GeoCoodinates.LongitudeFormatDMS
            End Get
        End Property

        ''' <summary>
        ''' For an authenticated position the DMS longitude gets the prefix "*" plus two spaces, so
        ''' a report can mark it. For any other status it returns the plain longitude, and
        ''' String.Empty when coordinates are missing.
        ''' </summary>
        Public ReadOnly Property LongitudeAuthentication() As String
            Get
                Dim oGNSSPlaceRecord As GNSSPlaceRecord = Nothing
                If (m_GNSS Is Nothing) Then
                    oGNSSPlaceRecord = m_vuGNSS.GNSSPlaceRecord
                Else
                    oGNSSPlaceRecord = m_GNSS.GNSSPlaceRecord
                End If
                If (oGNSSPlaceRecord Is Nothing) OrElse (oGNSSPlaceRecord.GeoCoodinates Is Nothing) Then
                    Return String.Empty
                End If
                If (oGNSSPlaceRecord.AuthenticationStatus = ePositionAuthenticationStatus.AUTENTICADO) Then
                    Return "*  " & oGNSSPlaceRecord.GeoCoodinates.LongitudeFormatDMS
                End If
                Return oGNSSPlaceRecord.GeoCoodinates.LongitudeFormatDMS
            End Get
        End Property

        ''' <summary>
        ''' Returns True only when coordinates exist and the status is AUTENTICADO. A record with
        ''' that status but no coordinates gives False.
        ''' </summary>
        Public ReadOnly Property GNSSAuthentication() As Boolean
            Get
                Dim oGNSSPlaceRecord As GNSSPlaceRecord = Nothing
                If (m_GNSS Is Nothing) Then
                    oGNSSPlaceRecord = m_vuGNSS.GNSSPlaceRecord
                Else
                    oGNSSPlaceRecord = m_GNSS.GNSSPlaceRecord
                End If
                If (oGNSSPlaceRecord Is Nothing) OrElse (oGNSSPlaceRecord.GeoCoodinates Is Nothing) Then
                    Return False
                End If
                If (oGNSSPlaceRecord.AuthenticationStatus = ePositionAuthenticationStatus.AUTENTICADO) Then
                    Return True
                End If
                Return False
            End Get
        End Property

    End Class

    ''' <summary>
    ''' One fixed-size slot of the card's GNSS accumulated-driving buffer, holding a time, a place
    ''' record and an odometer value.
    ''' </summary>
    Public Class GNSSAccumulatedDrivingRecord
        ''' <summary>
        ''' GNSSPlaces uses this to check the total buffer length and to step from slot to slot, and
        ''' DoReadAuth rejects any other length.
        ''' </summary>
        Friend Const LenRecord As Integer = 18
        Private m_Time As Date = Constants.DateNull
        Private m_GNSSPlaceRecord As GNSSPlaceRecord
        Private m_vehicleOdometerValue As UInt32

        ''' <summary>
        ''' Shows only the record time, using the current culture's default date format.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sTexto As String = m_Time.ToString()
            Return sTexto
        End Function

        Friend Sub New()
            'Vacio
        End Sub

        ''' <summary>
        ''' Layout: a 4-byte time at offset 0, then a place record whose length depends on
        ''' generation and authentication, then a 3-byte odometer. It throws when the slice is not
        ''' exactly LenRecord bytes. It returns False when the time is obsolete, which leaves the
        ''' place record Nothing and the odometer 0.
        ''' </summary>
        Friend Function DoReadAuth(vDatos() As Byte, ByVal _Generation As eGenerationTacho, ByVal _HasAuth As Boolean) As Boolean
            Dim iPos As Integer
            Dim nLen As Integer

            If vDatos.Length <> GNSSAccumulatedDrivingRecord.LenRecord Then
                Throw New Exception("'GNSSAccumulatedDrivingRecord' " & My.Resources.Errors.TamañoIncorrecto)
            End If

            iPos = 0

            m_Time = BytesConvert.BytesToTimeReal(vDatos, iPos)
            iPos += 4
            ' An obsolete time marks the slot as unused. Returning False here lets the callers
            ' drop it without parsing the rest of the bytes.
            If (Constants.IsObsoleteDate(m_Time)) Then
                Return False
            End If

            m_GNSSPlaceRecord = New GNSSPlaceRecord()
            ' The place record length comes from the generation and authentication flag, and the
            ' offset moves past it, so the odometer starts at byte 4 + nLen.
            nLen = GNSSPlaceRecord.GetLenRecordByAuth(_Generation, _HasAuth)
            m_GNSSPlaceRecord.DoReadAuth(BytesConvert.BytesToBytes(vDatos, iPos, nLen), _Generation, _HasAuth)
            iPos += nLen

            ' The odometer is three bytes, so its value range is 0 to 16777215.
            m_vehicleOdometerValue = BytesConvert.BytesToUint24(vDatos, iPos)

            Return True
        End Function

        Public ReadOnly Property Time() As Date
            Get
                Return m_Time
            End Get
        End Property
        Public ReadOnly Property GNSSPlaceRecord() As GNSSPlaceRecord
            Get
                Return m_GNSSPlaceRecord
            End Get
        End Property
        Public ReadOnly Property vehicleOdometerValue() As UInt32
            Get
                Return m_vehicleOdometerValue
            End Get
        End Property
    End Class

    Public Class GNSSPlaces
        ''' <summary>
        ''' Slot index taken from the first two bytes of the section; DoRead checks it against the
        ''' record count.
        ''' </summary>
        Private m_FirstRecord As Integer
        Private m_Items As New List(Of GNSSAccumulatedDrivingRecord)

        Friend Sub New()
            'Vacio
        End Sub

        Public ReadOnly Property Items() As List(Of GNSSAccumulatedDrivingRecord)
            Get
                Return m_Items
            End Get
        End Property
        Friend ReadOnly Property FirstRecord() As Integer
            Get
                Return m_FirstRecord
            End Get
        End Property

        ''' <summary>
        ''' Throws when the application identification is missing, when the count is zero or less,
        ''' when the length is wrong, or when the header index is outside 0 to count-1. The header
        ''' is 2 bytes and each slot is LenRecord bytes.
        ''' </summary>
        Friend Shared Function DoRead(vDatos() As Byte, ByVal tAppDC As ApplicationIdentification, ByVal _Generation As eGenerationTacho, ByVal _HasAuth As Boolean) As GNSSPlaces
            Const cnFirstRecord As Integer = 2
            Dim nLenRecord As Integer = GNSSAccumulatedDrivingRecord.LenRecord
            Dim bReadOK As Boolean
            Dim iPos As Integer
            Dim I As Integer

            If tAppDC Is Nothing Then
                Throw New Exception("'GNSSPlaces': " & String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
            End If
            If tAppDC.noOfGNSSCDRecords <= 0 Then
                Throw New Exception("'GNSSPlaces': " & String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfGNSSCDRecords'", "'ApplicationIdentification'"))
            End If
            ' Example: with noOfGNSSCDRecords = 10 the section must be exactly 10*18+2 = 182
            ' bytes.
            If vDatos.Length <> (tAppDC.noOfGNSSCDRecords * nLenRecord + cnFirstRecord) Then
                Throw New Exception("'GNSSPlaces': " & My.Resources.Errors.LongitudIncorrecta)
            End If

            Dim oFnc As New BytesFunction(vDatos)
            Dim oNew As New GNSSPlaces()

            ' GetUInt16(0) reads the 2-byte header; the value is then limited to the slot range.
            oNew.m_FirstRecord = oFnc.GetUInt16(0)
            If (oNew.FirstRecord < 0) OrElse (oNew.FirstRecord > (tAppDC.noOfGNSSCDRecords - 1)) Then
                Throw New Exception("'GNSSPlaces': " & My.Resources.Errors.PosicionActualIncorrecta)
            End If

            ' This first pass only tests the slots after FirstRecord. If any of them returns False
            ' because its time is obsolete, bReadOK turns False and that whole upper part is
            ' skipped. Example: count 5 and FirstRecord 2 test slots 3 and 4; if slot 4 is
            ' obsolete, Items comes only from slots 0, 1 and 2.
            bReadOK = True
            For I = oNew.FirstRecord + 1 To tAppDC.noOfGNSSCDRecords - 1
                ' Slot i starts after the 2-byte header; for example, slot 3 starts at 3*18+2 =
                ' 56.
                iPos = I * nLenRecord + cnFirstRecord
                Dim oNewItem As New GNSSAccumulatedDrivingRecord()
                If Not oNewItem.DoReadAuth(oFnc.GetBytes(iPos, nLenRecord), _Generation, _HasAuth) Then
                    bReadOK = False
                    Exit For
                End If
            Next

            If bReadOK Then
                ' The second pass parses the same slots again into new objects, which are appended
                ' in slot order. This runs only when every slot in this range passed the test.
                For I = oNew.FirstRecord + 1 To tAppDC.noOfGNSSCDRecords - 1
                    iPos = I * nLenRecord + cnFirstRecord
                    wf_ReadOneAuth(iPos, oFnc, oNew, _Generation, _HasAuth)
                Next
            End If

            ' The wrapped part, slots 0 through FirstRecord, is always read. Each slot is appended
            ' only if its own time passes, so the slot at FirstRecord ends up last.
            For I = 0 To oNew.FirstRecord
                iPos = I * nLenRecord + cnFirstRecord
                wf_ReadOneAuth(iPos, oFnc, oNew, _Generation, _HasAuth)
            Next

            Return oNew
        End Function

        ''' <summary>
        ''' Parses one slot at nPos and appends it only when DoReadAuth returns True; slots with an
        ''' obsolete time are left out silently.
        ''' </summary>
        Private Shared Sub wf_ReadOneAuth(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As GNSSPlaces, ByVal _Generation As eGenerationTacho, ByVal _HasAuth As Boolean)
            Dim oCDR As New GNSSAccumulatedDrivingRecord()
            If (oCDR.DoReadAuth(oBuffer.GetBytes(nPos, GNSSAccumulatedDrivingRecord.LenRecord), _Generation, _HasAuth)) Then
                oNew.Items.Add(oCDR)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Authentication status records for GNSS positions. The count comes from noOfGNSSCDRecords,
    ''' each record is 5 bytes, and there is a 2-byte slot-index header.
    ''' </summary>
    Public Class GNSSPlacesAuthentication
        Private m_FirstRecord As Integer = 0
        Private m_items As New List(Of GNSSAuthStatusADRecord)

        Public Sub New()

        End Sub
        ''' <summary>
        ''' Removes an item by its position in Items, which is not its slot number in the card
        ''' buffer. An index outside the list throws ArgumentOutOfRangeException from List.
        ''' </summary>
        Public Sub DeleteItem(ByVal index As Integer)
            m_items.RemoveAt(index)
        End Sub
        Public ReadOnly Property Items() As List(Of GNSSAuthStatusADRecord)
            Get
                Return m_items
            End Get
        End Property
        Public ReadOnly Property FirstRecord() As Integer
            Get
                Return m_FirstRecord
            End Get
        End Property

        Friend Shared Function DoRead(vDatos() As Byte, ByVal tAppDC As ApplicationIdentification) As GNSSPlacesAuthentication
            Const cnLenFirstRecord As Byte = 2
            Const cnLenRecord As Integer = 5
            Dim iPos As Integer
            Dim j As Integer

            If tAppDC Is Nothing Then
                Throw New Exception("'GNSS Places Authentication': " & String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
            End If
            If tAppDC.noOfGNSSCDRecords <= 0 Then
                Throw New Exception("'GNSS Places Authentication': " & String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfGNSSADRecords'", "'ApplicationIdentification'"))
            End If
            ' Example: 10 records need exactly 10*5+2 = 52 bytes.
            If vDatos.Length <> (tAppDC.noOfGNSSCDRecords * cnLenRecord + cnLenFirstRecord) Then
                Throw New Exception("'GNSS Places Authentication': " & My.Resources.Errors.LongitudIncorrecta)
            End If

            Dim oFnc As New BytesFunction(vDatos)
            Dim oNew As New GNSSPlacesAuthentication

            ' The header is decoded from a 2-byte copy at offset 0, so the index range is 0 to
            ' 65535 before the range check.
            oNew.m_FirstRecord = BytesConvert.BytesToUInt16(oFnc.GetBytes(0, cnLenFirstRecord), 0)
            If oNew.m_FirstRecord < 0 Or
                oNew.m_FirstRecord > tAppDC.noOfGNSSCDRecords - 1 Then
                Throw New Exception("'GNSSPlacesAuthentication': " & My.Resources.Errors.PosicionActualIncorrecta)
            End If

            ' Reading starts after FirstRecord and wraps to 0, so the status at the header index
            ' is added last. Example: count 4 and FirstRecord 1 give the order 2, 3, 0, 1.
            For j = oNew.FirstRecord + 1 To tAppDC.noOfGNSSCDRecords - 1
                iPos = j * cnLenRecord + cnLenFirstRecord 'Le añadimos la cabecera de tamaño
                wf_ReadOne(iPos, oFnc, oNew)
            Next
            For j = 0 To oNew.FirstRecord
                iPos = j * cnLenRecord + cnLenFirstRecord 'Le añadimos la cabecera de tamaño
                wf_ReadOne(iPos, oFnc, oNew)
            Next

            Return oNew
        End Function

        ''' <summary>
        ''' Copies 5 bytes from nPos and appends a GNSSAuthStatusADRecord only when its DoRead
        ''' returns True.
        ''' </summary>
        Private Shared Sub wf_ReadOne(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As GNSSPlacesAuthentication)
            Const cnLen As Integer = 5
            Dim oCDR() As Byte = oBuffer.GetBytes(nPos, cnLen)
            Dim oAuthCDR As New GNSSAuthStatusADRecord
            If oAuthCDR.DoRead(oCDR) Then
                If Not (oNew.m_items Is Nothing) Then
                    oNew.m_items.Add(oAuthCDR)
                End If
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Load-type entries. The record count comes from ApplicationIdentificationG2V2 rather than
    ''' ApplicationIdentification, so this section is read only when that object was read.
    ''' </summary>
    Public Class LoadTypeEntries
        Private m_FirstRecord As Integer = 0
        Private m_items As New List(Of CardLoadTypeRecord)

        Public Sub New()

        End Sub
        Public Sub DeleteItem(ByVal index As Integer)
            m_items.RemoveAt(index)
        End Sub
        Public ReadOnly Property Items() As List(Of CardLoadTypeRecord)
            Get
                Return m_items
            End Get
        End Property
        Public ReadOnly Property FirstRecord() As Integer
            Get
                Return m_FirstRecord
            End Get
        End Property

        ''' <summary>
        ''' Throws on a missing G2V2 identification, a count of zero or less, a wrong length, or a
        ''' header index outside the slot range; otherwise it reads 5-byte slots in wrapped order.
        ''' </summary>
        Friend Shared Function DoRead(ByVal vDatos() As Byte, ByVal _tAppDCV2 As ApplicationIdentificationG2V2) As LoadTypeEntries
            Const cnLenFirstRecord As Byte = 2
            Const cnLenRecord As Integer = 5
            Dim iPos As Integer
            Dim j As Integer

            If _tAppDCV2 Is Nothing Then
                Throw New Exception("'Load Type Entries': " & String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentificationG2V2'"))
            End If
            If _tAppDCV2.noOfLoadTypeEntryRecords <= 0 Then
                Throw New Exception("'Load Type Entries': " & String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfLoadTypeEntryRecords'", "'ApplicationIdentificationG2V2'"))
            End If
            ' Example: noOfLoadTypeEntryRecords = 6 requires 6*5+2 = 32 bytes.
            If vDatos.Length <> (_tAppDCV2.noOfLoadTypeEntryRecords * cnLenRecord + cnLenFirstRecord) Then
                Throw New Exception("'Load Type Entries': " & My.Resources.Errors.LongitudIncorrecta)
            End If

            Dim oNew As LoadTypeEntries
            Dim oFnc As New BytesFunction(vDatos)

            oNew = New LoadTypeEntries()

            oNew.m_FirstRecord = BytesConvert.BytesToUInt16(oFnc.GetBytes(0, cnLenFirstRecord), 0)
            If oNew.m_FirstRecord < 0 Or
                oNew.m_FirstRecord > _tAppDCV2.noOfLoadTypeEntryRecords - 1 Then
                Throw New Exception("'Load Type Entries': " & My.Resources.Errors.PosicionActualIncorrecta)
            End If

            ' Slots after FirstRecord come first, then 0 through FirstRecord, so the entry at the
            ' header index is appended last.
            For j = oNew.FirstRecord + 1 To _tAppDCV2.noOfLoadTypeEntryRecords - 1
                iPos = j * cnLenRecord + cnLenFirstRecord 'Le añadimos la cabecera de tamaño
                wf_ReadOne(iPos, oFnc, oNew)
            Next
            For j = 0 To oNew.FirstRecord
                iPos = j * cnLenRecord + cnLenFirstRecord 'Le añadimos la cabecera de tamaño
                wf_ReadOne(iPos, oFnc, oNew)
            Next

            Return oNew
        End Function

        ''' <summary>
        ''' Appends a CardLoadTypeRecord only when its DoRead accepts the 5 bytes; rejected slots
        ''' leave no gap marker in Items.
        ''' </summary>
        Private Shared Sub wf_ReadOne(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As LoadTypeEntries)
            Const cnLen As Integer = 5
            Dim oCDR() As Byte = oBuffer.GetBytes(nPos, cnLen)
            Dim oLoadTypeEntry As New CardLoadTypeRecord
            If oLoadTypeEntry.DoRead(oCDR) Then
                If Not (oNew.m_items Is Nothing) Then
                    oNew.m_items.Add(oLoadTypeEntry)
                End If
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Load/unload operation records, 20 bytes each, counted by noOfLoadUnloadRecords in
    ''' ApplicationIdentificationG2V2.
    ''' </summary>
    Public Class LoadUnloadOperations
        Private m_FirstRecord As Integer = 0
        Private m_items As New List(Of CardLoadUnloadRecord)

        Public Sub New()

        End Sub
        Public Sub DeleteItem(ByVal index As Integer)
            m_items.RemoveAt(index)
        End Sub
        Public ReadOnly Property Items() As List(Of CardLoadUnloadRecord)
            Get
                Return m_items
            End Get
        End Property
        Public ReadOnly Property FirstRecord() As Integer
            Get
                Return m_FirstRecord
            End Get
        End Property

        Friend Shared Function DoRead(ByVal vDatos() As Byte, ByVal _tAppDCV2 As ApplicationIdentificationG2V2) As LoadUnloadOperations
            Const cnLenFirstRecord As Byte = 2
            Const cnLenRecord As Integer = 20
            Dim iPos As Integer
            Dim j As Integer

            If _tAppDCV2 Is Nothing Then
                Throw New Exception("'Load Unload Operations': " & String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentificationG2V2'"))
            End If
            If _tAppDCV2.noOfLoadUnloadRecords <= 0 Then
                Throw New Exception("'Load Unload Operations': " & String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfLoadUnloadRecords'", "'ApplicationIdentificationG2V2'"))
            End If
            ' Example: 3 records need 3*20+2 = 62 bytes. Any other length throws before any record
            ' is parsed.
            If vDatos.Length <> (_tAppDCV2.noOfLoadUnloadRecords * cnLenRecord + cnLenFirstRecord) Then
                Throw New Exception("'Load Unload Operations': " & My.Resources.Errors.LongitudIncorrecta)
            End If

            Dim oNew As LoadUnloadOperations
            Dim oFnc As New BytesFunction(vDatos)

            oNew = New LoadUnloadOperations()

            oNew.m_FirstRecord = BytesConvert.BytesToUInt16(oFnc.GetBytes(0, cnLenFirstRecord), 0)
            If oNew.m_FirstRecord < 0 Or
                oNew.m_FirstRecord > _tAppDCV2.noOfLoadUnloadRecords - 1 Then
                Throw New Exception("'Load Unload Operations': " & My.Resources.Errors.PosicionActualIncorrecta)
            End If

            ' Slot j starts at j*20+2; the loops give the same wrapped order as the other
            ' sections.
            For j = oNew.FirstRecord + 1 To _tAppDCV2.noOfLoadUnloadRecords - 1
                iPos = j * cnLenRecord + cnLenFirstRecord 'Le añadimos la cabecera de tamaño
                wf_ReadOne(iPos, oFnc, oNew)
            Next
            For j = 0 To oNew.FirstRecord
                iPos = j * cnLenRecord + cnLenFirstRecord 'Le añadimos la cabecera de tamaño
                wf_ReadOne(iPos, oFnc, oNew)
            Next

            Return oNew
        End Function

        ''' <summary>
        ''' The 20-byte length here must match cnLenRecord in DoRead, or slices would overlap or
        ''' skip bytes.
        ''' </summary>
        Private Shared Sub wf_ReadOne(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As LoadUnloadOperations)
            Const cnLen As Integer = 20
            Dim oCDR() As Byte = oBuffer.GetBytes(nPos, cnLen)
            Dim oLoadUnload As New CardLoadUnloadRecord
            If oLoadUnload.DoRead(oCDR) Then
                If Not (oNew.m_items Is Nothing) Then
                    oNew.m_items.Add(oLoadUnload)
                End If
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Place records stored in a PlacesRecordCollection. Unlike the other sections, the header
    ''' width and record length change with the generation.
    ''' </summary>
    Public Class Places
        Private m_FirstRecord As Integer = 0
        Private m_items As New PlacesRecordCollection

        Public Sub New()

        End Sub
        Public Sub DeleteItem(ByVal index As Integer)
            m_items.DeleteAt(index)
        End Sub
        Public ReadOnly Property Items() As PlacesRecordCollection
            Get
                Return m_items
            End Get
        End Property
        Public ReadOnly Property FirstRecord() As Integer
            Get
                Return m_FirstRecord
            End Get
        End Property

        ''' <summary>
        ''' Header width and record length both depend on the generation, and the record length also
        ''' depends on the authentication flag. Validation and wrapped reading then follow the same
        ''' pattern as the other sections.
        ''' </summary>
        Friend Shared Function DoRead(ByVal vDatos() As Byte, ByVal tAppDC As ApplicationIdentification, ByVal _Generation As eGenerationTacho, ByVal _HasAuth As Boolean) As Places
            Dim iPos As Integer
            Dim i As Integer

            ' G1 uses a 1-byte slot-index header and later generations use 2 bytes. The offset
            ' formula adds this width, so it must match the header actually read below.
            Dim nLenFirstRecord As Byte = 1
            Dim nLenRecord As Integer = PlaceRecord.GetLenRecordAuth(_Generation, _HasAuth)
            If _Generation <> eGenerationTacho.G1 Then
                nLenFirstRecord = 2
            End If

            If tAppDC Is Nothing Then
                Throw New Exception("'Places': " & String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
            End If
            If tAppDC.noOfCardPlaceRecords <= 0 Then
                Throw New Exception("'Places': " & String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfCardPlaceRecords'", "'ApplicationIdentification'"))
            End If
            ' Example: if a record is L bytes and there are N slots, G1 needs N*L+1 bytes and
            ' later generations need N*L+2.
            If vDatos.Length <> (tAppDC.noOfCardPlaceRecords * nLenRecord + nLenFirstRecord) Then
                Throw New Exception("'Places': " & My.Resources.Errors.LongitudIncorrecta)
            End If

            Dim oFnc As New BytesFunction(vDatos)
            Dim oNew As New Places()

            If _Generation = eGenerationTacho.G1 Then
                ' In G1 the header is a single byte, so FirstRecord can only be 0 to 255.
                oNew.m_FirstRecord = oFnc.GetByte(0)
            Else
                oNew.m_FirstRecord = BytesConvert.BytesToUInt16(oFnc.GetBytes(0, nLenFirstRecord), 0)
            End If

            If (oNew.m_FirstRecord < 0) Or (oNew.m_FirstRecord > (tAppDC.noOfCardPlaceRecords - 1)) Then
                Throw New Exception("'Places': " & My.Resources.Errors.PosicionActualIncorrecta)
            End If

            ' The slots after FirstRecord are read first, then 0 through FirstRecord. Each goes
            ' through the merge rule in wf_ReadOneAuth, so the result depends on this order.
            For i = oNew.FirstRecord + 1 To tAppDC.noOfCardPlaceRecords - 1
                iPos = i * nLenRecord + nLenFirstRecord
                wf_ReadOneAuth(iPos, oFnc, oNew, _Generation, _HasAuth)
            Next

            For i = 0 To oNew.FirstRecord
                iPos = i * nLenRecord + nLenFirstRecord
                wf_ReadOneAuth(iPos, oFnc, oNew, _Generation, _HasAuth)
            Next

            Return oNew
        End Function

        ''' <summary>
        ''' Appends each parsed PlaceRecord, except that two consecutive records in the same minute
        ''' are merged when either has Kms above 16000000. In that case the earlier record is
        ''' replaced only when it is above that value and the new one is not; otherwise the new one
        ''' is dropped.
        ''' </summary>
        Private Shared Sub wf_ReadOneAuth(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As Places, ByVal _Generation As eGenerationTacho, ByVal _HasAuth As Boolean)
            Dim nLen As Integer = PlaceRecord.GetLenRecordAuth(_Generation, _HasAuth)
            Dim oCDR() As Byte = oBuffer.GetBytes(nPos, nLen)
            Dim oPlaceRecord As New PlaceRecord
            If (oPlaceRecord.DoReadAuth(oCDR, _Generation, _HasAuth)) Then
                ' The first accepted record is always added, because there is no previous record
                ' to compare with.
                If (oNew.m_items Is Nothing) OrElse (oNew.m_items.Count = 0) Then
                    oNew.m_items.Add(oPlaceRecord)
                Else
                    Dim oLast As PlaceRecord = oNew.m_items.Item(oNew.m_items.Count - 1)
                    ' Example: the previous record at 10:15:42 with Kms 16000005 and a new record
                    ' at 10:15:07 with Kms 1200 are in the same minute, so the new one replaces
                    ' the previous one. If the new one also had Kms above 16000000, it would be
                    ' dropped.
                    If (oLast.Kms > 16000000) OrElse (oPlaceRecord.Kms > 16000000) Then
                        ' Subtracting each time's seconds compares the two times to the minute, so
                        ' 10:15:42 and 10:15:07 count as equal.
                        If (oLast.Time.AddSeconds(0 - oLast.Time.Second) = oPlaceRecord.Time.AddSeconds(0 - oPlaceRecord.Time.Second)) Then
                            If (oLast.Kms > 16000000) AndAlso (oPlaceRecord.Kms <= 16000000) Then
                                oNew.m_items.Item(oNew.m_items.Count - 1) = oPlaceRecord
                            End If
                            Exit Sub
                        End If
                    End If
                    ' Reached when neither Kms is above the threshold, or when the minutes differ;
                    ' the record is appended as usual.
                    oNew.m_items.Add(oPlaceRecord)
                End If
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Authentication status records for places. The count comes from noOfCardPlaceRecords, the
    ''' same count used by Places, with 5-byte records and a 2-byte header.
    ''' </summary>
    Public Class PlacesAuthentication
        Private m_FirstRecord As Integer = 0
        Private m_items As New PlaceAuthSatusRecordCollection

        Public Sub New()

        End Sub
        Public Sub DeleteItem(ByVal index As Integer)
            m_items.DeleteAt(index)
        End Sub
        Public ReadOnly Property Items() As PlaceAuthSatusRecordCollection
            Get
                Return m_items
            End Get
        End Property
        Public ReadOnly Property FirstRecord() As Integer
            Get
                Return m_FirstRecord
            End Get
        End Property

        ''' <summary>
        ''' Uses the fixed 2-byte header and 5-byte records regardless of generation, then reads in
        ''' the same wrapped order as Places.
        ''' </summary>
        Friend Shared Function DoRead(vDatos() As Byte, ByVal tAppDC As ApplicationIdentification) As PlacesAuthentication
            Dim iPos As Integer
            Dim i As Integer

            Dim nLenFirstRecord As Byte = 2
            Dim nLenRecord As Integer = 5

            If tAppDC Is Nothing Then
                Throw New Exception("'Places': " & String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
            End If
            If tAppDC.noOfCardPlaceRecords <= 0 Then
                Throw New Exception("'Places': " & String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfCardPlaceRecords'", "'ApplicationIdentification'"))
            End If
            ' Example: noOfCardPlaceRecords = 8 needs 8*5+2 = 42 bytes.
            If vDatos.Length <> tAppDC.noOfCardPlaceRecords * nLenRecord + nLenFirstRecord Then
                Throw New Exception("'Places': " & My.Resources.Errors.LongitudIncorrecta)
            End If

            Dim oFnc As New BytesFunction(vDatos)
            Dim oNew As New PlacesAuthentication

            oNew.m_FirstRecord = BytesConvert.BytesToUInt16(oFnc.GetBytes(0, nLenFirstRecord), 0)
            If oNew.m_FirstRecord < 0 Or
                oNew.m_FirstRecord > tAppDC.noOfCardPlaceRecords - 1 Then
                Throw New Exception("'PlacesAuthentication': " & My.Resources.Errors.PosicionActualIncorrecta)
            End If

            ' Slot i starts at i*5+2. Slots after FirstRecord come first, so the status at the
            ' header index is appended last.
            For i = oNew.FirstRecord + 1 To tAppDC.noOfCardPlaceRecords - 1
                iPos = i * nLenRecord + nLenFirstRecord 'Le añadimos la cabecera de tamaño
                wf_ReadOne(iPos, oFnc, oNew)
            Next

            For i = 0 To oNew.FirstRecord
                iPos = i * nLenRecord + nLenFirstRecord 'Le añadimos la cabecera de tamaño
                wf_ReadOne(iPos, oFnc, oNew)
            Next

            Return oNew
        End Function

        ''' <summary>
        ''' Appends a PlaceAuthSatusRecord only when its DoRead accepts the 5 bytes.
        ''' </summary>
        Private Shared Sub wf_ReadOne(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As PlacesAuthentication)
            Const cnLen As Integer = 5
            Dim oCDR() As Byte = oBuffer.GetBytes(nPos, cnLen)
            Dim oPlaceAuthSatus As New PlaceAuthSatusRecord
            If oPlaceAuthSatus.DoRead(oCDR) Then
                If Not (oNew.m_items Is Nothing) Then
                    oNew.m_items.Add(oPlaceAuthSatus)
                End If
            End If
        End Sub

    End Class

End Namespace
