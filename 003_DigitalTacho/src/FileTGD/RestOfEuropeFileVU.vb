' Recognises vehicle-unit download files named M_YYYYMMDD_HHmm_plate_VIN.DDD and exposes their
' parsed content through IFileInfo. IsValidFormat runs a fixed chain of checks. The section-shape
' check runs first, so the pCatch helpers can index split parts and characters without range
' errors. Each failed check appends its own line to the caller's message. The constructor
' validates the bare file name through CatchCreationDateFromFileName, keeps the name parts, and
' only then loads FileVU from the full path. The alternative names are produced by Builder from
' the loaded FileVU, not from the incoming name.
Option Explicit On
Option Strict On

Imports System.IO
Imports SmartCardsComm

Namespace FileTGD

    ' Fichero VU para el resto de Europa

    Public Class RestOfEuropeFileVU
        Implements IFileInfo

        'M_YYYYMMDD_HHmm_XXX…X_ZZZ…Z.DDD
        'Where:
        'YYYYMMDD_HHmm = Date and time of the first active of the downloaded data. 
        'XXX…X = Vehicle registration number, as recorded in ‘Vehicle registration number’ data element (not limited in length).
        'ZZZ…Z = VIN, if the ‘Vehicle identification number’ data element is available: minimum 5 characters (not limited in length).

        'It shall be compulsory to use the following characters for file exchange:
        'A B C D E F G H I J K L M N O P Q R S T U V
        'W X Y Z A B C D E F G H I J K L M N O P Q R
        'S T U V W X Y Z 0 1 2 3 4 5 6 7 8 9 _

        'Note: the ‘_’ separator is used in the name due to a lack of characters 
        'the standard did not specify. This separator was used for the other character 
        'files (e.g. EF_YYYYMMDD_HHmm.DDD) so for uniformity it is used here.

        Public Const FilePrefix As String = "M_" 'Prefijo obligatorio
        Public Const FileTerminacio As String = ".DDD" 'Extensión del fichero


        ''' <summary>
        ''' Name parts kept by the constructor; m_Extension keeps the leading dot, as
        ''' Path.GetExtension returns it, e.g. ".DDD".
        ''' </summary>
        Private m_Bastidor As String 'N.Bastidor
        Private m_Matricula As String 'Matricula
        Private m_CreationDate As Date 'Fecha de creación
        Private m_Extension As String    'Extension

        ''' <summary>
        ''' Does not validate first, so a name with fewer than four underscore-separated parts
        ''' throws IndexOutOfRangeException instead of returning a value.
        ''' </summary>
        Public Shared Function GetMatricula(ByVal _fileName As String) As String
            Return pCatchMatricula(_fileName)
        End Function

        ''' <summary>
        ''' Returns True only when all six checks pass, and stops at the first failure. _msgError is
        ''' extended rather than reset, so a caller can collect messages from several format checks.
        ''' An unexpected exception replaces it with the exception text.
        ''' </summary>
        Public Shared Function IsValidFormat(ByVal _fileName As String, ByRef _msgError As String) As Boolean

            Try 'error
                Dim value As String

                ' Verificamos que sea el formato de FileVU 
                If Not pCheckFileSections(_fileName) Then
                    _msgError = _msgError & vbCrLf & "invalid file len"
                    Return False
                End If
                ' Verificamos que el fichero sea del tipo M
                If Not pCheckFileType(_fileName) Then
                    _msgError = _msgError & vbCrLf & "invalid file type"
                    Return False
                End If
                ' Verificamos la fecha YYYYMMDD
                Dim _y As String = pCatchYear(_fileName)
                Dim _mon As String = pCatchMonth(_fileName)
                Dim _d As String = pCatchDay(_fileName)
                Dim _h As String = pCatchHour(_fileName)
                Dim _min As String = pCatchMinute(_fileName)
                If Not pCheckDate(_y, _mon, _d, _h, _min) Then
                    _msgError = _msgError & vbCrLf & "invalid date"
                    Return False
                End If
                ' Verificamos Matricula
                value = pCatchMatricula(_fileName)
                If Not pCheckMatricula(value) Then
                    _msgError = _msgError & vbCrLf & "invalid matricula"
                    Return False
                End If
                ' Verificamos Bastidor
                value = pCatchBastidor(_fileName)
                If Not pCheckBastidor(value) Then
                    _msgError = _msgError & vbCrLf & "invalid bastidor"
                    Return False
                End If
                ' Verificamos la extensión .DDD obligatoria
                value = pCatchExtension(_fileName)
                If Not pCheckExtension(value) Then
                    _msgError = _msgError & vbCrLf & "invalid extension"
                    Return False
                End If

                Return True
            Catch ex As Exception
                ' Overwrites everything accumulated so far, including text passed in by the
                ' caller.
                _msgError = ex.Message
                Return False
            End Try

        End Function

        ''' <summary>
        ''' Validation runs before parsing, so the Integer.Parse calls below receive already-checked
        ''' text. The ArgumentException message starts with a line break because _msg begins empty.
        ''' </summary>
        Public Shared Function CatchCreationDateFromFileName(ByVal _fileName As String) As Date
            Dim _msg As String = String.Empty
            If Not IsValidFormat(_fileName, _msg) Then
                Throw New ArgumentException(_msg)
            End If
            Dim _d As Date
            _d = New Date(Integer.Parse(pCatchYear(_fileName)), Integer.Parse(pCatchMonth(_fileName)), Integer.Parse(pCatchDay(_fileName)), Integer.Parse(pCatchHour(_fileName)), Integer.Parse(pCatchMinute(_fileName)), 0)
            Return _d
        End Function

        '        M_YYYYMMDD_HHmm_XXX…X_ZZZ…Z.DDD

        Private Shared Function pCatchMatricula(ByVal _fileName As String) As String
            ' Part 3 of the underscore split is the plate. A plate containing its own underscore
            ' would shift the parts, but such a name already fails the five-part check.
            Dim _arrayTemp As String() = _fileName.Split(CType("_", Char))
            Dim _second As String = _arrayTemp(3).Replace("_", "")
            Return _second.Trim
        End Function

        Private Shared Function pCatchBastidor(ByVal _fileName As String) As String
            Dim _arrayTemp As String() = _fileName.Split(CType("_", Char))
            ' The last part still holds the extension, so it is cut at the first dot, e.g.
            ' VF1ABCDE.DDD gives VF1ABCDE.
            Dim _firstInSecond As String = _arrayTemp(4).Split(CType(".", Char))(0)
            Dim _secondInFirst As String = _firstInSecond.Replace("_", "")
            Return _secondInFirst.Trim
        End Function

        ''' <summary>
        ''' Reads characters 0-3 of the eight-character date section. The month and day helpers
        ''' below take characters 4-5 and 6-7, and the hour and minute helpers take 0-1 and 2-3 of
        ''' the time section. None of them trims or checks for digits; pCheckDate does that.
        ''' </summary>
        Private Shared Function pCatchYear(ByVal _fileName As String) As String
            Dim _arrayTemp As String() = _fileName.Split(CType("_", Char))
            Dim _chain As String = String.Empty
            _chain &= _arrayTemp(1)(0)
            _chain &= _arrayTemp(1)(1)
            _chain &= _arrayTemp(1)(2)
            _chain &= _arrayTemp(1)(3)

            Return _chain
        End Function

        Private Shared Function pCatchMonth(ByVal _fileName As String) As String
            Dim _arrayTemp As String() = _fileName.Split(CType("_", Char))
            Dim _chain As String = String.Empty
            _chain &= _arrayTemp(1)(4)
            _chain &= _arrayTemp(1)(5)
            Return _chain
        End Function

        Private Shared Function pCatchDay(ByVal _fileName As String) As String
            Dim _arrayTemp As String() = _fileName.Split(CType("_", Char))
            Dim _chain As String = String.Empty
            _chain &= _arrayTemp(1)(6)
            _chain &= _arrayTemp(1)(7)
            Return _chain
        End Function

        Private Shared Function pCatchHour(ByVal _fileName As String) As String
            Dim _arrayTemp As String() = _fileName.Split(CType("_", Char))
            Dim _chain As String = String.Empty
            _chain &= _arrayTemp(2)(0)
            _chain &= _arrayTemp(2)(1)
            Return _chain
        End Function

        Private Shared Function pCatchMinute(ByVal _fileName As String) As String
            Dim _arrayTemp As String() = _fileName.Split(CType("_", Char))
            Dim _chain As String = String.Empty
            _chain &= _arrayTemp(2)(2)
            _chain &= _arrayTemp(2)(3)
            Return _chain
        End Function

        Private Shared Function pCatchExtension(ByVal _fileName As String) As String
            Return System.IO.Path.GetExtension(_fileName)
        End Function

        ''' <summary>
        ''' The exceptions act as early exits and all end in the catch as False, so their texts
        ''' never reach the caller. The five-part rule means the plate and VIN cannot contain
        ''' underscores. The two-part dot rule means no other dot may appear anywhere in the name.
        ''' </summary>
        Private Shared Function pCheckFileSections(ByVal _value As String) As Boolean

            Try
                Dim _values As String() = _value.Split(CType("_", Char))
                If _values.Length <> 5 Then
                    Throw New ArgumentException("invalid sections number")
                End If
                If _values(0).Length <> Len.FileType Then
                    Throw New ArgumentException("invalid section type")
                End If
                If _values(1).Length <> Len.Date Then
                    Throw New ArgumentException("invalid section date")
                End If
                If _values(2).Length <> Len.Time Then
                    Throw New ArgumentException("invalid section time")
                End If
                If _values(3).Length = 0 Then
                    Throw New ArgumentException("invalid section matricula")
                End If
                ' This is measured before the extension is cut off, so the four characters of .DDD
                ' count toward the minimum of five.
                If _values(4).Length < 5 Then
                    Throw New ArgumentException("invalid section bastidor")
                End If

                ' la extensio
                _values = _value.Split(CType(".", Char))
                If _values.Length <> 2 Then
                    Throw New ArgumentException("invalid extensions number")
                End If
                If _values(1).Length <> 3 Then
                    Throw New ArgumentException("invalid section extension")
                End If

                Return True
            Catch e As Exception
                Return False
            End Try

        End Function

        Private Shared Function pCheckFileType(ByVal _value As String) As Boolean
            ' True when the first character is M in either case; the double negation amounts to an
            ' equality test.
            Return Not _value(0).ToString.ToLower <> "m"
        End Function

        Private Shared Function pCheckMatricula(ByVal _value As String) As Boolean
            ' Al enunciat no es diu res sobre el format 
            ' Ha de contenir minim un caracter
            Return _value.Trim.Length > 0
        End Function
        Private Shared Function pCheckBastidor(ByVal _value As String) As Boolean
            _value = _value.Trim
            Return _value.Length > 0

        End Function

        ''' <summary>
        ''' Building the Date is the test itself. Non-digit text makes Integer.Parse throw, and
        ''' out-of-range values such as month 13, hour 24 or day 30 in February make the Date
        ''' constructor throw; both cases return False.
        ''' </summary>
        Private Shared Function pCheckDate(ByVal _year As String, ByVal _month As String, ByVal _day As String, ByVal _hour As String, ByVal _minute As String) As Boolean
            Try
                Dim d As Date = New Date(Integer.Parse(_year), Integer.Parse(_month), Integer.Parse(_day), Integer.Parse(_hour), Integer.Parse(_minute), 0)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Compares case-insensitively against the dot-prefixed value from Path.GetExtension, so
        ''' .DDD and .ddd both pass.
        ''' </summary>
        Private Shared Function pCheckExtension(ByVal _value As String) As Boolean

            If Not _value.ToLower = ".ddd" Then Return False
            Return True
            ' Comprovem que sigui el valor previst
        End Function

        Public ReadOnly Property ContentDC() As FileCard Implements IFileInfo.ContentDC
            Get
                ' IsDriverCard is False for this type, and this getter always throws.
                Throw New NotSupportedException
            End Get
        End Property

        Public ReadOnly Property ContentVU() As FileVU Implements IFileInfo.ContentVU
            Get
                Return m_FileVU
            End Get
        End Property

        Public ReadOnly Property CreationDate() As Date Implements IFileInfo.CreationDate
            Get
                Return m_CreationDate
            End Get
        End Property

        Public ReadOnly Property EquipmentType() As Dictionary.eEquipmentType Implements IFileInfo.EquipmentType
            Get
                Return Dictionary.eEquipmentType.VehicleUnit
            End Get
        End Property

        ''' <summary>
        ''' Builds an HTML fragment describing the name pattern from Tools tag helpers and localized
        ''' resource texts. It is shared and needs no instance.
        ''' </summary>
        Public Shared ReadOnly Property DescriptionFormat() As String
            Get
                Dim _html As String
                _html = Tools.H2(My.Resources.FileFormat.RestOfEuropeFileVehicleUnit & ":") & vbNewLine
                _html &= Tools.H3("M_YYYYMMDD_HHmm_XXX…X_ZZZ…Z.DDD") & vbNewLine
                _html &= Tools.ul(Tools.Li(Tools.Strong("M:") & My.Resources.FileFormat.MassMemoryDataIdentifier) & vbNewLine & _
                                    Tools.Li(Tools.Strong("YYYY:") & My.Resources.FileFormat.Year) & vbNewLine & _
                                    Tools.Li(Tools.Strong("MM:") & My.Resources.FileFormat.Month) & vbNewLine & _
                                    Tools.Li(Tools.Strong("DD:") & My.Resources.FileFormat.DayUTC) & vbNewLine & _
                                    Tools.Li(Tools.Strong("HHmm:") & My.Resources.FileFormat.HoursMinutesUTC) & vbNewLine & _
                                    Tools.Li(Tools.Strong("XXX…X:") & My.Resources.FileFormat.VehicleRegistrationNumber) & vbNewLine & _
                                    Tools.Li(Tools.Strong("ZZZ…Z:") & My.Resources.FileFormat.VehicleIdentificationNumber) & vbNewLine & _
                                    Tools.Li(Tools.Strong(".DDD:") & My.Resources.FileFormat.d))
                Return Tools.Div(_html)
            End Get
        End Property

        Public Function FileNameOfFranceFormat() As String Implements IFileInfo.FileNameOfFranceFormat
            Return Builder.FranceFileVU(m_FileVU)
        End Function

        Public Function FileNameOfSpainFormat() As String Implements IFileInfo.FileNameOfSpainFormat
            Return Builder.SpainFileVU(m_FileVU)
        End Function

        Public Function FileNameOfRestOfEuropeFormat() As String Implements IFileInfo.FileNameOfRestOfEuropeFormat
            Return Builder.RestOfEuropeFileVU(m_FileVU)
        End Function

        ''' <summary>
        ''' Rebuilt by Builder from the loaded content rather than returning the name the file was
        ''' opened with.
        ''' </summary>
        Public ReadOnly Property FileNameOfOriginalFormat() As String Implements IFileInfo.FileNameOfOriginalFormat
            Get
                Return FileNameOfRestOfEuropeFormat()
            End Get
        End Property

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

        Public Class Len
            Public Const FileType As Integer = 1
            Public Const [Date] As Integer = 8
            Public Const Time As Integer = 4
        End Class

        Private m_FileVU As FileVU

        ''' <summary>
        ''' The name must pass IsValidFormat (otherwise ArgumentException); its parts are kept and the
        ''' vehicle-unit file is read at once.
        ''' </summary>
        Public Sub New(ByVal _pathFileName As String)
            ' Only the bare name is validated, while the full path is kept for reading. For an
            ' invalid name, CatchCreationDateFromFileName throws before any field is set or the
            ' file is opened.
            Dim _fileName As String = System.IO.Path.GetFileName(_pathFileName)
            m_CreationDate = CatchCreationDateFromFileName(_fileName)
            m_Matricula = pCatchMatricula(_fileName)
            m_Bastidor = pCatchBastidor(_fileName)
            m_Extension = pCatchExtension(_fileName)
            m_FileVU = New FileVU(_pathFileName)
        End Sub

    End Class


End Namespace
