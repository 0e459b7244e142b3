' Parses the specific-conditions block into an ordered record list. G1 data is a flat table of 56
' five-byte records, and empty slots are skipped. G2 data starts with a two-byte pointer to the
' newest slot, followed by a ring of records read oldest first, wrapping through the pointer.
' SpecificConditionRecord.DoRead parses each record, and only the ones it accepts are kept.
Namespace FileTGD.Dictionary
    Public Class SpecificConditions

#Region "Variables internes"
        Private m_items As New SpecificConditionRecordCollection
        Private m_FirstRecord As UInt16
        Private m_Generation As eGenerationTacho = eGenerationTacho.UNDEFINED
#End Region

#Region "Properties"
        Public ReadOnly Property Items() As SpecificConditionRecordCollection
            Get
                Return m_items
            End Get
        End Property

        Public ReadOnly Property FirstRecord() As UInt16
            Get
                Return m_FirstRecord
            End Get
        End Property

        Public ReadOnly Property Generation() As eGenerationTacho
            Get
                Return Me.m_Generation
            End Get
        End Property
#End Region

#Region "Constructeurs"
        ''' <summary>
        ''' Being private, this constructor lets only DoRead create instances, and DoRead fixes the
        ''' generation at creation.
        ''' </summary>
        Private Sub New(ByVal _Generation As eGenerationTacho)
            Me.m_Generation = _Generation
        End Sub
#End Region

#Region "Publiques"

        ''' <summary>
        ''' Devuelbe los eventos
        ''' </summary>
        Friend Shared Function DoRead(ByVal vDatos() As Byte, ByVal _tAppDC As ApplicationIdentification, ByVal _Generation As eGenerationTacho) As SpecificConditions
            Const LenRecord As Integer = 5
            Dim p As Integer
            Dim Data As Date
            Dim activity As Byte
            Dim LenRecordG1 As Integer = 56
            Dim continuar As Boolean

            ' G2 needs the application identification for its slot count. Other generations are
            ' not checked here.
            If _Generation = eGenerationTacho.G2 AndAlso _tAppDC Is Nothing Then Throw New Exception("'" & "SpecificConditions" & "': " & "ApplicationIdentificationG2 incorrecta.")

            If _Generation = eGenerationTacho.G2 AndAlso _tAppDC IsNot Nothing Then
                LenRecordG1 = 112
            End If

            ' G1 expects exactly 5 × 56 = 280 bytes. G2 expects 5 × 112 plus the two pointer
            ' bytes, which is 562.
            If _Generation = eGenerationTacho.G1 Then
                If vDatos.Length <> LenRecord * LenRecordG1 Then Throw New Exception("'" & "SpecificConditions" & "': " & My.Resources.Errors.LongitudIncorrecta)
            Else
                If vDatos.Length <> LenRecord * LenRecordG1 + 2 Then Throw New Exception("'" & "SpecificConditions" & "': " & My.Resources.Errors.LongitudIncorrecta)
            End If

            Dim oNew As SpecificConditions = New SpecificConditions(_Generation)
            Dim oBuffer As New BytesFunction(vDatos)

            If _Generation = eGenerationTacho.G1 Then
                'Listado activites
                For i As Integer = 0 To LenRecordG1 - 1
                    p = i * LenRecord
                    Data = oBuffer.GetTimeReal(p)
                    activity = oBuffer.GetByte(p + 4)
                    ' An obsolete time together with activity byte 0 marks an unused slot. G1
                    ' skips that slot and goes on with the next one instead of stopping.
                    If IsObsoleteDate(Data) AndAlso activity = 0 Then
                        Continue For
                    End If
                    Dim nt As New SpecificConditionRecord
                    If nt.DoRead(oBuffer.GetBytes(p, LenRecord)) Then
                        oNew.m_items.Add(nt)
                    End If
                Next
            Else
                ' Bytes 0 and 1 hold the index of the newest slot. Record i then starts at byte i
                ' × 5 + 2, so slot 3 starts at byte 17.
                oNew.m_FirstRecord = oBuffer.GetUInt16(0)

                ' The pointer must name an existing slot, from 0 to noOfSpecificConditionRecords −
                ' 1. A UInt16 can never be negative.
                If oNew.FirstRecord < 0 OrElse oNew.FirstRecord > _tAppDC.noOfSpecificConditionRecords - 1 Then Throw New Exception("'" & "SpecificConditions" & "': " & My.Resources.Errors.PosicionActualIncorrecta)

                ' Probe the older part of the ring, the slots after the pointer. If any slot there
                ' is empty or fails to parse, the ring has not wrapped yet and that whole part is skipped.
                continuar = True
                'Listado activites desde la m_FirstActivityRecord
                For i As Integer = oNew.FirstRecord + 1 To _tAppDC.noOfSpecificConditionRecords - 1
                    p = i * LenRecord + 2

                    Dim nt As New SpecificConditionRecord
                    If Not nt.DoRead(oBuffer.GetBytes(p, LenRecord)) OrElse (IsObsoleteDate(oBuffer.GetTimeReal(p)) AndAlso oBuffer.GetByte(p + 4) = 0) Then
                        continuar = False
                        Exit For
                    End If
                Next

                ' Slots after the pointer are older, so they come first, followed by slots 0 up to
                ' the pointer. With 4 slots and pointer 1, a wrapped ring reads as 2, 3, 0, 1 and
                ' an unwrapped one as 0, 1.
                If continuar Then
                    'Listado activites desde la m_FirstActivityRecord
                    For i As Integer = oNew.FirstRecord + 1 To _tAppDC.noOfSpecificConditionRecords - 1
                        p = i * LenRecord + 2
                        wf_ReadOne(p, oBuffer, oNew)
                    Next
                End If

                ' These slots are filtered only by DoRead, without the obsolete-date and
                ' zero-activity test used in the probe.
                For i As Integer = 0 To oNew.FirstRecord
                    p = i * LenRecord + 2
                    wf_ReadOne(p, oBuffer, oNew)
                Next
            End If

            Return oNew


        End Function

        ''' <summary>
        ''' Parses the five bytes at nPos and appends the record only when DoRead accepts it.
        ''' Rejected slots are dropped without notice.
        ''' </summary>
        Private Shared Sub wf_ReadOne(ByVal nPos As Integer, ByVal oBuffer As BytesFunction, ByVal oNew As SpecificConditions)
            Dim nt As New SpecificConditionRecord()
            If nt.DoRead(oBuffer.GetBytes(nPos, 5)) Then
                oNew.Items.Add(nt)
            End If
        End Sub

#End Region

    End Class
End Namespace
