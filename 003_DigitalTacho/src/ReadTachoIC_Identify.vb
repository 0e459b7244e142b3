' Holds the identification read from a tachograph device or card: equipment type, driver names,
' card number and last download date. Other code in the assembly fills the Friend fields after the
' Friend constructor sets their defaults. The public properties only read those fields.
#Region "Informacion (Identificacion) del Tacho"

Public Class ReadTachoIC_Identify
    Friend m_EquipmentType As FileTGD.Dictionary.eEquipmentType 'TachoIC_EquipmentType
    Friend m_Name As String
    Friend m_DriverFirstNames As String
    Friend m_DriverSurname As String
    Friend m_CardNumber As FileTGD.Dictionary.CardNumber
    Friend m_LastDownload As Date

    ''' <summary>
    ''' Returns the card number text, or an empty string while no card number has been set.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim _value As String
        Dim _equipmentName As String = String.Empty
        _equipmentName = FileTGD.Common.GetEquipmentName(Ixtavex.Common.Idioma.eLanguage.Spanish, m_EquipmentType)
        _value = String.Empty
        If m_CardNumber IsNot Nothing Then
            _value = m_CardNumber.ToString
        End If
        Return _value
    End Function

    Friend Sub New()
        m_EquipmentType = FileTGD.Dictionary.eEquipmentType.Undefined
        m_Name = String.Empty
        m_DriverFirstNames = String.Empty
        m_DriverSurname = String.Empty
        m_CardNumber = Nothing
        ' Constants.DateNull marks that no download date has been read yet.
        m_LastDownload = Constants.DateNull
        ' This second assignment wins, so a new instance reports Reserved rather than Undefined.
        m_EquipmentType = FileTGD.Dictionary.eEquipmentType.Reserved
        m_CardNumber = Nothing
    End Sub

    ''' <summary>
    ''' Tipo de equipo. Tarjeta del conductor, tacógrafo m2.
    ''' </summary>
    Public ReadOnly Property EquipmentType() As FileTGD.Dictionary.eEquipmentType
        Get
            Return m_EquipmentType
        End Get
    End Property

    ''' <summary>
    ''' Nombre del conductor
    ''' </summary>
    Public ReadOnly Property DriverFirstNames() As String
        Get
            Return m_DriverFirstNames
        End Get
    End Property

    ''' <summary>
    ''' Apellidos del conductor
    ''' </summary>
    Public ReadOnly Property DriverSurname() As String
        Get
            Return m_DriverSurname
        End Get
    End Property

    ''' <summary>
    ''' Nombre del conductor
    ''' </summary>
    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property

    ''' <summary>
    ''' Numero de tarjeta
    ''' </summary>
    Public ReadOnly Property CardNumber() As FileTGD.Dictionary.CardNumber
        Get
            Return m_CardNumber
        End Get
    End Property

    Public ReadOnly Property LastDownload() As Date
        Get
            Return m_LastDownload
        End Get
    End Property


End Class
#End Region
