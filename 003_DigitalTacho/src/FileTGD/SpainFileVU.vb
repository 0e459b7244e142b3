Namespace FileTGD
Public Class SpainFileVU
    Implements IFileInfo

    ''' <summary>
    ''' Name prefix and extension of this format; pCheckFileType and pCheckExtension compare
    ''' ignoring case, so 'v_' and '.tgd' are accepted as well.
    ''' </summary>
    Public Const FilePrefix = "V_"
    Public Const FileTerminacio = ".TGD"

    ''' <summary>
    ''' Pieces of the file name, stored only after IsValidFormat has accepted it.
    ''' </summary>
    Private m_Country As String
    Private m_Matricula As String
    Private m_CreationDate As DateTime

    Private m_Extension As String
    ''' <summary>
    ''' Assigned once in the constructor; returned by ContentVU and handed to every Builder name
    ''' method.
    ''' </summary>
    Private ReadOnly m_FileVU As FileVU

    ''' <summary>
    ''' The name must pass IsValidFormat (otherwise ArgumentException); its parts are kept and the
    ''' vehicle-unit file is read at once.
    ''' </summary>
    Public Sub New(ByVal _pathFileName As String)
        ' Validation happens inside CatchCreationDateFromFileName, which is why it runs before the
        ' pCatch calls: a bad name throws ArgumentException before any section is indexed and
        ' before FileVU is created. FileVU gets the full path, while the checks see only the name
        ' part.
        Dim _fileName As String = System.IO.Path.GetFileName(_pathFileName)
        m_CreationDate = CatchCreationDateFromFileName(_fileName)
        m_Matricula = pCatchMatricula(_fileName)
        m_Country = pCatchCountry(_fileName)
        m_Extension = pCatchExtension(_fileName)
        m_FileVU = New FileVU(_pathFileName)
    End Sub

#Region "Shared Methods"
#Region "Getters"
    ''' <summary>
    ''' No validation here: a name with fewer than two underscore sections throws
    ''' IndexOutOfRangeException. The returned registration has spaces, '?' and '-' stripped, so a
    ''' section 'AB-12 3' gives 'AB123'.
    ''' </summary>
    Public Shared Function GetMatricula(ByVal _fileName As String) As String
        Return pCatchMatricula(_fileName)
    End Function
#End Region
#Region "NameValidation"
    ''' <summary>
    ''' Stops at the first failing check and appends a newline plus the reason to _msgError. The
    ''' section check comes first because the later character indexing depends on the lengths it
    ''' enforces. An unexpected exception overwrites _msgError with its message instead of
    ''' appending, and here the registration and country are checked before the date.
    ''' </summary>
    Public Shared Function IsValidFormat(ByVal _fileName As String, ByRef _msgError As String) As Boolean
        Try
            If Not pCheckFileSections(_fileName) Then
                _msgError &= vbNewLine & "no valid file sections"
                Return False
            End If

            If Not pCheckFileType(_fileName) Then
                _msgError &= vbNewLine & "no valid file type"
                Return False
            End If

            Dim tempValue As String

            tempValue = pCatchMatricula(_fileName)
            If Not pCheckMatricula(tempValue) Then
                _msgError &= vbNewLine & "no valid matricula"
                Return False
            End If

            tempValue = pCatchCountry(_fileName)
            If Not pCheckCountry(tempValue) Then
                _msgError &= vbNewLine & "no valid country"
                Return False
            End If

            ' tempValue is reused for the year, while the other date parts get their own
            ' variables.
            tempValue = pCatchYear(_fileName)
            Dim TempMonth As String = pCatchMonth(_fileName)
            Dim TempDay As String = pCatchDay(_fileName)
            Dim TempHour As String = pCatchHour(_fileName)
            Dim TempMinute As String = pCatchMinute(_fileName)
            If Not pCheckDate(tempValue, TempMonth, TempDay, TempHour, TempMinute) Then
                _msgError &= vbNewLine & "no valid date"
                Return False
            End If

            tempValue = pCatchExtension(_fileName)
            If Not pCheckExtension(tempValue) Then
                _msgError &= vbNewLine & "no valid extension"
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
    ''' Parsing follows validation, so the Integer.Parse calls only meet values pCheckDate already
    ''' accepted. Seconds are fixed at 0 and the result has Kind Unspecified.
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
    ''' A registration made only of removed characters, e.g. '-', passes pCheckFileSections because
    ''' it is non-empty, but becomes empty here and then fails pCheckMatricula.
    ''' </summary>
    Private Shared Function pCatchMatricula(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Return array(1).Replace("_", "").Replace(" ", "").Replace("?", "").Replace("-", "")
    End Function

    ''' <summary>
    ''' Third section, trimmed; its 1 to 3 length range is checked in both pCheckFileSections and
    ''' pCheckCountry.
    ''' </summary>
    Private Shared Function pCatchCountry(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Return array(2).Replace("_", "").Trim()
    End Function

    ''' <summary>
    ''' Characters 0–3 of the eight-character fourth section YYYYMMDD.
    ''' </summary>
    Private Shared Function pCatchYear(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim yearValue As String = String.Empty
        yearValue &= array(3)(0)
        yearValue &= array(3)(1)
        yearValue &= array(3)(2)
        yearValue &= array(3)(3)
        Return yearValue
    End Function

    ''' <summary>
    ''' Characters 4–5 of the date section.
    ''' </summary>
    Private Shared Function pCatchMonth(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim monthValue As String = String.Empty
        monthValue &= array(3)(4)
        monthValue &= array(3)(5)
        Return monthValue
    End Function

    ''' <summary>
    ''' Characters 6–7 of the date section.
    ''' </summary>
    Private Shared Function pCatchDay(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim dayValue As String = String.Empty
        dayValue &= array(3)(6)
        dayValue &= array(3)(7)
        Return dayValue
    End Function

    ''' <summary>
    ''' The fifth section still carries the extension, e.g. 'HHmm.TGD'; characters 0–1 are the hour.
    ''' </summary>
    Private Shared Function pCatchHour(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim hourValue As String = String.Empty
        hourValue &= array(4)(0)
        hourValue &= array(4)(1)
        Return hourValue
    End Function

    ''' <summary>
    ''' Characters 2–3 of the fifth section, just before the '.'.
    ''' </summary>
    Private Shared Function pCatchMinute(ByVal _fileName As String) As String
        Dim array() As String = _fileName.Split(New Char() {"_"c})
        Dim minuteValue As String = String.Empty
        minuteValue &= array(4)(2)
        minuteValue &= array(4)(3)
        Return minuteValue
    End Function

    ''' <summary>
    ''' Includes the leading dot, e.g. '.TGD'.
    ''' </summary>
    Private Shared Function pCatchExtension(ByVal _fileName As String) As String
        Return System.IO.Path.GetExtension(_fileName)
    End Function

#End Region
#Region "Validations"
    ''' <summary>
    ''' Throws internally for each broken rule and turns any exception into False. Splitting on '_'
    ''' must give exactly five sections: a one-character type, a non-empty registration, a country
    ''' of 1–3 characters after trimming, an eight-character date and an eight-character last
    ''' section. Splitting on '.' must then give exactly two pieces with a three-character tail, so
    ''' a dot inside the registration fails.
    ''' </summary>
    Private Shared Function pCheckFileSections(ByVal _value As String) As Boolean
        Try
            Dim parts() As String = _value.Split(New Char() {"_"c})
            If parts.Length <> 5 Then
                Throw New ArgumentException("invalid sections number")
            End If

            If parts(0).Length <> Len.FileType Then
                Throw New ArgumentException("invalid section type")
            End If

            If parts(1).Length = 0 Then
                Throw New ArgumentException("invalid section matricula")
            End If

            If parts(2).Trim.Length < 1 OrElse parts(2).Trim.Length > 3 Then
                Throw New ArgumentException("invalid section country")
            End If

            If parts(3).Length <> Len.Date Then
                Throw New ArgumentException("invalid section date")
            End If

            ' Eight rather than Len.Time, because the section includes the extension: 'HHmm' (4)
            ' plus '.TGD' (4) gives 8.
            If parts(4).Length <> 8 Then
                Throw New ArgumentException("invalid section time")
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
    ''' Case-insensitive test of the first character of the whole name; the section check has
    ''' already ensured it exists.
    ''' </summary>
    Private Shared Function pCheckFileType(ByVal _value As String) As Boolean
        Return (CStr(_value(0)).ToLower = "v")
    End Function

    ''' <summary>
    ''' Tests the value after pCatchMatricula has removed spaces, '?' and '-'.
    ''' </summary>
    Private Shared Function pCheckMatricula(ByVal _value As String) As Boolean
        Return _value.Trim.Length > 0
    End Function

    ''' <summary>
    ''' Same 1 to 3 length range as the section check, applied to the trimmed value.
    ''' </summary>
    Private Shared Function pCheckCountry(ByVal _value As String) As Boolean
        _value = _value.Trim
        If _value.Length <= 0 OrElse _value.Length >= 4 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Out-of-range parts such as month '13' or minute '60' make the DateTime constructor throw,
    ''' and non-numeric text makes Integer.Parse throw; both give False.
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
    ''' Case-insensitive match of the GetExtension result, dot included.
    ''' </summary>
    Private Shared Function pCheckExtension(ByVal _value As String) As Boolean
        Return (_value.ToLower = ".tgd")
    End Function
#End Region
#End Region

#Region "Properties"

#Region "Content"
    ''' <summary>
    ''' A vehicle-unit file has no driver-card content, so this always throws NotSupportedException.
    ''' </summary>
    Public ReadOnly Property ContentDC() As FileCard Implements IFileInfo.ContentDC
        Get
            Throw New NotSupportedException
        End Get
    End Property

    Public ReadOnly Property ContentVU() As FileVU Implements IFileInfo.ContentVU
        Get
            Return Me.m_FileVU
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
            Return Dictionary.eEquipmentType.VehicleUnit
        End Get
    End Property
#End Region
#Region "FileName Format Builders"
    ''' <summary>
    ''' Builder receives only the FileVU, so the name comes from the file content, not from the name
    ''' this object was opened with.
    ''' </summary>
    Public Function FileNameOfFranceFormat() As String Implements IFileInfo.FileNameOfFranceFormat
        Return Builder.FranceFileVU(Me.m_FileVU)
    End Function

    Public Function FileNameOfSpainFormat() As String Implements IFileInfo.FileNameOfSpainFormat
        Return Builder.SpainFileVU(Me.m_FileVU)
    End Function

    Public Function FileNameOfRestOfEuropeFormat() As String Implements IFileInfo.FileNameOfRestOfEuropeFormat
        Return Builder.RestOfEuropeFileVU(Me.m_FileVU)
    End Function

    ''' <summary>
    ''' Shared description of the name pattern: a resource heading, the pattern, then one list item
    ''' per placeholder, assembled with Tools helpers and wrapped by Tools.Div.
    ''' </summary>
    Public Shared ReadOnly Property DescriptionFormat() As String
        Get
            Dim value As String = Tools.H2(My.Resources.FileFormat.SpainFileVehicleUnit) & ControlChars.CrLf
            value &= Tools.H3("V_NNN…N_CCC_YYYYMMDD_HHmm.TGD") & ControlChars.CrLf
            value &= Tools.ul(Tools.Li(Tools.Strong("V:") & My.Resources.FileFormat.VehicleUnitIdentifier) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("NNN…N:") & My.Resources.FileFormat.VehicleRegistrationNumber) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("CCC:") & My.Resources.FileFormat.CountryCode3) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("YYYY:") & My.Resources.FileFormat.Year) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("MM:") & My.Resources.FileFormat.Month) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("DD:") & My.Resources.FileFormat.DayUTC) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong("HHmm:") & My.Resources.FileFormat.HoursMinutesUTC) & _
                                    ControlChars.CrLf & _
                                    Tools.Li(Tools.Strong(".TGD:") & My.Resources.FileFormat.d) _
                                )
            Return Tools.Div(value)
        End Get
    End Property
#End Region
#Region "FileName Original"
    ''' <summary>
    ''' Rebuilds the Spain-format name from the content instead of returning the name given to the
    ''' constructor.
    ''' </summary>
    Public ReadOnly Property FileNameOfOriginalFormat() As String Implements IFileInfo.FileNameOfOriginalFormat
        Get
            Return FileNameOfSpainFormat()
        End Get
    End Property
#End Region
#Region "Checkers"
    ''' <summary>
    ''' Fixed answers: this type always represents a vehicle unit.
    ''' </summary>
    Public ReadOnly Property IsDriverCard() As Boolean Implements IFileInfo.IsDriverCard
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsVehicleUnit() As Boolean Implements IFileInfo.IsVehicleUnit
        Get
            Return True
        End Get
    End Property
#End Region
#End Region

#Region "Private classes"
    ''' <summary>
    ''' FileType and Date feed pCheckFileSections; the time section is compared with a literal 8
    ''' there because it carries the extension.
    ''' </summary>
    Public Class Len
        Public Const FileType As Integer = 1

        Public Const [Date] As Integer = 8
        Public Const Time As Integer = 4
    End Class
#End Region
End Class
End Namespace
