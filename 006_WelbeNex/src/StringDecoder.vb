''' <summary>
''' Turns Base64 text into a string by reading the decoded bytes as UTF-16 little-endian.
''' </summary>
Friend Class StringDecoder

    Friend Shared Function DecodeBase64Unicode(ByVal _Value As String) As String
        Dim bytes As Byte() = Convert.FromBase64String(_Value)
        Dim text As String = System.Text.Encoding.Unicode.GetString(bytes, 0, bytes.Length)
        Return text
    End Function

End Class
