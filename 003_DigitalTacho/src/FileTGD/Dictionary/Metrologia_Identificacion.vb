' Decodes fixed-layout byte records from a vehicle unit download into read-only objects: the
' unit's identification, paired and externally coupled sensors, and seals. Each class starts empty
' through its Friend constructor, and DoRead fills it from a byte array by slicing fields at fixed
' offsets with the shared BytesTo helpers. ExtendedSealIdentifier is the exception: it parses in
' its own constructor and is built by SealRecord. Where a generation is passed, G1 input is
' checked against a length constant and throws on a mismatch. Other generations are read with a
' wider approval-number field and no size check. The shared DoReadG2 functions turn each block of
' one record type from a BlockReaderStream into one object, always passing G2.
Namespace FileTGD.Dictionary

Public Class vuIdentification
   ''' <summary>
   ''' Byte length of a G1 identification record: 36+36+16+8+4+4+4+8 = 116, matching the offsets
   ''' sliced in DoRead.
   ''' </summary>
   Friend Const LenRecord As Integer = 116

#Region "Variables"
   Private m_vuManufacturerName As String = String.Empty
   Private m_vuManufacturerAddress As String = String.Empty
   Private m_vuPartNumber As String = String.Empty
   Private m_vuSerialNumber As New ExtendedSerialNumber
   Private m_vuSoftwareVersion As String = String.Empty
   Private m_vuSoftwareInstallationDate As DateTime = DateNull
   Private m_vuManufacturingDate As DateTime = DateNull
   Private m_vuApprovalNumber As String = String.Empty
   ''' <summary>
   ''' Stays G1 for G1 records; for other generations DoRead overwrites it with the raw byte at
   ''' offset 124.
   ''' </summary>
   Private m_Generation As eGenerationTacho = eGenerationTacho.G1
   Private m_vuAbility As String = String.Empty
   ''' <summary>
   ''' Starts True and is only ever cleared, by DoRead for non-G1 records; G1 reads leave it True.
   ''' </summary>
   Private m_IsCompatibleGenerationG1 As Boolean = True
   Private m_vuDigitMapVersion As String = String.Empty

#End Region

   Public Overrides Function ToString() As String
      ' Summary of part number, manufacturer name and address, serial number (formatted by
      ' String.Format through its own ToString) and manufacturing date; software version,
      ' installation date and approval number are not included.
      Dim strToString As String = "Part Number:     {0}" + vbNewLine + _
                                  "Manufacturer:    {1}, {2}" + vbNewLine + _
                                  "{3}" + vbNewLine + _
                                  "Manuf. Date:     {4}"
      strToString = String.Format(strToString, _
                                  m_vuPartNumber, _
                                  m_vuManufacturerName, m_vuManufacturerAddress, _
                                  m_vuSerialNumber, _
                                  m_vuManufacturingDate)
      Return strToString
   End Function

#Region "Properties"
   Public ReadOnly Property vuManufacturerName() As String
      Get
         Return m_vuManufacturerName
      End Get
   End Property
   Public ReadOnly Property vuManufacturerAddress() As String
      Get
         Return m_vuManufacturerAddress
      End Get
   End Property
   Public ReadOnly Property vuPartNumber() As String
      Get
         Return m_vuPartNumber
      End Get
   End Property
   Public ReadOnly Property vuSerialNumber() As ExtendedSerialNumber
      Get
         Return m_vuSerialNumber
      End Get
   End Property
   Public ReadOnly Property vuSoftwareVersion() As String
      Get
         Return m_vuSoftwareVersion
      End Get
   End Property
   Public ReadOnly Property vuSoftwareInstallationDate() As DateTime
      Get
         Return m_vuSoftwareInstallationDate
      End Get
   End Property
   Public ReadOnly Property vuManufacturingDate() As DateTime
      Get
         Return m_vuManufacturingDate
      End Get
   End Property
   Public ReadOnly Property vuApprovalNumber() As String
      Get
         Return m_vuApprovalNumber
      End Get
   End Property

   Public ReadOnly Property Generation() As eGenerationTacho
      Get
         Return m_Generation
      End Get
   End Property
   Public ReadOnly Property IsCompatibleGenerationG1() As Boolean
      Get
         Return m_IsCompatibleGenerationG1
      End Get
   End Property

#End Region

#Region "Constructores"

   Friend Sub New()
   End Sub

#End Region

#Region "Lectura"

   ''' <summary>
   ''' Offsets 0..107 are the same for every generation; only the approval number width and the
   ''' trailing fields depend on _Generation.
   ''' </summary>
   Friend Sub DoRead(ByVal vDatos() As Byte, ByVal _Generation As eGenerationTacho)

      ' Only G1 input has its size checked; for other generations the array needs at least 126
      ' bytes, or 138 for G2V2, to cover the offsets read below.
      If _Generation = eGenerationTacho.G1 AndAlso vDatos.Length <> LenRecord Then _
         Throw New Exception("'vuIdentification': " + My.Resources.Errors.TamañoIncorrecto)

      m_vuManufacturerName = BytesToStringISO8859(vDatos, 0, 36)
      m_vuManufacturerAddress = BytesToStringISO8859(vDatos, 36, 36)
      m_vuPartNumber = BytesToString(vDatos, 72, 16)
      m_vuSerialNumber = New ExtendedSerialNumber
      m_vuSerialNumber.DoRead(BytesToBytes(vDatos, 88, 8))
      m_vuSoftwareVersion = BytesToString(vDatos, 96, 4)
      ' Installation and manufacturing dates are four-byte time values at offsets 100 and 104,
      ' decoded by BytesToTimeReal.
      m_vuSoftwareInstallationDate = BytesToTimeReal(vDatos, 100)
      m_vuManufacturingDate = BytesToTimeReal(vDatos, 104)

      If _Generation = eGenerationTacho.G1 Then
         m_vuApprovalNumber = BytesToString(vDatos, 108, 8)
      Else
         ' Non-G1 layout: the approval number widens to 16 bytes (108..123), which puts the
         ' generation byte at 124 and the ability byte at 125.
         m_vuApprovalNumber = BytesToString(vDatos, 108, 16)
         ' The raw byte is converted implicitly to the enum, so the stored generation comes from
         ' the data and not from _Generation.
         m_Generation = vDatos(124)
         m_vuAbility = BytesToString(vDatos, 125, 1)
         ' Byte 125 is also expanded to a binary digit string; a "1" at character index 7 marks
         ' the unit as not G1-compatible, and any other value leaves the flag as it was.
         Dim _aux As String = BytesToBinary(vDatos, 125, 1)
         If _aux.Substring(7, 1) = "1" Then m_IsCompatibleGenerationG1 = False
         ' This test uses the caller's _Generation, not the byte just read; DoReadG2 passes G2, so
         ' the 12-byte digit map version at 126..137 is read only when a caller passes G2V2.
         If _Generation = eGenerationTacho.G2V2 Then
            m_vuDigitMapVersion = BytesToString(vDatos, 126, 12)
         End If
      End If

   End Sub

   ''' <summary>
   ''' Builds one object per VuIdentification block in the order ReadBlockBytes yields them,
   ''' decoding each with the G2 layout.
   ''' </summary>
   Friend Shared Function DoReadG2(ByVal _Reader As BlockReaderStream) As System.Collections.Generic.List(Of vuIdentification)

      Dim Registros As New System.Collections.Generic.List(Of vuIdentification)
      Dim Dato As vuIdentification
      Dim vBytes() As Byte

      For Each vBytes In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuIdentification)

         Dato = New vuIdentification
         Dato.DoRead(vBytes, eGenerationTacho.G2)
         Registros.Add(Dato)
      Next

      Return Registros

   End Function

#End Region



End Class

''' <summary>
''' Sensor record laid out as an 8-byte serial number, a 16-byte approval number and a time value at
''' offset 24, with no size check or generation switch.
''' </summary>
Public Class SensorExternalGNSSCoupledRecord

#Region "Variables"

   Private m_SensorSerialNumber As New ExtendedSerialNumber
   Private m_SensorApprovalNumber As String = String.Empty
   ''' <summary>
   ''' No initializer, so until DoRead runs this holds the DateTime default rather than DateNull as
   ''' the other classes use.
   ''' </summary>
   Private m_SensorCouplingDate As DateTime


#End Region

   Public Overrides Function ToString() As String
      Dim strToString As String = "First Pairing:   {0}" + vbNewLine + _
                                  "Approval Number: {1}" + vbNewLine + _
                                  "{2}" + vbNewLine
      strToString = String.Format(strToString, _
                                   m_SensorCouplingDate, _
                                  m_SensorApprovalNumber, _
                                  m_SensorSerialNumber.ToString)

      Return strToString
   End Function

#Region "Properties"

   Public ReadOnly Property SensorSerialNumber() As ExtendedSerialNumber
      Get
         Return m_SensorSerialNumber
      End Get
   End Property
   Public ReadOnly Property SensorApprovalNumber() As String
      Get
         Return m_SensorApprovalNumber
      End Get
   End Property
   Public ReadOnly Property SensorCouplingDate() As DateTime
      Get
         Return m_SensorCouplingDate
      End Get
   End Property

#End Region

#Region "Constructores"

   Friend Sub New()
   End Sub
#End Region

#Region "Lectura"
   Friend Sub DoRead(ByVal vDatos() As Byte)

      ' Reads into the serial-number object created by the field initializer instead of a new one,
      ' so repeated reads reuse the same instance.
      m_SensorSerialNumber.DoRead(BytesToBytes(vDatos, 0, 8))

      m_SensorApprovalNumber = BytesToString(vDatos, 8, 16)

      m_SensorCouplingDate = BytesToTimeReal(vDatos, 24)

   End Sub

#End Region

End Class

''' <summary>
''' Paired-sensor record: the G1 layout is fixed at 20 bytes (8 serial + 8 approval + 4 date); the
''' non-G1 layout reads 28 bytes because the approval number is 16 bytes wide.
''' </summary>
Public Class vuSensorPaired
   Friend Const LenRecordG1 As Integer = 20

   Private m_SerialNumber As New ExtendedSerialNumber
   Private m_ApprovalNumber As String = String.Empty
   Private m_PairingDateFirst As DateTime = DateNull

   Public Overrides Function ToString() As String
      Dim strToString As String = "First Pairing:   {0}" + vbNewLine + _
                                  "Approval Number: {1}" + vbNewLine + _
                                  "{2}" + vbNewLine
      strToString = String.Format(strToString, _
                                   m_PairingDateFirst, _
                                  m_ApprovalNumber, _
                                  m_SerialNumber.ToString)

      Return strToString
   End Function

#Region "Properties"
   Public ReadOnly Property SerialNumber() As ExtendedSerialNumber
      Get
         Return m_SerialNumber
      End Get
   End Property
   Public ReadOnly Property ApprovalNumber() As String
      Get
         Return m_ApprovalNumber
      End Get
   End Property
   Public ReadOnly Property PairingDateFirst() As DateTime
      Get
         Return m_PairingDateFirst
      End Get
   End Property

#End Region

#Region "Contructores"

   Friend Sub New()
   End Sub

#End Region

#Region "Lectura"
   ''' <summary>
   ''' G1 throws unless the array is exactly 20 bytes. Later fields shift with the approval width:
   ''' for example, the pairing date is at offset 16 for G1 and at offset 24 otherwise.
   ''' </summary>
   Friend Sub DoRead(ByVal vDatos() As Byte, ByVal _Generation As eGenerationTacho)

      If _Generation = eGenerationTacho.G1 AndAlso vDatos.Length <> LenRecordG1 Then _
         Throw New Exception("'vuSensorPaired':  " + My.Resources.Errors.TamañoIncorrecto)

      m_SerialNumber = New ExtendedSerialNumber
      m_SerialNumber.DoRead(BytesToBytes(vDatos, 0, 8))
      If _Generation = eGenerationTacho.G1 Then
         m_ApprovalNumber = BytesToString(vDatos, 8, 8)
         m_PairingDateFirst = BytesToTimeReal(vDatos, 16)
      Else
         m_ApprovalNumber = BytesToString(vDatos, 8, 16)
         m_PairingDateFirst = BytesToTimeReal(vDatos, 24)
      End If

   End Sub


   ''' <summary>
   ''' Decodes every SensorPairedRecord block with the G2 layout, keeping the order in which the
   ''' blocks are read.
   ''' </summary>
   Friend Shared Function DoReadG2(ByVal _Reader As BlockReaderStream) As System.Collections.Generic.List(Of vuSensorPaired)

      Dim Registros As New System.Collections.Generic.List(Of vuSensorPaired)
      Dim Dato As vuSensorPaired
      Dim vBytes() As Byte

      For Each vBytes In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.SensorPairedRecord)

         Dato = New vuSensorPaired
         Dato.DoRead(vBytes, eGenerationTacho.G2)
         Registros.Add(Dato)
      Next

      Return Registros

   End Function

#End Region


End Class

''' <summary>
''' Ten-byte seal identifier parsed directly in its constructor: a 2-byte manufacturer code followed
''' by an 8-byte identifier. No length check is made here; SealRecord checks its own size before
''' handing over these 10 bytes.
''' </summary>
Public Class ExtendedSealIdentifier
   Friend Const LenRecord As Integer = 10

#Region "Variables"
   Private m_ManufacturerCode As String = String.Empty
   Private m_SealIdentifier As String = String.Empty
#End Region


#Region "Properties"
   Public ReadOnly Property ManufacturerCode() As String
      Get
         Return m_ManufacturerCode
      End Get
   End Property
   Public ReadOnly Property SealIdentifier() As String
      Get
         Return m_SealIdentifier
      End Get
   End Property
#End Region

#Region "Lectura"
   Friend Sub New(ByVal _Bytes() As Byte)

      m_ManufacturerCode = BytesToString(_Bytes, 0, 2)
      m_SealIdentifier = BytesToString(_Bytes, 2, 8)

   End Sub
#End Region
End Class

Public Class SealRecord
   ''' <summary>
   ''' One equipment-type byte followed by the 10-byte ExtendedSealIdentifier.
   ''' </summary>
   Friend Const LenRecord As Integer = 11

   Private m_EquipmentType As eEquipmentType = eEquipmentType.Unused
   ''' <summary>
   ''' Stays Nothing until DoRead runs.
   ''' </summary>
   Private m_ExtendedSealIdentifier As ExtendedSealIdentifier = Nothing

#Region "Properties"
   Public ReadOnly Property EquipmentType() As eEquipmentType
      Get
         Return m_EquipmentType
      End Get
   End Property
   Public ReadOnly Property ExtendedSealIdentifier() As ExtendedSealIdentifier
      Get
         Return m_ExtendedSealIdentifier
      End Get
   End Property
#End Region

#Region "Constructores"

   Friend Sub New()
   End Sub

#End Region

#Region "Lectura"
   Friend Sub DoRead(ByVal vDatos() As Byte)

      ' The size check covers both parts, so the slice at 1..10 passed on always comes from a full
      ' 11-byte record.
      If vDatos.Length <> LenRecord Then _
         Throw New Exception("'SealRecord':  " + My.Resources.Errors.TamañoIncorrecto)
      ' The raw byte at offset 0 becomes the equipment type by implicit conversion to the enum.
      m_EquipmentType = vDatos(0)
      m_ExtendedSealIdentifier = New ExtendedSealIdentifier(BytesToBytes(vDatos, 1, 10))
   End Sub
#End Region
End Class

End Namespace
