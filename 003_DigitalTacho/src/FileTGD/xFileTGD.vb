' Produces two things for tachograph download files: an HTML help page that describes the accepted
' file-name formats, and tools for building and reading those file names in three formats (France,
' Spain and RestOfEurope), for both driver cards and vehicle units. Tools maps a format and
' equipment type to a file-name prefix and extension. It also infers a card number, registration,
' equipment type or creation date from a name by trying each format's IsValidFormat in a fixed
' order, and the first match wins. Builder does the reverse: it validates and trims the raw
' fields, then assembles a name with String.Format or with addR padding. Both classes are
' shared-only and keep no state between calls.
Imports Ixtavex.Common
Namespace FileTGD

    Public Class Tools
        Friend Const PRIVATE_KEY = "PRIVATE_KEY_PLACEHOLDER"
        '11/02/2015 Css for html files
        Public Shared Function Style() As String
            ' Each rule below is needed by a wrapper function later in this class. div.k styles
            ' Div's output, h4 and h5 get a fixed 50em centred width, and "ul li strong" gives
            ' bold labels a fixed 75px inline-block width so the values after them line up in each
            ' list item.
            Dim k As String = String.Empty

            k &= "<style>" & vbCrLf
            k &= "html {" & vbCrLf
            k &= "font: 12px Arial,Helvetica,sans-serif;" & vbCrLf
            k &= "background-color: #E6F0FF;" & vbCrLf
            k &= "}" & vbCrLf

            k &= "body {" & vbCrLf
            k &= "text-align: center;" & vbCrLf
            k &= "}" & vbCrLf

            k &= "div.k {" & vbCrLf
            k &= "text-align: left;"
            k &= "margin: 20px auto;" & vbCrLf
            k &= "width: 500px;" & vbCrLf
            k &= "padding: 3px 15px;" & vbCrLf
            k &= "-moz-border-radius: 8px;" & vbCrLf
            k &= "-webkit-border-radius: 8px;" & vbCrLf
            k &= "border-radius: 8px;" & vbCrLf
            k &= "background-color: white;" & vbCrLf
            k &= "border: 1px solid rgb(150,180,210);" & vbCrLf
            k &= "}" & vbCrLf

            k &= "h4" & vbCrLf
            k &= "{" & vbCrLf
            k &= "margin-left: auto;" & vbCrLf
            k &= "margin-right: auto;" & vbCrLf
            k &= "width: 50em;" & vbCrLf
            k &= "}" & vbCrLf

            k &= "h5" & vbCrLf
            k &= "{" & vbCrLf
            k &= "margin-left: auto;" & vbCrLf
            k &= "margin-right: auto;" & vbCrLf
            k &= "width: 50em;" & vbCrLf
            k &= "}" & vbCrLf

            k &= "h2 {" & vbCrLf
            k &= "color: rgb(40,40,140);" & vbCrLf
            k &= "margin-top: 5px;" & vbCrLf
            k &= "border-bottom: 1px solid #96AABE;" & vbCrLf
            k &= "}" & vbCrLf
            k &= "h3 {" & vbCrLf
            k &= "background:none repeat scroll 0 0 #F3F3F3;" & vbCrLf
            k &= "color:#313131;" & vbCrLf
            k &= "font-size:14px;" & vbCrLf
            k &= "font-style:italic;" & vbCrLf
            k &= "padding:1px 4px;" & vbCrLf
            k &= "}" & vbCrLf

            k &= "ul {" & vbCrLf

            k &= "list-style:none outside none;" & vbCrLf
            k &= "padding-left: 0;" & vbCrLf
            k &= "}" & vbCrLf

            k &= "ul li {" & vbCrLf
            k &= "border-top:1px solid #EBEBEB;" & vbCrLf
            k &= "padding:10px 0;" & vbCrLf
            k &= "}" & vbCrLf

            k &= "ul li strong {" & vbCrLf
            k &= "width: 75px;" & vbCrLf
            k &= "display: inline-block;" & vbCrLf
            k &= "color:#2A88B3;" & vbCrLf
            k &= "text-decoration:none !important;" & vbCrLf
            k &= "}" & vbCrLf

            k &= "</style>" & vbCrLf

            Return k
        End Function
        ''' <summary>
        ''' Html and every tag helper below concatenate _value verbatim with no HTML encoding.
        ''' Nested calls such as Div(ul(Li(Strong(x) &amp; y))) therefore compose markup, and any
        ''' "&lt;" or "&amp;" in plain text passes through as markup.
        ''' </summary>
        Public Shared Function Html(ByVal _value As String) As String
            Return ("<html>" & _value & "</html>")
        End Function
        Public Shared Function Body(ByVal _value As String) As String
            Return ("<body>" & _value & "</body>" & vbCrLf)
        End Function
        ''' <summary>
        ''' The heading, list, div and li helpers put a space inside the tags and end with vbCrLf,
        ''' so each element of the generated source sits on its own line. Html and Strong add no
        ''' line break.
        ''' </summary>
        Public Shared Function H2(ByVal _value As String) As String
            Return ("<h2> " & _value & " </h2>" & vbCrLf)
        End Function
        Public Shared Function H3(ByVal _value As String) As String
            Return ("<h3> " & _value & " </h3>" & vbCrLf)
        End Function
        Public Shared Function H4(ByVal _value As String) As String
            Return ("<h4> " & _value & " </h4>" & vbCrLf)
        End Function
        Public Shared Function H5(ByVal _value As String) As String
            Return ("<h5> " & _value & " </h5>" & vbCrLf)
        End Function

        Public Shared Function ul(ByVal _value As String) As String
            Return ("<ul> " & _value & " </ul>" & vbCrLf)
        End Function
        Public Shared Function Div(ByVal _value As String) As String
            ' The class 'k' hooks this element to the div.k rule in Style, which centres a 500px
            ' white rounded box.
            Return ("<div class='k'> " & _value & " </div>" & vbCrLf)
        End Function
        Public Shared Function Li(ByVal _value As String) As String
            Return ("<li> " & _value & " </li>" & vbCrLf)
        End Function
        Public Shared Function Center(ByVal _value As String) As String
            Return ("<center>" & _value & "</center>" & vbCrLf)
        End Function

        Public Shared Function Strong(ByVal _value As String) As String
            ' HTML tag names are case-insensitive, so "<Strong>" is still matched by the "ul li
            ' strong" rule in Style.
            Return ("<Strong> " & _value & " </Strong>")
        End Function

        Public Shared Function Head(ByVal _value As String) As String
            Return ("<head>" & _value & "</head>" & vbCrLf)
        End Function

        Public Shared Function HtmlFileFormatDescription() As String
            ' Builds the whole help page: an H4 title, then one H5 section for driver-card formats
            ' followed by the three card DescriptionFormat blocks, then one H5 section for vehicle
            ' formats with the three vehicle blocks. The order is Spain, France, RestOfEurope in
            ' both sections.
            Dim k As String = String.Empty
            k &= H4(My.Resources.FileFormat.AcceptedFormatFiles)

            k &= H5(My.Resources.FileFormat.WhatStructureHaveTheDriverFiles)


            k &= Global.DigitalTacho.FileTGD.SpainFileDC.DescriptionFormat
            k &= Global.DigitalTacho.FileTGD.FranceFileDC.DescriptionFormat
            k &= Global.DigitalTacho.FileTGD.RestOfEuropeFileDC.DescriptionFormat

            k &= H5(My.Resources.FileFormat.WhatStructureHaveTheVehicleFiles)
            k &= Global.DigitalTacho.FileTGD.SpainFileVU.DescriptionFormat
            k &= Global.DigitalTacho.FileTGD.FranceFileVU.DescriptionFormat
            k &= Global.DigitalTacho.FileTGD.RestOfEuropeFileVU.DescriptionFormat


            ' The result has the shape <html><head><style>…</style></head>, a line break,
            ' <body>…</body>, </html>. Style must go inside Head so the rules apply to the body
            ' content.
            Return Html(Head(Style) & vbCrLf & Body(k))
        End Function

        'obtenir el patró de cerca d'arxiu.
        Public Shared Function GetSearchPattern(ByVal _format As IFileInfo.eFormats, ByVal _equipmentType As Dictionary.eEquipmentType) As String
            ' Joins the prefix and the extension with a "*" wildcard, for use as a directory
            ' search pattern. For example, (Spain, DriverCard) gives "C_*.TGD", (RestOfEurope,
            ' VehicleUnit) gives "M_*.DDD", and France has an empty prefix, so (France,
            ' VehicleUnit) gives "*.V1B".
            Return String.Format("{0}*{1}", GetFilePrefix(_format, _equipmentType), GetFileTerminacio(_format, _equipmentType))
        End Function

        'obtenir el prefix del nom del arxiu, l'etiqueta de costat.
        Public Shared Function GetFilePrefix(ByVal _format As IFileInfo.eFormats, ByVal _equipmentType As Dictionary.eEquipmentType) As String
            ' Dispatches on equipment type only. Any value other than DriverCard or VehicleUnit
            ' throws ArgumentException before the format is looked at.
            Select Case _equipmentType
                Case Dictionary.eEquipmentType.DriverCard
                    Return GetDCFilePrefix(_format)
                Case Dictionary.eEquipmentType.VehicleUnit
                    Return GetVUFilePrefix(_format)
                Case Else
                    Throw New ArgumentException("invalid equipment type")
            End Select
        End Function

        Public Shared Function GetVUFilePrefix(ByVal _format As IFileInfo.eFormats) As String
            ' The vehicle-unit prefixes match the literals that Builder writes: "V_" in
            ' SpainFileVU and "M_" in RestOfEuropeFileVU. France names begin with the country
            ' field instead, so they get an empty prefix.
            Select Case _format
                Case IFileInfo.eFormats.France
                    Return ""
                Case IFileInfo.eFormats.RestOfEurope
                    Return "M_"
                Case IFileInfo.eFormats.Spain
                    Return "V_"
                Case Else
                    Throw New ArgumentException("invalid equipment type")
            End Select
        End Function

        Public Shared Function GetDCFilePrefix(ByVal _format As IFileInfo.eFormats) As String
            ' Spain and RestOfEurope driver-card names share the "C_" prefix. Only the extension
            ' (.TGD against .DDD) tells them apart in a search pattern.
            Select Case _format
                Case IFileInfo.eFormats.France
                    Return ""
                Case IFileInfo.eFormats.RestOfEurope
                    Return "C_"
                Case IFileInfo.eFormats.Spain
                    Return "C_"
                Case Else
                    Throw New ArgumentException("invalid equipment type")
            End Select
        End Function

        'obtenir la terminació del fitxer, l'extensió.
        Public Shared Function GetFileTerminacio(ByVal _format As IFileInfo.eFormats, ByVal _equipmentType As Dictionary.eEquipmentType) As String
            ' Same dispatch as GetFilePrefix. The prefix and this extension must stay in step with
            ' the literals used by the matching Builder method, or search patterns stop finding
            ' the files Builder writes.
            Select Case _equipmentType
                Case Dictionary.eEquipmentType.DriverCard
                    Return GetDCFileTerminacio(_format)
                Case Dictionary.eEquipmentType.VehicleUnit
                    Return GetVUFileTerminacio(_format)
                Case Else
                    Throw New ArgumentException("invalid equipment type")
            End Select
        End Function

        Public Shared Function GetVUFileTerminacio(ByVal _format As IFileInfo.eFormats) As String
            ' France uses separate extensions for vehicle (.V1B) and card (.C1B) files. Spain and
            ' RestOfEurope reuse one extension for both, so their prefix decides the equipment
            ' type.
            Select Case _format
                Case IFileInfo.eFormats.France
                    Return ".V1B"
                Case IFileInfo.eFormats.RestOfEurope
                    Return ".DDD"
                Case IFileInfo.eFormats.Spain
                    Return ".TGD"
                Case Else
                    Throw New ArgumentException("invalid equipment type")
            End Select
        End Function

        Public Shared Function GetDCFileTerminacio(ByVal _format As IFileInfo.eFormats) As String
            Select Case _format
                Case IFileInfo.eFormats.France
                    Return ".C1B"
                Case IFileInfo.eFormats.RestOfEurope
                    Return ".DDD"
                Case IFileInfo.eFormats.Spain
                    Return ".TGD"
                Case Else
                    Throw New ArgumentException("invalid equipment type")
            End Select
        End Function

        Public Shared Function GetCardNumberFromFileName(ByVal _fileName As String) As String
            ' The validators run in the order Spain, France, RestOfEurope, and the first one that
            ' accepts the name supplies the card number. When none match, the method returns
            ' newDescripcioError, the same variable passed to each validator, so a caller receives
            ' either a card number or error text in one string and cannot tell them apart by type.
            Dim newDescripcioError As String = String.Empty

            If True = Global.DigitalTacho.FileTGD.SpainFileDC.IsValidFormat(_fileName, newDescripcioError) Then
                Return Global.DigitalTacho.FileTGD.SpainFileDC.GetDriverCard(_fileName)
            ElseIf True = Global.DigitalTacho.FileTGD.FranceFileDC.IsValidFormat(_fileName, newDescripcioError) Then
                Return Global.DigitalTacho.FileTGD.FranceFileDC.GetDriverCard(_fileName)
            ElseIf True = Global.DigitalTacho.FileTGD.RestOfEuropeFileDC.IsValidFormat(_fileName, newDescripcioError) Then
                Return Global.DigitalTacho.FileTGD.RestOfEuropeFileDC.GetDriverCard(_fileName)
            Else
                Return newDescripcioError
            End If
        End Function

        Public Shared Function GetMatriculaFromFileName(ByVal _fileName As String) As String

            ' Works like GetCardNumberFromFileName but with the vehicle-unit validators. On no
            ' match it also returns newDescripcioError instead of a registration.
            Dim newDescripcioError As String = String.Empty
            If True = Global.DigitalTacho.FileTGD.SpainFileVU.IsValidFormat(_fileName, newDescripcioError) Then
                Return Global.DigitalTacho.FileTGD.SpainFileVU.GetMatricula(_fileName)
            ElseIf True = Global.DigitalTacho.FileTGD.FranceFileVU.IsValidFormat(_fileName, newDescripcioError) Then
                Return Global.DigitalTacho.FileTGD.FranceFileVU.GetMatricula(_fileName)
            ElseIf True = Global.DigitalTacho.FileTGD.RestOfEuropeFileVU.IsValidFormat(_fileName, newDescripcioError) Then
                Return Global.DigitalTacho.FileTGD.RestOfEuropeFileVU.GetMatricula(_fileName)
            Else
                Return newDescripcioError
            End If
        End Function

        Public Shared Function GetEquipmentTypeFromFile(ByVal _fileName As String) As Dictionary.eEquipmentType
            Dim newDescripcioError As String = String.Empty

            ' All three vehicle formats are tested before any card format, so a name that more
            ' than one validator would accept is classed as VehicleUnit. OrElse stops at the first
            ' validator that accepts.
            If True = Global.DigitalTacho.FileTGD.SpainFileVU.IsValidFormat(_fileName, newDescripcioError) _
                OrElse True = Global.DigitalTacho.FileTGD.FranceFileVU.IsValidFormat(_fileName, newDescripcioError) _
                OrElse True = Global.DigitalTacho.FileTGD.RestOfEuropeFileVU.IsValidFormat(_fileName, newDescripcioError) Then
                Return Dictionary.eEquipmentType.VehicleUnit

            ElseIf True = Global.DigitalTacho.FileTGD.SpainFileDC.IsValidFormat(_fileName, newDescripcioError) _
OrElse True = Global.DigitalTacho.FileTGD.FranceFileDC.IsValidFormat(_fileName, newDescripcioError) _
OrElse True = Global.DigitalTacho.FileTGD.RestOfEuropeFileDC.IsValidFormat(_fileName, newDescripcioError) Then
                Return Dictionary.eEquipmentType.DriverCard
            Else
                ' A name that no validator accepts throws NotSupportedException, never a default
                ' equipment type.
                Throw New NotSupportedException()
            End If

        End Function

        Public Shared Function GetCreationDateFromFile(ByVal _fileName As String) As Date

            ' Tries six validators in a fixed order: vehicle Spain, France, RestOfEurope, then
            ' card Spain, France, RestOfEurope. The date comes from the first format that accepts
            ' the name.
            Dim newDescripcioError As String = String.Empty

            If True = Global.DigitalTacho.FileTGD.SpainFileVU.IsValidFormat(_fileName, newDescripcioError) _
                Then
                Return (Global.DigitalTacho.FileTGD.SpainFileVU.CatchCreationDateFromFileName(_fileName))
            ElseIf True = Global.DigitalTacho.FileTGD.FranceFileVU.IsValidFormat(_fileName, newDescripcioError) _
                Then
                Return (Global.DigitalTacho.FileTGD.FranceFileVU.CatchCreationDateFromFileName(_fileName))
            ElseIf True = Global.DigitalTacho.FileTGD.RestOfEuropeFileVU.IsValidFormat(_fileName, newDescripcioError) _
                Then
                Return (Global.DigitalTacho.FileTGD.RestOfEuropeFileVU.CatchCreationDateFromFileName(_fileName))
            ElseIf True = Global.DigitalTacho.FileTGD.SpainFileDC.IsValidFormat(_fileName, newDescripcioError) _
           Then
                Return (Global.DigitalTacho.FileTGD.SpainFileDC.CatchCreationDateFromFileName(_fileName))
            ElseIf True = Global.DigitalTacho.FileTGD.FranceFileDC.IsValidFormat(_fileName, newDescripcioError) _
                Then
                Return (Global.DigitalTacho.FileTGD.FranceFileDC.CatchCreationDateFromFileName(_fileName))
            ElseIf True = Global.DigitalTacho.FileTGD.RestOfEuropeFileDC.IsValidFormat(_fileName, newDescripcioError) _
                Then
                Return (Global.DigitalTacho.FileTGD.RestOfEuropeFileDC.CatchCreationDateFromFileName(_fileName))
            Else
                ' Unlike the two Get…FromFileName string methods, failure here throws, carrying
                ' newDescripcioError as the ArgumentException message.
                Throw New ArgumentException(newDescripcioError)
            End If


        End Function


    End Class

    ''' <summary>
    ''' crear els noms de fitxers.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Builder
        ''' <summary>
        ''' Padding character for the fixed-width fields of the France formats. The Spain and
        ''' RestOfEurope card numbers are padded with "0" instead.
        ''' </summary>
        Const Sep = "_"

        Public Shared Function CreateDC(ByVal _outFormat As Global.DigitalTacho.FileTGD.IFileInfo.eFormats, _
                   ByVal _country As String, _
                   ByVal _cardNumber As String, _
                   ByVal _cardRenewalIndex As String, _
                   ByVal _cardReplacementIndex As String, _
                   ByVal _driverFirtLetterFirtName As String, _
                   ByVal _driverSurname As String, _
                   ByVal _transferDate As Date) As String
            ' Each format uses only some of the arguments. France takes country, card number and
            ' date; RestOfEurope takes card number, initial, surname and date; Spain takes card
            ' number, both indexes, country and date. The others are ignored, so they may be empty
            ' for formats that don't read them.
            Select Case _outFormat
                Case Global.DigitalTacho.FileTGD.IFileInfo.eFormats.France
                    Return FranceFileDC(_country, _cardNumber, _transferDate)
                Case Global.DigitalTacho.FileTGD.IFileInfo.eFormats.RestOfEurope
                    Return RestOfEuropeFileDC(_cardNumber, _driverFirtLetterFirtName, _driverSurname, _transferDate)
                Case Global.DigitalTacho.FileTGD.IFileInfo.eFormats.Spain
                    Return SpainFileDC(_cardNumber, _cardRenewalIndex, _cardReplacementIndex, _country, _transferDate)
                Case Else
                    ' An unknown format value throws with the country text as the message, not the
                    ' format.
                    Throw New ArgumentException(_country.ToString)
            End Select
        End Function

        Public Shared Function CreateVU(ByVal _outFormat As Global.DigitalTacho.FileTGD.IFileInfo.eFormats, _
                              ByVal _country As String, _
                              ByVal _matricula As String, _
                              ByVal _bastidor As String, _
                              ByVal _transferDate As Date) As String
            ' France uses country, registration and date; RestOfEurope uses registration, frame
            ' number and date; Spain uses registration, country and date.
            Select Case _outFormat
                Case Global.DigitalTacho.FileTGD.IFileInfo.eFormats.France
                    Return FranceFileVU(_country, _matricula, _transferDate)
                Case Global.DigitalTacho.FileTGD.IFileInfo.eFormats.RestOfEurope
                    Return RestOfEuropeFileVU(_matricula, _bastidor, _transferDate)
                Case Global.DigitalTacho.FileTGD.IFileInfo.eFormats.Spain
                    Return SpainFileVU(_matricula, _country, _transferDate)
                Case Else
                    Throw New ArgumentException(_country.ToString)
            End Select
        End Function

        Private Shared Function pCheckLetter(ByVal _value As String) As Boolean
            ' Accepts exactly one character, and it must be a letter. Callers trim first, so " J "
            ' passes and "JD" fails.
            If _value.Length <> 1 Then Return False
            Return (Char.IsLetter(_value.Chars(0)))
        End Function
        Private Shared Function pCheckName(ByVal _value As String) As Boolean
            ' Surnames may contain letters and Unicode separator characters such as spaces, so "DE
            ' LA" passes. A hyphen, an apostrophe or a digit makes the check fail.
            If _value.Length = 0 Then Return False

            For Each k As Char In _value
                If Char.IsLetter(k) = False _
                AndAlso Char.IsSeparator(k) = False Then
                    Return False
                End If
            Next
            Return True
        End Function

        Private Shared Function pCheckCardReplacementIndex(ByVal _value As String) As Boolean
            ' The replacement index must be exactly one numeric character. Char.IsNumber also
            ' accepts non-ASCII numeric characters, not just 0 to 9.
            If _value.Length <> 1 Then Return False
            Return (Char.IsNumber(_value.Chars(0)))
        End Function
        Private Shared Function pCheckCardRenewalIndex(ByVal _value As String) As Boolean
            ' The renewal index uses the same one-character numeric rule. Because the length is
            ' forced to 1, the later addR(…, "0", 1) in SpainFileDC never pads.
            If _value.Length <> 1 Then Return False
            Return (Char.IsNumber(_value.Chars(0)))
        End Function
        Private Shared Function ContainsOnlyLetters(ByVal _value As String) As Boolean
            ' An empty string is rejected. Otherwise every character must satisfy Char.IsLetter,
            ' so "ES" passes and "E1" or "E S" fail.
            If _value.Length = 0 Then Return False
            For Each k As Char In _value
                If Char.IsLetter(k) = False Then Return False
            Next
            Return True

        End Function
        Private Shared Function ContainsOnlyLettersAndNumbers(ByVal _value As String) As Boolean
            If _value.Length = 0 Then Return False
            ' Letters and digits are accepted. The one exception is a hyphen at index 1 that
            ' follows a letter at index 0 and comes before a digit at index 2, so "D-1234" passes
            ' while "DE-1234" and "12-34" fail.
            For k As Integer = 0 To _value.Length - 1
                If Char.IsLetter(_value.Chars(k)) = False _
                AndAlso Char.IsDigit(_value.Chars(k)) = False Then
                    '31422 pot no tenir els dos primers simbols separadors "00-12345678901234"
                    If k = 1 AndAlso Char.IsLetter(_value.Chars(0)) AndAlso _value.Chars(1) = "-"c AndAlso Char.IsDigit(_value.Chars(2)) Then
                        'bé es pot
                    Else
                        ' Any other non-alphanumeric character, anywhere, rejects the whole card
                        ' number.
                        Return False
                    End If
                End If
            Next

            Return True

        End Function

        Private Shared Function pCheckCountry(ByVal _value As String) As Boolean
            ' Trims and then requires letters only. In the France and Spain builders a failure
            ' does not throw: the country silently becomes "E".
            _value = _value.Trim()
            If _value.Length = 0 Then Return False
            Return ContainsOnlyLetters(_value)
        End Function
        Private Shared Function pCheckCardNumber(ByVal _value As String) As Boolean
            ' The card number is trimmed here, and the callers also trim it before passing it in,
            ' so surrounding spaces never reach the file name.
            _value = _value.Trim()
            If _value.Length = 0 Then Return False
            Return ContainsOnlyLettersAndNumbers(_value)
        End Function

        Private Shared Function pCheckBastidor(ByVal _value As String) As Boolean
            ' The frame number must be letters and numbers only, with no separators, because
            ' RestOfEuropeFileVU writes it as the last underscore-delimited field.
            _value = _value.Trim()
            If _value.Length = 0 Then Return False
            For Each k As Char In _value
                If Char.IsNumber(k) = False _
                AndAlso Char.IsLetter(k) = False Then Return False
            Next
            Return True
        End Function

        Private Shared Function pCheckMatricula(ByVal _value As String) As Boolean
            ' A registration may contain letters, numbers and hyphens. Any other character,
            ' including an inner space or an underscore, is rejected because it would break the
            ' underscore-separated name.
            _value = _value.Trim()
            If _value.Length = 0 Then Return False
            For Each k As Char In _value
                If Char.IsNumber(k) = False _
                AndAlso Char.IsLetter(k) = False _
                AndAlso k <> "-"c Then Return False
            Next
            Return True
        End Function

        Private Shared Function pCheckTransferDate(ByVal _value As Date) As Boolean
            ' The comparison is strict, so a date exactly at the cutoff instant is rejected along
            ' with every earlier one. A default Date value always fails.
            Return _value > New Date(2005, 1, 1)
        End Function

        Public Shared Function FranceFileDC(ByVal _country As String, ByVal _cardNumber As String, ByVal _transferDate As Date) As String
            _country = _country.Trim()
            ' An invalid country does not throw; it falls back to "E", while a bad card number or
            ' date throws ArgumentException.
            If Not pCheckCountry(_country) Then _country = "E"
            _cardNumber = _cardNumber.Trim()
            If Not pCheckCardNumber(_cardNumber) Then Throw New ArgumentException("cardNumber")
            If Not pCheckTransferDate(_transferDate) Then Throw New ArgumentException("transferDate")
            Dim k = String.Empty
            ' addR pads on the right with "_" to a fixed width. For example, country "F" becomes
            ' "F__" and card "1234" becomes "1234" plus ten underscores, so the stamp always
            ' starts at the same column. Values longer than the width are not cut.
            k &= addR(_country, Sep, 3)
            k &= addR(_cardNumber, Sep, 14)
            ' A ten-digit stamp with a two-digit year and a 24-hour clock, then the ".C1B"
            ' extension that GetDCFileTerminacio reports for France.
            k &= String.Format("{0:yyMMddHHmm}", _transferDate)
            k &= ".C1B"
            Return (k)
        End Function

        Public Shared Function FranceFileDC(ByVal _item As Global.DigitalTacho.FileTGD.FileCard) As String
            ' Takes the country alpha code, the 14-character card number and CreationDate from the
            ' parsed card file. Unlike SpainFileDC(FileCard), there is no fallback when
            ' CreationDate is empty, so an empty date fails pCheckTransferDate.
            Return (FranceFileDC(_item.Identification.FullCardNumber.CardNumber.IssuingMemberState.AlphaCode, _
                                _item.Identification.FullCardNumber.CardNumber.Number14, _
                                _item.CreationDate))
        End Function

        Public Shared Function FranceFileVU(ByVal _country As String, ByVal _matricula As String, ByVal _transferDate As Date) As String
            _country = _country.Trim()
            If Not pCheckCountry(_country) Then _country = "E"
            _matricula = _matricula.Trim()
            ' Here the registration fails with ArgumentException but the date fails with
            ' ApplicationException, so callers that catch validation errors need to handle both
            ' types.
            If Not pCheckMatricula(_matricula) Then Throw New ArgumentException("Matricula")
            If Not pCheckTransferDate(_transferDate) Then Throw New ApplicationException("TransferDate")
            Dim k = String.Empty
            k &= addR(_country, Sep, 3)
            ' The registration field is 13 wide, one narrower than the card field. For example,
            ' "1234ABC" gains six underscores before the stamp and ".V1B".
            k &= addR(_matricula, Sep, 13)
            k &= String.Format("{0:yyMMddHHmm}", _transferDate)
            k &= ".V1B"
            Return (k)
        End Function
        Public Shared Function FranceFileVU(ByVal _item As Global.DigitalTacho.FileTGD.FileVU) As String
            ' The date comes from the vehicle header's CurrentDateTime, not from any file creation
            ' date.
            Return (FranceFileVU(_item.vuResumHeader.VehicleRegistration.Nation.AlphaCode, _
                                    _item.vuResumHeader.VehicleRegistration.Matricula, _
                                    _item.vuResumHeader.CurrentDateTime))
        End Function

        Public Shared Function SpainFileDC(ByVal _item As Global.DigitalTacho.FileTGD.FileCard) As String
            Dim creationDate = _item.CreationDate
            ' When the card file has no creation date (Ixtavex DateNull), the transfer date is
            ' used instead, so a card without CreationDate can still be named.
            If creationDate = Ixtavex.Common.Constants.DateNull Then creationDate = _item.TransferDate
            Return (SpainFileDC(_item.Identification.FullCardNumber.CardNumber.Number14, _
                           _item.Identification.FullCardNumber.CardNumber.RenewalIndex, _
                            _item.Identification.FullCardNumber.CardNumber.ReplacementIndex, _
                            _item.Identification.FullCardNumber.CardNumber.IssuingMemberState.AlphaCode, _
                            creationDate))

        End Function

        Public Shared Function SpainFileVU(ByVal _item As Global.DigitalTacho.FileTGD.FileVU) As String
            Return (SpainFileVU(_item.vuResumHeader.VehicleRegistration.Matricula, _
                                    _item.vuResumHeader.VehicleRegistration.Nation.AlphaCode, _
                                    _item.vuResumHeader.CurrentDateTime))
        End Function


        Public Shared Function SpainFileDC(ByVal _cardNumber As String, _
                                           ByVal _cardRenewalIndex As String, _
                                           ByVal _cardReplacementIndex As String, _
                                           ByVal _country As String, _
                                           ByVal _transferDate As Date) As String
            ' Every check here throws ApplicationException except the country, which falls back to
            ' "E".
            _cardNumber = _cardNumber.Trim()
            If Not pCheckCardNumber(_cardNumber) Then Throw New ApplicationException("CardNumber")

            _cardRenewalIndex = _cardRenewalIndex.Trim()
            If Not pCheckCardRenewalIndex(_cardRenewalIndex) Then Throw New ApplicationException("CardRenewalIndex")

            _cardReplacementIndex = _cardReplacementIndex.Trim()
            If Not pCheckCardReplacementIndex(_cardReplacementIndex) Then Throw New ApplicationException("CardReplacementIndex")

            _country = _country.Trim()
            If Not pCheckCountry(_country) Then _country = "E"

            If Not pCheckTransferDate(_transferDate) Then Throw New ApplicationException("TransferDate")

            ' The card number is right-padded with "0" to 14 characters, then the two single-digit
            ' indexes follow with no separator. For example, card "1234", renewal "0", replacement
            ' "1" and country "E" give "C_1234000000000001_E_" followed by the yyyyMMdd_HHmm stamp
            ' and ".TGD".
            Return String.Format("C_{0}{1}{2}_{3}_{4:yyyyMMdd_HHmm}.TGD", _
                                    addR(_cardNumber, "0", 14), _
                                    addR(_cardRenewalIndex, "0", 1), _
                                    addR(_cardReplacementIndex, "0", 1), _
                                     _country, _transferDate)
        End Function


        Public Shared Function SpainFileVU(ByVal _matricula As String, ByVal _country As String, ByVal _transferDate As Date) As String

            ' The registration is written unpadded, so the name length varies. The "V_" prefix and
            ' ".TGD" extension match GetVUFilePrefix and GetVUFileTerminacio for Spain.
            _matricula = _matricula.Trim()
            If Not pCheckMatricula(_matricula) Then Throw New ArgumentException("matricula")

            _country = _country.Trim()
            If Not pCheckCountry(_country) Then _country = "E"

            If Not pCheckTransferDate(_transferDate) Then Throw New ApplicationException("TransferDate")

            ' For example, registration "1234-ABC" and country "E" give "V_1234-ABC_E_" followed
            ' by the yyyyMMdd_HHmm stamp and ".TGD".
            Return String.Format("V_{0}_{1}_{2:yyyyMMdd_HHmm}.TGD", _
                                    _matricula, _
                                     _country, _transferDate)
        End Function

        Public Shared Function RestOfEuropeFileDC(ByVal _cardNumber As String, _
                                                  ByVal _driverFirstLetterFirstName As String, _
                                                  ByVal _driverSurname As String, _
                                                  ByVal _transferDate As Date) As String
            ' RestOfEurope names carry no country. The initial must be a single letter and the
            ' surname must pass pCheckName, and each failure throws ApplicationException with the
            ' field name.
            _cardNumber = _cardNumber.Trim()
            If Not pCheckCardNumber(_cardNumber) Then Throw New ApplicationException("CardNumber")

            _driverFirstLetterFirstName = _driverFirstLetterFirstName.Trim()
            If Not pCheckLetter(_driverFirstLetterFirstName) Then Throw New ApplicationException("FirstLetterFirstName")

            _driverSurname = _driverSurname.Trim()
            If Not pCheckName(_driverSurname) Then Throw New ApplicationException("Surname")

            If Not pCheckTransferDate(_transferDate) Then Throw New ApplicationException("TransferDate")

            ' The stamp comes first here, and the zero-padded card number comes last. For example,
            ' card "1234", initial "J" and surname "DOE" give "C_", the stamp, then
            ' "_J_DOE_12340000000000.DDD".
            Return String.Format("C_{0:yyyyMMdd_HHmm}_{1}_{2}_{3}.DDD", _transferDate, _driverFirstLetterFirstName, _driverSurname, addR(_cardNumber, "0", 14))
        End Function

        Public Shared Function RestOfEuropeFileDC(ByVal _item As Global.DigitalTacho.FileTGD.FileCard) As String
            ' Chars(0) takes the first character of the holder's first names as the initial. An
            ' empty FirstNames string throws before any validation runs.
            Return (RestOfEuropeFileDC(_item.Identification.FullCardNumber.CardNumber.Number14, _
                            CStr(_item.Identification.Holder.FirstNames.Chars(0)), _
                            _item.Identification.Holder.Surname, _
                            _item.CreationDate))
        End Function

        Public Shared Function RestOfEuropeFileVU(ByVal _matricula As String, ByVal _bastidor As String, ByVal _transferDate As Date) As String

            _matricula = _matricula.Trim()
            ' The registration and frame-number errors use localized resource text as the
            ' ArgumentException message, while the date error uses the literal "TransferDate" in
            ' an ApplicationException.
            If Not pCheckMatricula(_matricula) Then Throw New ArgumentException(My.Resources.FileTGD.Matricula)
            _bastidor = _bastidor.Trim()
            If Not pCheckBastidor(_bastidor) Then Throw New ArgumentException(My.Resources.FileTGD.Bastidor)
            If Not pCheckTransferDate(_transferDate) Then Throw New ApplicationException("TransferDate")
            ' For example, registration "1234ABC" and frame number "ABC123" give "M_", the
            ' yyyyMMdd_HHmm stamp, then "_1234ABC_ABC123.DDD".
            Return String.Format("M_{0:yyyyMMdd_HHmm}_{1}_{2}.DDD", _transferDate, _matricula, _bastidor)
        End Function

        Public Shared Function RestOfEuropeFileVU(ByVal _item As Global.DigitalTacho.FileTGD.FileVU) As String
            ' The vehicle identification number from the header fills the frame-number field, so
            ' it must be purely alphanumeric to pass pCheckBastidor.
            Return (RestOfEuropeFileVU(_item.vuResumHeader.VehicleRegistration.Matricula, _
                            _item.vuResumHeader.VehicleIdentificationNumber, _
                            _item.vuResumHeader.CurrentDateTime))
        End Function

        'Afegir un valor al principi d'una string, fins la llargada indicada 
        Private Shared Function addL(ByVal _base As String, ByVal _valueToAdd As String, ByVal _limitLen As Integer) As String
            ' Prepends _valueToAdd once for each character that _base is short of _limitLen, so
            ' addL("7", "0", 3) gives "007". If _base is already that long, the loop body never
            ' runs and _base is returned unchanged.
            Dim k As String = _base
            For j As Integer = _base.Length To _limitLen - 1
                k = _valueToAdd & k
            Next

            Return k
        End Function

        'Afegir un valor al final d'una string, fins la llargada indicada 
        Private Shared Function addR(ByVal _base As String, ByVal _valueToAdd As String, ByVal _limitLen As Integer) As String
            ' The mirror of addL: it appends until the limit, so addR("ES", "_", 3) gives "ES_"
            ' after one pass. A multi-character _valueToAdd is added whole on each pass, so the
            ' limit is exact only for single-character padding, which is all this class uses.
            Dim k As String = _base
            For j As Integer = _base.Length To _limitLen - 1
                k &= _valueToAdd
            Next

            Return k
        End Function


    End Class

End Namespace
