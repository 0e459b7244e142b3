Namespace Ixtavex.Security

    ''' <summary>
    ''' Stored passwords: AES-256 (CBC) with a 4-byte HMAC-SHA256 seal, keys and IV derived from the
    ''' caller's key string, written as Base64; short enough for the callers' columns (a password of up
    ''' to 15 bytes gives 28 characters). A value only decrypts with the key it was encrypted with.
    ''' </summary>
    Public Class Encryption

        Private Shared ReadOnly m_Salt As Byte() = System.Text.Encoding.ASCII.GetBytes("Ixtavex.Security.Encryption")
        Private Const MAC_SIZE As Integer = 4

        ''' <summary>
        ''' Encrypts the text; an empty text stays empty (the callers read an empty setting as "no
        ''' password").
        ''' </summary>
        Public Shared Function Base64_Encrypt(ByVal _Key As String, ByVal _Text As String) As String
            If String.IsNullOrEmpty(_Text) Then Return String.Empty
            Dim aCipherKey As Byte() = Nothing
            Dim aMacKey As Byte() = Nothing
            Dim aIV As Byte() = Nothing
            DeriveKeys(_Key, aCipherKey, aMacKey, aIV)

            Using oAes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
                oAes.Key = aCipherKey
                oAes.IV = aIV
                Dim aPlain As Byte() = System.Text.Encoding.UTF8.GetBytes(_Text)
                Dim aData As Byte()
                Using oEncryptor As System.Security.Cryptography.ICryptoTransform = oAes.CreateEncryptor()
                    aData = oEncryptor.TransformFinalBlock(aPlain, 0, aPlain.Length)
                End Using

                Dim aMac As Byte() = ComputeMac(aMacKey, aData, aData.Length)

                Dim aResult(aData.Length + MAC_SIZE - 1) As Byte
                Buffer.BlockCopy(aData, 0, aResult, 0, aData.Length)
                Buffer.BlockCopy(aMac, 0, aResult, aData.Length, MAC_SIZE)
                Return Convert.ToBase64String(aResult)
            End Using
        End Function

        ''' <summary>
        ''' Decrypts a value made by Base64_Encrypt with the same key. An empty value, or one that was
        ''' not made with this key, gives an empty string.
        ''' </summary>
        Public Shared Function Base64_Decrypt(ByVal _Key As String, ByVal _Text As String) As String
            If String.IsNullOrEmpty(_Text) Then Return String.Empty
            Try
                Dim aResult As Byte() = Convert.FromBase64String(_Text.Trim())
                If aResult.Length < 16 + MAC_SIZE Then Return String.Empty

                Dim aCipherKey As Byte() = Nothing
                Dim aMacKey As Byte() = Nothing
                Dim aIV As Byte() = Nothing
                DeriveKeys(_Key, aCipherKey, aMacKey, aIV)

                Dim nData As Integer = aResult.Length - MAC_SIZE
                Dim aMac As Byte() = ComputeMac(aMacKey, aResult, nData)
                Dim nDiff As Integer = 0
                For i As Integer = 0 To MAC_SIZE - 1
                    nDiff = nDiff Or (aMac(i) Xor aResult(nData + i))
                Next
                If nDiff <> 0 Then Return String.Empty

                Using oAes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
                    oAes.Key = aCipherKey
                    oAes.IV = aIV
                    Using oDecryptor As System.Security.Cryptography.ICryptoTransform = oAes.CreateDecryptor()
                        Dim aPlain As Byte() = oDecryptor.TransformFinalBlock(aResult, 0, nData)
                        Return System.Text.Encoding.UTF8.GetString(aPlain)
                    End Using
                End Using
            Catch ex As FormatException
                Return String.Empty
            Catch ex As System.Security.Cryptography.CryptographicException
                Return String.Empty
            End Try
        End Function

        ''' <summary>
        ''' The session word sent in the SOAP header of each call to the maker's web service (DTService):
        ''' the SHA-1 (hex) of "DTService" followed by the current UTC time to the minute, "yyyyMMddHHmm".
        ''' The service accepts the word of the current or the previous minute.
        ''' </summary>
        Public Shared Function GetMagicWord1() As String
            Return Ixtavex.Encrypt.SHA1.GetEncriptedValue("DTService" & DateTime.UtcNow.ToString("yyyyMMddHHmm", System.Globalization.CultureInfo.InvariantCulture))
        End Function

        Private Shared Sub DeriveKeys(ByVal _Key As String, ByRef _CipherKey As Byte(), ByRef _MacKey As Byte(), ByRef _IV As Byte())
            Using oDerive As New System.Security.Cryptography.Rfc2898DeriveBytes(If(_Key, String.Empty), m_Salt, 1000)
                _CipherKey = oDerive.GetBytes(32)
                _MacKey = oDerive.GetBytes(32)
                _IV = oDerive.GetBytes(16)
            End Using
        End Sub

        Private Shared Function ComputeMac(ByVal _MacKey As Byte(), ByVal _Data As Byte(), ByVal _Count As Integer) As Byte()
            Using oHmac As New System.Security.Cryptography.HMACSHA256(_MacKey)
                Return oHmac.ComputeHash(_Data, 0, _Count)
            End Using
        End Function

    End Class

End Namespace
