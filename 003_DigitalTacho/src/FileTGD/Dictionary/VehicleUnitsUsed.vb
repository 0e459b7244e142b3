' Parses the card's vehicle-units ring: a two-byte pointer to the newest slot, followed by
' noOfCardVehicleUnitRecords ten-byte entries. DoRead checks the size and the pointer, then probes
' the slots after the pointer to decide whether the ring has wrapped. It then appends entries
' oldest first, through wf_ReadOne, into Items.
Namespace FileTGD.Dictionary
    Public Class VehicleUnitsUsed
        Friend Sub New()
        End Sub


        Friend Shared Function DoRead(ByVal vDatos As Byte(), ByVal tAppDC As ApplicationIdentification) As VehicleUnitsUsed
            Dim bEstaCorrecto As Boolean
            Dim p As Integer
            Const LenRecord As Integer = VehicleUnitUsedRecord.LenRecord

            If tAppDC Is Nothing Then Throw New Exception("'" & "VehicleUnitsUsed" & "': " & String.Format(My.Resources.Errors.SegmentoSinCapturarFormat, "'ApplicationIdentification'"))
            If tAppDC.noOfCardVehicleUnitRecords <= 0 Then Throw New Exception("'" & "VehicleUnitsUsed" & "': " & String.Format(My.Resources.Errors.ValorXSegmentoYSinValorFormat, "'noOfCardVehicleRecords'", "'" & "ApplicationIdentification" & "'"))
            ' With 3 slots the block must be 3 × 10 + 2 = 32 bytes.
            If vDatos.Length <> tAppDC.noOfCardVehicleUnitRecords * LenRecord + 2 Then Throw New Exception("'" & "VehicleUnitsUsed" & "': " & My.Resources.Errors.LongitudIncorrecta)

            Dim oNew As VehicleUnitsUsed
            Dim oBuffer As BytesFunction
            oBuffer = New BytesFunction(vDatos)
            oNew = New VehicleUnitsUsed

            oNew.m_FirstRecord = oBuffer.GetUInt16(0)

            ' The pointer must index an existing slot, so a value equal to or above the slot count
            ' throws.
            If oNew.FirstRecord < 0 OrElse oNew.FirstRecord > tAppDC.noOfCardVehicleUnitRecords - 1 Then Throw New Exception("'" & "VehicleUnitsUsed" & "': " & My.Resources.Errors.PosicionActualIncorrecta)

            ' If VehicleUnitUsedRecord.DoRead rejects any entry after the pointer, for example one
            ' with an obsolete time, the ring has not wrapped yet and that whole part is left out.
            bEstaCorrecto = True
            'Llegit activitats desde la m_FirstActivityRecord
            For i As Integer = oNew.FirstRecord + 1 To tAppDC.noOfCardVehicleUnitRecords - 1
                p = i * LenRecord + 2
                Dim nNewActivityFile As New VehicleUnitUsedRecord
                If Not nNewActivityFile.DoRead(oBuffer.GetBytes(p, LenRecord)) Then
                    bEstaCorrecto = False
                    Exit For
                End If
            Next

            ' Slots after the pointer are older and are appended first, followed by slots 0
            ' through the pointer. With 5 slots and pointer 2 the order is 3, 4, 0, 1, 2.
            If bEstaCorrecto Then
                'Llegit activitats desde la m_FirstActivityRecord
                For i As Integer = oNew.FirstRecord + 1 To tAppDC.noOfCardVehicleUnitRecords - 1
                    p = i * LenRecord + 2
                    wf_ReadOne(p, oBuffer, oNew)
                Next
            End If


            ' This loop runs whether or not the ring has wrapped, so an unwrapped ring still
            ' yields entries 0 to FirstRecord, minus any that DoRead rejects.
            For i As Integer = 0 To oNew.FirstRecord
                p = i * LenRecord + 2
                wf_ReadOne(p, oBuffer, oNew)
            Next


            Return oNew
        End Function

        ''' <summary>
        ''' Appends the entry at nPos only when it parses. Rejected entries are dropped.
        ''' </summary>
        Private Shared Sub wf_ReadOne(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As VehicleUnitsUsed)
            Dim nNewActivityFile As New VehicleUnitUsedRecord
            If nNewActivityFile.DoRead(oBuffer.GetBytes(nPos, VehicleUnitUsedRecord.LenRecord)) Then
                oNew.Items.Add(nNewActivityFile)
            End If
        End Sub

#Region "Properties"
        Public ReadOnly Property Items() As VehicleUnitsUsedRecordCollection
            Get
                Return m_Items
            End Get
        End Property

        Public ReadOnly Property FirstRecord() As Integer
            Get
                Return m_FirstRecord
            End Get
        End Property
#End Region

        Private m_FirstRecord As Integer
        Private m_Items As New VehicleUnitsUsedRecordCollection
    End Class
End Namespace
