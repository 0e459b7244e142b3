' Replaces the maker's library Ixtavex (Ixtavex.Security.Encryption) for this program, written from its callers.
Namespace Ixtavex.Security

    ''' <summary>
    ''' Stored passwords: AES-256 (CBC), key and IV derived from the caller's key string, written as
    ''' Base64; with another key the padding check fails and the value reads empty. It stays short (24
    ''' characters up to 15 bytes of text) because callers store it in short fields: a fleet's
    ''' PasswordFTP is checked against 30 characters (DigitalData Flota.MaxLen) once encrypted.
    ''' </summary>
    Public Class Encryption

        Private Shared ReadOnly m_Salt As Byte() = System.Text.Encoding.ASCII.GetBytes("Ixtavex.Security.Encryption")

        ''' <summary>
        ''' Encrypts the text; an empty text stays empty (the callers read an empty setting as "no
        ''' password").
        ''' </summary>
        Public Shared Function Base64_Encrypt(ByVal _Key As String, ByVal _Text As String) As String
            If String.IsNullOrEmpty(_Text) Then Return String.Empty
            Using oAes As System.Security.Cryptography.Aes = pAes(_Key)
                Dim aPlain As Byte() = System.Text.Encoding.UTF8.GetBytes(_Text)
                Using oEncryptor As System.Security.Cryptography.ICryptoTransform = oAes.CreateEncryptor()
                    Return Convert.ToBase64String(oEncryptor.TransformFinalBlock(aPlain, 0, aPlain.Length))
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Decrypts a value made by Base64_Encrypt with the same key. An empty value, or one that was
        ''' not made with this key, gives an empty string.
        ''' </summary>
        Public Shared Function Base64_Decrypt(ByVal _Key As String, ByVal _Text As String) As String
            If String.IsNullOrEmpty(_Text) Then Return String.Empty
            Try
                Dim aCipher As Byte() = Convert.FromBase64String(_Text.Trim())
                Using oAes As System.Security.Cryptography.Aes = pAes(_Key)
                    Using oDecryptor As System.Security.Cryptography.ICryptoTransform = oAes.CreateDecryptor()
                        Return System.Text.Encoding.UTF8.GetString(oDecryptor.TransformFinalBlock(aCipher, 0, aCipher.Length))
                    End Using
                End Using
            Catch ex As FormatException
                Return String.Empty
            Catch ex As System.Security.Cryptography.CryptographicException
                Return String.Empty
            Catch ex As ArgumentException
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

        Private Shared Function pAes(ByVal _Key As String) As System.Security.Cryptography.Aes
            Dim oAes As System.Security.Cryptography.Aes = System.Security.Cryptography.Aes.Create()
            Using oDerive As New System.Security.Cryptography.Rfc2898DeriveBytes(If(_Key, String.Empty), m_Salt, 1000)
                oAes.Key = oDerive.GetBytes(32)
                oAes.IV = oDerive.GetBytes(16)
            End Using
            Return oAes
        End Function

    End Class

End Namespace
