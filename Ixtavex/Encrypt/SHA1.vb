' Replaces the maker's library Ixtavex (Ixtavex.Encrypt) for this program, written from its callers.
Namespace Ixtavex.Encrypt

    Public Class SHA1

        ''' <summary>
        ''' SHA-1 digest of the text (UTF-8), as 40 upper-case hexadecimal digits. Nothing counts as an
        ''' empty text.
        ''' </summary>
        Public Shared Function GetEncriptedValue(ByVal _Value As String) As String
            Dim aBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(If(_Value, String.Empty))
            Using oSha As System.Security.Cryptography.SHA1 = System.Security.Cryptography.SHA1.Create()
                Return ToHex(oSha.ComputeHash(aBytes))
            End Using
        End Function

        Friend Shared Function ToHex(ByVal _Bytes As Byte()) As String
            Dim sb As New System.Text.StringBuilder(_Bytes.Length * 2)
            For Each b As Byte In _Bytes
                sb.Append(b.ToString("X2"))
            Next
            Return sb.ToString()
        End Function

    End Class

End Namespace
