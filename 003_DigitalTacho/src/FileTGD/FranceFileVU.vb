Option Explicit On
Option Strict On

Imports System.IO
Imports Ixtavex.Common
Imports SmartCardsComm

Namespace FileTGD

    ' Fichero VU para Francia

    Public Class FranceFileVU
        Implements IFileInfo

        ' Ejemplo MELMELFGA_07083051.141.V1B

        'Name of third-party: NNNN.141.V1B
        'Where:
        'NNNN = unique downloading ID (of eight characters).
        'NNNN shall be composed of:

        'CCC is the vehicle registration nation-alphabet Country code;
        ' The Tachograph Master File is identified by 99 in that field.

        'RRR…R is the vehicle registration number;

        'The combination CCCRRR…R shall constitute therefore the vehicle registration number.

        'YY_ _MM_ _DD_ _HH is the date of the first ac-tivity (Datef) in year/month/day/hour UTC,

        'mm is the last figure of miutes of the date of the first activity (Datef);

        'YYMMDDHHmm = Date and time of the first activity of the downloaded data (Datef).

        'If CCCRRR…R is longer than 13, then the rightmost characters are used.

        'It shall be compulsory to use the following characters for file exchange:
        'A B C D E F G H I J K L M N O P Q R S T U V
        'W X Y Z A B C D E F G H I J K L M N O P Q R
        'S T U V W X Y Z 0 1 2 3 4 5 6 7 8 9 _ _ _ _

        Public Const FilePrefix As String = "" ' Prefijo opcional
        Public Const FileTerminacio As String = ".V1B" 'Extensión del fichero

        'Country 1-3 nation-alphabet
        Private m_Country As String
        'Matricula
        Private m_Matricula As String 'ex 02309
        'Creation date
        Private m_CreationDate As Date
        'Extension
        Private m_Extension As String


        Public Shared Function GetMatricula(ByVal _fileName As String) As String
            Return pCatchMatricula(_fileName)
        End Function

        Public Shared Function IsValidFormat(ByVal _fileName As String, ByRef _msgError As String) As Boolean

            Try 'error
                Dim value As String

                ' Verificamos que sea el formato de FileVU 
                If Not pCheckFileSections(_fileName) Then
                    _msgError = _msgError & vbCrLf & "no valid file sections"
                    Return False
                End If
                ' Verificamos Country (3)
                value = pCatchCountry(_fileName)
                If Not pCheckCountry(value) Then
                    _msgError = _msgError & vbCrLf & "no valid country"
                    Return False
                End If
                ' Verificamos Matricula
                value = pCatchMatricula(_fileName)
                If Not pCheckMatricula(value) Then
                    _msgError = _msgError & vbCrLf & "no valid matricula"
                    Return False
                End If
                ' Verificamos la fecha YYYYMMDD
                Dim _y As String = pCatchYear(_fileName)
                Dim _mon As String = pCatchMonth(_fileName)
                Dim _d As String = pCatchDay(_fileName)
                Dim _h As String = pCatchHour(_fileName)
                Dim _min As String = pCatchMinute(_fileName)

                If Not pCheckDate(_y, _mon, _d, _h, _min) Then
                    _msgError = _msgError & vbCrLf & "no valid date"
                    Return False
                End If
                ' Verificamos la extensión .v1b obligatoria
                value = pCatchExtension(_fileName)
                If Not pCheckExtension(value) Then
                    _msgError = _msgError & vbCrLf & "no valid extension"
                    Return False
                End If

                Return True
            Catch ex As Exception
                _msgError = ex.Message
                Return False
            End Try

        End Function

        Public Shared Function CatchCreationDateFromFileName(ByVal _fileName As String) As Date
            Dim _msg As String = String.Empty
            If Not IsValidFormat(_fileName, _msg) Then
                Throw New ArgumentException(_msg)
            End If
            Dim _d As Date
            _d = New Date(Integer.Parse(pCatchYear(_fileName)), Integer.Parse(pCatchMonth(_fileName)), Integer.Parse(pCatchDay(_fileName)), Integer.Parse(pCatchHour(_fileName)), Integer.Parse(pCatchMinute(_fileName)), 0)
            Return _d
        End Function

        Private Shared Function pCatchCountry(ByVal _fileName As String) As String
            Dim _value As String = String.Empty
            _value &= _fileName.Chars(0)
            _value &= _fileName.Chars(1)
            _value &= _fileName.Chars(2)
            Return _value.Replace("_", "").Trim
        End Function

        Private Shared Function pCatchMatricula(ByVal _fileName As String) As String
            Dim _value As String = String.Empty
            _value &= _fileName.Chars(3)
            _value &= _fileName.Chars(4)
            _value &= _fileName.Chars(5)
            _value &= _fileName.Chars(6)
            _value &= _fileName.Chars(7)
            _value &= _fileName.Chars(8)
            _value &= _fileName.Chars(9)
            _value &= _fileName.Chars(10)
            _value &= _fileName.Chars(11)
            _value &= _fileName.Chars(12)
            _value &= _fileName.Chars(13)
            _value &= _fileName.Chars(14)
            _value &= _fileName.Chars(15)
            Return _value.Replace("_", "").Trim
        End Function

        Private Shared Function pCatchYear(ByVal _fileName As String) As String
            Dim _value As String = "20"
            _value &= _fileName.Chars(16)
            _value &= _fileName.Chars(17)
            Return _value.Trim
        End Function

        Private Shared Function pCatchMonth(ByVal _fileName As String) As String
            Dim _value As String = String.Empty
            _value &= _fileName.Chars(18)
            _value &= _fileName.Chars(19)
            Return _value.Replace("_", "").Trim
        End Function

        Private Shared Function pCatchDay(ByVal _fileName As String) As String
            Dim _value As String = String.Empty
            _value &= _fileName.Chars(20)
            _value &= _fileName.Chars(21)
            Return _value.Trim
        End Function

        Private Shared Function pCatchHour(ByVal _fileName As String) As String
            Dim _value As String = String.Empty
            _value &= _fileName.Chars(22)
            _value &= _fileName.Chars(23)
            Return _value.Trim
        End Function

        Private Shared Function pCatchMinute(ByVal _fileName As String) As String
            Dim _value As String = String.Empty
            _value &= _fileName.Chars(24)
            _value &= _fileName.Chars(25)
            Return _value.Replace("_", "").Trim
        End Function

        Private Shared Function pCatchExtension(ByVal _fileName As String) As String
            Dim _value As String = String.Empty
            _value &= _fileName.Chars(26)
            _value &= _fileName.Chars(27)
            _value &= _fileName.Chars(28)
            _value &= _fileName.Chars(29)
            Return _value.Replace("_", "").Trim
        End Function

        Private Shared Function pCheckFileSections(ByVal _value As String) As Boolean

            _value = _value.Trim
            If _value.Length <> 30 Then Return False

            Try
                Dim _values As String() = _value.Split(CType(".", Char))
                If _values.Length <> 2 Then Return False
                If _values(0).Length <> 26 Then Return False
                If _values(1).Length <> 3 Then Return False

                ' Ok, correct file sections
                Return True
            Catch e As Exception
                Return False
            End Try

        End Function

        Private Shared Function pCheckCountry(ByVal _value As String) As Boolean
            ' Minim un caracter i maxim 3.
            If _value.Length <= 0 OrElse _value.Length >= 4 Then Return False
            Return True
        End Function

        Private Shared Function pCheckMatricula(ByVal _value As String) As Boolean
            ' Al enunciat no es diu res sobre el format 
            Return _value.Length > 0
        End Function

        Private Shared Function pCheckDate(ByVal _year As String, ByVal _month As String, ByVal _day As String, ByVal _hour As String, ByVal _minute As String) As Boolean
            Try
                Dim d As Date = New Date(Integer.Parse(_year), Integer.Parse(_month), Integer.Parse(_day), Integer.Parse(_hour), Integer.Parse(_minute), 0)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Shared Function pCheckExtension(ByVal _value As String) As Boolean

            If Not _value.ToLower = ".v1b" Then Return False
            Return True
            ' Comprovem que sigui el valor previst
        End Function

        Public ReadOnly Property ContentDC() As FileCard Implements IFileInfo.ContentDC
            Get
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

        Public Function FileNameOfFranceFormat() As String Implements IFileInfo.FileNameOfFranceFormat
            Return Builder.FranceFileVU(m_FileVU)
        End Function

        Public Function FileNameOfSpainFormat() As String Implements IFileInfo.FileNameOfSpainFormat
            Return Builder.SpainFileVU(m_FileVU)
        End Function

        Public Function FileNameOfRestOfEuropeFormat() As String Implements IFileInfo.FileNameOfRestOfEuropeFormat
            Return Builder.RestOfEuropeFileVU(m_FileVU)
        End Function

        Public Shared ReadOnly Property DescriptionFormat() As String
            Get
                Dim _html As String
                _html = Tools.H2(My.Resources.FileFormat.FranceFileVehicleUnit & ":") & vbNewLine
                _html &= Tools.H3("XXX…X_ZZZ…Z.DDD") & vbNewLine
                _html &= Tools.ul(Tools.Li(Tools.Strong("CCC:") & My.Resources.FileFormat.CountryCode3) & vbNewLine & _
                                  Tools.Li(Tools.Strong("RRR...R:") & My.Resources.FileFormat.VehicleRegistrationNumber13) & vbNewLine & _
                                  Tools.Li(Tools.Strong("YY:") & My.Resources.FileFormat.Year) & vbNewLine & _
                                  Tools.Li(Tools.Strong("MM:") & My.Resources.FileFormat.Month) & vbNewLine & _
                                  Tools.Li(Tools.Strong("DD:") & My.Resources.FileFormat.DayUTC) & vbNewLine & _
                                  Tools.Li(Tools.Strong("HHmm:") & My.Resources.FileFormat.HoursMinutesUTC) & vbNewLine & _
                                  Tools.Li(Tools.Strong(".V1B:") & My.Resources.FileFormat.d))
                Return Tools.Div(_html)
            End Get
        End Property

        Public ReadOnly Property FileNameOfOriginalFormat() As String Implements IFileInfo.FileNameOfOriginalFormat
            Get
                Return FileNameOfFranceFormat()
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

        Class Len
            Public Const Country As Integer = 3
            Public Const Matricula As Integer = 13
        End Class
        
        Private m_FileVU As FileVU

        ''' <summary>
        ''' The name must pass IsValidFormat (otherwise ArgumentException); its parts are kept and the
        ''' vehicle-unit file is read at once.
        ''' </summary>
        Public Sub New(ByVal _pathFileName As String)
            Dim _fileName As String = System.IO.Path.GetFileName(_pathFileName)
            m_CreationDate = CatchCreationDateFromFileName(_fileName)
            m_Country = pCatchCountry(_fileName)
            m_Matricula = pCatchMatricula(_fileName)
            m_Extension = pCatchExtension(_fileName)
            m_FileVU = New FileVU(_pathFileName)
        End Sub

    End Class


End Namespace
