' Parses and validates driver-card names of the underscore-separated form "C", card number,
' country, YYYYMMDD and HHMM followed by ".TGD", then wraps the card file behind IFileInfo. Every
' name is first passed through pCleanFileName, which collapses runs of underscores, because all
' catchers find fields by splitting on "_" and expect exactly five sections. IsValidFormat gates
' those catchers, and the constructor validates through CatchCreationDateFromFileName, keeps the
' parsed parts and then reads the file through FileCard. The card section has 14 characters, or 16
' when renewal and replacement indexes follow it. Names in every output format are rebuilt from
' the card data.
Namespace FileTGD
Partial Public Class SpainFileDC
    Implements FileTGD.IFileInfo
    'L'estructura de nom per les targetes de carretera (nomenat Fitxers de carretera) serà:
    '<C>_Card_number_16_Renewal_replacement_CCC_YYYYMMDD_HHMM.TGD on:
    '<C> està composta pel caràcter "C" en la font "Arial" de mida 10
    'Card_number_16 estarà formada pel número de targeta de 16 posicions on la 15 serà el renovation index i la 16 el replacement index
    'Renewal és l'identificador del "renewal" de la targeta (1 caràcter)
    'Replacement estarà formada pel seu "replacement index" (1caràcter)
    'CCC és un camp alfanumèric de 3 posicions que identifica el codi del país
    'YYYYMMDD_HHMM correspondrà a l'any (4 posicions), el mes (2 posicions), el dia (2 posicions), l'hora (2 posicions) i els minuts (2 posicions) del "time real download" (segons el temps UTC) respectivament

    Public Const FilePrefix As String = "C_"
    ''' <summary>
    ''' pCheckExtension compares against its own lowercase ".tgd" literal, not this constant, and
    ''' ignores case.
    ''' </summary>
    Public Const FileTerminacio As String = ".TGD"

    ''' <summary>
    ''' Filled by DoRead in the constructor and handed to every Builder call below.
    ''' </summary>
    Private m_FileCard As FileCard
    Private m_FileType As String
    Private m_CreationDate As DateTime
    Private m_Country As String
    Private m_DriverCard As String
    ''' <summary>
    ''' Together with m_ReplacementIndex, left Nothing when the card section has only 14 characters.
    ''' </summary>
    Private m_RenewalIndex As String
    Private m_ReplacementIndex As String
    ''' <summary>
    ''' Taken with Path.GetExtension, so it includes the dot.
    ''' </summary>
    Private m_Extension As String

    Public Sub New(_pathFileName As String)
        ' Defaults to verifying signatures through the web service.
        Me.New(_pathFileName, True)
    End Sub
    ''' <summary>
    ''' The name must pass IsValidFormat (otherwise ArgumentException); its parts are kept and the card
    ''' file is read at once.
    ''' </summary>
    Public Sub New(_pathFileName As String, _VerifySignatureWebService As Boolean)
        ' Cleaned here only for parsing; DoRead still receives the untouched full path.
        Dim _fileName As String = pCleanFileName(System.IO.Path.GetFileName(_pathFileName))
        ' Validation runs inside this call and throws ArgumentException on a bad name, so every
        ' catcher below works on a name already known to split into five sections.
        m_CreationDate = CatchCreationDateFromFileName(_fileName)
        m_FileType = pCatchFileType(_fileName)
        m_DriverCard = pCatchDriverCard(_fileName)
        ' Section 1 is the card block; only a 16-character block has the two index characters at
        ' positions 14 and 15.
        If _fileName.Split("_"c)(1).Length = 16 Then
            m_RenewalIndex = pCatchRenewalIndex(_fileName)
            m_ReplacementIndex = pCatchReplacementIndex(_fileName)
        End If
        m_Country = pCatchCountry(_fileName)
        m_Extension = pCatchExtension(_fileName)
        m_FileCard = New FileCard()
        ' Set before DoRead so the flag governs that read.
        m_FileCard.VerifySignatureWebService = _VerifySignatureWebService
        m_FileCard.DoRead(_pathFileName)
    End Sub

    'Esta funcio només serveix per fer els calls de DescargaDatosVehiculoREST.
    Public Shared Function GetDriverCard(_filename As String) As String
        ' No cleaning or validation here: a name without an underscore, or one whose second
        ' section has fewer than 14 characters, raises IndexOutOfRangeException.
        Return pCatchDriverCard(_filename)
    End Function

    Public Shared ReadOnly Property DescriptionFormat() As String
        Get
            Dim _result As String
            ' Builds a display description from Tools heading and list helpers and localized
            ' resources; the list ends with an extra line break after the extension item.
            _result = Tools.H2(My.Resources.FileFormat.SpainFileCard + ":") + vbCrLf
            _result += Tools.H3("C_MMM…M_CCC_YYYYMMDD_HHmm.TGD") + vbCrLf
            _result += Tools.ul(Tools.Li(Tools.Strong("C:") + My.Resources.FileFormat.CardDataIdentifier) + vbCrLf +
                                Tools.Li(Tools.Strong("MMM…M:") + My.Resources.FileFormat.DriverCard16) + vbCrLf +
                                Tools.Li(Tools.Strong("CCC:") + My.Resources.FileFormat.CountryCode3) + vbCrLf +
                                Tools.Li(Tools.Strong("YYYY:") + My.Resources.FileFormat.Year) + vbCrLf +
                                Tools.Li(Tools.Strong("MM:") + My.Resources.FileFormat.Month) + vbCrLf +
                                Tools.Li(Tools.Strong("DD:") + My.Resources.FileFormat.DayUTC) + vbCrLf +
                                Tools.Li(Tools.Strong("HHmm:") + My.Resources.FileFormat.HoursMinutesUTC) + vbCrLf +
                                Tools.Li(Tools.Strong(".TGD:") + My.Resources.FileFormat.d) + vbCrLf)
            Return Tools.Div(_result)
        End Get
    End Property

#Region "Checker"

    ''' <summary>
    ''' A failed check appends a CRLF and a reason to the caller's _msgError and returns False at
    ''' once, and an exception replaces the message with its own text. Cleaning comes first so that
    ''' padding such as "E__" in the country slot adds no empty sections: "…_E___YYYYMMDD_…" becomes
    ''' "…_E_YYYYMMDD_…".
    ''' </summary>
    Public Shared Function IsValidFormat(_fileName As String, ByRef _msgError As String) As Boolean
        ' Collapse repeated underscores
        _fileName = pCleanFileName(_fileName)
        Try
            ' Check file sections len
            '<C>_Card_number_16_Renewal_replacement_CCC_YYYYMMDD_HHMM.TGD
            If (pCheckFileSections(_fileName) = False) Then
                _msgError += (Chr(13) + Chr(10)) + "invalid len file sections"
                Return False
            End If
            'Check File Type
            Dim _fileType As String = pCatchFileType(_fileName)
            ' The type must be the single letter C in either case.
            If (pCheckFileType(_fileType) = False) Then
                _msgError += (Chr(13) + Chr(10)) + "invalid file type"
                Return False
            End If
            'Check Driver Card
            Dim _driverCard As String = pCatchDriverCard(_fileName)
            If (pCheckDriverCard(_driverCard) = False) Then
                _msgError += (Chr(13) + Chr(10)) + "invalid driver card"
                Return False
            End If
            If (_driverCard.Length = 16) Then
                'Check Renewal Index
                Dim _renewalIndex As String = pCatchRenewalIndex(_fileName)
                If (pCheckRenewalIndex(_renewalIndex) = False) Then
                    _msgError += (Chr(13) + Chr(10)) + "invalid renewal index"
                    Return False
                End If
                'Check Replacement Index
                Dim _replacementIndex As String = pCatchReplacementIndex(_fileName)
                If (pCheckReplacementIndex(_replacementIndex) = False) Then
                    _msgError += (Chr(13) + Chr(10)) + "invalid replacement index"
                    Return False
                End If
            End If
            'Check country
            Dim _country As String = pCatchCountry(_fileName)
            ' The country is section 2, trimmed, and must hold one to three letters.
            If (pCheckCountry(_country) = False) Then
                _msgError += (Chr(13) + Chr(10)) + "invalid country"
                Return False
            End If
            'Check date
            Dim _year As String = pCatchYear(_fileName)
            Dim _month As String = pCatchMonth(_fileName)
            Dim _day As String = pCatchDay(_fileName)
            Dim _hour As String = pCatchHour(_fileName)
            Dim _minute As String = pCatchMinute(_fileName)
            ' The year is four digits here, so no century is prefixed as it is for two-digit
            ' names.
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
            _msgError = ex.Message
            Return False
        End Try
    End Function

    Public Shared Function CatchCreationDateFromFileName(_fileName As String) As DateTime
        Dim _msgError As String = String.Empty
        ' Cleaning is repeated so callers may pass raw names; a second pass changes nothing, so
        ' the constructor's earlier cleaning does no harm.
        _fileName = pCleanFileName(_fileName)
        If (IsValidFormat(_fileName, _msgError) = False) Then
            Throw New ArgumentException(_msgError)
        End If
        ' Seconds are always 0, and the parts are the same substrings pCheckDate accepted, so
        ' parsing cannot fail here. Sections "YYYYMMDD" and "HHMM.TGD" give DateTime(YYYY, MM, DD,
        ' HH, MM, 0).
        Dim _creationDate As New DateTime(Integer.Parse(pCatchYear(_fileName)), Integer.Parse(pCatchMonth(_fileName)), Integer.Parse(pCatchDay(_fileName)), Integer.Parse(pCatchHour(_fileName)), Integer.Parse(pCatchMinute(_fileName)), 0)
        Return _creationDate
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
            ' The Spain-form name regenerated from card data, not the stored input name.
            Return FileNameOfSpainFormat()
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
    ''' Time counts only the four HHMM digits, while pCheckFileSections expects 8 characters in that
    ''' section because the extension is still attached to it.
    ''' </summary>
    Public Class Len
        Public Const FileType As Integer = 1
        Public Const CardNumber As Integer = 14
        Public Const RenewalIndex As Integer = 1
        Public Const ReplacementIndex As Integer = 1
        Public Const Country As Integer = 3
        Public Const [Date] As Integer = 8
        Public Const Time As Integer = 4
    End Class

    Private Shared Function pCleanFileName(_value As String) As String
        ' Loops until no pair remains, so any run collapses to a single underscore: "a____b"
        ' becomes "a__b" after one pass and "a_b" after the next. Single underscores, including
        ' leading or trailing ones, are left alone.
        While _value.Contains("__")
            _value = _value.Replace("__", "_")
        End While

        Return _value
    End Function


    Private Shared Function pCheckFileSections(_value As String) As Boolean
        _value = _value.Trim()
        ' Only an empty or whitespace-only name stops here; the section checks below split the
        ' trimmed value.
        If (_value.Length() = 0) Then
            Return False
        End If

        Try
            'Check each section
            '<C>_Card_number_16_Renewal_replacement_CCC_YYYYMMDD_HHMM.TGD
            Dim _sections() As String = _value.Split("_"c)
            If (_sections.Length() <> 5) Then
                Return False
            End If
            'section 0 FileType Len=1
            If (_sections(0).Length() <> 1) Then
                Return False
            End If
            'section 1 Card_number_16_Renewal_replacement Len=16
            If ((_sections(1).Length() <> 16) AndAlso (_sections(1).Length() <> 14)) Then
                Return False
            End If
            'section 2 Country Len=3
            If ((_sections(2).Trim().Length() < 1) OrElse (_sections(2).Trim().Length() > 3)) Then
                Return False
            End If
            'section 3 year, month and day UTC
            If (_sections(3).Length <> 8) Then
                Return False
            End If
            'section 4 hour and minutes UTC
            If (_sections(4).Length <> 8) Then
                Return False
            End If
            'section .TGD
            Dim _endsection() As String = _value.Split("."c)
            If (_endsection.Length() <> 2) Then
                Return False
            End If
            If (_endsection(1).Length() <> 3) Then
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try


    End Function
    Private Shared Function pCheckFileType(_value As String) As Boolean
        ' Accepts only "c" or "C".
        Return (_value.ToLower() = "c")
    End Function
    Private Shared Function pCheckCountry(_value As String) As Boolean
        _value = _value.Trim()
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
            ' constructor rejects out-of-range parts such as month 13 or minute 60 with
            ' ArgumentOutOfRangeException; both end in the Catch as False.
            Dim _creationDate As New DateTime(Integer.Parse(_year), Integer.Parse(_month), Integer.Parse(_day), Integer.Parse(_hour), Integer.Parse(_minute), 0)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function pCheckRenewalIndex(_value As String) As Boolean
        If (_value.Length <> 1) Then
            Return False
        End If
        ' Char.IsNumber also accepts Unicode numeric characters beyond 0–9, such as superscript
        ' digits.
        Return Char.IsNumber(_value(0))
    End Function

    Private Shared Function pCheckReplacementIndex(_value As String) As Boolean
        If (_value.Length <> 1) Then
            Return False
        End If

        Return Char.IsNumber(_value(0))
    End Function

    Private Shared Function pCheckExtension(_value As String) As Boolean
        ' Path.GetExtension yields ".TGD" with the dot, compared here without regard to case.
        Return (_value.ToLower() = ".tgd")
    End Function

#End Region

#Region "Catchers"


    Private Shared Function pCatchFileType(_fileName As String) As String
        ' Section 0 after splitting on "_", the single type letter.
        Dim _result As String = _fileName.Split("_"c)(0)
        Return _result
    End Function

    Private Shared Function pCatchCountry(_fileName As String) As String
        ' No underscores can remain after the split, so Replace changes nothing; Trim drops
        ' surrounding spaces.
        Dim _result As String = _fileName.Split("_"c)(2).Replace("_", "").Trim()
        Return _result
    End Function

    Private Shared Function pCatchDriverCard(_fileName As String) As String
        ' Only the first 14 characters are taken, so in a 16-character block the renewal and
        ' replacement digits are left out.
        Dim _cardNumber16 As String = _fileName.Split("_"c)(1)
        Dim _result As String = String.Empty
        _result += _cardNumber16(0)
        _result += _cardNumber16(1)
        _result += _cardNumber16(2)
        _result += _cardNumber16(3)
        _result += _cardNumber16(4)
        _result += _cardNumber16(5)
        _result += _cardNumber16(6)
        _result += _cardNumber16(7)
        _result += _cardNumber16(8)
        _result += _cardNumber16(9)
        _result += _cardNumber16(10)
        _result += _cardNumber16(11)
        _result += _cardNumber16(12)
        _result += _cardNumber16(13)
        Return _result.Replace("_", "").Trim()
    End Function

    Private Shared Function pCatchRenewalIndex(_fileName As String) As String
        Dim _cardNumber16RenewalReplacement As String = _fileName.Split("_"c)(1)
        ' The Char at position 14 is returned as a one-character String.
        Return _cardNumber16RenewalReplacement(14)
    End Function


    Private Shared Function pCatchReplacementIndex(_fileName As String) As String
        Dim _cardNumber16RenewalReplacement As String = _fileName.Split("_"c)(1)
        ' The Char at position 15, converted to a one-character String.
        Return _cardNumber16RenewalReplacement(15)
    End Function



    Private Shared Function pCatchYear(_fileName As String) As String
        Dim _result As String = String.Empty
        ' Section 3 is YYYYMMDD: the year is characters 0–3, the month 4–5 and the day 6–7.
        Dim _aYYYYMMDD_HHmm As String = _fileName.Split("_"c)(3)
        _result += _aYYYYMMDD_HHmm(0)
        _result += _aYYYYMMDD_HHmm(1)
        _result += _aYYYYMMDD_HHmm(2)
        _result += _aYYYYMMDD_HHmm(3)
        Return _result
    End Function
    Private Shared Function pCatchMonth(_fileName As String) As String
        Dim _result As String = String.Empty
        Dim _aYYYYMMDD_HHmm As String = _fileName.Split("_"c)(3)
        _result += _aYYYYMMDD_HHmm(4)
        _result += _aYYYYMMDD_HHmm(5)
        Return _result
    End Function
    Private Shared Function pCatchDay(_fileName As String) As String
        Dim _result As String = String.Empty
        Dim _aYYYYMMDD_HHmm As String = _fileName.Split("_"c)(3)
        _result += _aYYYYMMDD_HHmm(6)
        _result += _aYYYYMMDD_HHmm(7)
        Return _result
    End Function
    Private Shared Function pCatchHour(_fileName As String) As String
        Dim _result As String = String.Empty
        ' Section 4 is "HHMM.TGD"; the hour is characters 0–1 and pCatchMinute reads 2–3, so the
        ' extension is never read as time.
        Dim _aYYYYMMDD_HHmm As String = _fileName.Split("_"c)(4)
        _result += _aYYYYMMDD_HHmm(0)
        _result += _aYYYYMMDD_HHmm(1)
        Return _result
    End Function
    Private Shared Function pCatchMinute(_fileName As String) As String
        Dim _result As String = String.Empty
        Dim _aYYYYMMDD_HHmm As String = _fileName.Split("_"c)(4)
        _result += _aYYYYMMDD_HHmm(2)
        _result += _aYYYYMMDD_HHmm(3)
        Return _result.Replace("_", "").Trim()
    End Function

    Private Shared Function pCatchExtension(_fileName As String) As String
        ' Returns the text from the last dot, for example ".TGD", or an empty string when the name
        ' has no extension.
        Return IO.Path.GetExtension(_fileName)
    End Function

#End Region





End Class
End Namespace
