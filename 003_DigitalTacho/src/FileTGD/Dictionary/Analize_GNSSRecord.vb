' Position sample with a header time, a distance in kms, integer longitude and latitude, an
' accuracy byte and the GNSS time. The constructor sets all the fields, and they are exposed
' publicly through read-only properties while remaining Friend fields.
Namespace FileTGD.Dictionary

Public Class Analize_GNSSRecord
    Friend m_DateHead As DateTime
    Friend m_Kms As Integer
    Friend m_Longitude As Integer
    Friend m_Latitude As Integer
    Friend m_Accuracy As Byte
    Friend m_DateGNSS As DateTime

    Public Overrides Function ToString() As String
        Dim ret As String

        ' Both timestamps use the same day/month/two-digit-year pattern, and the coordinates are
        ' printed as the raw integers stored, with Catalan labels.
        ret = String.Format("{0:dd/MM/yy HH:mm:ss}", m_DateHead)
        ret = ret & ", Kms:" & m_Kms.ToString
        ret = ret & ", Longitud:" & m_Longitude.ToString
        ret = ret & ", Latitud:" & m_Latitude.ToString
        ret = ret & ", Precisió:" & m_Accuracy
        ret = ret & ", Data GNSS:" & String.Format("{0:dd/MM/yy HH:mm:ss}", m_DateGNSS)

        Return ret
    End Function

    ''' <summary>
    ''' Takes every value as given, with no range checks and no conversion of the integer
    ''' coordinates; the header time and the GNSS time are kept separately.
    ''' </summary>
    Public Sub New(ByVal _DateHead As Date, ByVal _Kms As Integer, ByVal _Longitude As Integer, ByVal _Latitude As Integer, ByVal _Accuracy As Byte, ByVal _DateGNSS As Date)
        m_Accuracy = _Accuracy
        m_DateGNSS = _DateGNSS
        m_DateHead = _DateHead
        m_Kms = _Kms
        m_Latitude = _Latitude
        m_Longitude = _Longitude
    End Sub

    Public ReadOnly Property DateGNSS() As Date
        Get
            Return m_DateGNSS
        End Get
    End Property
    Public ReadOnly Property Accuracy() As Byte
        Get
            Return m_Accuracy
        End Get
    End Property
    Public ReadOnly Property DateHead() As Date
        Get
            Return m_DateHead
        End Get
    End Property
    Public ReadOnly Property Kms() As Integer
        Get
            Return m_Kms
        End Get
    End Property
    Public ReadOnly Property Latitude() As Integer
        Get
            Return m_Latitude
        End Get
    End Property
    Public ReadOnly Property Longitude() As Integer
        Get
            Return m_Longitude
        End Get
    End Property

End Class
End Namespace
