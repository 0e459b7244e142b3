' Parses one 46-byte control activity record. DoRead always returns an instance, but it fills the
' fields only when the type byte is non-zero and the time is not obsolete. Otherwise the object
' keeps its defaults: type 0, Constants.DateNull times, and empty card number and vehicle. Callers
' can therefore test Type or ControlTime to detect an unused slot.
Imports Ixtavex.Common
Namespace FileTGD.Dictionary
Public Class ControlActivity
    ''' <summary>
    ''' Layout: type 0, time 1, card type 5, card number 6 to 22, vehicle 23 to 37, download begin
    ''' 38, download end 42.
    ''' </summary>
    Friend Const LenRecord As Integer = 46 'byte
    Private m_Type As Byte = 0
    Private m_ControlTime As DateTime = Constants.DateNull
    Private m_CardType As Byte = 0
    Private m_CardNumber As New CardNumber
    Private m_VehicleRegistration As New VehicleRegistrationIdentification
    Private m_DownloadBegin As DateTime = Constants.DateNull
    Private m_DownloadEnd As DateTime = Constants.DateNull

    Public Overrides Function ToString() As String
        Dim texto As String = String.Format("Type:{0},Time:{1},CardType:{2},CardNumber:{3},VehicleReg:{4},Download:{5}->{6}",
            Type, m_ControlTime, m_CardType, m_CardNumber.ToString, m_VehicleRegistration.ToString, m_DownloadBegin, m_DownloadEnd)
        Return texto
    End Function

    Friend Sub New()
    End Sub

    Public ReadOnly Property Type As Byte
        Get
            Return m_Type
        End Get
    End Property
    Public ReadOnly Property ControlTime As DateTime
        Get
            Return m_ControlTime
        End Get
    End Property
    Public ReadOnly Property CardType As Byte
        Get
            Return m_CardType
        End Get
    End Property
    Public ReadOnly Property CardNumber As CardNumber
        Get
            Return m_CardNumber
        End Get
    End Property
    Public ReadOnly Property VehicleRegistration As VehicleRegistrationIdentification
        Get
            Return m_VehicleRegistration
        End Get
    End Property
    Public ReadOnly Property DownloadBegin As DateTime
        Get
            Return m_DownloadBegin
        End Get
    End Property
    Public ReadOnly Property DownloadEnd As DateTime
        Get
            Return m_DownloadEnd
        End Get
    End Property

#Region "funciones privadas"
    Friend Shared Function DoRead(ByVal vDatos As Byte()) As ControlActivity
        If vDatos.Length <> LenRecord Then Throw New Exception("'ControlActivityData' " & My.Resources.Errors.TamañoIncorrecto)


        Dim oData As New ControlActivity
        Dim Time As DateTime
        Dim Type As Byte
        Dim bf As New BytesFunction(vDatos)
        Type = bf.GetByte(0)
        Time = bf.GetTimeReal(1)
        ' Both conditions must hold; a zero type or an obsolete time alone leaves the whole record
        ' blank.
        If Type <> 0 And Not Constants.IsObsoleteDate(Time) Then
            oData.m_Type = Type
            oData.m_ControlTime = Time
            oData.m_CardType = bf.GetByte(5)
            ' The card type byte is cast to eEquipmentType and passed to the 17-byte card number
            ' parser, so the card number is read according to that type.
            oData.m_CardNumber.DoRead17(CType(oData.m_CardType, eEquipmentType), bf.GetBytes(6, 17))
            oData.m_VehicleRegistration.DoRead15(bf.GetBytes(23, 15))
            oData.m_DownloadBegin = bf.GetTimeReal(38)
            oData.m_DownloadEnd = bf.GetTimeReal(42)
        End If

        Return oData
    End Function

#End Region


End Class
End Namespace
