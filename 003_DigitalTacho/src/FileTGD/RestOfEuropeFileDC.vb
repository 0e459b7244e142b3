Imports DigitalTacho.FileTGD

Namespace FileTGD
Partial Public Class RestOfEuropeFileDC
    Implements IFileInfo

    ''' <summary>
    ''' Name prefix and extension of this format; the checks below compare ignoring case, so 'c_'
    ''' and '.ddd' are accepted as well.
    ''' </summary>
    Public Const FilePrefix = "C_"
    Public Const FileTerminacio = ".DDD"

    ''' <summary>
    ''' Card content read in the constructor; returned by ContentDC and handed to every Builder name
    ''' method.
    ''' </summary>
    Private m_FileCard As FileCard
    Private m_CreationDate As DateTime

    ''' <summary>
    ''' Pieces of the file name, stored only after the name has passed IsValidFormat.
    ''' </summary>
    Private m_CardNumber As String
    Private m_FirstLetterOfFirstName As String
    Private m_Surname As String
    Private m_Extension As String

#Region "Constructor"
    Public Sub New(ByVal _pathFileName As String)
        ' Defaults to signature verification turned on.
        Me.New(_pathFileName, True)
    End Sub
    ''' <summary>
    ''' The name must pass IsValidFormat (otherwise ArgumentException); its parts are kept and the card
    ''' file is read at once.
    ''' </summary>
    Public Sub New(ByVal _pathFileName As String, ByVal _VerifySignatureWebService As Boolean)
        ' Only the name part is validated; the full path still goes to DoRead.
        ' CatchCreationDateFromFileName must run first: it throws ArgumentException for a bad name
        ' before any pCatch call could index a missing section, and before the card file is
        ' touched.
        Dim _fileName As String = System.IO.Path.GetFileName(_pathFileName)
        m_CreationDate = CatchCreationDateFromFileName(_fileName)
        m_CardNumber = pCatchCardNumber(_fileName)
        m_FirstLetterOfFirstName = pCatchFirstLetterOfFirstName(_fileName)
        m_Surname = pCatchSurname(_fileName)
        m_Extension = pCatchExtension(_fileName)
        m_FileCard = New FileCard()
        ' The flag is set before DoRead so that it applies to that read.
        m_FileCard.VerifySignatureWebService = _VerifySignatureWebService
        m_FileCard.DoRead(_pathFileName)
    End Sub
#End Region

#Region "Shared Methods"
#Region "Getters"
    ''' <summary>
    ''' Performs no validation: a name with fewer than six underscore sections raises
    ''' IndexOutOfRangeException instead of returning a value. For C_YYYYMMDD_HHmm_A_BBB_NNNNN.DDD
    ''' it returns NNNNN.
    ''' </summary>
    Public Shared Function GetDriverCard(ByVal _filename As String) As String
        Return pCatchCardNumber(_filename)
    End Function
#End Region
#Region "NameValidation"
    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, appending a newline plus the
    ''' reason to _msgError. The section check comes first because it guarantees the section count
    ''' and lengths that the later character indexing relies on. An unexpected exception replaces
    ''' _msgError with its message rather than appending to it.
    ''' </summary>
    Public Shared Function IsValidFormat(ByVal _fileName As String, ByRef _msgError As String) As Boolean
        Try
            Dim tempValue As String

            If Not pCheckFileSections(_fileName) Then
                _msgError &= vbNewLine & "invalid file len"
                Return False
            End If

            If Not pCheckFileType(_fileName) Then
                _msgError &= vbNewLine & "invalid file type"
                Return False
            End If

            ' The date and time parts stay as text here; pCheckDate does the parsing.
            Dim TempYear As String = pCatchYear(_fileName)
            Dim TempMonth As String = pCatchMonth(_fileName)
            Dim TempDay As String = pCatchDay(_fileName)
            Dim TempHour As String = pCatchHour(_fileName)
            Dim TempMinute As String = pCatchMinute(_fileName)

            If Not pCheckDate(TempYear, TempMonth, TempDay, TempHour, TempMinute) Then
                _msgError &= vbNewLine & "invalid date"
                Return False
            End If

            tempValue = pCatchFirstLetterOfFirstName(_fileName)
            If Not pCheckFirstLetterOfFirstName(tempValue) Then
                _msgError &= vbNewLine & "invalid first letter of first name"
                Return False
            End If

            tempValue = pCatchSurname(_fileName)
            If Not pCheckSurname(tempValue) Then
                _msgError &= vbNewLine & "invalid surname"
                Return False
            End If

            tempValue = pCatchCardNumber(_fileName)
            If Not pCheckCardNumber(tempValue) Then
                _msgError &= vbNewLine & "invalid card number"
                Return False
            End If

            tempValue = pCatchExtension(_fileName)
            If Not pCheckExtension(tempValue) Then
                _msgError &= vbNewLine & "invalid extension"
                Return False
            End If

            Return True
        Catch execption As Exception
            _msgError = execption.Message
            Return False
        End Try

    End Function
#End Region
#Region "DateValidation"
    ''' <summary>
    ''' Validates before parsing, so the Integer.Parse calls only see values already accepted by
    ''' pCheckDate. Seconds are always 0 and the DateTime has Kind Unspecified, with no time-zone
    ''' conversion applied.
    ''' </summary>
    Public Shared Function CatchCreationDateFromFileName(ByVal _fileName As String) As DateTime
        Dim msgError As String = String.Empty
        If Not IsValidFormat(_fileName, msgError) Then
            Throw New ArgumentException(msgError)
        End If
        Dim creationDate As New DateTime( _
                                        Integer.Parse(pCatchYear(_fileName)), _
                                        Integer.Parse(pCatchMonth(_fileName)), _
                                        Integer.Parse(pCatchDay(_fileName)), _
                                        Integer.Parse(pCatchHour(_fileName)), _
                                        Integer.Parse(pCatchMinute(_fileName)), _
                                        0 _
                                    )
        Return creationDate
    End Function
#End Region
#End Region

#Region "Private Shared Methods"
#Region "Getters"
    ''' <summary>
    ''' Returns the fifth underscore section with surrounding spaces trimmed. A surname containing
    ''' '_' would shift the sections and fail pCheckFileSections.
    ''' </summary>
    Private Shared Function pCatchSurname(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Return array(4).Replace("_", "").Trim()
    End Function

    ''' <summary>
    ''' Takes the sixth section and cuts it at the first '.', dropping the extension: 'NNNNN.DDD'
    ''' gives 'NNNNN'.
    ''' </summary>
    Private Shared Function pCatchCardNumber(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        array = array(5).Split(New Char() {"."c})
        Return array(0).Replace("_", "").Trim()
    End Function

    ''' <summary>
    ''' Returns the fourth section unchanged; pCheckFileSections enforces its length of one.
    ''' </summary>
    Private Shared Function pCatchFirstLetterOfFirstName(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Return array(3)
    End Function

    ''' <summary>
    ''' Characters 0–3 of the eight-character date section; callers rely on pCheckFileSections
    ''' having fixed that length, otherwise the indexing throws.
    ''' </summary>
    Private Shared Function pCatchYear(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim yearValue As String = String.Empty
        yearValue &= array(1)(0)
        yearValue &= array(1)(1)
        yearValue &= array(1)(2)
        yearValue &= array(1)(3)
        Return yearValue
    End Function

    ''' <summary>
    ''' Characters 4–5 of the date section, e.g. 'YYYYMMDD' yields 'MM'.
    ''' </summary>
    Private Shared Function pCatchMonth(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim monthValue As String = String.Empty
        monthValue &= array(1)(4)
        monthValue &= array(1)(5)
        Return monthValue
    End Function

    ''' <summary>
    ''' Characters 6–7 of the date section.
    ''' </summary>
    Private Shared Function pCatchDay(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim dayValue As String = String.Empty
        dayValue &= array(1)(6)
        dayValue &= array(1)(7)
        Return dayValue
    End Function

    ''' <summary>
    ''' Characters 0–1 of the four-character time section HHmm.
    ''' </summary>
    Private Shared Function pCatchHour(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim hourValue As String = String.Empty
        hourValue &= array(2)(0)
        hourValue &= array(2)(1)
        Return hourValue
    End Function

    ''' <summary>
    ''' Characters 2–3 of the time section.
    ''' </summary>
    Private Shared Function pCatchMinute(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim minuteValue As String = String.Empty
        minuteValue &= array(2)(2)
        minuteValue &= array(2)(3)
        Return minuteValue
    End Function

    ''' <summary>
    ''' Path.GetExtension includes the dot, e.g. '.DDD', which is why pCheckExtension compares
    ''' against '.ddd'.
    ''' </summary>
    Private Shared Function pCatchExtension(ByVal _fileName As String) As String
        Return System.IO.Path.GetExtension(_fileName)
    End Function

#End Region
#Region "Validations"
    ''' <summary>
    ''' Structural check that throws internally for each broken rule; the Catch turns every throw
    ''' into False. Splitting on '_' must give six sections with lengths 1, 8, 4, 1, at least 1 and
    ''' at least 5, e.g. C_YYYYMMDD_HHmm_A_BBB_NNNNN.DDD passes. Splitting on '.' must then give
    ''' exactly two pieces with a three-character tail, so any extra dot anywhere in the name fails.
    ''' </summary>
    Private Shared Function pCheckFileSections(ByVal _value As String) As Boolean
        Try
            Dim parts() As String = _value.Split(New Char() {"_"c})
            If parts.Length <> 6 Then
                Throw New ArgumentException("invalid sections number")
            End If

            If parts(0).Length <> Len.FileType Then
                Throw New ArgumentException("invalid section type")
            End If

            If parts(1).Length <> Len.Date Then
                Throw New ArgumentException("invalid section date")
            End If

            If parts(2).Length <> Len.Time Then
                Throw New ArgumentException("invalid section time")
            End If

            If parts(3).Length <> Len.DriverFirstLetterFirstName Then
                Throw New ArgumentException("invalid section driver first name first letter")
            End If

            If parts(4).Length = 0 Then
                Throw New ArgumentException("invalid section surname")
            End If

            ' The card section still includes '.DDD' here, so five characters allow a
            ' one-character card number plus the four-character extension, e.g. 'N.DDD'.
            If parts(5).Length < 5 Then
                Throw New ArgumentException("invalid section cardNumber")
            End If

            parts = _value.Split(New Char() {"."c})
            If parts.Length <> 2 Then
                Throw New ArgumentException("invalid extensions number")
            End If

            If parts(1).Length <> 3 Then
                Throw New ArgumentException("invalid section extension")
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks only at the first character of the whole name, ignoring case; IsValidFormat calls this
    ''' after the section check, so the name is not empty.
    ''' </summary>
    Private Shared Function pCheckFileType(ByVal _value As String) As Boolean
        Return (CStr(_value(0)).ToLower = "c")
    End Function

    ''' <summary>
    ''' Rejects only a blank value; the length floor comes from pCheckFileSections.
    ''' </summary>
    Private Shared Function pCheckCardNumber(ByVal _value As String) As Boolean
        Return _value.Trim.Length > 0
    End Function

    ''' <summary>
    ''' The section is exactly one character by this point, so only _value(0) is tested; a digit or
    ''' symbol fails.
    ''' </summary>
    Private Shared Function pCheckFirstLetterOfFirstName(ByVal _value As String) As Boolean
        Return Char.IsLetter(_value(0))
    End Function

    ''' <summary>
    ''' Accepts letters (accented ones included) and whitespace only, so a hyphen, apostrophe or
    ''' digit in the surname makes the name invalid; an empty value is rejected.
    ''' </summary>
    Private Shared Function pCheckSurname(ByVal _value As String) As Boolean
        If _value.Length = 0 Then
            Return False
        End If

        Dim dig As Char
        For Each dig In _value
            If Not Char.IsLetter(dig) Then
                If Not Char.IsWhiteSpace(dig) Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Lets DateTime reject out-of-range values. Month '13', day '31' in a 30-day month or hour
    ''' '24' make the constructor throw, and non-numeric text makes Integer.Parse throw; either case
    ''' returns False.
    ''' </summary>
    Private Shared Function pCheckDate(ByVal _year As String, ByVal _month As String, ByVal _day As String, ByVal _hour As String, ByVal _minute As String) As Boolean
        Try
            Dim testDate As New DateTime(Integer.Parse(_year), Integer.Parse(_month), Integer.Parse(_day), Integer.Parse(_hour), Integer.Parse(_minute), 0)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Case-insensitive, so '.DDD' and '.ddd' both pass.
    ''' </summary>
    Private Shared Function pCheckExtension(ByVal _value As String) As Boolean
        Return (_value.ToLower = ".ddd")
    End Function
#End Region
#End Region

#Region "Properties"
#Region "Content"
    ''' <summary>
    ''' The FileCard created and read in the constructor; set for every successfully constructed
    ''' instance.
    ''' </summary>
    Public ReadOnly Property ContentDC() As FileCard Implements IFileInfo.ContentDC
        Get
            Return Me.m_FileCard
        End Get
    End Property

    ''' <summary>
    ''' A driver-card file carries no vehicle-unit content, so this always throws
    ''' NotSupportedException.
    ''' </summary>
    Public ReadOnly Property ContentVU() As FileVU Implements IFileInfo.ContentVU
        Get
            Throw New NotSupportedException
        End Get
    End Property
#End Region
#Region "Informators"
    Public ReadOnly Property CreationDate() As DateTime Implements IFileInfo.CreationDate
        Get
            Return m_CreationDate
        End Get
    End Property

    Public ReadOnly Property EquipmentType() As Dictionary.eEquipmentType Implements IFileInfo.EquipmentType
        Get
            Return Dictionary.eEquipmentType.DriverCard
        End Get
    End Property
#End Region
#Region "FileName Format Builders"
    ''' <summary>
    ''' Builder receives only the read card, not the name this object was opened with, so the result
    ''' is derived from card content.
    ''' </summary>
    Public Function FileNameOfFranceFormat() As String Implements IFileInfo.FileNameOfFranceFormat
        Return Builder.FranceFileDC(Me.m_FileCard)
    End Function

    Public Function FileNameOfSpainFormat() As String Implements IFileInfo.FileNameOfSpainFormat
        Return Builder.SpainFileDC(m_FileCard)
    End Function

    Public Function FileNameOfRestOfEuropeFormat() As String Implements IFileInfo.FileNameOfRestOfEuropeFormat
        Return Builder.RestOfEuropeFileDC(Me.m_FileCard)
    End Function

    ''' <summary>
    ''' Shared text describing the name pattern: a resource heading, the pattern itself, then one
    ''' list item per placeholder with its resource description. It is all assembled through Tools
    ''' helpers and wrapped by Tools.Div.
    ''' </summary>
    Public Shared ReadOnly Property DescriptionFormat() As String
        Get
            Dim value As String = Tools.H2(My.Resources.FileFormat.RestOfEuropeFileCard & ":") & ControlChars.CrLf
            value &= Tools.H3("C_YYYYMMDD_HHmm_A_BBB…B_NNN…N.DDD") & ControlChars.CrLf
            value &= Tools.ul(Tools.Li(Tools.Strong("C:") & My.Resources.FileFormat.CardDataIdentifier) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("YYYY:") & My.Resources.FileFormat.Year) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("MM:") & My.Resources.FileFormat.Month) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("DD:") & My.Resources.FileFormat.DayUTC) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("HHmm:") & My.Resources.FileFormat.HoursMinutesUTC) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("A:") & My.Resources.FileFormat.FirstLetterOfDriverName) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("BBB…B:") & My.Resources.FileFormat.DriverSurname) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("NNN…N:") & My.Resources.FileFormat.DriverCard14) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong(".DDD:") & My.Resources.FileFormat.d) _
                                )
            Return Tools.Div(value)
        End Get
    End Property
#End Region
#Region "FileName Original"
    ''' <summary>
    ''' Rebuilds the name from card content in the rest-of-Europe format rather than returning the
    ''' name passed to the constructor.
    ''' </summary>
    Public ReadOnly Property FileNameOfOriginalFormat() As String Implements IFileInfo.FileNameOfOriginalFormat
        Get
            Return FileNameOfRestOfEuropeFormat()
        End Get
    End Property
#End Region
#Region "Checkers"
    ''' <summary>
    ''' Fixed answers: this type always represents a driver card.
    ''' </summary>
    Public ReadOnly Property IsDriverCard() As Boolean Implements IFileInfo.IsDriverCard
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property IsVehicleUnit() As Boolean Implements IFileInfo.IsVehicleUnit
        Get
            Return False
        End Get
    End Property
#End Region
#End Region

#Region "Private classes"
    ''' <summary>
    ''' Section lengths used by pCheckFileSections; Date covers YYYYMMDD (8) and Time covers HHmm
    ''' (4).
    ''' </summary>
    Public Class Len
        Public Const FileType As Integer = 1
        Public Const CardNumber As Integer = 14
        Public Const DriverFirstLetterFirstName As Integer = 1

        Public Const [Date] As Integer = 8
        Public Const Time As Integer = 4
    End Class
#End Region
End Class

End Namespace
