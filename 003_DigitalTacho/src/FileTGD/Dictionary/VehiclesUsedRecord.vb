' Decodes one vehicles-used record: three-byte begin and end odometers at 0 and 3, begin and end
' times at 6 and 10, a 15-byte registration at 14 and a two-byte counter at 29. G2 adds a 17-byte
' identification number at 31. DoRead rejects a record with no distance, an impossible distance,
' an invalid period or no registration nation. It also moves an end just after midnight back to
' the previous day. The class can also build synthetic test records and forced whole-day records.
Namespace FileTGD.Dictionary
    Public Class VehiclesUsedRecord
        Friend Const LenRecordG1 As Integer = 31
        Friend Const LenRecordG2 As Integer = 48

        Public Overrides Function ToString() As String

            Dim val As String = m_BeginTime.ToString & " " & Me.m_BeginKm & "km ->"
            val &= " " & m_EndTime.ToString & " " & Me.m_EndKm & "km"
            val &= " " & m_VehicleRegistration.ToString

            val &= " pc:" & m_DataBlockCounter.ToString


            val &= " ident:" & m_VehicleIdentificationNumber

            Return val
        End Function

#Region "Génération d'activités de test"
        ''' <summary>
        ''' Fills a record from the ByRef values, then advances them so the next call continues the
        ''' chain. An end of 5000 km becomes the next begin, with an end of 6000. The next period
        ''' starts at this end time and lasts 9 hours, and the counter rises by 1.
        ''' </summary>
        Public Shared Function GetTestActivityData(ByRef _beginKm As Integer, ByRef _endKm As Integer, ByRef _beginTime As Date, ByRef _endTime As Date, ByRef _dataBlockCounter As Integer, ByVal _vehicleIdentificationNumber As String, ByVal _vehicleRegistration As VehicleRegistrationIdentification) As VehiclesUsedRecord
            Dim nt As New VehiclesUsedRecord

            nt.m_BeginKm = _beginKm
            nt.m_EndKm = _endKm
            nt.m_BeginTime = _beginTime
            nt.m_EndTime = _endTime
            nt.m_DataBlockCounter = _dataBlockCounter
            nt.m_VehicleIdentificationNumber = _vehicleIdentificationNumber
            nt.m_VehicleRegistration = _vehicleRegistration

            _beginKm = _endKm
            _endKm += 1000
            _beginTime = _endTime
            _endTime = _endTime.AddHours(9)
            _dataBlockCounter += 1

            Return nt
        End Function
#End Region

        Friend Sub New()
        End Sub

        ''' <summary>
        ''' Builds a record covering one whole day with zero distance. For a _Data at midnight, the
        ''' end is 23:59:59 on the same day. The block counter stays at 0.
        ''' </summary>
        Friend Sub ForçaData(ByVal _Data As Date, ByVal _Kms As Integer, ByVal _vehicleIdentificationNumber As String, ByVal _vehicleRegistration As VehicleRegistrationIdentification)
            Me.m_BeginKm = _Kms
            Me.m_EndKm = _Kms
            Me.m_BeginTime = _Data
            Me.m_EndTime = _Data.AddDays(1).AddSeconds(-1)
            Me.m_VehicleIdentificationNumber = _vehicleIdentificationNumber
            Me.m_VehicleRegistration = _vehicleRegistration
        End Sub

        Friend Function DoRead(ByVal vDatos As Byte(), ByVal _LenRecord As Integer, ByVal _Generation As eGenerationTacho) As Boolean
            If vDatos.Length <> _LenRecord Then Throw New Exception("'" & "VehiclesUsedRecord" & "' " & My.Resources.Errors.TamañoIncorrecto)


            Me.m_BeginKm = BytesConvert.BytesToUint24(vDatos, 0)
            Me.m_EndKm = BytesConvert.BytesToUint24(vDatos, 3)


            ' The three-byte values cannot be negative, so this rejects only a record where both
            ' odometers are 0.
            If Me.m_BeginKm <= 0 AndAlso Me.m_EndKm <= 0 Then
                Return False
            Else
                ' An end of 0 is accepted with any begin. Otherwise the end may not be below the
                ' begin, and while the end is under KilometratgeSensIncident, a trip longer than
                ' 10000 km is rejected.
                If Me.m_EndKm <> 0 Then

                    If (Me.m_EndKm < m_BeginKm) Then Return False
                    If Me.m_EndKm < Constants.KilometratgeSensIncident AndAlso (Me.m_EndKm - m_BeginKm) > 10000 Then Return False

                End If

            End If

            Me.m_BeginTime = BytesConvert.BytesToTimeReal(vDatos, 6)
            Me.m_EndTime = BytesConvert.BytesToTimeReal(vDatos, 10)

            If Not IsPeriodeValid(Me.m_BeginTime, Me.m_EndTime) Then Return False

            Dim nDiffSegun As TimeSpan
            ' An end within two minutes after midnight on a later day, in a period shorter than
            ' 1437 minutes, moves to 23:59:59 of the day before. So 08:00 to 00:01 the next day
            ' (961 minutes) becomes 08:00 to 23:59:59, while 00:02 to 00:01 the next day (1439
            ' minutes) is kept.
            If m_BeginTime.Date <> m_EndTime.Date AndAlso Not IsObsoleteDate(Me.m_EndTime) Then
                nDiffSegun = m_EndTime - m_EndTime.Date
                If nDiffSegun.TotalMinutes < 2 Then
                    If (m_EndTime - m_BeginTime).TotalMinutes < (24 * 60 - 3) Then
                        'Si no superaria las 24 h siginifaca que deberia haber terminado ese mismo dia a la media noche

                        Me.m_EndTime = m_EndTime.Date.AddSeconds(-1)
                    End If
                End If
            End If

            m_VehicleRegistration.DoRead15(BytesConvert.BytesToBytes(vDatos, 14, 15))
            ' Fields parsed before this check keep their values even when the record is rejected.
            If m_VehicleRegistration.Nation Is Nothing Then Return False

            m_DataBlockCounter = BytesConvert.BytesToUInt16(vDatos, 29)


            If _Generation = eGenerationTacho.G2 Then
                ' LenRecordG1 also serves as the offset, because G2 records extend the 31-byte G1
                ' layout by 17 bytes.
                Me.m_VehicleIdentificationNumber = BytesConvert.BytesToString(vDatos, LenRecordG1, 17)
            End If
            Return True
        End Function

        Public ReadOnly Property BeginKm() As Integer
            Get
                Return Me.m_BeginKm
            End Get
        End Property

        Public ReadOnly Property BeginTime() As Date
            Get
                Return Me.m_BeginTime
            End Get
        End Property

        Public ReadOnly Property EndKm() As Integer
            Get
                Return Me.m_EndKm
            End Get
        End Property

        Public ReadOnly Property EndTime() As Date
            Get
                Return Me.m_EndTime
            End Get
        End Property

        Public ReadOnly Property VehicleRegistration() As VehicleRegistrationIdentification
            Get
                Return Me.m_VehicleRegistration
            End Get
        End Property

        Public ReadOnly Property DataBlockCounter() As Integer
            Get
                Return Me.m_DataBlockCounter
            End Get
        End Property

        Public ReadOnly Property VehicleIdentificationNumber() As String
            Get
                Return m_VehicleIdentificationNumber
            End Get
        End Property

#Region "Parámetres"
        Private m_BeginKm As Integer = 0
        Private m_EndKm As Integer = 0
        Private m_BeginTime As Date = DateNull
        Private m_EndTime As Date = DateNull
        Private m_VehicleRegistration As New VehicleRegistrationIdentification
        Private m_DataBlockCounter As Integer = 0
        Private m_VehicleIdentificationNumber As String = String.Empty
#End Region

    End Class
End Namespace
