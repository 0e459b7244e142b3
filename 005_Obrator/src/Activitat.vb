' Holds the display data for one row of an activity listing: a localized description, start and
' end times, the activity kind, a disk id and a duration kept as ready-made text.
' completeActivitats.GetDadesAmpliades fills every field except HoraFi.
Imports DigitalTacho
Imports DigitalTacho.FileTGD.Dictionary
Public Class Activitat

    Private _DescripcioActivitat As String
    Private _HoraInici As DateTime
    Private _HoraFi As DateTime
    Private _IdActivitat As eActivitatInfo
    ''' <summary>
    ''' Defaults to 0 until it is copied from a source activity.
    ''' </summary>
    Private _IdDisk As Integer = 0
    ''' <summary>
    ''' Starts empty, so a row without a computed duration, such as the closing Final row, shows
    ''' blank text instead of Nothing.
    ''' </summary>
    Private _Temps As String = String.Empty

    Public Property DescripcioActivitat() As String
        Get
            Return _DescripcioActivitat
        End Get
        Set(ByVal Value As String)
            _DescripcioActivitat = Value
        End Set
    End Property
    Public Property HoraInici() As DateTime
        Get
            Return _HoraInici
        End Get
        Set(ByVal Value As DateTime)
            _HoraInici = Value
        End Set
    End Property
    Public Property HoraFi() As DateTime
        Get
            Return _HoraFi
        End Get
        Set(ByVal Value As DateTime)
            _HoraFi = Value
        End Set
    End Property
    Public Property IdActivitat() As eActivitatInfo
        Get
            Return _IdActivitat
        End Get
        Set(ByVal Value As eActivitatInfo)
            _IdActivitat = Value
        End Set
    End Property
    Public Property IdDisk() As Integer
        Get
            Return _IdDisk
        End Get
        Set(ByVal Value As Integer)
            _IdDisk = Value
        End Set
    End Property
    ''' <summary>
    '''  Property to store time.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Temps() As String
        Get
            Return _Temps
        End Get
        Set(ByVal Value As String)
            _Temps = Value
        End Set
    End Property
End Class
