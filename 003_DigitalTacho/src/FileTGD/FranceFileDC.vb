' Parses and validates driver-card download names in a fixed-width form, then wraps the card file
' behind IFileInfo. The form is country, card number, two-digit year, month, day, hour, minute and
' a ".C1B" extension. Fields are found by character position only: 0–2 country, 3–16 card, 17–26
' date and time, 27–30 extension. The constructor and CatchCreationDateFromFileName run
' IsValidFormat first, whose length check makes those fixed indexes valid; the constructor then
' keeps the parsed parts and reads the file through FileCard. Vehicle-unit content is not offered,
' and names in every output format are rebuilt from the card data.
Namespace FileTGD
Partial Public Class FranceFileDC
    Implements FileTGD.IFileInfo
    'Nomenclatura del fitxer fullejat conductor
    'C1B= CCNNN…NYYMMDDHHmm.C1B on:
    'CC= Codi ISO de la nacionalitat de l’empresa o nacionalitat de la targeta.
    'NNN…N= Número de la targeta
    'YYtime= any de dos dígits en temps UTC
    'MM= mes de dos dígits en temps UTC
    'DD= dia de dos dígits en temps UTC
    'HH= hora de dos dígits en temps UTC
    'mm= minuts de dos dígits en temps UTC
    'Donatge que l’any (YY) de la creació del fitxer es l’antecessor (data_data_create_file menys un mes), atès que correspon al mes que s’ha de descarregar el fitxer
    'Package  in  a  single  file  of  the  data  of  one  driver  during  a  given  month,  including:  
    Public Const FilePrefix As String = ""
    ''' <summary>
    ''' pCheckExtension compares against its own lowercase literal, not this constant, and ignores
    ''' case.
    ''' </summary>
    Public Const FileTerminacio As String = ".C1B"
    ''' <summary>
    ''' Up to three letters taken from positions 0–2 with padding underscores removed, so "AB_" is
    ''' kept as "AB".
    ''' </summary>
    Private ReadOnly m_Country As String
    ''' <summary>
    ''' The 14 characters at positions 3–16 of the name, with any underscores removed.
    ''' </summary>
    Private ReadOnly m_DriverCard As String
    'This creation date is in the time zone of the country
    Private ReadOnly m_CreationDate As DateTime

    ''' <summary>
    ''' Positions 27–30, dot included, for example ".C1B".
    ''' </summary>
    Private ReadOnly m_Extension As String
    ''' <summary>
    ''' Filled by DoRead in the constructor and handed to every Builder call below.
    ''' </summary>
    Private ReadOnly m_FileCard As FileCard

    ''' <summary>
    ''' Defaults to verifying signatures through the web service.
    ''' </summary>
    Public Sub New(_pathFileName As String)
        Me.New(_pathFileName, True)
    End Sub
    ''' <summary>
    ''' The name must pass IsValidFormat (otherwise ArgumentException); its parts are kept and the card
    ''' file is read at once.
    ''' </summary>
    Public Sub New(_pathFileName As String, _VerifySignatureWebService As Boolean)
        ' Only the name part is parsed; DoRead still opens the full path.
        Dim _fileName As String = System.IO.Path.GetFileName(_pathFileName)
        ' Runs first because it validates the whole name and throws ArgumentException with the
        ' collected messages, so the positional catchers below never index past the end of a short
        ' name.
        m_CreationDate = CatchCreationDateFromFileName(_fileName)
        m_Country = pCatchCountry(_fileName)
        m_DriverCard = pCatchDriverCard(_fileName)
        m_Extension = pCatchExtension(_fileName)
        m_FileCard = New FileCard()
        ' Set before DoRead so the flag applies to that read.
        m_FileCard.VerifySignatureWebService = _VerifySignatureWebService
        m_FileCard.DoRead(_pathFileName)
    End Sub

    'Esta funcio només serveix per fer els calls de DescargaDatosVehiculoREST.
    Public Shared Function GetDriverCard(_filename As String) As String
        ' No validation here: a name shorter than 17 characters raises IndexOutOfRangeException
        ' instead of returning a card number.
        Return pCatchDriverCard(_filename)
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, appending a CRLF and a short
    ''' reason to _msgError, which the caller may already have filled. The length check must come
    ''' first because every later step reads fixed character positions.
    ''' </summary>
    Public Shared Function IsValidFormat(_fileName As String, ByRef _msgError As String) As Boolean
        Try
            'Check file sections len
            'CCNNN…NYYMMDDHHmm.C1B
            If (pCheckFileSections(_fileName) = False) Then
                _msgError += (Chr(13) + Chr(10)) + "invalid len file sections"
                Return False
            End If
            'Check country
            Dim _country As String = pCatchCountry(_fileName)
            If (pCheckCountry(_country) = False) Then
                _msgError += (Chr(13) + Chr(10)) + "invalid country"
                Return False
            End If

            'Check Driver Card
            Dim _driverCard As String = pCatchDriverCard(_fileName)
            If (pCheckDriverCard(_driverCard) = False) Then
                _msgError += (Chr(13) + Chr(10)) + "invalid driver card"
                Return False
            End If

            'Check date
            Dim _year As String = pCatchYear(_fileName)
            Dim _month As String = pCatchMonth(_fileName)
            Dim _day As String = pCatchDay(_fileName)
            Dim _hour As String = pCatchHour(_fileName)
            Dim _minute As String = pCatchMinute(_fileName)
            ' The year string is "20" plus the two digits, so only years 2000–2099 can come out of
            ' a name.
            If (pCheckDate(_year, _month, _day, _hour, _minute) = False) Then
                _msgError += (Chr(13) + Chr(10)) + "invalid date"
                Return False
            End If

            'Check extension
            Dim _extension As String = pCatchExtension(_fileName)
            If (pCheckExtension(_extension) = False) Then
                _msgError += (Chr(13) + Chr(10)) + "invalid extension"
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Replaces rather than appends, so earlier text in _msgError is lost; a Nothing name
            ' reaches here through the NullReferenceException from Trim.
            _msgError = ex.Message
            Return False
        End Try
    End Function

    Public ReadOnly Property ContentDC As FileCard Implements FileTGD.IFileInfo.ContentDC
        Get
            Return m_FileCard
        End Get
    End Property

    Public ReadOnly Property ContentVU As FileVU Implements FileTGD.IFileInfo.ContentVU
        Get
            ' A driver-card name never carries vehicle-unit data, so this getter always throws.
            Throw New NotSupportedException
        End Get
    End Property

    ''' <summary>
    ''' This property is in timespan UTC
    ''' </summary>
    Public ReadOnly Property CreationDate As DateTime Implements FileTGD.IFileInfo.CreationDate
        Get
            ' Built from the name digits with no DateTimeKind, so the value's Kind is Unspecified.
            Return m_CreationDate
        End Get
    End Property

    ''' <summary>
    ''' Take default Driver Card Usage
    ''' </summary>
    ''' <param name="_fileName"></param>
    ''' <returns></returns>
    Public Shared Function CatchCreationDateFromFileName(_fileName As String) As DateTime
        Dim _msgError As String = String.Empty
        ' Validating first turns a malformed name into an ArgumentException that carries the check
        ' messages, instead of an index or parse exception.
        If (IsValidFormat(_fileName, _msgError) = False) Then
            Throw New ArgumentException(_msgError)
        End If
        ' Re-parses the same substrings pCheckDate already accepted, so parsing cannot fail here;
        ' seconds are always 0. Positions 17–26 read as YYMMDDHHmm give DateTime(20YY, MM, DD, HH,
        ' mm, 0).
        Dim _creationDate As New DateTime(Integer.Parse(pCatchYear(_fileName)), Integer.Parse(pCatchMonth(_fileName)), Integer.Parse(pCatchDay(_fileName)), Integer.Parse(pCatchHour(_fileName)), Integer.Parse(pCatchMinute(_fileName)), 0)
        Return _creationDate
    End Function

    Public Shared ReadOnly Property DescriptionFormat() As String
        Get
            Dim _result As String
            ' Assembles a display description from Tools heading and list helpers and localized
            ' resource strings; the three-character country slot matches Len.Country.
            _result = Tools.H2(My.Resources.FileFormat.FranceFileCard + ":") + vbCrLf
            _result += Tools.H3("CCNNN…NYYMMDDHHmm.C1B") + vbCrLf
            _result += Tools.ul(Tools.Li(Tools.Strong("CCC:") + My.Resources.FileFormat.CountryCode3) + vbCrLf +
                                Tools.Li(Tools.Strong("NNN…N:") + My.Resources.FileFormat.DriverCard14) + vbCrLf +
                                Tools.Li(Tools.Strong("YY:") + My.Resources.FileFormat.Year) + vbCrLf +
                                Tools.Li(Tools.Strong("MM:") + My.Resources.FileFormat.Month) + vbCrLf +
                                Tools.Li(Tools.Strong("DD:") + My.Resources.FileFormat.DayUTC) + vbCrLf +
                                Tools.Li(Tools.Strong("HHmm:") + My.Resources.FileFormat.HoursMinutesUTC) + vbCrLf +
                                Tools.Li(Tools.Strong(".C1B:") + My.Resources.FileFormat.d))
            Return Tools.Div(_result)
        End Get
    End Property

    Public ReadOnly Property EquipmentType As Dictionary.eEquipmentType Implements FileTGD.IFileInfo.EquipmentType
        Get
            Return Dictionary.eEquipmentType.DriverCard
        End Get
    End Property

    Public Function FileNameOfFranceFormat() As String Implements FileTGD.IFileInfo.FileNameOfFranceFormat
        ' Rebuilt from the card content by Builder, so it can differ from the name the file was
        ' loaded under.
        Return Builder.FranceFileDC(m_FileCard)
    End Function

    Public Function FileNameOfSpainFormat() As String Implements FileTGD.IFileInfo.FileNameOfSpainFormat
        Return Builder.SpainFileDC(m_FileCard)
    End Function
    Public Function FileNameOfRestOfEuropeFormat() As String Implements FileTGD.IFileInfo.FileNameOfRestOfEuropeFormat
        Return Builder.RestOfEuropeFileDC(m_FileCard)
    End Function

    Public ReadOnly Property FileNameOfOriginalFormat As String Implements FileTGD.IFileInfo.FileNameOfOriginalFormat
        Get
            ' The France-form name regenerated from card data, not the stored input name.
            Return FileNameOfFranceFormat()
        End Get
    End Property

    Public ReadOnly Property IsDriverCard As Boolean Implements FileTGD.IFileInfo.IsDriverCard
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property IsVehicleUnit As Boolean Implements FileTGD.IFileInfo.IsVehicleUnit
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Field widths that match the catchers: three characters for the country, fourteen for the
    ''' card.
    ''' </summary>
    Public Class Len
        Public Const Country As Integer = 3
        Public Const CardNumber As Integer = 14
    End Class

#Region "Checker"

    Private Shared Function pCheckFileSections(_value As String) As Boolean
        ' C1B=  - CCNNN…NYYMMDDHHmm.C1B
        'declare 27= CCNNN…NYYMMDDHHmm
        'declare 3 = C1B
        _value = _value.Trim
        ' 27 characters before the dot, the dot itself and three extension characters make 31.
        If (_value.Length <> 31) Then
            Return False
        End If

        Try
            ' Exactly one dot is allowed; a second dot anywhere gives three pieces and the check
            ' fails.
            Dim _sections() As String = _value.Split("."c)
            If (_sections.Length <> 2) Then
                Return False
            End If
            If (_sections(0).Length <> 27) Then
                Return False
            End If
            If (_sections(1).Length() <> 3) Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Shared Function pCheckCountry(_value As String) As Boolean
        _value = _value.Trim()
        ' Accepts one to three letters. pCatchCountry has already removed underscores, so a padded
        ' "AB_" arrives here as "AB".
        If (_value.Length() < 1) Then
            Return False
        End If
        If (_value.Length() > 3) Then
            Return False
        End If
        For Each _character As Char In _value
            ' Char.IsLetter accepts any Unicode letter, not only A–Z; digits and spaces fail.
            If (Char.IsLetter(_character) = False) Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Shared Function pCheckDriverCard(_value As String) As Boolean
        Return True
    End Function

    Private Shared Function pCheckDate(_year As String, _month As String, _day As String, _hour As String, _minute As String) As Boolean
        Try
            ' Integer.Parse rejects non-digit text with FormatException, and the DateTime
            ' constructor rejects out-of-range parts such as month 13 or hour 24 with
            ' ArgumentOutOfRangeException; both end in the Catch as False.
            Dim _creationDate As New DateTime(Integer.Parse(_year), Integer.Parse(_month), Integer.Parse(_day), Integer.Parse(_hour), Integer.Parse(_minute), 0)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function pCheckExtension(_value As String) As Boolean
        ' Four characters including the dot, matched without regard to case.
        Return (_value.ToLower() = ".c1b")
    End Function

#End Region

#Region "Catchers"
    Private Shared Function pCatchCountry(_fileName As String) As String
        ' CCNNN…

        Dim _result As String = String.Empty
        ' These indexes rely on the 31-character length confirmed by pCheckFileSections.
        _result += _fileName(0)
        _result += _fileName(1)
        _result += _fileName(2)

        Return _result.Replace("_", "")
    End Function

    Private Shared Function pCatchDriverCard(_fileName As String) As String
        Dim _result As String = String.Empty
        'CCNNN…
        _result += _fileName(3)
        _result += _fileName(4)
        _result += _fileName(5)
        _result += _fileName(6)
        _result += _fileName(7)
        _result += _fileName(8)
        _result += _fileName(9)
        _result += _fileName(10)
        _result += _fileName(11)
        _result += _fileName(12)
        _result += _fileName(13)
        _result += _fileName(14)
        _result += _fileName(15)
        _result += _fileName(16)
        ' Underscores are dropped, so a padded card number comes back shorter than 14 characters.
        Return _result.Replace("_", "")
    End Function

    '  NYYMMDDHHmm.C1B
    Private Shared Function pCatchYear(_fileName As String) As String
        '17= YY

        Dim _result As String = "20"
        ' The century is fixed: the two name digits are appended to "20".
        _result += _fileName(17)
        _result += _fileName(18)
        Return _result
    End Function
    Private Shared Function pCatchMonth(_fileName As String) As String
        '19= MM

        Dim _result As String = String.Empty
        _result += _fileName(19)
        _result += _fileName(20)
        ' Removing underscores lets a padded month such as "_5" parse as 5.
        Return _result.Replace("_", "")
    End Function
    Private Shared Function pCatchDay(_fileName As String) As String
        '21= DD
        Dim _result As String = String.Empty
        _result += _fileName(21)
        _result += _fileName(22)
        Return _result
    End Function
    Private Shared Function pCatchHour(_fileName As String) As String
        '23= HH

        Dim _result As String = String.Empty
        _result += _fileName(23)
        _result += _fileName(24)
        Return _result
    End Function
    Private Shared Function pCatchMinute(_fileName As String) As String
        '25=mm
        Dim _result As String = String.Empty
        _result += _fileName(25)
        _result += _fileName(26)
        ' Removing underscores lets a padded minute such as "_7" parse as 7.
        Return _result.Replace("_", "")
    End Function


    Private Shared Function pCatchExtension(_fileName As String) As String
        '27= .C1B

        Dim _result As String = String.Empty
        _result += _fileName(27)
        _result += _fileName(28)
        _result += _fileName(29)
        _result += _fileName(30)
        ' Returns for example ".C1B"; the dot is part of the value pCheckExtension compares.
        Return _result.Replace("_", "")
    End Function

#End Region
End Class
End Namespace
