' Parses the 19-byte current-usage record: a 4-byte session open time followed by the 15-byte
' registration of the vehicle where the session was opened. Any other length throws, and no
' obsolete-time check is made, so the time is kept as decoded.
Imports Ixtavex.Common
Namespace FileTGD.Dictionary
Public Class CurrentUsage
    Friend Const LenRecord As Integer = 19 'byte 
    Private m_SessionOpenTime As DateTime = Constants.DateNull
    ''' <summary>
    ''' Created with the instance, so SessionOpenVehicle is not Nothing even before DoRead runs.
    ''' </summary>
    Private m_SessionOpenVehicle As New VehicleRegistrationIdentification

    Public ReadOnly Property SessionOpenTime As DateTime
        Get
            Return m_SessionOpenTime
        End Get
    End Property
    Public ReadOnly Property SessionOpenVehicle As VehicleRegistrationIdentification
        Get
            Return m_SessionOpenVehicle
        End Get
    End Property

#Region "funciones privadas"
    Friend Sub New()

    End Sub
    Friend Shared Function DoRead(ByVal vDatos As Byte()) As CurrentUsage
        If vDatos.Length <> LenRecord Then Throw New Exception("'CurrentUsage' " & My.Resources.Errors.TamañoIncorrecto)

        Dim tDatos As New CurrentUsage()
        tDatos.m_SessionOpenTime = BytesConvert.BytesToTimeReal(vDatos, 0)
        tDatos.m_SessionOpenVehicle.DoRead15(BytesConvert.BytesToBytes(vDatos, 4, 15))


        Return tDatos
    End Function

#End Region

End Class
End Namespace
