' Replaces the maker's library Ixtavex (ConvHex) for this program, written from its callers.
Namespace ConvHex

    ''' <summary>
    ''' Carries any text as hexadecimal digits only (two upper-case digits per UTF-8 byte), so that
    ''' separators and markup in the text cannot clash with the format that carries it.
    ''' </summary>
    Public Class Manager

        ''' <summary>"Añ;" gives "41C3B13B". Nothing or empty text gives an empty string.</summary>
        Public Shared Function ConvertirTextHexadecimal(ByVal _Text As String) As String
            If String.IsNullOrEmpty(_Text) Then Return String.Empty
            Return Ixtavex.Encrypt.SHA1.ToHex(System.Text.Encoding.UTF8.GetBytes(_Text))
        End Function

        ''' <summary>
        ''' The text back from its hexadecimal form (either case). Anything that is not pairs of
        ''' hexadecimal digits throws FormatException.
        ''' </summary>
        Public Shared Function TornarHexAText(ByVal _Hex As String) As String
            If String.IsNullOrEmpty(_Hex) Then Return String.Empty
            Dim sHex As String = _Hex.Trim()
            If sHex.Length Mod 2 <> 0 Then Throw New FormatException("Hexadecimal text of odd length.")
            Dim aBytes(sHex.Length \ 2 - 1) As Byte
            For i As Integer = 0 To aBytes.Length - 1
                aBytes(i) = Byte.Parse(sHex.Substring(i * 2, 2), System.Globalization.NumberStyles.AllowHexSpecifier)
            Next
            Return System.Text.Encoding.UTF8.GetString(aBytes)
        End Function

    End Class

End Namespace
