' Reads the overview section of a vehicle unit download into vuResumHeader, handling both the G1
' sequential layout and the G2 block layout. DoReadG1 pulls each field in turn from a
' BlockReaderStream. DoReadG2 reads each record type as a list of blocks, with the help of the
' shared readers of vuDownloadablePeriod, vuDownloadActivityData and
' vuControlActivityRecordCollection among others. pParseToG1 then copies the last entry of each
' list into the G1-style fields, so both paths expose the same properties. Both paths end by
' falling back to the last company lock record when the downloading card is not a company card.
Namespace FileTGD.Dictionary

''' <summary>
''' Append-only collection of control activity records, backed by an array that grows by one slot on
''' every Add.
''' </summary>
Public Class vuControlActivityRecordCollection
   Private m_items() As vuControlActivityRecord
   ''' <summary>
   ''' Number of stored items, which is also the index the next Add writes to.
   ''' </summary>
   Private m_MaxItems As Int32 = 0
   Friend Sub New()
   End Sub
   Public ReadOnly Property Count() As Int32
      Get
         Return m_MaxItems
      End Get
   End Property
   ''' <summary>
   ''' ReDim Preserve copies the whole array each time, so n adds cost O(n²) copies in total. For
   ''' example, the third Add resizes to indices 0..2 and writes at index 2.
   ''' </summary>
   Friend Sub Add(ByVal NewValue As vuControlActivityRecord)
      ReDim Preserve m_items(m_MaxItems)
      m_items(m_MaxItems) = NewValue
      m_MaxItems += 1
   End Sub
   ''' <summary>
   ''' Valid indices are 0..Count-1. Before any Add the array is Nothing, so any index raises
   ''' NullReferenceException; an index past the end raises IndexOutOfRangeException.
   ''' </summary>
   Default Public ReadOnly Property item(ByVal nInd As Int32) As vuControlActivityRecord
      Get
         Return m_items(nInd)
      End Get
   End Property


   ''' <summary>
   ''' Decodes each VuControlActivityRecord block. Byte 0 is both the control type and a set of flag
   ''' bits; after it come a time at offset 1, a 19-byte card number with generation at 5..23, and
   ''' the download period bounds at 24 and 28. Each block therefore needs at least 32 bytes.
   ''' </summary>
   Friend Shared Function DoReadG2(ByVal _Reader As BlockReaderStream) As vuControlActivityRecordCollection

      Dim Registros As New vuControlActivityRecordCollection
      Dim Dato As vuControlActivityRecord
      Dim vBytes() As Byte
      Dim _Aux As String

      For Each vBytes In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuControlActivityRecord)

         Dato = New vuControlActivityRecord
         ' BytesToBinary renders byte 0 as a digit string, and characters 0 to 4 each set one flag
         ' when they are "1". This G2 reader sets five flags, while the G1 reader in vuResumHeader
         ' sets only the first four.
         _Aux = BytesToBinary(vBytes, 0, 1)
         If _Aux.Substring(0, 1) = "1" Then Dato.m_TransferDataCard = True
         If _Aux.Substring(1, 1) = "1" Then Dato.m_TransferVU = True
         If _Aux.Substring(2, 1) = "1" Then Dato.m_PrintData = True
         If _Aux.Substring(3, 1) = "1" Then Dato.m_ViewData = True
         If _Aux.Substring(4, 1) = "1" Then Dato.m_ControlCalibrate = True
         Dato.m_Type = vBytes(0)
         Dato.m_Time = BytesToTimeReal(vBytes, 1)
         ' Reads into the object the record's field must already hold. The plain card number is
         ' then copied out, so code reading m_FullCardNumber sees it as it would for G1 records.
         Dato.m_FullCardNumberAndGeneration.DoReadG2(BytesToBytes(vBytes, 5, 19))
         Dato.m_FullCardNumber = Dato.m_FullCardNumberAndGeneration.FullCardNumber
         Dato.m_DownloadPeriodBeginTime = BytesToTimeReal(vBytes, 24)
         Dato.m_DownloadPeriodEndTime = BytesToTimeReal(vBytes, 28)
         Registros.Add(Dato)
      Next

      Return Registros

   End Function


End Class

Public Class vuDownloadablePeriod
   Private m_MinDownloadableTime As DateTime = DateNull
   Private m_MaxDownloadableTime As DateTime = DateNull


#Region "Properties"

   Public ReadOnly Property MinDownloadableTime() As DateTime
      Get
         Return m_MinDownloadableTime
      End Get
   End Property
   Public ReadOnly Property MaxDownloadableTime() As DateTime
      Get
         Return m_MaxDownloadableTime
      End Get
   End Property

#End Region

#Region "Constructores"

   ''' <summary>
   ''' Private, so instances only come from DoReadG2.
   ''' </summary>
   Private Sub New()
   End Sub
#End Region


#Region "Lectura"

   ''' <summary>
   ''' Each block holds two time values: the earliest downloadable time at offset 0 and the latest
   ''' at offset 4.
   ''' </summary>
   Friend Shared Function DoReadG2(ByVal _Reader As BlockReaderStream) As System.Collections.Generic.List(Of vuDownloadablePeriod)

      Dim Registros As New System.Collections.Generic.List(Of vuDownloadablePeriod)
      Dim Dato As vuDownloadablePeriod
      Dim vBytes() As Byte

      For Each vBytes In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuDownloadablePeriod)

         Dato = New vuDownloadablePeriod
         Dato.m_MinDownloadableTime = BytesToTimeReal(vBytes, 0)
         Dato.m_MaxDownloadableTime = BytesToTimeReal(vBytes, 4)
         Registros.Add(Dato)
      Next

      Return Registros

   End Function

#End Region

End Class

''' <summary>
''' Download activity entry: a time at 0..3, a 19-byte card number with generation at 4..22, and a
''' 36-byte ISO-8859 name at 23..58.
''' </summary>
Public Class vuDownloadActivityData
   Private m_DownloadingTime As DateTime = DateNull
   Private m_FullCardNumberAndGeneration As New FullCardNumberAndGeneration
   Private m_Name As String = String.Empty

   Public ReadOnly Property DownloadingTime() As DateTime
      Get
         Return m_DownloadingTime
      End Get
   End Property
   Public ReadOnly Property FullCardNumberAndGeneration() As FullCardNumberAndGeneration
      Get
         Return m_FullCardNumberAndGeneration
      End Get
   End Property
   Public ReadOnly Property Name() As String
      Get
         Return m_Name
      End Get
   End Property


   Private Sub New()
   End Sub

#Region "Lectura"

   ''' <summary>
   ''' One object per VuDownloadActivityData block, in read order; vuResumHeader.pParseToG1 uses
   ''' only the last one.
   ''' </summary>
   Friend Shared Function DoReadG2(ByVal _Reader As BlockReaderStream) As System.Collections.Generic.List(Of vuDownloadActivityData)

      Dim Registros As New System.Collections.Generic.List(Of vuDownloadActivityData)
      Dim Dato As vuDownloadActivityData
      Dim vBytes() As Byte

      For Each vBytes In FileVU.ReadBlockBytes(_Reader, FileVU.eRecordType.VuDownloadActivityData)

         Dato = New vuDownloadActivityData
         Dato.m_DownloadingTime = BytesToTimeReal(vBytes, 0)
         Dato.m_FullCardNumberAndGeneration.DoReadG2(BytesToBytes(vBytes, 4, 19))
         Dato.m_Name = BytesToStringISO8859(vBytes, 23, 36)
         Registros.Add(Dato)
      Next

      Return Registros

   End Function

#End Region

End Class


''' <summary>
''' Holds both the G1 scalar fields and the per-block G2 lists. After DoReadG2, the G1 fields are
''' derived from the lists, so consumers read the same properties for either generation.
''' </summary>
Public Class vuResumHeader
   Private m_VehicleIdentificationNumber As String = String.Empty
   Private m_VehicleRegistration As New VehicleRegistrationIdentification
   Private m_CurrentDateTime As DateTime = DateNull
   Private m_MinDownloadableTime As DateTime = DateNull
   Private m_MaxDownloadableTime As DateTime = DateNull
   Private m_CardSlotsStatus As Byte = 0
   Private m_DownloadActivityTime As DateTime = DateNull
   Private m_DownloadActivityFullCardNumber As New FullCardNumber
   Private m_DownloadActivityCompany As String = String.Empty

   Private m_vuCompanyLockData As vuCompanyLockRecordCollection = New vuCompanyLockRecordCollection
   Private m_vuControlActivityData As vuControlActivityRecordCollection = New vuControlActivityRecordCollection

   Friend m_CertificateMemberState() As Byte
   Friend m_CertificateVU() As Byte

   Private m_VehicleIdentificationNumberG2 As New System.Collections.Generic.List(Of String)
   Private m_VehicleRegistrationG2 As New System.Collections.Generic.List(Of VehicleRegistrationIdentification)
   Private m_CurrentDateTimeG2 As New System.Collections.Generic.List(Of DateTime)
   Private m_vuDownloadablePeriodG2 As New System.Collections.Generic.List(Of vuDownloadablePeriod)
   ''' <summary>
   ''' Unlike the other G2 lists, these two start as Nothing and are only set by DoReadG2, which has
   ''' to run before pParseToG1 reads them.
   ''' </summary>
   Private m_CardSlotsStatusG2 As System.Collections.Generic.List(Of Byte)
   Private m_DownloadActivityTimeG2 As System.Collections.Generic.List(Of vuDownloadActivityData)

   Friend m_CertificateMemberStateG2 As New System.Collections.Generic.List(Of Byte())
   Friend m_CertificateVUG2 As New System.Collections.Generic.List(Of Byte())


#Region "Constructores"

   Friend Sub New()
   End Sub
#End Region

#Region "Properties"


   Public ReadOnly Property VehicleIdentificationNumber() As String
      Get
         Return m_VehicleIdentificationNumber
      End Get
   End Property
   Public ReadOnly Property VehicleRegistration() As VehicleRegistrationIdentification
      Get
         Return m_VehicleRegistration
      End Get
   End Property
   Public ReadOnly Property CurrentDateTime() As DateTime
      Get
         Return m_CurrentDateTime
      End Get
   End Property
   Public ReadOnly Property MinDownloadableTime() As DateTime
      Get
         Return m_MinDownloadableTime
      End Get
   End Property
   Public ReadOnly Property MaxDownloadableTime() As DateTime
      Get
         Return m_MaxDownloadableTime
      End Get
   End Property
   Public ReadOnly Property CardSlotsStatus() As Byte
      Get
         Return m_CardSlotsStatus
      End Get
   End Property
   Public ReadOnly Property DownloadActivityTime() As DateTime
      Get
         Return m_DownloadActivityTime
      End Get
   End Property
   Public ReadOnly Property DownloadActivityFullCardNumber() As FullCardNumber
      Get
         Return m_DownloadActivityFullCardNumber
      End Get
   End Property
   Public ReadOnly Property DownloadActivityCompany() As String
      Get
         Return m_DownloadActivityCompany
      End Get
   End Property

   Public ReadOnly Property vuCompanyLockData() As vuCompanyLockRecordCollection
      Get
         Return m_vuCompanyLockData
      End Get
   End Property
   Public ReadOnly Property vuControlActivityData() As vuControlActivityRecordCollection
      Get
         Return m_vuControlActivityData
      End Get
   End Property


#End Region

   ''' <summary>
   ''' Reads the G1 overview strictly in stream order, so each read starts where the previous one
   ''' ended; changing any length shifts every later field.
   ''' </summary>
   Friend Sub DoReadG1(ByVal oReader As BlockReaderStream)

      ' Two 194-byte certificates come first, ahead of the vehicle data.
      m_CertificateMemberState = oReader.ReadBytes(194)
      m_CertificateVU = oReader.ReadBytes(194)

      ' The 17-character vehicle identification number is trimmed of surrounding spaces.
      m_VehicleIdentificationNumber = oReader.ReadString(17).Trim

      m_VehicleRegistration.DoRead15(oReader.ReadBytes(15))

      m_CurrentDateTime = oReader.ReadRealTime

      m_MinDownloadableTime = oReader.ReadRealTime

      m_MaxDownloadableTime = oReader.ReadRealTime

      m_CardSlotsStatus = oReader.ReadByte

      m_DownloadActivityTime = oReader.ReadRealTime

      m_DownloadActivityFullCardNumber.DoRead18(oReader.ReadBytes(18))

      m_DownloadActivityCompany = oReader.ReadStringISO8859(36)

      Dim vNum, i, vCuantos As Int32
      Dim aRegistro As vuCompanyLockRecord

      ' A single count byte precedes the company lock records, so at most 255 are read.
      vCuantos = oReader.ReadByte
      For i = 0 To vCuantos - 1
         aRegistro = New vuCompanyLockRecord
         aRegistro.m_InTime = oReader.ReadRealTime
         aRegistro.m_OutTime = oReader.ReadRealTime
         aRegistro.m_CompanyName = oReader.ReadStringISO8859(36)
         aRegistro.m_CompanyAddress = oReader.ReadStringISO8859(36)
         aRegistro.m_CompanyCardNumber.DoRead18(oReader.ReadBytes(18))
         m_vuCompanyLockData.Add(aRegistro)
      Next

      ' A second count byte gives the number of control activity records that follow.
      vNum = oReader.ReadByte
      Dim aRegistroControl As vuControlActivityRecord
      Dim vBytes() As Byte
      Dim _Aux As String

      For i = 0 To vNum - 1
         aRegistroControl = New vuControlActivityRecord
         aRegistroControl.m_Type = oReader.ReadByte
         ' The type byte is wrapped in a one-byte array only so BytesToBinary can expand its flag
         ' bits; the fifth flag used by the G2 reader is not set here.
         ReDim vBytes(0)
         vBytes(0) = aRegistroControl.Type
         _Aux = BytesToBinary(vBytes, 0, 1)
         If _Aux.Substring(0, 1) = "1" Then aRegistroControl.m_TransferDataCard = True
         If _Aux.Substring(1, 1) = "1" Then aRegistroControl.m_TransferVU = True
         If _Aux.Substring(2, 1) = "1" Then aRegistroControl.m_PrintData = True
         If _Aux.Substring(3, 1) = "1" Then aRegistroControl.m_ViewData = True
         aRegistroControl.m_Time = oReader.ReadRealTime
         aRegistroControl.m_FullCardNumber.DoRead18(oReader.ReadBytes(18))
         aRegistroControl.m_DownloadPeriodBeginTime = oReader.ReadRealTime
         aRegistroControl.m_DownloadPeriodEndTime = oReader.ReadRealTime
         m_vuControlActivityData.Add(aRegistroControl)
      Next


      ' If the downloading card is not a company card, the last company lock record (index
      ' Count-1) supplies the card number and company name; with 3 lock records, for example,
      ' record 2 is used. With no lock records, the values read above stay.
      If m_DownloadActivityFullCardNumber.EquipmentType <> eEquipmentType.CompanyCard Then
         If m_vuCompanyLockData.Count > 0 Then
            m_DownloadActivityFullCardNumber = m_vuCompanyLockData(m_vuCompanyLockData.Count - 1).CompanyCardNumber
            m_DownloadActivityCompany = m_vuCompanyLockData(m_vuCompanyLockData.Count - 1).CompanyName
         End If
      End If

   End Sub

   ''' <summary>
   ''' Derives the G1 fields from the G2 lists by taking the last item of each, so it must run after
   ''' DoReadG2 has filled every list.
   ''' </summary>
   Private Sub pParseToG1()

      m_CardSlotsStatus = FileVU.GetLastItem(m_CardSlotsStatusG2)
      m_CertificateMemberState = FileVU.GetLastItem(m_CertificateMemberStateG2)
      m_CertificateVU = FileVU.GetLastItem(m_CertificateVUG2)
      m_CurrentDateTime = FileVU.GetLastItem(m_CurrentDateTimeG2)

      Dim aRegistro As vuDownloadActivityData

      aRegistro = FileVU.GetLastItem(m_DownloadActivityTimeG2)
      ' Object entries are checked for Nothing, so the earlier values remain when GetLastItem
      ' gives no record.
      If Not aRegistro Is Nothing Then
         m_DownloadActivityCompany = aRegistro.Name
         If Not aRegistro.FullCardNumberAndGeneration Is Nothing Then
            m_DownloadActivityFullCardNumber = aRegistro.FullCardNumberAndGeneration.FullCardNumber
         End If
         m_DownloadActivityTime = aRegistro.DownloadingTime
      End If

      Dim aRegistroPer As vuDownloadablePeriod

      aRegistroPer = FileVU.GetLastItem(m_vuDownloadablePeriodG2)
      If Not aRegistroPer Is Nothing Then
         m_MaxDownloadableTime = aRegistroPer.MaxDownloadableTime
         m_MinDownloadableTime = aRegistroPer.MinDownloadableTime
      End If

      ' These two are assigned without a Nothing check, so whatever GetLastItem returns replaces
      ' the current values.
      m_VehicleIdentificationNumber = FileVU.GetLastItem(m_VehicleIdentificationNumberG2)
      m_VehicleRegistration = FileVU.GetLastItem(m_VehicleRegistrationG2)

   End Sub

   ''' <summary>
   ''' Reads the G2 blocks one after another from the current reader position in a fixed order, then
   ''' derives the G1 fields and applies the company-card fallback.
   ''' </summary>
   Friend Sub DoReadG2(ByVal oReader As BlockReaderStream, ByRef _PositionIniDatosByFirma As Int64, ByVal _Generation As eGenerationTacho)

      m_CertificateMemberStateG2 = FileVU.ReadBlockBytes(oReader, FileVU.eRecordType.MemberStateCertificate)
      m_CertificateVUG2 = FileVU.ReadBlockBytes(oReader, FileVU.eRecordType.VuCertificate)

      ' Handed back ByRef to the caller: the stream position right after the two certificate
      ' blocks, where the remaining data begins.
      _PositionIniDatosByFirma = oReader.Position

      m_VehicleIdentificationNumberG2 = FileVU.ReadBlockString(oReader, FileVU.eRecordType.VehicleIdentificationNumber)

      ' _Generation is passed only to the vehicle registration reader; the other block readers
      ' take no generation.
      m_VehicleRegistrationG2 = VehicleRegistrationIdentification.DoReadG2(oReader, _Generation)

      m_CurrentDateTimeG2 = FileVU.ReadBlockTimeReal(oReader, FileVU.eRecordType.CurrentDateTime)

      m_vuDownloadablePeriodG2 = vuDownloadablePeriod.DoReadG2(oReader)

      m_CardSlotsStatusG2 = FileVU.ReadBlockByte(oReader, FileVU.eRecordType.CardSlotsStatus)

      m_DownloadActivityTimeG2 = vuDownloadActivityData.DoReadG2(oReader)

      m_vuCompanyLockData = vuCompanyLockRecordCollection.DoReadG2(oReader)

      m_vuControlActivityData = vuControlActivityRecordCollection.DoReadG2(oReader)

      ' Has to follow all the block reads, because it takes the last item of each list they fill.
      pParseToG1()

      ' Same company-card fallback as in DoReadG1, but the card is taken from the last lock
      ' record's CompanyCardNumberAndGeneration, and the fallback is skipped when that is Nothing.
      If m_DownloadActivityFullCardNumber.EquipmentType <> eEquipmentType.CompanyCard Then
         If m_vuCompanyLockData.Count > 0 AndAlso _
             Not m_vuCompanyLockData.item(m_vuCompanyLockData.Count - 1).CompanyCardNumberAndGeneration Is Nothing Then
            m_DownloadActivityFullCardNumber = m_vuCompanyLockData(m_vuCompanyLockData.Count - 1).CompanyCardNumberAndGeneration.FullCardNumber
            m_DownloadActivityCompany = m_vuCompanyLockData(m_vuCompanyLockData.Count - 1).CompanyName
         End If
      End If

   End Sub
End Class
End Namespace
