' Holds a vehicle unit's technical data: identification, paired sensor and calibrations, plus
' several extra record collections for G2. DoReadAdd dispatches on the tachograph generation to a
' reader that consumes the data from a BlockReaderStream in a fixed order, so each part must be
' read before the next. In the G1 path, the identification and sensor objects are replaced on
' every call, while calibrations are appended to the existing collection.
Option Strict On

Namespace FileTGD.Dictionary
    Public Class vuTechnicalData
        Private m_vuIdentification As New vuIdentification
        Private m_vuSensorPaired As New vuSensorPaired
        Private m_vuCalibrations As New vuCalibrationRecordCollection

        ''' <summary>
        ''' Full G2 lists read from the stream; the single-object properties expose the item
        ''' FileVU.GetLastItem returns from each.
        ''' </summary>
        Private m_vuIdentificationG2 As New List(Of vuIdentification)
        Private m_vuSensorPairedG2 As New List(Of vuSensorPaired)

        Private m_SensorExternalGNSSCoupledRecordCollection As New SensorExternalGNSSCoupledRecordCollection
        Private m_vuCardCollection As New VuCardCollection
        Private m_vuITSConsentCollection As New VuITSConsentCollection
        Private m_vuPowerSupplyInterruptionCollection As New VuPowerSupplyInterruptionCollection

        ''' <summary>
        ''' Takes the authorised speed of the last calibration in the collection; if that lookup
        ''' throws for any reason, such as an empty collection, the property returns 90.
        ''' </summary>
        Public ReadOnly Property AuthorisedSpeed() As Byte
            Get
                Try
                    Return m_vuCalibrations.Item(m_vuCalibrations.Count - 1).authorisedSpeed
                Catch ex As Exception
                End Try
                Return 90  ' Legislacion Valor por seguridad
            End Get
        End Property


        Public ReadOnly Property vuIdentification() As vuIdentification
            Get
                Return m_vuIdentification
            End Get
        End Property
        Public ReadOnly Property vuSensorPaired() As vuSensorPaired
            Get
                Return m_vuSensorPaired
            End Get
        End Property
        Public ReadOnly Property vuCalibrations() As vuCalibrationRecordCollection
            Get
                Return m_vuCalibrations
            End Get
        End Property

        Public ReadOnly Property vuCardCollection As VuCardCollection
            Get
                Return m_vuCardCollection
            End Get
        End Property

        Public ReadOnly Property vuITSConsentCollection As VuITSConsentCollection
            Get
                Return m_vuITSConsentCollection
            End Get
        End Property

        Public ReadOnly Property vuPowerSupplyInterruptionCollection As VuPowerSupplyInterruptionCollection
            Get
                Return m_vuPowerSupplyInterruptionCollection
            End Get
        End Property

        Public ReadOnly Property SensorExternalGNSSCoupledRecordCollection As SensorExternalGNSSCoupledRecordCollection
            Get
                Return m_SensorExternalGNSSCoupledRecordCollection
            End Get
        End Property

        Friend Sub New()

        End Sub

        ''' <summary>
        ''' Stream layout: 116 bytes of identification, 20 of paired sensor, one count byte, then
        ''' that many 167-byte records. A count of 3 consumes 116 + 20 + 1 + 501 = 638 bytes.
        ''' Returns True once all reads complete.
        ''' </summary>
        Private Function DoReadAddG1(oReader As BlockReaderStream) As Boolean
            m_vuIdentification = New vuIdentification
            m_vuSensorPaired = New vuSensorPaired
            Dim vuCalibrationsLen As Byte

            m_vuIdentification.DoRead(oReader.ReadBytes(116), eGenerationTacho.G1)
            m_vuSensorPaired.DoRead(oReader.ReadBytes(20), eGenerationTacho.G1)

            'Init Records SensorPairedRecord
            vuCalibrationsLen = oReader.ReadByte

            ' The count is a Byte, so there are at most 255 records; with 0 the loop body never
            ' runs.
            For vCount As Integer = 0 To vuCalibrationsLen - 1
                Dim oCalibractionRecord As New vuCalibrationRecord
                oCalibractionRecord.DoReadG1(oReader.ReadBytes(vuCalibrationRecord.LenRecord))
                m_vuCalibrations.Add(oCalibractionRecord)
            Next

            Return True

        End Function

        Private Function DoReadAddG2(oReader As BlockReaderStream) As Boolean

            ' Each DoReadG2 call consumes its own block from the stream, so this order must match
            ' the block order of the data.
            m_vuIdentificationG2 = DigitalTacho.FileTGD.Dictionary.vuIdentification.DoReadG2(oReader)
            m_vuIdentification = FileVU.GetLastItem(Of vuIdentification)(m_vuIdentificationG2)


            m_vuSensorPairedG2 = DigitalTacho.FileTGD.Dictionary.vuSensorPaired.DoReadG2(oReader)
            m_vuSensorPaired = FileVU.GetLastItem(Of vuSensorPaired)(m_vuSensorPairedG2)

            m_SensorExternalGNSSCoupledRecordCollection.DoReadG2(oReader)
            m_vuCalibrations.DoReadG2(oReader)
            m_vuCardCollection.DoReadG2(oReader)
            m_vuITSConsentCollection.DoReadG2(oReader)
            m_vuPowerSupplyInterruptionCollection.DoReadG2(oReader)

            Return True


        End Function

        ''' <summary>
        ''' G2 and G2V2 share one reader; any other generation, such as UNDEFINED, returns False
        ''' without reading from the stream.
        ''' </summary>
        Friend Function DoReadAdd(ByVal oReader As BlockReaderStream, ByVal _Generation As eGenerationTacho) As Boolean

            Select Case _Generation
                Case eGenerationTacho.G1
                    Return DoReadAddG1(oReader)
                Case eGenerationTacho.G2, eGenerationTacho.G2V2

                    Return DoReadAddG2(oReader)

            End Select

            Return False

        End Function

    End Class

End Namespace
