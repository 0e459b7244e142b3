''' <summary>
''' Small string helpers, each of which throws on a Nothing string. empty treats whitespace-only
''' text as empty, and toCmpLower trims and lowercases for comparison. count tallies one character.
''' lastIndex scans the whole string and returns the last match or -1. check returns True only if
''' every character is in the valid set, so an empty string passes.
''' </summary>
Module mUtils
    Function empty(ByVal _value As String) As Boolean
        Return _value.Trim.Length = 0
    End Function

    Function toCmpLower(ByVal _value As String) As String
        Return _value.Trim.ToLower
    End Function

    Function count(ByVal _value As String, ByVal _searchValue As Char) As Integer
        Dim i As Integer
        Dim _count As Integer

        _count = 0
        For i = 0 To _value.Length - 1
            If _value.Chars(i) = _searchValue Then _count = _count + 1
        Next
        Return _count
    End Function

    Function lastIndex(ByVal _value As String, ByVal _searchValue As Char) As Integer
        Dim i As Integer
        Dim _index As Integer

        _index = -1
        For i = 0 To _value.Length - 1
            If _value.Chars(i) = _searchValue Then _index = i
        Next
        Return _index
    End Function

    Function check(ByVal _value As String, ByVal _validValues As Char()) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim _encontrado As Boolean

        For i = 0 To _value.Length - 1
            _encontrado = False
            For j = 0 To _validValues.Length - 1
                If _value.Chars(i) = _validValues(j) Then
                    _encontrado = True
                    Exit For
                End If
            Next
            If Not _encontrado Then Return False
        Next

        Return True
    End Function
End Module
