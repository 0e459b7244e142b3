' Models image scanning devices and the shared logic of a scanner front end. Device and
' DeviceCollection describe the available devices, each with a DeviceRange whose
' DeviceRangeProperty entries give the allowed minimum, maximum and default of a setting.
' ScannerBase keeps the requested settings (resolution, paper frame in millimetres, brightness,
' contrast, colour type), checks them against a device's ranges with CheckRangeProperties, records
' the last error through SetError and raises ImageAcquired with a running count through
' SetImageFound. DoAcquireImages is Overridable; its base version only resets the error state and
' the counter. Option Compare Text makes the = string comparisons in this file, such as the
' DeviceID match in DeviceCollection.Exists, ignore case.
Option Compare Text

Namespace Scanner
''' <summary>
''' Rango de un atributo de un dispositivo
''' </summary>
Public Class DeviceRangeProperty
    Private m_Max As Integer
    Private m_Min As Integer
    Private m_DefaultValue As Integer
    Private m_IsReadOnly As Boolean
    Private m_PropertyWIA As String = String.Empty

    Friend Sub New(ByVal _Min As Integer, ByVal _Max As Integer, ByVal _DefaultValue As Integer, ByVal _IsReadOnly As Boolean, ByVal _PropertyWIA As String)
        m_Min = _Min
        m_Max = _Max
        m_DefaultValue = _DefaultValue
        m_IsReadOnly = _IsReadOnly
        m_PropertyWIA = _PropertyWIA
    End Sub

    ''' <summary>
    ''' Compact summary such as min:0,max:100,default:50,R/W, with RO in place of R/W when the
    ''' property is read-only.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim ret As String
        ret = "min:" & m_Min
        ret &= ",max:" & m_Max
        ret &= ",default:" & m_DefaultValue
        If m_IsReadOnly Then
            ret &= ",RO"
        Else
            ret &= ",R/W"
        End If
        Return ret
    End Function
    Public ReadOnly Property Max() As Integer
        Get
            Return m_Max
        End Get
    End Property
    Public ReadOnly Property Min() As Integer
        Get
            Return m_Min
        End Get
    End Property
    Public ReadOnly Property DefaultValue() As Integer
        Get
            Return m_DefaultValue
        End Get
    End Property
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_IsReadOnly
        End Get
    End Property
    Friend ReadOnly Property PropertyWIA() As String
        Get
            Return m_PropertyWIA
        End Get
    End Property

    ''' <summary>
    ''' Both bounds are inclusive: with min 0 and max 100, the values 0 and 100 pass and 101 fails.
    ''' IsReadOnly plays no part.
    ''' </summary>
    Public Function IsCorrecteValue(ByVal _Value As Integer) As Boolean
        If _Value < m_Min OrElse _Value > m_Max Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Bracketed range used in error messages, e.g. [0-100]; a negative minimum prints as
    ''' [-1000-1000].
    ''' </summary>
    Public Function GetViewText() As String
        Dim ret As String
        ret = "[" & m_Min & "-" & m_Max & "]"
        Return ret
    End Function
End Class

''' <summary>
''' Rangos que admite el dispositivo para caada propiedad 
''' </summary>
Public Class DeviceRange
    ''' <summary>
    ''' Every range starts as Nothing; pCheckRangePropertiesX treats a Nothing range as having no
    ''' limits, so an unfilled entry never fails a check.
    ''' </summary>
    Public ColorType As DeviceRangeProperty = Nothing
    Public Brightness As DeviceRangeProperty = Nothing
    Public Contrast As DeviceRangeProperty = Nothing
    Public Threshold As DeviceRangeProperty = Nothing
    Public HorizontalResolution As DeviceRangeProperty = Nothing
    Public VerticalResolution As DeviceRangeProperty = Nothing
    Public FrameLeft As DeviceRangeProperty = Nothing
    Public FrameTop As DeviceRangeProperty = Nothing
    Public FrameRight As DeviceRangeProperty = Nothing
    Public FrameBottom As DeviceRangeProperty = Nothing

    Friend Sub New()

    End Sub
End Class


''' <summary>
''' Dispositivo de digitalización de imágenes
''' </summary>
Public Class Device
    Private m_DeviceID As String = String.Empty
    Private m_Name As String = String.Empty
    Private m_Version As String
    Private m_Manufacturer As String = String.Empty
    Private m_Description As String = String.Empty
    Private m_Type As eTypeScanner = eTypeScanner.NONE
    Private m_Ranges As DeviceRange

    Friend Sub New(ByVal _DeviceID As String, ByVal _Type As eTypeScanner, ByVal _Name As String, ByVal _Version As String, ByVal _Manufacturer As String, ByVal _Description As String)
        m_DeviceID = _DeviceID
        m_Type = _Type
        m_Name = _Name
        m_Version = _Version
        m_Manufacturer = _Manufacturer
        m_Description = _Description
        ' Each device gets its own empty DeviceRange, so Ranges is never Nothing, though its
        ' entries are until filled.
        m_Ranges = New DeviceRange
    End Sub

    Public Overrides Function ToString() As String
        Return m_Name & " " & m_Type.ToString
    End Function

    Public ReadOnly Property Name() As String
        Get
            Return m_Name
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return m_Version
        End Get
    End Property

    Public ReadOnly Property Manufacturer() As String
        Get
            Return m_Manufacturer
        End Get
    End Property

    Public ReadOnly Property Type() As eTypeScanner
        Get
            Return m_Type
        End Get
    End Property

    Friend ReadOnly Property DeviceID() As String
        Get
            Return m_DeviceID
        End Get
    End Property

    Public ReadOnly Property Ranges() As DeviceRange
        Get
            Return m_Ranges
        End Get
    End Property
End Class

''' <summary>
''' Colección de dispositivos de digitalización de imágenes
''' </summary>
Public Class DeviceCollection
    Private m_Items As New List(Of Device)

    Friend Sub New()
        'Sin funcionalidad
    End Sub

    Public Overrides Function ToString() As String
        Dim ret As String = String.Empty
        Dim i As Integer

        For i = 0 To m_Items.Count - 1
            ' One line per device, numbered from 1 and ending in CR LF; an empty collection gives
            ' an empty string.
            ret &= (i + 1).ToString & " " & m_Items(i).ToString & vbCrLf
        Next
        Return ret
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return m_Items.Count
        End Get
    End Property

    Default ReadOnly Property Item(ByVal _Index As Integer) As Device
        Get
            Return m_Items.Item(_Index)
        End Get
    End Property

    ''' <summary>
    ''' Devuelve el Dispositivo por su nombre
    ''' </summary>
    ''' <param name="_Name">Nombre del dispositive</param>
    Public Function FindByName(ByVal _Name As String) As Device
        Dim i As Integer

        ' The search text is trimmed and upper-cased, while stored names are upper-cased but not
        ' trimmed, so a stored name with surrounding spaces never matches. The first match wins
        ' and Nothing is returned when none matches; a Nothing argument throws here.
        _Name = _Name.Trim.ToUpper
        For i = 0 To m_Items.Count - 1
            If m_Items(i).Name.ToUpper = _Name Then
                Return m_Items.Item(i)
            End If
        Next
        Return Nothing
    End Function

    Friend Sub Add(ByVal _Device As Device)
        ' No duplicate check is made here; Exists can be called first to compare by DeviceID.
        m_Items.Add(_Device)
    End Sub

    ''' <summary>
    ''' Matches on DeviceID rather than on the object or the name, and under Option Compare Text the
    ''' comparison ignores case. A Nothing argument returns False.
    ''' </summary>
    Friend Function Exists(ByVal _Device As Device) As Boolean
        If _Device IsNot Nothing Then
            Dim i As Integer
            For i = 0 To m_Items.Count - 1
                If _Device.DeviceID = m_Items.Item(i).DeviceID Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function
End Class


''' <summary>
''' Esta clase no se puede usar, se ha de usarse una clase que independice del sistema operativo y la versión
''' </summary>
Public MustInherit Class ScannerBase

#Region " Propiedades "
    Public Event ImageAcquired(ByVal _Scanner As ScannerBase, ByVal _Device As Device, ByVal _Bitmap As Bitmap, ByVal _Index As Integer)
    Public Event ViewError(ByVal _LastErrorCode As eErrorCode, ByVal _LastErrorMessage As String)
    Private m_LastErrorCode As eErrorCode = eErrorCode.NONE
    Private m_LastErrorMessage As String = String.Empty
    ''' <summary>
    ''' Path of a scratch image file in the application folder, fixed at construction and returned
    ''' by FileBitmapTemporal.
    ''' </summary>
    Private m_FileBitmapTemporal As String
    ''' <summary>
    ''' Count of images raised in the current acquisition: DoAcquireImages resets it to 0 and
    ''' SetImageFound increments it before raising ImageAcquired, so the first image carries index
    ''' 1.
    ''' </summary>
    Protected f_ImagesAcquired As Integer = 0

    ' Resolución   
    Private m_Resolution As Integer = 100

    ''' <summary>
    ''' Rectangle.Empty stands for the whole scanning area; CheckRangeProperties skips the frame
    ''' checks while both width and height are zero or less.
    ''' </summary>
    Private m_FramePaperMM As Rectangle = Rectangle.Empty
    Private m_Brightness As Integer = 0
    Private m_Contrast As Integer = 0
    Private m_ColorType As eColorType = eColorType.Gray
#End Region

    Friend Sub New()
        m_FileBitmapTemporal = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "$image.bmp")
    End Sub

#Region " Properties "


    ''' <summary>
    ''' Resolución en dpi
    ''' </summary>
    Public Property Resolution() As Integer
        Get
            Return m_Resolution
        End Get
        Set(ByVal value As Integer)
            m_Resolution = value
        End Set
    End Property

    ''' <summary>
    ''' Indica la posición del papel en el área de digitalización, valores a 0 indica que se refiere a todo el conjunto
    ''' </summary>
    Public Property FramePaperMM() As Rectangle
        Get
            Return m_FramePaperMM
        End Get
        Set(ByVal value As Rectangle)
            m_FramePaperMM = value
        End Set
    End Property

    Public Property Brightness() As Integer
        Get
            Return m_Brightness
        End Get
        Set(ByVal value As Integer)
            m_Brightness = value
        End Set
    End Property

    Public Property Contrast() As Integer
        Get
            Return m_Contrast
        End Get
        Set(ByVal value As Integer)
            m_Contrast = value
        End Set
    End Property

    Public Property ColorType() As eColorType
        Get
            Return m_ColorType
        End Get
        Set(ByVal value As eColorType)
            m_ColorType = value
        End Set
    End Property


    Public ReadOnly Property LastErrorCode() As eErrorCode
        Get
            Return m_LastErrorCode
        End Get
    End Property

    Public ReadOnly Property LastErrorMessage() As String
        Get
            Return m_LastErrorMessage
        End Get
    End Property
#End Region

#Region " Methods "
#Region " Functions "

    ''' <summary>
    ''' Transforma una longitud de mm a inch
    ''' </summary>
    Friend Function ConvertSizeMMtoInch(ByVal _SizeMM As Integer) As Double
        Return _SizeMM / 25.4
    End Function

    Friend Function ConvertSizeMMToPixel(ByVal _SizeMM As Integer) As Integer
        ' Millimetres to inches times dpi; the Double result is converted to Integer by rounding.
        ' Example: 254 mm at 100 dpi is 1000 pixels, and 210 mm is 826.77, returned as 827.
        Return Me.m_Resolution * ConvertSizeMMtoInch(_SizeMM)
    End Function

    Friend Function FileBitmapTemporal() As String
        Return m_FileBitmapTemporal
    End Function

    ''' <summary>
    ''' Comprueba si las propiedades están dentro de los rangos admitidos por el dispositivo
    ''' </summary>
    ''' <param name="_Device">Dispositivo a comprobar</param>
    ''' <remarks>
    ''' Si no se cumple deja un mensaje con el valor y el rango de la propiedad en m_LastErrorMessage
    ''' </remarks>
    Friend Function CheckRangeProperties(ByVal _Device As Device) As Boolean
        ' Checks run in a fixed order and stop at the first failure, which leaves its message in
        ' LastErrorMessage and raises ViewError. The single Resolution value is tested against
        ' both the horizontal and vertical ranges. Ranges are read from the device with no Nothing
        ' check, so _Device must not be Nothing.
        Dim Ranges As DeviceRange = _Device.Ranges

        If pCheckRangePropertiesX(Ranges.HorizontalResolution, "HorizontalResolution", m_Resolution) = False Then
            Return False
        End If

        If pCheckRangePropertiesX(Ranges.VerticalResolution, "VerticalResolution", m_Resolution) = False Then
            Return False
        End If

        If m_FramePaperMM.Width > 0 OrElse m_FramePaperMM.Height > 0 Then
            ' The frame edges are tested as the rectangle reports them, where Right is Left plus
            ' Width and Bottom is Top plus Height, against the device's matching frame ranges.
            If pCheckRangePropertiesX(Ranges.FrameLeft, "FrameLeft", m_FramePaperMM.Left) = False Then
                Return False
            End If
            If pCheckRangePropertiesX(Ranges.FrameTop, "FrameTop", m_FramePaperMM.Top) = False Then
                Return False
            End If
            If pCheckRangePropertiesX(Ranges.FrameRight, "FrameRight", m_FramePaperMM.Right) = False Then
                Return False
            End If
            If pCheckRangePropertiesX(Ranges.FrameBottom, "FrameBottom", m_FramePaperMM.Bottom) = False Then
                Return False
            End If
        End If

        If pCheckRangePropertiesX(Ranges.Brightness, "Brightness", m_Brightness) = False Then
            Return False
        End If
        If pCheckRangePropertiesX(Ranges.Contrast, "Contrast", m_Contrast) = False Then
            Return False
        End If

        Return True
    End Function
    Private Function pCheckRangePropertiesX(ByVal _Range As DeviceRangeProperty, ByVal _Text As String, ByVal _Value As Integer) As Boolean
        If _Range IsNot Nothing Then
            If _Range.IsCorrecteValue(_Value) = False Then
                ' Formatted example: 'Brightness': Incorrect value 1200. Range: [-1000-1000].
                Dim Message As String = "'{0}': Incorrect value {1}. Range: {2}"
                SetError(eErrorCode.BadProperties, String.Format(Message, _Text, _Value, _Range.GetViewText))
                Return False
            End If
        End If
        Return True
    End Function

#End Region

    Friend Sub SetError(ByVal _Error As eErrorCode, ByVal _Message As String)
        ' Passing NONE clears code and message without raising ViewError; any other code stores
        ' both and raises ViewError synchronously, so handlers run before the caller continues.
        If _Error = eErrorCode.NONE Then
            m_LastErrorCode = eErrorCode.NONE
            m_LastErrorMessage = String.Empty
        Else
            m_LastErrorCode = _Error
            m_LastErrorMessage = _Message
            RaiseEvent ViewError(_Error, _Message)
        End If
    End Sub

    ''' <summary>
    ''' The base version does no scanning: it clears the last error, resets the image counter and
    ''' reports 0 images. An override that calls it first starts each run from a clean state.
    ''' </summary>
    Public Overridable Function DoAcquireImages(ByVal _Device As Device, ByVal _AcquireVariousPages As Boolean) As Integer
        SetError(eErrorCode.NONE, String.Empty)
        f_ImagesAcquired = 0
        Return 0
    End Function

    Friend Sub SetImageFound(ByVal _Scanner As ScannerBase, ByVal _Device As Device, ByVal _Image As Image)
        ' Incremented before the event, so the index handed to handlers is 1-based and counts the
        ' images since the last reset in DoAcquireImages.
        f_ImagesAcquired += 1
        RaiseEvent ImageAcquired(_Scanner, _Device, _Image, f_ImagesAcquired)
    End Sub


#End Region
End Class
End Namespace
