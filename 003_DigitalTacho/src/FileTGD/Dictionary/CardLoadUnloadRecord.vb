' Parses one 20-byte load/unload record in this order: a 4-byte time, an operation-type byte, an
' authenticated G2V2 GNSS place record and a 3-byte odometer value, with nPos moving past each
' field. DoRead returns False and stops early for obsolete times or bad operation types, which
' leaves the later fields unset.
Imports Ixtavex.Common
Namespace FileTGD.Dictionary

Public Class CardLoadUnloadRecord
    Friend Const LenRecord As Integer = 20 'byte
    Private m_Time As DateTime = Constants.DateNull
	Private m_OperationType As eOperationType = eOperationType.UNDEFINED
	Private m_GNSSPlaceRecord As GNSSPlaceRecord
	Private m_vehicleOdometerValue As UInteger


    Public Overrides Function ToString() As String
        Dim texto As String = m_Time.ToString()
        Return texto
    End Function

#Region "funciones privadas"
	
    Friend Sub New()
    End Sub

	Friend Function DoRead(ByVal vDatos As Byte()) As Boolean
        If vDatos.Length <> LenRecord Then Throw New Exception("'CardLoadUnloadRecord' " & My.Resources.Errors.TamañoIncorrecto)

		Dim nPos As Integer = 0
        m_Time = BytesConvert.BytesToTimeReal(vDatos, nPos)
		nPos += 4
        If Constants.IsObsoleteDate(m_Time) Then Return False

		Dim opeType As Byte = vDatos(nPos)
		' Only operation types 1, 2 and 3 pass; 0 and anything above 3 mark the record unusable.
		If opeType > 3 Then Return False
		If opeType = 0 Then Return False
		m_OperationType = CType(opeType, eOperationType)
		nPos += 1

        m_GNSSPlaceRecord = New GNSSPlaceRecord()
        ' The GNSS field length comes from GNSSPlaceRecord for G2V2 with authentication, so the
        ' odometer offset follows from that length rather than from a fixed constant.
        Dim nLenGnssRecord As Integer = GNSSPlaceRecord.GetLenRecordByAuth(eGenerationTacho.G2V2, True)
        m_GNSSPlaceRecord.DoReadAuth(BytesConvert.BytesToBytes(vDatos, nPos, nLenGnssRecord), eGenerationTacho.G2V2, True)
		nPos += nLenGnssRecord

		m_vehicleOdometerValue = BytesConvert.BytesToUint24(vDatos, nPos)

        Return True
    End Function

    Public ReadOnly Property Time As DateTime
        Get
            Return m_Time
        End Get
    End Property

    Public ReadOnly Property GNSSPlaceRecord As GNSSPlaceRecord
        Get
            Return m_GNSSPlaceRecord
        End Get
    End Property

    Public ReadOnly Property vehicleOdometerValue() As UInteger

        Get
			Return m_vehicleOdometerValue
        End Get

    End Property
		
    Public ReadOnly Property OperationType As eOperationType
        Get
            Return m_OperationType
        End Get
    End Property
#End Region
End Class
End Namespace
