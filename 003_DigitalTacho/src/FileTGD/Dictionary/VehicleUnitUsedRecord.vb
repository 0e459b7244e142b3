' Decodes one ten-byte entry for a vehicle unit the card was used with. It holds a four-byte time
' at offset 0, the manufacturer code at 4, the device id at 5 and a four-byte software version at
' 6. DoRead rejects entries whose time is obsolete.
Namespace FileTGD.Dictionary
    Public Class VehicleUnitUsedRecord
        Friend Const LenRecord As Integer = 10

        Public Overrides Function ToString() As String
            ' Joins time, manufacturer, device and version with single spaces.
            Dim val As String = m_Time.ToString & " " & m_ManufacturerCode.ToString & " " & m_DeviceID.ToString
            val &= " " & Me.m_vuSoftwareVersion.ToString
            Return val
        End Function

        Friend Sub New()
        End Sub

        Friend Function DoRead(ByVal vDatos As Byte()) As Boolean
            ' A slice of the wrong length throws rather than returning False, so callers must pass
            ' exactly LenRecord bytes.
            If vDatos.Length <> VehicleUnitUsedRecord.LenRecord Then Throw New Exception("'" & "VehicleUnitUsedRecord" & "' " & My.Resources.Errors.TamañoIncorrecto)


            m_Time = BytesConvert.BytesToTimeReal(vDatos, 0)
            ' Returning here leaves manufacturer, device and version at 0, 0 and an empty string,
            ' while m_Time already holds the rejected time.
            If Constants.IsObsoleteDate(m_Time) Then Return False

            Me.m_ManufacturerCode = vDatos(4)
            Me.m_DeviceID = vDatos(5)
            m_vuSoftwareVersion = BytesConvert.BytesToString(vDatos, 6, 4)
            Return True
        End Function

        Public ReadOnly Property DeviceID() As Byte
            Get
                Return Me.m_DeviceID
            End Get
        End Property

        Public ReadOnly Property ManufacturerCode() As Byte
            Get
                Return Me.m_ManufacturerCode
            End Get
        End Property

        Public ReadOnly Property Time() As Date
            Get
                Return Me.m_Time
            End Get
        End Property

        Public ReadOnly Property vuSoftwareVersion As String
            Get
                Return m_vuSoftwareVersion
            End Get
        End Property

#Region "Parámetres"
        Private m_Time As Date = DateNull
        Private m_ManufacturerCode As Byte
        Private m_DeviceID As Byte
        Private m_vuSoftwareVersion As String = String.Empty

#End Region


    End Class
End Namespace
