Imports Ixtavex.Common.Mail
Imports DigitalData
Module mUtils

    ''' <summary>
    ''' Scans the whole string and keeps the last position that matches, so "a.b.c" with '.' gives
    ''' 3, and no match gives -1.
    ''' </summary>
    Public Function LastIndex(ByVal _value As String, ByVal _searchValue As Char) As Integer
        Dim _idx As Integer = -1

        For i As Integer = 0 To _value.Length - 1
            If _value(i) = _searchValue Then
                _idx = i
            End If
        Next
        Return _idx
    End Function

    Public Function Count(ByVal _value As String, ByVal _searchValue As Char) As Integer
        Dim _rt As Integer = 0

        For i As Integer = 0 To _value.Length - 1
            If _value(i) = _searchValue Then
                _rt += 1
            End If
        Next
        Return _rt
    End Function

    Public Function IsEmail(ByVal _value As String) As Boolean
        Dim _cntr As Integer
        Dim _lastPos1, _lastPos2 As Integer

        ' Trimming and lowering first means surrounding spaces do not count, and upper-case input
        ' passes the same checks.
        _value = _value.Trim.ToLower
        If String.IsNullOrEmpty(_value) Then Return False
        If _value.Contains(" ") Then Return False
        If _value.Length < 5 Then Return False

        _cntr = Count(_value, "@"c)
        If _cntr <> 1 Then Return False

        If _value(0) = "@"c OrElse _value(_value.Length - 1) = "@"c Then Return False

        _cntr = Count(_value, "."c)
        If _cntr < 1 Then Return False

        _lastPos1 = LastIndex(_value, "@"c)
        ' Dots before the @ count toward the dot total, but the last dot must come after the @ for
        ' the check below to pass.
        _lastPos2 = LastIndex(_value, "."c)

        If _lastPos1 > _lastPos2 Then Return False
        ' Rejects a dot straight after the @, as in "ab@.cd".
        If _lastPos2 - _lastPos1 = 1 Then Return False
        If _value.EndsWith(".") Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Integer.Parse allows surrounding whitespace and a sign, but it rejects decimals and values
    ''' outside the Int32 range, so "12.5" and "3000000000" give False.
    ''' </summary>
    Public Function IsNumeric(ByVal _value As String) As Boolean
        Try
            Dim _valor As Integer = Integer.Parse(_value)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds alerts for the current server date from the model, mode and recipients in settings,
    ''' saves them, then shows any per-alert errors in a dialog.
    ''' </summary>
    Public Sub createAvisos()
        Dim _errores As New System.Collections.Generic.List(Of String)
        Dim _avisos As Dominio.Aviso.NoSavedCollection

        ' IIf evaluates both branches, so Country.FindByCode runs even when SMS sending is off;
        ' its result is used only when the flag is set.
        _avisos = Dominio.Aviso.CreateAvisos(_errores, _
                                             WebComm.GetCurrentDate, _
                                             Constants.DateNull, _
                                             Dictionary.NotifyModel.All.FindByCode(My.Settings.AutomaticNotifyModelCode), _
                                             Dictionary.NotifyMode.All.FindByCode(My.Settings.AutomaticNotifyModeCode), _
                                             My.Settings.NotifyFleetContactMail, _
                                             My.Settings.NotifyFleetContactSms, _
                                             CStr(IIf(My.Settings.NotifySentToMail, My.Settings.NotifyMail, String.Empty)), _
                                             CType(IIf(My.Settings.NotifySentToSms, Dictionary.Country.FindByCode(My.Settings.NotifySmsCountryCode), Dictionary.Country.Ninguno), DigitalData.Dictionary.Country), _
                                             CStr(IIf(My.Settings.NotifySentToSms, My.Settings.NotifySmsPhone, String.Empty)) _
                                             )
        ' The insert happens before the errors are shown, so alerts that were created are saved
        ' even when others failed.
        Dominio.Aviso.DoInsert(_avisos, True)

        If _errores IsNot Nothing Then
            If _errores.Count > 0 Then
                Using _viewer As New FrmHtmlViewer("Informe de errores de creación de avisos", "<span class=" & Chr(34) & "caution" & Chr(34) & " style=" & Chr(34) & "color: firebrick" & Chr(34) & "><b>Algunos avisos no se han podido generar por los siguientes motivos:</b><hr><br></span>", _errores)
                    _viewer.ShowDialog()
                    _viewer.Dispose()
                End Using
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends HTML mail through the shared SMTP instance, turning newlines into "&lt;br /&gt;"; the
    ''' copy address is added as BCC, not CC.
    ''' </summary>
    Public Sub mail(ByVal _smtpServer As String, ByVal _smtpPort As Integer, ByVal _smtpSSL As Boolean, ByVal _smtpUser As String, ByVal _smtpPassword As String, _
                    ByVal _fromName As String, ByVal _fromEMail As String, ByVal _toEMail As String, ByVal _ccEMail As String, _
                    ByVal _subject As String, ByVal _content As String)

        _content = _content.Replace(ControlChars.NewLine, "<br />")

        Dim _msg As Message
        Dim _smtp As SMTP = SMTP.GetInstance
        Dim _from As New Address(_fromEMail, _fromName)
        Dim _to As New Address(_toEMail)
        Dim _cc As Address = Nothing
        Dim _rt As Boolean

        If Not String.IsNullOrEmpty(_ccEMail) Then
            _cc = New Address(_ccEMail)
        End If

        _msg = New Message(_from, _to, _subject, _content)
        If _cc IsNot Nothing Then
            _msg.AddressAdd(Message.eAddressType.BCC, _cc)
        End If

        ' The SMTP object is a shared instance, so any open connection is closed first, which
        ' makes this send use only the given server settings.
        If _smtp.IsConnected Then _smtp.DisConnect()
        _rt = _smtp.Connect(_smtpServer, _smtpPort, _smtpUser, _smtpPassword, _smtpSSL)
        If Not _rt Then
            ' A connect failure surfaces as ArgumentException and a send failure as Exception,
            ' both carrying the library's last error text.
            Throw New ArgumentException(_smtp.LastErrorString)
        End If

        _rt = _smtp.Send(_msg)

        If Not _rt Then
            Throw New Exception(_smtp.LastErrorString)
        End If

    End Sub

    ''' <summary>
    ''' Mails an alert using settings for the sender and server: the first address goes in To, a
    ''' second is added as BCC, and any more are ignored.
    ''' </summary>
    Public Sub mail(ByVal _avis As DigitalData.Dominio.Aviso)
        Dim _msg As Message
        Dim _smtp As SMTP = SMTP.GetInstance
        Dim _from As New Address(My.Settings.AvisoEMailFromAddress, My.Settings.AvisoEMailNombreRemitente)
        Dim _to As New Address(_avis.EMails(0))
        Dim _cc As Address = Nothing
        Dim _rt As Boolean

        If _avis.EMails.Length > 1 Then
            _cc = New Address(_avis.EMails(1))
        End If
        _msg = New Message(_from, _to, My.Settings.AvisoEMailSubject, _avis.Content.Replace(ControlChars.NewLine, "<br />"))
        If _cc IsNot Nothing Then
            _msg.AddressAdd(Message.eAddressType.BCC, _cc)
        End If

        If _smtp.IsConnected Then _smtp.DisConnect()
        ' The password is kept encoded in settings and is decoded only at connect time.
        _rt = _smtp.Connect(My.Settings.AvisoEMailHostName, My.Settings.AvisoEMailPortNumber, My.Settings.AvisoEMailUserName, Ixtavex.Security.Encryption.Base64_Decrypt("<ENCRYPTION_KEY>", My.Settings.AvisoEMailPassword), My.Settings.AvisoEMailEnableSSL)
        If Not _rt Then
            Throw New ArgumentException(_smtp.LastErrorString)
        End If

        _rt = _smtp.Send(_msg)

        If Not _rt Then
            Throw New Exception(_smtp.LastErrorString)
        End If

    End Sub

End Module
