Imports Ixtavex.Common
Namespace FileTGD.Dictionary

Public Class DrivingLicenseInfo
    ''' <summary>
    ''' Record size that DoRead requires the input array to match exactly; changing a field width in
    ''' DoRead means changing this too.
    ''' </summary>
    Friend Const LenRecord As Integer = 53 'byte
    Private m_IssuingAuthorityName As String = String.Empty
    ''' <summary>
    ''' Starts as an empty Country rather than Nothing, so ToString can read Code2 even on an
    ''' instance that DoRead has not filled.
    ''' </summary>
    Private m_IssuingAuthorityNation As New Country
    Private m_Number As String = String.Empty

    Public Overrides Function ToString() As String
        Dim texto As String = String.Format("Authority: {0}-{1}, Number: {2}", m_IssuingAuthorityNation.Code2, m_IssuingAuthorityName, m_Number)
        Return texto
    End Function

    ''' <summary>
    ''' Friend-only constructor, so code outside the assembly gets instances only through DoRead.
    ''' </summary>
    Friend Sub New()
    End Sub
    Public ReadOnly Property IssuingAuthorityName As String
        Get
            Return m_IssuingAuthorityName
        End Get
    End Property
    Public ReadOnly Property IssuingAuthorityNation As Country
        Get
            Return m_IssuingAuthorityNation
        End Get
    End Property

    Public ReadOnly Property Number As String
        Get
            Return m_Number
        End Get
    End Property


#Region "funciones privadas"
    ''' <summary>
    ''' Exactly 53 bytes: the authority name (36) decoded as ISO 8859, the nation as one numeric
    ''' code byte, and the licence number (16), giving 36 + 1 + 16 = 53.
    ''' </summary>
    Friend Shared Function DoRead(ByVal vDatos As Byte()) As DrivingLicenseInfo
        ' Any other length, including an empty array, throws before any field is read.
        If vDatos.Length <> LenRecord Then Throw New Exception("'DrivingLicenceInfo' " & My.Resources.Errors.TamañoIncorrecto)

        Dim tDatos As New DrivingLicenseInfo()

        tDatos.m_IssuingAuthorityName = BytesConvert.BytesToStringISO8859(vDatos, 0, 36)
        ' The single byte at offset 36 is looked up as a numeric country code.
        tDatos.m_IssuingAuthorityNation = Common.GetCountryFromNumericCode(vDatos(36))
        ' The number occupies offsets 37 to 52, ending on the record's last byte, and uses a
        ' different decoder than the ISO 8859 name.
        tDatos.m_Number = BytesConvert.BytesToString(vDatos, 37, 16)

        Return tDatos
    End Function

#End Region

End Class
End Namespace
