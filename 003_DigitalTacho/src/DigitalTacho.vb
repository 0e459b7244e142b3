' Shared helpers for tachograph data. They handle minute and day arithmetic on dates and build
' display text for nations, card numbers, names, hour:minute spans and dates. They also reversibly
' turn a string into character codes and back, and pick a message by language. A nested
' JSONRequest holds one shared timeout-aware WebClient that POSTs bytes and deserializes the JSON
' reply into a caller-chosen type. A Dictionary namespace adds enums whose alias names share a
' value.
Option Explicit On

Imports Newtonsoft.Json

Public Class Util
    Friend Const ConstantsKmsBad As Int32 = 17000000

    Public Const YEAR As String = "%year%"
    Public Const MONTH As String = "%month%"
    Public Const DRIVER As String = "%drivercard%"
    Public Const VEHICLE As String = "%vehicle%"

    ''' <summary>
    ''' Measures to the day's last second (23:59:59), not to midnight itself, and CInt rounds the
    ''' fractional minutes. So 22:30:00 gives 89.98 minutes, returned as 90; 00:00:00 gives 1440;
    ''' 23:59:59 gives 0.
    ''' </summary>
    Public Shared Function GetMinutesUntilMidnight(ByVal _activityDate As Date) As Int32
        Dim oDiaIni As Date = _activityDate.Date
        Dim oDiaFin As Date = oDiaIni.AddDays(1).AddSeconds(-1)

        Return CInt((oDiaFin - _activityDate).TotalMinutes)

    End Function

    ''' <summary>
    ''' Subtracts the whole seconds, so 10:15:42 becomes 10:15:00; any sub-second part is left as it
    ''' was.
    ''' </summary>
    Public Shared Function RoundToMinutes(ByVal _activityDate As Date) As Date
        If _activityDate.Second = 0 Then
            Return _activityDate
        Else
            Return _activityDate.AddSeconds(-_activityDate.Second)
        End If
    End Function

    Public Shared Function GetLastSecondOfDay(ByVal _activityDate As Date) As Date
        Return _activityDate.Date.AddDays(1).AddSeconds(-1)
    End Function

    ''' <summary>
    ''' A zero nation returns empty text; otherwise the result is the two-letter code, plus the
    ''' region alpha code in braces when the region is non-zero. Any exception from the lookups also
    ''' yields empty text.
    ''' </summary>
    Public Shared Function GetVisualNation(ByVal nNationNumeric As Byte, ByVal nRegion As Byte) As String
        Dim sNation As String

        Try

            If nNationNumeric = 0 Then
                Return String.Empty
            End If

            Dim oCountry As FileTGD.Country = FileTGD.Common.GetCountryFromNumericCode(nNationNumeric)
            sNation = oCountry.Code2
            If nRegion <> 0 Then
                sNation &= " {" & FileTGD.Common.GetRegionFromNumericCode(nRegion).AlphaCode & "}"
            End If

            Return sNation

        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' The "[XX]" prefix is left out when the card's country equals the user's own country or has a
    ''' blank code. The result then starts with a space, e.g. " 12345" rather than "[XX] 12345". Any
    ''' exception gives empty text.
    ''' </summary>
    Public Shared Function GetVisualCardNumber(ByVal nUserInfoCountryCode As Byte, ByVal nNationNumeric As Byte, ByVal sCardNumber As String) As String
        Dim sNumber As String

        Try

            Dim oCountry As FileTGD.Country = FileTGD.Common.GetCountryFromNumericCode(nNationNumeric)
            If oCountry.NumericCode = nUserInfoCountryCode OrElse oCountry.Code2.Trim() = String.Empty Then
                sNumber = String.Empty
            Else
                sNumber = "[" & oCountry.Code2 & "]"
            End If
            sNumber &= " " & sCardNumber.Trim()

            Return sNumber

        Catch ex As Exception
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' Joins as "Surname,FirstNames" with no space and drops whichever part is blank; an exception
    ''' (e.g. a Nothing argument) gives empty text.
    ''' </summary>
    Public Shared Function GetVisualLargeName(ByVal sSurname As String, ByVal sFirstNames As String) As String
        Try
            sFirstNames = sFirstNames.Trim()
            sSurname = sSurname.Trim()

            If sFirstNames.Length = 0 Then
                If sSurname.Length = 0 Then
                    Return String.Empty
                Else
                    Return sSurname
                End If
            Else
                If sSurname.Length = 0 Then
                    Return sFirstNames
                Else
                    Return sSurname & "," & sFirstNames
                End If
            End If
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Public Shared Function GethhmmFromMinutes(ByVal minutos As Int32) As String
        Return GethhmmFromMinutes(minutos, False)
    End Function

    ''' <summary>
    ''' Hours come from the floored total hours, so they can exceed 23: 65 minutes gives "01:05" and
    ''' 1505 minutes gives "25:05".
    ''' </summary>
    Public Shared Function GethhmmFromMinutes(ByVal minutos As Int32, _HourLarge As Boolean) As String
        Dim shhmm As String = String.Empty
        Dim TotalHoras As New TimeSpan(0, minutos, 0)
        Dim sHoures As String = Math.Floor(TotalHoras.TotalHours).ToString()
        If _HourLarge AndAlso TotalHoras.TotalHours > 23.0 AndAlso sHoures.Length > 1 Then
            shhmm = sHoures & ":" & TotalHoras.Minutes.ToString("00")
        Else
            shhmm = Math.Floor(TotalHoras.TotalHours).ToString("00") & ":" & TotalHoras.Minutes.ToString("00")
        End If

        GethhmmFromMinutes = shhmm

    End Function

    Public Shared Function GethhmmFromSeconds(ByVal _Seconds As Int32) As String
        Return GethhmmFromSeconds(_Seconds, False)
    End Function
    ''' <summary>
    ''' The seconds-to-minutes conversion is delegated to FileTGD.Common before formatting.
    ''' </summary>
    Public Shared Function GethhmmFromSeconds(ByVal _Seconds As Int32, _HourLarge As Boolean) As String
        Dim oMinutes As Int32 = FileTGD.Common.ConvertSecondsToMinutes(_Seconds)
        Return GethhmmFromMinutes(oMinutes, _HourLarge)
    End Function

    ''' <summary>
    ''' Splits on "?" and converts only the numeric pieces back to characters, so the empty piece
    ''' after the trailing "?" is skipped: "72?105?" gives "Hi".
    ''' </summary>
    Public Shared Function Desencriptar(ByVal TextEncripted As String) As String
        Dim Result As String = String.Empty
        Dim Palabra As String() = TextEncripted.Split("?"c)
        For Cont As Integer = 0 To Palabra.Length - 1
            If IsNumeric(Palabra(Cont)) Then Result &= Chr(CInt(Palabra(Cont)))
        Next Cont
        Return Result
    End Function

    ''' <summary>
    ''' Writes each character's code followed by "?", the form Desencriptar reverses: "Hi" gives
    ''' "72?105?".
    ''' </summary>
    Public Shared Function Encriptar(ByVal EncriptString As String) As String
        Dim Result As String = String.Empty
        For Cont As Integer = 0 To EncriptString.Length() - 1
            Result &= Asc(EncriptString.Chars(Cont)) & "?"
        Next Cont
        Return Result
    End Function

    ''' <summary>
    ''' Castilian returns the first text, Catalan the second, and every other language falls back to
    ''' the English one.
    ''' </summary>
    Friend Shared Function GetText3(ByVal oLanguage As Ixtavex.Common.Idioma.eLanguage, _
                                    ByVal sMessageCAS As String, ByVal sMessageCAT As String, ByVal sMessageENG As String) As String
        Select Case oLanguage
            Case Ixtavex.Common.Idioma.eLanguage.CastellanoSpain
                Return sMessageCAS
            Case Ixtavex.Common.Idioma.eLanguage.Catala
                Return sMessageCAT
            Case Else
                Return sMessageENG
        End Select
    End Function

    ''' <summary>
    ''' True only when the user answers Yes.
    ''' </summary>
    Friend Shared Function MsgBoxPreguntaYN(ByVal sMessage As String) As Boolean
        Return (MsgBox(sMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Nothing) = MsgBoxResult.Yes)
    End Function
    Friend Shared Function ConvertBooleanToYN(ByVal bValue As Boolean) As Byte
        If bValue Then Return CByte(1) Else Return CByte(0)
    End Function
    ''' <summary>
    ''' Only exactly 1 counts as true, so a stored 2 reads as False.
    ''' </summary>
    Friend Shared Function ConvertBooleanFromYN(ByVal Value As Byte) As Boolean
        Return (Value = 1)
    End Function

    ''' <summary>
    ''' Splits into whole hours and the remaining minutes: 605 gives "10:05" and 5 gives "0:05".
    ''' </summary>
    Friend Shared Function GetVisualHourMinutes(ByVal nMinutes As Integer) As String
        Dim nHours As Integer
        Dim sText As String

        nHours = nMinutes \ 60
        sText = String.Format("{0:##0}:{1:00}", nHours, nMinutes - (nHours * 60))
        Return sText
    End Function

    ''' <summary>
    ''' Obsolete dates show as empty. A time of exactly 00:00:00 shows the date alone, and any other
    ''' time adds HH:mm.
    ''' </summary>
    Friend Shared Function GetVisualDateOptionalY2(ByVal oDate As DateTime) As String
        If Constants.IsObsoleteDate(oDate) Then Return String.Empty
        If oDate.Hour = 0 AndAlso oDate.Minute = 0 AndAlso oDate.Second = 0 Then
            Return GetVisualDateY2(oDate)
        Else
            Return GetVisualDateHHMM(oDate)
        End If
    End Function
    Friend Shared Function GetVisualDateOptionalY4(ByVal oDate As DateTime) As String
        If Constants.IsObsoleteDate(oDate) Then Return String.Empty
        If oDate.Hour = 0 AndAlso oDate.Minute = 0 AndAlso oDate.Second = 0 Then
            Return GetVisualDateY4(oDate)
        Else
            Return GetVisualDateHHMM(oDate)
        End If
    End Function
    Friend Shared Function GetVisualDateY2(ByVal oDate As DateTime) As String
        Return String.Format("{0:dd/MM/yy}", oDate)
    End Function
    Friend Shared Function GetVisualDateY4(ByVal oDate As DateTime) As String
        Return String.Format("{0:dd/MM/yyyy}", oDate)
    End Function
    Friend Shared Function GetVisualDateHHMM(ByVal oDate As DateTime) As String
        Return String.Format("{0:dd/MM/yy HH:mm}", oDate)
    End Function

    ''' <summary>
    ''' One WebClient instance with a 10-second timeout is shared by every caller through
    ''' MyWebClient.
    ''' </summary>
    Public Class JSONRequest
        Private Shared m_MyWebClient As New WebClient(10)

        Public Shared ReadOnly Property MyWebClient() As WebClient
            Get
                Return m_MyWebClient
            End Get
        End Property

        ''' <summary>
        ''' Shape of the JSON verification reply. ErrorValidates has no initializer, so it stays
        ''' Nothing unless the reply supplies it.
        ''' </summary>
        Public Class ResultVerifyTGD
            Public Property ResultOK As Boolean = True
            Public Property MsgKO As String = String.Empty
            Public Property HasErrors As Boolean = False
            Public Property IsValidCertificates As Boolean = False
            Public Property IsValidSignatures As Boolean = False
            Public Property ErrorValidates As List(Of ErrorValidate)

            Public Class ErrorValidate
                Public Property BlockType As UInt16
                Public Property Signature As List(Of Byte)
                Public Property TextError As String = String.Empty
                Public Property ErrorFirma As Boolean = False
            End Class

        End Class
        Public Class WebClient
            Inherits System.Net.WebClient

            ''' <summary>
            ''' Zero keeps the base request's default timeout.
            ''' </summary>
            Private m_TimeoutMS As Int32 = 0

            Public Sub New()
            End Sub

            ''' <summary>
            ''' The constructor takes seconds and stores milliseconds: 10 becomes 10000.
            ''' </summary>
            Public Sub New(_TimeoutSegons As Int32)
                m_TimeoutMS = _TimeoutSegons * 1000
            End Sub

            ''' <summary>
            ''' With Nothing bytes it POSTs an empty string, otherwise the raw bytes. Transport,
            ''' decoding and JSON errors are all swallowed, and _Result is assigned only on a
            ''' successful deserialize. Callers should therefore preset _Result and treat it being
            ''' unchanged as failure.
            ''' </summary>
            Public Sub UploadBytes(Of t)(ByVal _Address As String,
                                         ByVal _Bytes As Byte(),
                                         ByRef _Result As t)
                Dim bResult() As Byte = Nothing
                Dim aRespuestaPosibleMalSerializada As String = String.Empty
                'Enviamos el formulario a la web (_Address)
                Try
                    If _Bytes Is Nothing Then
                        aRespuestaPosibleMalSerializada = Me.UploadString(_Address, "POST", String.Empty)
                    Else
                        bResult = Me.UploadData(_Address, "POST", _Bytes)
                    End If
                Catch ex As Exception
                End Try

                ' No reply from either call means there is nothing to parse, so _Result keeps the
                ' caller's value.
                If bResult Is Nothing AndAlso String.IsNullOrEmpty(aRespuestaPosibleMalSerializada) Then Exit Sub
                Dim sResult As String = String.Empty
                Try
                    If bResult Is Nothing Then
                        sResult = aRespuestaPosibleMalSerializada
                    Else
                        sResult = System.Text.Encoding.UTF8.GetString(bResult)
                    End If
                Catch ex As Exception
                End Try
                If String.IsNullOrEmpty(sResult) Then Exit Sub
                Try
                    _Result = JsonConvert.DeserializeObject(sResult, GetType(t))
                Catch ex As Exception

                End Try

            End Sub

            ''' <summary>
            ''' Each request the client creates gets the stored timeout, unless that timeout is
            ''' zero.
            ''' </summary>
            Protected Overrides Function GetWebRequest(ByVal address As Uri) As System.Net.WebRequest
                Dim oWebReq As System.Net.WebRequest = MyBase.GetWebRequest(address)
                If m_TimeoutMS <> 0 Then
                    oWebReq.Timeout = m_TimeoutMS
                End If

                Return oWebReq
            End Function

            ''' <summary>
            ''' Unlike the constructor, this takes milliseconds directly, so 10 here means 10 ms.
            ''' </summary>
            Public WriteOnly Property setTimeout As Integer
                Set(value As Integer)
                    m_TimeoutMS = value
                End Set
            End Property


        End Class
    End Class

End Class

Namespace Dictionary
''' <summary>
''' Aliases share values, so comparisons treat them as equal; Driver, Conductor and Card are all 1.
''' </summary>
Public Enum eTypeDV As Byte
    Undefined = 0
    Driver = 1
    Vehicle = 2
    Conductor = 1 : Xofer = 1 : Xof = 1 : TachoDriver = 1 : Card = 1 : CardDriver = 1
    Vehiculo = 2 : VEH = 2
    None = 0 : Desconocido = 0
End Enum
''' <summary>
''' Tacografo is 1, Manual 2 and Obrator 3; Dades, desconegut and OMETRE reuse those values.
''' </summary>
Public Enum OrigenActividad As Int32
    Undefined = 0
    Tacografo
    Manual
    Obrator
    Dades = Tacografo : desconegut = Undefined : OMETRE = Obrator
End Enum
End Namespace
