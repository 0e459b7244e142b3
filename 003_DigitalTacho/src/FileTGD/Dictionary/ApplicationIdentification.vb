' Parses the card application identification record, reported in errors as record 0501, from raw
' bytes into the counts of records a card holds. DoRead picks a reader by tachograph generation.
' DoReadG1 and DoReadG2 first check the equipment type in byte 0 and the exact record length from
' Common.GetRecordLen0501. They then read fixed offsets for the card type and range-check each
' count. Every failed check goes through wf_DisplayError, which throws. A caller therefore gets a
' filled object, gets Nothing for a too-short buffer or an unsupported generation, or gets an
' exception.
Namespace FileTGD.Dictionary

Public Class ApplicationIdentification
    ''' <summary>
    ''' These start as Undefined and UNDEFINED. Generation is derived only for driver cards, so for
    ''' other card types it stays UNDEFINED.
    ''' </summary>
    Private m_TypeOfTachographCardId As eEquipmentType = eEquipmentType.Undefined
    Private m_CardStructureVersion As UInt16 = 0
    Private m_Generation As eGenerationTacho = eGenerationTacho.UNDEFINED

    ''' <summary>
    ''' Counts read from the record, exposed as Friend for use elsewhere in the assembly. Each stays
    ''' 0 unless the branch for the card type sets it. Driver and workshop cards set events, faults,
    ''' activity length, and vehicle and place records; only workshop cards set calibration records.
    ''' </summary>
    Friend noOfEventsPerType As Byte = 0
    Friend noOfFaultsPerType As Byte = 0
    Friend ActivityStructureLength As UInt16 = 0
    Friend noOfCardVehicleRecords As UInt16 = 0
    Friend noOfCardPlaceRecords As UInt16 = 0
    Friend noOfCalibrationRecords As UInt16 = 0

    ''' <summary>
    ''' Set only for control cards and company cards respectively, from the 16-bit value at offset
    ''' 3.
    ''' </summary>
    Friend noOfControlActivityRecords As UInt16 = 0
    Friend noOfCompanyActivityRecords As UInt16 = 0

    ''' <summary>
    ''' Filled only by DoReadG2 for driver cards, from offsets 11, 13 and 15.
    ''' </summary>
    Friend noOfGNSSCDRecords As UInt16 = 0
    Friend noOfSpecificConditionRecords As UInt16 = 0
    Friend noOfCardVehicleUnitRecords As UInt16 = 0

    ''' <summary>
    ''' Reports only the card type, by its enum member name, and the structure version; none of the
    ''' counts appear.
    ''' </summary>
    Public Overrides Function toString() As String
        Dim Descripcion As String
        Descripcion = "TypeOfTachographCardId={0}"
        Descripcion += ",CardStructureVersion={1}"

        Descripcion = String.Format(Descripcion,
                                    m_TypeOfTachographCardId.toString,
                                    m_CardStructureVersion)
        Return Descripcion
    End Function
    Public ReadOnly Property TypeOfTachographCardId() As eEquipmentType
        Get
            Return m_TypeOfTachographCardId
        End Get
    End Property
    ''' <summary>
    ''' Widens the stored 16-bit value to Integer. The value comes from the bytes at offsets 1 and 2
    ''' as combined by BytesFunction.GetUInt16.
    ''' </summary>
    Public ReadOnly Property CardStructureVersion As Integer
        Get
            Return m_CardStructureVersion
        End Get
    End Property

    Public ReadOnly Property Generation As eGenerationTacho
        Get
            Return m_Generation
        End Get
    End Property


    ''' <summary>
    ''' Generation 1 reader. A buffer under 5 bytes returns Nothing without an error. Otherwise the
    ''' type byte and the exact length are checked before any offset beyond 0 is read.
    ''' </summary>
    Friend Shared Function DoReadG1(vDatos() As Byte) As ApplicationIdentification
        If vDatos.Length < 5 Then
            Return Nothing
        End If

        Dim _datosBytes As New BytesFunction(vDatos)

        Dim obj As New ApplicationIdentification

        obj.m_TypeOfTachographCardId = Common.GetEquipmentTypeFromByte(_datosBytes.GetByte(0))

        ' An unrecognised type byte ends parsing with an exception.
        If obj.TypeOfTachographCardId = eEquipmentType.Undefined Then
            wf_DisplayError(String.Format(My.Resources.Errors.ValorIncorrectoFormat, "'TypeOfTachographCardId'"))
            Return Nothing
        End If
        ' The length must match exactly: a record even one byte longer or shorter than the
        ' expected length for this type and generation is rejected.
        If Common.GetRecordLen0501(obj.TypeOfTachographCardId, eGenerationTacho.G1) <> _datosBytes.Length Then
            wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNTipoIncorrectaFormat, "0501", "'Application_Identification'"))
            Return Nothing
        End If

        Select Case obj.TypeOfTachographCardId
            Case Is = eEquipmentType.DriverCard
                ' Offsets 1 and 2 are read twice: once together as the 16-bit version, and once as
                ' the separate bytes G and V that decide the generation.
                obj.m_CardStructureVersion = _datosBytes.GetUInt16(1)
                Dim G As Byte = _datosBytes.GetByte(1)
                Dim V As Byte = _datosBytes.GetByte(2)

                ' G=1 with V=1 gives G2V2, and G=1 with any other V gives G2. Any other G gives
                ' G1; for example, bytes 00 and 01 give G1 even though V is 1.
                If G = 1 Then
                    If V = 1 Then
                        obj.m_Generation = eGenerationTacho.G2V2
                    Else
                        obj.m_Generation = eGenerationTacho.G2
                    End If
                Else
                    obj.m_Generation = eGenerationTacho.G1
                End If

                obj.noOfEventsPerType = _datosBytes.GetByte(3)
                obj.noOfFaultsPerType = _datosBytes.GetByte(4)
                obj.ActivityStructureLength = _datosBytes.GetUInt16(5)
                obj.noOfCardVehicleRecords = _datosBytes.GetUInt16(7)
                ' In this reader the place record count is a single byte at offset 9, whereas
                ' DoReadG2 reads a 16-bit value there.
                obj.noOfCardPlaceRecords = _datosBytes.GetByte(9)

                ' Each range check is inclusive at both ends, so 6 and 12 pass here while 5 or 13
                ' throw.
                If obj.noOfEventsPerType < 6 Or obj.noOfEventsPerType > 12 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfFaultsPerType < 12 Or obj.noOfFaultsPerType > 24 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfCardVehicleRecords < 84 Or obj.noOfCardVehicleRecords > 200 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfCardPlaceRecords < 84 Or obj.noOfCardPlaceRecords > 112 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.ActivityStructureLength < 5544 Or obj.ActivityStructureLength > 13776 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If


            Case Is = eEquipmentType.WorkshopCard
                obj.m_CardStructureVersion = _datosBytes.GetUInt16(1)

                obj.noOfEventsPerType = _datosBytes.GetByte(3)
                obj.noOfFaultsPerType = _datosBytes.GetByte(4)
                obj.ActivityStructureLength = _datosBytes.GetUInt16(5)
                obj.noOfCardVehicleRecords = _datosBytes.GetUInt16(7)
                obj.noOfCardPlaceRecords = _datosBytes.GetByte(9)

                ' The calibration count is a single byte at offset 10, directly after the one-byte
                ' place count.
                obj.noOfCalibrationRecords = _datosBytes.GetByte(10)

                ' Workshop cards must report exactly 3 events and 6 faults per type; each pair of
                ' comparisons rejects any other value.
                If obj.noOfEventsPerType < 3 Or obj.noOfEventsPerType > 3 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfFaultsPerType < 6 Or obj.noOfFaultsPerType > 6 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfCardVehicleRecords < 4 Or obj.noOfCardVehicleRecords > 8 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfCardPlaceRecords < 6 Or obj.noOfCardPlaceRecords > 8 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.ActivityStructureLength < 198 Or obj.ActivityStructureLength > 492 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfCalibrationRecords < 88 Or obj.noOfCalibrationRecords > 255 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
            ' Control and company cards carry only the version and one 16-bit activity count at
            ' offset 3, which is accepted from 230 to 520 inclusive.
            Case Is = eEquipmentType.ControlCard
                obj.m_CardStructureVersion = _datosBytes.GetUInt16(1)

                obj.noOfControlActivityRecords = _datosBytes.GetUInt16(3)

                If obj.noOfControlActivityRecords < 230 Or obj.noOfControlActivityRecords > 520 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
            Case Is = eEquipmentType.CompanyCard
                obj.m_CardStructureVersion = _datosBytes.GetUInt16(1)

                obj.noOfCompanyActivityRecords = _datosBytes.GetUInt16(3)

                If obj.noOfCompanyActivityRecords < 230 Or obj.noOfCompanyActivityRecords > 520 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
        End Select
        Return obj
    End Function
    ''' <summary>
    ''' Generation 2 reader with the same entry checks as DoReadG1, but using the G2 expected
    ''' length. Only driver cards are parsed further. Any other recognised type passes the length
    ''' check and returns an object holding just the card type, with version 0, all counts 0 and
    ''' Generation UNDEFINED.
    ''' </summary>
    Friend Shared Function DoReadG2(vDatos() As Byte) As ApplicationIdentification
        If vDatos.Length < 5 Then
            Return Nothing
        End If

        Dim _datosBytes As New BytesFunction(vDatos)

        Dim obj As New ApplicationIdentification

        obj.m_TypeOfTachographCardId = Common.GetEquipmentTypeFromByte(_datosBytes.GetByte(0))

        If obj.TypeOfTachographCardId = eEquipmentType.Undefined Then
            wf_DisplayError(String.Format(My.Resources.Errors.ValorIncorrectoFormat, "'TypeOfTachographCardId'"))
            Return Nothing
        End If
        If Common.GetRecordLen0501(obj.TypeOfTachographCardId, eGenerationTacho.G2) <> _datosBytes.Length Then
            wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNTipoIncorrectaFormat, "0501", "'TypeOfTachographCardId'"))
            Return Nothing
        End If
        Dim G As Byte
        Dim V As Byte
        Select Case obj.TypeOfTachographCardId
            Case Is = eEquipmentType.DriverCard
                obj.m_CardStructureVersion = _datosBytes.GetUInt16(1)
                G = _datosBytes.GetByte(1)
                V = _datosBytes.GetByte(2)

                If G = 1 Then
                    If V = 1 Then
                        obj.m_Generation = eGenerationTacho.G2V2
                    Else
                        obj.m_Generation = eGenerationTacho.G2
                    End If
                Else
                    obj.m_Generation = eGenerationTacho.G1
                End If
                obj.noOfEventsPerType = _datosBytes.GetByte(3)
                obj.noOfFaultsPerType = _datosBytes.GetByte(4)
                obj.ActivityStructureLength = _datosBytes.GetUInt16(5)
                obj.noOfCardVehicleRecords = _datosBytes.GetUInt16(7)
                ' From offset 9 onward every count here is 16-bit, so the place, GNSS,
                ' specific-condition and vehicle-unit counts occupy offsets 9 through 16.
                obj.noOfCardPlaceRecords = _datosBytes.GetUInt16(9)
                obj.noOfGNSSCDRecords = _datosBytes.GetUInt16(11)
                obj.noOfSpecificConditionRecords = _datosBytes.GetUInt16(13)
                obj.noOfCardVehicleUnitRecords = _datosBytes.GetUInt16(15)

                If obj.noOfEventsPerType < 6 Or obj.noOfEventsPerType > 12 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfFaultsPerType < 12 Or obj.noOfFaultsPerType > 24 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfCardVehicleRecords < 84 Or obj.noOfCardVehicleRecords > 200 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfCardPlaceRecords < 84 Or obj.noOfCardPlaceRecords > 112 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.ActivityStructureLength < 5544 Or obj.ActivityStructureLength > 13776 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                ' The three counts that only this reader has are checked the same way as the
                ' others, inclusive at both bounds.
                If obj.noOfGNSSCDRecords < 252 Or obj.noOfGNSSCDRecords > 336 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfSpecificConditionRecords < 56 Or obj.noOfSpecificConditionRecords > 112 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
                If obj.noOfCardVehicleUnitRecords < 84 Or obj.noOfCardVehicleUnitRecords > 200 Then
                    wf_DisplayError(String.Format(My.Resources.Errors.LongitudRegistroNIncorrectaFormat, "0501"))
                    Return Nothing
                End If
        End Select
        Return obj
    End Function
    ''' <summary>
    ''' Entry point. Only G1 and G2 have readers. G2V2 and any other generation return Nothing
    ''' without an error, so callers must handle Nothing as well as exceptions.
    ''' </summary>
    Friend Shared Function DoRead(ByVal vDatos() As Byte, ByVal _Generation As eGenerationTacho) As ApplicationIdentification
        Select Case _Generation
            Case Is = eGenerationTacho.G1
                Return DoReadG1(vDatos)
            Case Is = eGenerationTacho.G2
                Return DoReadG2(vDatos)
            Case Is = eGenerationTacho.G2V2
                Return Nothing
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Instances are created only within the assembly; the readers fill the private fields
    ''' directly.
    ''' </summary>
    Friend Sub New()

    End Sub
    ''' <summary>
    ''' Always throws, prefixing the message with the class name; the readers rely on this to abort
    ''' parsing at the first failed check.
    ''' </summary>
    Private Shared Sub wf_DisplayError(sMessage As String)
        Throw New Exception("'ApplicationIdentification': " + sMessage)
    End Sub
End Class
End Namespace
