' Parses the card's vehicles-used ring: a two-byte pointer to the newest slot, followed by
' noOfCardVehicleRecords fixed-size records of 31 bytes for G1 or 48 for G2. Every
' VehiclesUsedRecord.DoRead call gets the same record length and generation. Slots after the
' pointer are probed to decide whether the ring has wrapped, and records are then appended oldest
' first.
Namespace FileTGD.Dictionary
    Public Class VehiclesUsed
        Friend Sub New()
        End Sub


        Friend Shared Function DoRead(ByVal vDatos As Byte(), ByVal tAppDC As ApplicationIdentification, ByVal _Generation As eGenerationTacho) As VehiclesUsed
            Dim bEstaCorrecto As Boolean
            Dim p As Integer
            ' Any generation other than G2 keeps the 31-byte length.
            Dim LenRecord As Integer = VehiclesUsedRecord.LenRecordG1

            If _Generation = eGenerationTacho.G2 Then
                LenRecord = VehiclesUsedRecord.LenRecordG2
            End If


            If tAppDC Is Nothing Then Throw New Exception("'" & "VehiclesUsed" & "': " & String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
            If tAppDC.noOfCardVehicleRecords <= 0 Then Throw New Exception("'" & "VehiclesUsed" & "': " & String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfCardVehicleRecords'", "'" & "ApplicationIdentification" & "'"))
            ' For 2 G2 slots the block must be 2 × 48 + 2 = 98 bytes, and for 2 G1 slots it must
            ' be 64.
            If vDatos.Length <> tAppDC.noOfCardVehicleRecords * LenRecord + 2 Then Throw New Exception("'" & "VehiclesUsed" & "': " & My.Resources.Errors.LongitudIncorrecta)

            Dim oNew As VehiclesUsed
            Dim oBuffer As BytesFunction
            oBuffer = New BytesFunction(vDatos)
            oNew = New VehiclesUsed

            oNew.m_FirstRecord = oBuffer.GetUInt16(0)

            ' The pointer must index an existing slot, from 0 to noOfCardVehicleRecords − 1.
            If oNew.FirstRecord < 0 OrElse oNew.FirstRecord > tAppDC.noOfCardVehicleRecords - 1 Then Throw New Exception("'" & "VehiclesUsed" & "': " & My.Resources.Errors.PosicionActualIncorrecta)

            ' If any record after the pointer is rejected, for example one with both odometer
            ' values zero, the whole post-pointer part is skipped as unwritten.
            bEstaCorrecto = True
            'Llegit activitats desde la m_FirstActivityRecord
            For i As Integer = oNew.FirstRecord + 1 To tAppDC.noOfCardVehicleRecords - 1
                p = i * LenRecord + 2
                Dim nNewActivityFile As New VehiclesUsedRecord
                If Not nNewActivityFile.DoRead(oBuffer.GetBytes(p, LenRecord), LenRecord, _Generation) Then
                    bEstaCorrecto = False
                    Exit For
                End If
            Next

            ' Reading the older slots after the pointer first, then slots 0 through the pointer,
            ' gives chronological order. With 4 slots and pointer 0 the order is 1, 2, 3, 0.
            If bEstaCorrecto Then
                'Llegit activitats desde la m_FirstActivityRecord
                For i As Integer = oNew.FirstRecord + 1 To tAppDC.noOfCardVehicleRecords - 1
                    p = i * LenRecord + 2
                    wf_ReadOne(p, oBuffer, oNew, LenRecord, _Generation)
                Next
            End If


            For i As Integer = 0 To oNew.FirstRecord
                p = i * LenRecord + 2
                wf_ReadOne(p, oBuffer, oNew, LenRecord, _Generation)
            Next


            Return oNew
        End Function

        ''' <summary>
        ''' Parses one record at nPos with the given length and generation, and appends it only if
        ''' DoRead accepts it.
        ''' </summary>
        Private Shared Sub wf_ReadOne(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As VehiclesUsed, ByVal _LenRecord As Integer, ByVal _Generation As eGenerationTacho)
            Dim nNewActivityFile As New VehiclesUsedRecord
            If nNewActivityFile.DoRead(oBuffer.GetBytes(nPos, _LenRecord), _LenRecord, _Generation) Then
                oNew.Items.Add(nNewActivityFile)
            End If
        End Sub


        Public ReadOnly Property Items() As VehiclesUsedRecordCollection
            Get
                Return m_Items
            End Get
        End Property

        Public ReadOnly Property FirstRecord() As Integer
            Get
                Return m_FirstRecord
            End Get
        End Property

        Private m_FirstRecord As Integer
        Private m_Items As New VehiclesUsedRecordCollection

    End Class
End Namespace
