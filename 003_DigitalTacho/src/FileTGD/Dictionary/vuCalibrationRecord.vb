' Decodes vehicle-unit calibration records, either as fixed 167-byte first-generation entries or
' as longer second-generation entries whose tail depends on the record length. Both readers share
' one layout for the first 167 bytes, from calibration purpose through next calibration date, and
' store each value in a private field behind a read-only property. The G2 reader then picks a tail
' by exact length. 222 bytes add five seal records, while 252 bytes add three serial numbers, five
' seal records, a load type, a country and its timestamp. Records order by old time value, through
' both IComparable and the shared CompareDate, and the collection always reads its items with the
' G2 reader.
Option Strict On
Imports DigitalTacho.FileTGD.Dictionary

Namespace FileTGD.Dictionary

    Public Class vuCalibrationRecord
        Implements IComparable(Of vuCalibrationRecord)
        ''' <summary>
        ''' Size of the base layout shared by DoReadG1 and DoReadG2, and the offset at which any G2
        ''' tail starts.
        ''' </summary>
        Friend Const LenRecord As Integer = 167
        ''' <summary>
        ''' Number of 11-byte seal records in either G2 tail.
        ''' </summary>
        Private Const LenRecordsSealDataVu As Integer = 5

        Private m_CalibrationPurpose As Byte '1
        Public ReadOnly Property CalibrationPurpose() As Byte
            Get
                Return m_CalibrationPurpose
            End Get
        End Property
        ''' <summary>
        ''' Purposes 0 to 4 each map to their own resource string; any other byte falls back to the
        ''' text for 0, so a purpose of 9 shows the same text as 0.
        ''' </summary>
        Public ReadOnly Property CalibrationPurposeDescription() As String
            Get
                Select Case m_CalibrationPurpose
                    Case 0
                        Return My.Resources.DigitalTacho.CalibrationPurpose_0
                    Case 1
                        Return My.Resources.DigitalTacho.CalibrationPurpose_1
                    Case 2
                        Return My.Resources.DigitalTacho.CalibrationPurpose_2
                    Case 3
                        Return My.Resources.DigitalTacho.CalibrationPurpose_3
                    Case 4
                        Return My.Resources.DigitalTacho.CalibrationPurpose_4
                    Case Else
                        Return My.Resources.DigitalTacho.CalibrationPurpose_0
                End Select
            End Get
        End Property
        Private m_workshopName As String = String.Empty '36
        Public ReadOnly Property workshopName() As String
            Get
                Return m_workshopName
            End Get
        End Property
        Private m_workshopAddress As String = String.Empty '36
        Public ReadOnly Property workshopAddress() As String
            Get
                Return m_workshopAddress
            End Get
        End Property

        Private m_workshopFullCardnumber As New FullCardNumber '18
        Public ReadOnly Property workshopFullCardnumber() As FullCardNumber
            Get
                Return m_workshopFullCardnumber
            End Get
        End Property

        Private m_workshopExpiryDate As Date = Constants.DateNull  '4
        Public ReadOnly Property workshopExpiryDate() As Date
            Get
                Return m_workshopExpiryDate
            End Get
        End Property
        Private m_VehicleIdentificationNumber As String = String.Empty    '17
        Public ReadOnly Property VehicleIdentificationNumber() As String
            Get
                Return m_VehicleIdentificationNumber
            End Get
        End Property
        Private m_VehicleRegistration As New VehicleRegistrationIdentification     '15
        Public ReadOnly Property VehicleRegistration() As VehicleRegistrationIdentification
            Get
                Return m_VehicleRegistration
            End Get
        End Property
        Private m_VehicleCharacteristicConstant As Long = 0     '2
        Public ReadOnly Property VehicleCharacteristicConstant() As Long
            Get
                Return m_VehicleCharacteristicConstant
            End Get
        End Property
        Private m_ConstantOfRecordingEquipment As Long = 0     '2
        Public ReadOnly Property ConstantOfRecordingEquipment() As Long
            Get
                Return m_ConstantOfRecordingEquipment
            End Get
        End Property
        Private m_Tyrecircumference As Long = 0     '2  Convertir a cm_Tyre Circumference
        Public ReadOnly Property Tyrecircumference() As Long
            Get
                Return m_Tyrecircumference
            End Get
        End Property
        Private m_TyreSize As String = String.Empty     '15
        Public ReadOnly Property TyreSize() As String
            Get
                Return m_TyreSize
            End Get
        End Property
        Private m_authorisedSpeed As Byte = 0    '1
        Public ReadOnly Property authorisedSpeed() As Byte
            Get
                Return m_authorisedSpeed
            End Get
        End Property
        Private m_oldKmsValue As Long = 0   '3
        Public ReadOnly Property oldKmsValue() As Long
            Get
                Return m_oldKmsValue
            End Get
        End Property
        Private m_newKmsValue As Long = 0 '3
        Public ReadOnly Property newKmsValue() As Long
            Get
                Return m_newKmsValue
            End Get
        End Property
        Private m_oldTimeValue As Date = Constants.DateNull  '4
        Public ReadOnly Property oldTimeValue() As Date
            Get
                Return m_oldTimeValue
            End Get
        End Property
        Private m_newTimeValue As Date = Constants.DateNull '4
        Public ReadOnly Property newTimeValue() As Date
            Get
                Return m_newTimeValue
            End Get
        End Property
        Private m_nextCalibrationDate As Date = Constants.DateNull  '4
        Public ReadOnly Property nextCalibrationDate() As Date
            Get
                Return m_nextCalibrationDate
            End Get
        End Property
        ''' <summary>
        ''' Filled only by DoReadG2 for inputs of 222 or 252 bytes; seals are added without clearing
        ''' the list first.
        ''' </summary>
        Private m_SealDataVu As New System.Collections.Generic.List(Of SealRecord) '5* 11=55
        Public ReadOnly Property SealDataVu() As System.Collections.Generic.List(Of SealRecord)
            Get
                Return m_SealDataVu
            End Get
        End Property
        ''' <summary>
        ''' This serial number, the two below it, the load type, the country and the country
        ''' timestamp are read only from 252-byte G2 input; otherwise they keep their defaults.
        ''' </summary>
        Private m_SensorSerialNumber As New ExtendedSerialNumber
        Public ReadOnly Property SensorSerialNumber() As ExtendedSerialNumber
            Get
                Return m_SensorSerialNumber
            End Get
        End Property
        Private m_SensorGNSSSerialNumber As New ExtendedSerialNumber
        Public ReadOnly Property SensorGNSSSerialNumber() As ExtendedSerialNumber
            Get
                Return m_SensorGNSSSerialNumber
            End Get
        End Property
        Private m_RemoteCommunicationModuleSerialNumber As New ExtendedSerialNumber
        Public ReadOnly Property RemoteCommunicationModuleSerialNumber() As ExtendedSerialNumber
            Get
                Return m_RemoteCommunicationModuleSerialNumber
            End Get
        End Property
        Private m_ByDefaultLoadType As eLoadType = eLoadType.Carga_indefinida   '1
        Public ReadOnly Property ByDefaultLoadType() As eLoadType
            Get
                Return m_ByDefaultLoadType
            End Get
        End Property
        Private m_CalibrationCountry As New Country '1
        Public ReadOnly Property CalibrationCountry() As Country
            Get
                Return m_CalibrationCountry
            End Get
        End Property
        Private m_CalibrationCountryTimestamp As Date = Constants.DateNull '4
        Public ReadOnly Property CalibrationCountryTimestamp() As Date
            Get
                Return m_CalibrationCountryTimestamp
            End Get
        End Property

        ''' <summary>
        ''' Same ordering as CompareTo, ascending by old time value, in a shape usable as a
        ''' Comparison delegate.
        ''' </summary>
        Public Shared Function CompareDate(x As vuCalibrationRecord, y As vuCalibrationRecord) As Integer
            Return DateTime.Compare(x.oldTimeValue, y.oldTimeValue)
        End Function
        Friend Sub New()

        End Sub

        ''' <summary>
        ''' Requires exactly LenRecord bytes and throws otherwise, so a G1 stream must be cut into
        ''' 167-byte pieces before each call.
        ''' </summary>
        Friend Sub DoReadG1(vDatos() As Byte)

            If vDatos.Length <> LenRecord Then
                Throw New Exception("'vuCalibrationRecord':  " & My.Resources.Errors.TamañoIncorrecto)
            End If

            m_CalibrationPurpose = vDatos(0)
            ' Name (1..36) and address (37..72) are decoded as ISO 8859 text, while the VIN and
            ' tyre size use BytesToString.
            m_workshopName = BytesConvert.BytesToStringISO8859(vDatos, 1, 36)
            m_workshopAddress = BytesConvert.BytesToStringISO8859(vDatos, 37, 36)
            m_workshopFullCardnumber.DoRead18(BytesConvert.BytesToBytes(vDatos, 73, 18))
            m_workshopExpiryDate = BytesConvert.BytesToTimeReal(vDatos, 91)

            m_VehicleIdentificationNumber = BytesConvert.BytesToString(vDatos, 95, 17)
            m_VehicleRegistration.DoRead15(BytesConvert.BytesToBytes(vDatos, 112, 15))
            m_VehicleCharacteristicConstant = BytesConvert.BytesToUInt16(vDatos, 127)
            m_ConstantOfRecordingEquipment = BytesConvert.BytesToUInt16(vDatos, 129)
            ' The raw value is divided by 8, and CLng rounds to the nearest whole number with ties
            ' to even: 26000 gives 3250, 26004 (3250.5) gives 3250, and 26012 (3251.5) gives 3252.
            m_Tyrecircumference = CLng(BytesConvert.BytesToUInt16(vDatos, 131) / 8)
            m_TyreSize = BytesConvert.BytesToString(vDatos, 133, 15)
            m_authorisedSpeed = vDatos(148)
            ' Odometer values are 3-byte unsigned integers at 149..151 and 152..154; the three
            ' 4-byte times that follow end exactly at 167.
            m_oldKmsValue = BytesConvert.BytesToUint24(vDatos, 149)
            m_newKmsValue = BytesConvert.BytesToUint24(vDatos, 152)

            m_oldTimeValue = BytesConvert.BytesToTimeReal(vDatos, 155)
            m_newTimeValue = BytesConvert.BytesToTimeReal(vDatos, 159)
            m_nextCalibrationDate = BytesConvert.BytesToTimeReal(vDatos, 163)

        End Sub
        ''' <summary>
        ''' Makes no length check up front: the first 167 bytes are read exactly as in DoReadG1, and
        ''' the total length then chooses the tail.
        ''' </summary>
        Friend Sub DoReadG2(vDatos() As Byte)

            m_CalibrationPurpose = vDatos(0)
            m_workshopName = BytesConvert.BytesToStringISO8859(vDatos, 1, 36)
            m_workshopAddress = BytesConvert.BytesToStringISO8859(vDatos, 37, 36)
            m_workshopFullCardnumber.DoRead18(BytesConvert.BytesToBytes(vDatos, 73, 18))
            m_workshopExpiryDate = BytesConvert.BytesToTimeReal(vDatos, 91)
            m_VehicleIdentificationNumber = BytesConvert.BytesToString(vDatos, 95, 17)
            m_VehicleRegistration.DoRead15(BytesConvert.BytesToBytes(vDatos, 112, 15))
            m_VehicleCharacteristicConstant = BytesConvert.BytesToUInt16(vDatos, 127)
            m_ConstantOfRecordingEquipment = BytesConvert.BytesToUInt16(vDatos, 129)
            m_Tyrecircumference = CLng(BytesConvert.BytesToUInt16(vDatos, 131) / 8)
            m_TyreSize = BytesConvert.BytesToString(vDatos, 133, 15)
            m_authorisedSpeed = vDatos(148)
            m_oldKmsValue = BytesConvert.BytesToUint24(vDatos, 149)
            m_newKmsValue = BytesConvert.BytesToUint24(vDatos, 152)
            m_oldTimeValue = BytesConvert.BytesToTimeReal(vDatos, 155)
            m_newTimeValue = BytesConvert.BytesToTimeReal(vDatos, 159)
            m_nextCalibrationDate = BytesConvert.BytesToTimeReal(vDatos, 163)

            ' Running offset into the tail, starting where the base layout ends.
            Dim vLenRecord As Integer = LenRecord

            If vDatos.Length = 222 Then
                'Record anterior a la versión a 1.110
                For vCount As Integer = 0 To LenRecordsSealDataVu - 1
                    Dim oSealRecord As New SealRecord
                    ' Seal i starts at 167 + 11*i, so the five seals fill 167..221, exactly the
                    ' 222 bytes of this layout.
                    oSealRecord.DoRead(BytesConvert.BytesToBytes(vDatos, vLenRecord + vCount * 11, 11))
                    m_SealDataVu.Add(oSealRecord)
                Next

            Else

                ' If any step in this block throws, the exception is caught and ignored, and the
                ' fields not yet reached keep their defaults.
                Try
                    ' 167 + 24 + 55 + 6 = 252 bytes; an input whose length is neither 222 nor 252
                    ' gets no tail, and its seal list stays empty.
                    If vDatos.Length = (vLenRecord + 24 + 55 + 6) Then
                        'version 1.110
                        m_SensorSerialNumber.DoRead(BytesConvert.BytesToBytes(vDatos, vLenRecord, 8))
                        vLenRecord += 8
                        m_SensorGNSSSerialNumber.DoRead(BytesConvert.BytesToBytes(vDatos, vLenRecord, 8))
                        vLenRecord += 8
                        m_RemoteCommunicationModuleSerialNumber.DoRead(BytesConvert.BytesToBytes(vDatos, vLenRecord, 8))
                        vLenRecord += 8

                        For vCount As Integer = 0 To LenRecordsSealDataVu - 1
                            Dim oSealRecord As New SealRecord
                            ' Here the seals start at 191, so the five cover 191..245 and the
                            ' offset afterwards becomes 246.
                            oSealRecord.DoRead(BytesConvert.BytesToBytes(vDatos, vLenRecord + vCount * 11, 11))
                            m_SealDataVu.Add(oSealRecord)
                        Next
                        vLenRecord += LenRecordsSealDataVu * 11
                        'Byte más
                        m_ByDefaultLoadType = CType(vDatos(vLenRecord), eLoadType)
                        vLenRecord += 1
                        'Country
                        m_CalibrationCountry = Common.GetCountryFromNumericCode(vDatos(vLenRecord))
                        vLenRecord += 1
                        m_CalibrationCountryTimestamp = BytesConvert.BytesToTimeReal(vDatos, vLenRecord)

                    End If

                Catch ex As Exception

                End Try

            End If

        End Sub


        ''' <summary>
        ''' Ascending by old time value; two records with the same time compare as equal.
        ''' </summary>
        Public Function CompareTo(other As vuCalibrationRecord) As Integer Implements IComparable(Of vuCalibrationRecord).CompareTo
            Return Me.oldTimeValue.CompareTo(other.oldTimeValue)
        End Function
    End Class


    Public Class vuCalibrationRecordCollection
        Inherits BaseCollection(Of vuCalibrationRecord)

        Public Sub New()
            MyBase.New(FileVU.eRecordType.CalibrationRecordG2)
        End Sub

        ''' <summary>
        ''' Always uses DoReadG2, so 222- and 252-byte items get their tails; G1 calibrations are
        ''' instead read by vuTechnicalData directly through DoReadG1.
        ''' </summary>
        Friend Overrides Function DoReadItem(_Bytes() As Byte) As vuCalibrationRecord
            Dim oVuCalibrationRecord As New vuCalibrationRecord


            oVuCalibrationRecord.DoReadG2(_Bytes)

            Return oVuCalibrationRecord

        End Function


    End Class

End Namespace
