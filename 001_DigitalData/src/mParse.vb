''' <summary>
''' Parses external values: a reason code through the MotivoAviso factory, and
''' year.month.day.hour.minute text into a Date with seconds set to zero; fewer than five fields
''' throws.
''' </summary>
Public Module mParse

    Public Function CMotivo(ByVal _externalCode As String) As Dominio.MotivoAviso
        Return Dominio.MotivoAviso.Factory.CreateFromCode(_externalCode)
    End Function

    Public Function CDatetime(ByVal _yyyydotMMdotdddotHHdotmm As String) As Date
        Dim fields() As String
        fields = _yyyydotMMdotdddotHHdotmm.Split(CChar("."))
        Return New Date(CInt(fields(0)), CInt(fields(1)), CInt(fields(2)), CInt(fields(3)), CInt(fields(4)), 0)
    End Function

End Module
