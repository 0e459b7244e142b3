' Holds place records, each taken from one analysed place record, in a simple indexed list.
' GetPlaces copies the date, odometer, work-period type, nation, region and GNSS reading of each
' source record into a new Place, in the same order. Place values cannot be changed once built,
' and Clone gives a shallow copy.
Imports DigitalTacho.FileTGD

Namespace Dictionary
Public Class PlaceCollection
    ''' <summary>
    ''' Created with the object, so Add and Count work on an empty collection without any setup.
    ''' </summary>
    Private m_Items As New List(Of Place)
    Default Public ReadOnly Property Items(ByVal _Index As Integer) As Place
        Get
            Return m_Items.Item(_Index)
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return m_Items.Count
        End Get
    End Property
    Public Sub Add(ByVal _Item As Place)
        m_Items.Add(_Item)
    End Sub

    ''' <summary>
    ''' The GNSS time, accuracy, latitude and longitude come from each record's GNSSPlaceRecord.
    ''' IdFile and IdXof are always 0 for places built here.
    ''' </summary>
    Public Shared Function GetPlaces(ByVal _Places As List(Of FileTGD.Dictionary.PlaceRecord)) As PlaceCollection
        Dim lPlaces As New PlaceCollection
        For Each itp As FileTGD.Dictionary.PlaceRecord In _Places
            lPlaces.Add(New Place(itp.Time, (itp.Kms), itp.TypeDailyWorkPeriod, itp.Nation, itp.Region, itp.GNSSPlaceRecord.Time, itp.GNSSPlaceRecord.GNSSAccuracy, itp.GNSSPlaceRecord.GeoCoodinates.Latitude, itp.GNSSPlaceRecord.GeoCoodinates.Longitude, 0, 0))
        Next
        Return lPlaces
    End Function

End Class

''' <summary>
''' Holds one place entry, set only through the constructor.
''' </summary>
Public Class Place
    Implements ICloneable
    ''' <summary>
    ''' Starts as DateNull, but every constructor call overwrites it.
    ''' </summary>
    Private m_Date As DateTime = Constants.DateNull
    Private m_Kms As Integer
    Private m_Type As FileTGD.Dictionary.eTypeDailyWorkPeriod
    Private m_Nation As FileTGD.Country
    Private m_Region As FileTGD.Region
    Private m_DateGNSS As DateTime
    Private m_Accuracy As Byte
    Private m_Latitude As Integer
    Private m_Longitude As Integer
    Private m_IdFile As Integer
    Private m_IdXof As Integer
    Public ReadOnly Property [Date]() As DateTime
        Get
            Return Me.m_Date
        End Get
    End Property
    Public ReadOnly Property Kms() As Integer
        Get
            Return m_Kms
        End Get
    End Property
    Public ReadOnly Property Type() As FileTGD.Dictionary.eTypeDailyWorkPeriod
        Get
            Return Me.m_Type
        End Get
    End Property
    Public ReadOnly Property Nation() As FileTGD.Country
        Get
            Return Me.m_Nation
        End Get
    End Property
    Public ReadOnly Property Region() As FileTGD.Region
        Get
            Return Me.m_Region
        End Get
    End Property
    Public ReadOnly Property DateGNSS() As DateTime
        Get
            Return Me.m_DateGNSS
        End Get
    End Property
    Public ReadOnly Property Accuracy() As Byte
        Get
            Return Me.m_Accuracy
        End Get
    End Property
    Public ReadOnly Property Latitude() As Integer
        Get
            Return Me.m_Latitude
        End Get
    End Property
    Public ReadOnly Property Longitude() As Integer
        Get
            Return Me.m_Longitude
        End Get
    End Property
    Public ReadOnly Property IdFile() As Integer
        Get
            Return m_IdFile
        End Get
    End Property
    Public ReadOnly Property IdXof() As Integer
        Get
            Return m_IdXof
        End Get
    End Property
    Public Sub New(ByVal _Date As DateTime, ByVal _Kms As Integer, ByVal _Type As FileTGD.Dictionary.eTypeDailyWorkPeriod, ByVal _Nation As FileTGD.Country, ByVal _Region As FileTGD.Region, ByVal _DateGNSS As DateTime, ByVal _Accuracy As Byte, ByVal _Latitude As Integer, ByVal _Longitude As Integer, ByVal _IdFile As Integer, ByVal _IdXof As Integer)
        m_Date = _Date
        m_Kms = _Kms
        m_Nation = _Nation
        m_Region = _Region
        m_Type = _Type
        m_DateGNSS = _DateGNSS
        m_Accuracy = _Accuracy
        m_Latitude = _Latitude
        m_Longitude = _Longitude
        m_IdFile = _IdFile
        m_IdXof = _IdXof
    End Sub
    ''' <summary>
    ''' MemberwiseClone copies the fields as they are, so reference-typed fields such as Region
    ''' point to the same objects as in the original.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return Me.MemberwiseClone
    End Function
End Class
End Namespace
