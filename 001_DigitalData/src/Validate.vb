' Holds shared checks that return True or False for text input: a bounded length, an e-mail shape,
' a phone number whose numeric value prints as nine characters, and membership in phone character
' and symbol lists. Len and EMail first pass the text through mUtils.toCmpLower before testing it.
' The character list is built from a fixed byte range merged with an extra byte array. Every
' function is Shared and needs no instance.
Imports Ixtavex.Common
Imports Ixtavex.DB

Class Validate
    Public Sub New()
    End Sub

    Public Shared Function Len(ByVal _value As String, ByVal _maxlen As Integer) As Boolean
        ' The checks below apply to the value returned by mUtils.toCmpLower, not the raw argument;
        ' empty values fail, and a length equal to _maxlen still passes.
        _value = mUtils.toCmpLower(_value)

        If mUtils.empty(_value) Then Return False
        If _value.Length > _maxlen Then Return False

        Return True
    End Function

    Public Shared Function EMail(ByVal _value As String, _
                                 ByVal _maxLen As Integer) As Boolean
        Const atSymbol As Char = "@"c
        Const dotSymbol As Char = "."c

        Dim count As Integer
        Dim aux1 As Integer
        Dim aux2 As Integer

        _value = mUtils.toCmpLower(_value)

        If mUtils.empty(_value) Then Return False

        '!! Spaces
        If _value.Contains(" ") Then Return False

        '!! max longitud
        If _value.Length > _maxLen Then Return False

        '!! min longitud
        If _value.Length < 5 Then Return False

        '!! At evaluate
        count = mUtils.count(_value, atSymbol)
        If count <> 1 Then Return False
        If _value.Chars(0) = atSymbol OrElse _value.Chars(_value.Length() - 1) = atSymbol Then Return False

        '!! Point evaluate
        count = mUtils.count(_value, dotSymbol)
        If count < 1 Then Return False

        aux1 = mUtils.lastIndex(_value, atSymbol)
        aux2 = mUtils.lastIndex(_value, dotSymbol)
        If aux1 > aux2 Then Return False
        If _value.EndsWith(".") Then Return False

        Return True

    End Function

    Public Shared Function PhoneNumber(ByVal _country As Dictionary.Country, ByVal _phoneNumber As String) As Boolean
        If _country Is Nothing Then Return False
        ' _country only gates the check: a Nothing country or a Code below 1 fails, but the code
        ' value does not affect the digit rule.
        If _country.Code < 1 Then Return False

        If mUtils.empty(_phoneNumber) Then Return False

        Try
            ' Round-tripping through Long drops leading zeros, so "0612345678" becomes "612345678"
            ' (9 characters) and passes, while "612 345 678" fails to parse and lands in the
            ' Catch.
            Dim aux As String = Long.Parse(_phoneNumber).ToString

            If aux.Length() <> 9 Then Return False

            Return True
        Catch e As Exception
            Return False
        End Try
    End Function


#Region "Phone"

    ''' <summary>
    ''' Pasado un texto, se devuelve si el formato de ese texto permite almacerlo como 
    '''  numero telefonico.
    ''' </summary>
    Public Shared Function IsValidPhoneSymbol(ByVal _value As String) As Boolean
        Dim list() As String = pPhoneValidSymbols()

        For i As Integer = 0 To list.Length - 1

            ' Compares the whole string, so only a single-symbol input can match.
            If _value = list(i) Then
                Return True
            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' Check a Valid Character to "Telephone"
    ''' </summary>
    Public Shared Function IsValidPhoneCharacter(ByVal _value As String) As Boolean
        Dim list() As Byte = PhoneValidCharacters()

        For i As Integer = 0 To list.Length - 1
            ' Each allowed byte is turned into a character with Chr and compared with the whole
            ' input, so multi-character strings never match.
            If _value = Chr(list(i)) Then Return True
        Next

        Return False

    End Function

    Public Shared Function PhoneCharactersLen(ByVal _value As String) As Integer
        Dim i As Integer
        Dim j As Integer

        j = 0
        For i = 0 To _value.Length - 1
            j = j + 1
            ' Each character counts once, and one listed in pPhoneValidSymbols counts twice; for
            ' "12[3" the result is 5.
            If IsValidPhoneSymbol(_value(i)) Then
                j = j + 1
            End If

        Next

        Return j

    End Function



    ''' <summary>
    ''' Return an array of Characters allowed in Telephone Numbers
    ''' </summary>
    Public Shared Function PhoneValidCharacters() As Byte()
        Dim temp() As Byte
        Dim values() As Byte
        Dim cont As Integer
        Dim i As Integer

        'A-Z a-Z, 0-9  Espació
        temp = pHexaList(32, 122)

        'Otros
        Dim memory() As Byte = { _
                                165, 232, 233, 249, 236, 242, _
                                199, 216, 248, 197, 229, 198, _
                                230, 223, 201, 164, 161, 196, _
                                214, 209, 220, 167, 191, 228, _
                                246, 241, 252, 224, 13, 10, 27 _
                            }

        ' Sized to hold the 91 bytes of the 32..122 range followed by the 31 extra bytes, 122
        ' entries in total, filled in that order.
        ReDim values(temp.Length + memory.Length - 1)

        cont = 0

        For i = 0 To temp.Length - 1

            values(cont) = temp(i)
            cont = cont + 1

        Next

        For i = 0 To memory.Length - 1

            values(cont) = memory(i)
            cont = cont + 1

        Next

        Return values

    End Function

    Private Shared Function pPhoneValidSymbols() As String()
        Return _
        {
            "[",
            "]",
            "\",
            "€",
            "|",
            "^",
            "{",
            "}",
            "~"
        }
    End Function


#End Region

    Private Shared Function pHexaList(ByVal _value1 As Byte, ByVal _value2 As Byte) As Byte()
        Dim temp As Byte
        Dim size As Byte
        Dim values() As Byte
        Dim i As Byte

        _value1 = Math.Min(_value1, _value2)
        _value2 = Math.Max(_value1, _value2)

        ' ReDim values(size) sets an upper bound, so the array has size + 1 entries and both ends
        ' are included: 32 and 122 give 91 bytes.
        size = _value2 - _value1

        ReDim values(size)

        For i = 0 To size
            temp = _value1 + i
            values(i) = temp
        Next

        Return values

    End Function

End Class
