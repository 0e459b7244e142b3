''' <summary>
''' Appends timestamped lines to a daily log file and, while an e-mail batch is open, also collects
''' chosen entries as HTML table rows for one digest message. InicialitzaEmailNotificacioLog opens a
''' batch by clearing the buffer and turning collection on. Each Registra call adds a row only when
''' collection is on and the entry is flagged for mail, appends the line to disk under a shared
''' lock, then raises NouRegistre. EnviarEmailLogNotificacioIntegracioAutomatica mails the buffered
''' rows as a single table and closes the batch. All state is shared statics, so rows are gathered
''' only between those two calls.
''' </summary>
Public Class Log
    Public Const NO_REGISTRAR_EN_EL_EMAIL As Boolean = False

    Private Enum estat
        escrivint
        esperantPerEscriure

    End Enum

    Public Shared Event NouRegistre(ByVal missatge As String)
    ''' <summary>
    ''' Marks whether a file append is in progress; it is only read and set while m_lock is held.
    ''' </summary>
    Private Shared m_estat As estat = estat.esperantPerEscriure
    Private Shared m_msg As String = String.Empty
    ''' <summary>
    ''' Set both when a row is buffered and after any successful file write, so on its own it does
    ''' not prove rows exist; the send therefore also checks m_msg.
    ''' </summary>
    Private Shared m_TeContingut As Boolean = False
    ''' <summary>
    ''' Starts False, so nothing is buffered for mail until InicialitzaEmailNotificacioLog runs, and
    ''' it is cleared again after each send.
    ''' </summary>
    Private Shared m_EnviarEmail As Boolean = False
    Private Shared ReadOnly m_lock As New Object()

#Region "Funcions Estàtiques"

    Public Shared Sub InicialitzaEmailNotificacioLog()
        m_msg = String.Empty
        m_TeContingut = False
        m_EnviarEmail = True
    End Sub

    ''' <summary>
    ''' The default entry is black and flagged for mail, so it joins the digest whenever a batch is
    ''' open.
    ''' </summary>
    Public Shared Sub Registra(ByVal _value As String)
        Registra(_value, Color.Black, True)
    End Sub

    Public Shared Sub Registra(ByVal _value As String, ByVal _EnviarPerEmail As Boolean)
        Registra(_value, Color.Black, _EnviarPerEmail)
    End Sub

    Public Shared Sub Registra(ByVal _value As String, ByVal Color As Color, ByVal _EnviarPerEmail As Boolean)
        Dim _data As String = DateTime.Now.ToString("[dd/MM/yyyy HH:mm:ss]")
        Dim _PathFitxer As String

        If m_EnviarEmail Then
            If _EnviarPerEmail Then
                If Not m_TeContingut Then
                    m_TeContingut = True
                End If
                ' The mail row holds only the bare timestamp; the text is appended to _data
                ' afterwards, so the file line and event read "timestamp text".
                m_msg &= "<tr><td style='width:25%'>" & _data & "</td><td><span style='color:" + Color.ToKnownColor.ToString + "'>" & _value & "</span></td></tr>"
            End If
        End If
        _data &= " " & _value

        ' The lock makes appends from different threads run one at a time, so lines are never
        ' interleaved in the file.
        SyncLock m_lock
            While (m_estat = estat.escrivint)
                System.Threading.Thread.Sleep(2)
            End While
            m_estat = estat.escrivint
            ' The path is worked out on every call, so entries after midnight go to the next day's
            ' file.
            _PathFitxer = pGetRutaINomFitxer()
            ' Write errors are swallowed, so a failed append drops the line silently but the event
            ' still fires.
            Try
                Using _writer As New System.IO.StreamWriter(_PathFitxer, True)
                    With _writer
                        .WriteLine(_data)
                        .Close()
                    End With
                    m_TeContingut = True
                End Using
            Catch ex As Exception
            End Try
            m_estat = estat.esperantPerEscriure
        End SyncLock

        ' The event is raised after the lock is released, so a handler that calls Registra again
        ' does not find m_estat stuck in the writing state.
        RaiseEvent NouRegistre(_data)
    End Sub

    Public Shared Sub Registra(ByVal value As Exception)
        Registra(value.Message)
    End Sub

    ''' <summary>
    ''' Builds "yyyy-MM-dd.log" inside the configured log folder, so the file names sort in date
    ''' order.
    ''' </summary>
    Private Shared Function pGetRutaINomFitxer() As String
        Dim _data As DateTime = DateTime.Now
        Dim _dia As String = _data.ToString("dd")
        Dim _mes As String = _data.ToString("MM")
        Dim _any As String = _data.ToString("yyyy")
        Dim _nomFitxer As String = String.Format("{0}-{1}-{2}.log", _any, _mes, _dia)
        Dim _rutaFitxer As String = My.Settings.path_LogIntegrateAuto

        ' A failure to create the folder is ignored here; the StreamWriter open then fails, and
        ' Registra's catch drops the entry.
        Try
            If Not System.IO.Directory.Exists(_rutaFitxer) Then
                System.IO.Directory.CreateDirectory(_rutaFitxer)
            End If
        Catch ex As Exception
        End Try

        Return System.IO.Path.Combine(_rutaFitxer, _nomFitxer)
    End Function

    Public Shared Sub EnviarEmailLogNotificacioIntegracioAutomatica()
        Dim _emailTo As String
        Dim _emailFrom As String
        Dim _subject As String
        Dim _body As String


        If m_EnviarEmail Then
            ' These early exits leave the batch open with its buffer intact, so later entries keep
            ' being added.
            If Not m_TeContingut Then
                Exit Sub
            End If
            If String.IsNullOrEmpty(m_msg) Then
                Exit Sub
            End If
            If String.IsNullOrEmpty(My.Settings.EmailLogIntegracioAutomatica) Then
                Exit Sub
            End If

            _body = "<table cellspacing='0' cellpadding='2' border='1'>" & m_msg & "</table>"
            _emailTo = My.Settings.EmailLogIntegracioAutomatica
            _emailFrom = My.Settings.EmailLogIntegracio_From
            _subject = WebComm.getCustomerName(My.Settings.HardwareId)
            Dim _notificacio As New SupportEmailNotification(_emailTo, _emailFrom, _subject, _body)

            ' Failures are logged with mail off, so the message is not added to the buffer that is
            ' about to be cleared.
            If Not _notificacio.Send(My.Settings.Incidencia_SMTP, My.Settings.Incidencia_Port, My.Settings.Incidencia_EnableSSL) Then
                If String.IsNullOrEmpty(_notificacio.LastError) Then
                    Log.Registra("No se ha podido enviar el e-mail", False)
                Else
                    Log.Registra("No se ha podido enviar el e-mail (" & _notificacio.LastError & ")", False)
                End If
            End If
            ' Runs whether or not the send succeeded, which closes the batch until
            ' InicialitzaEmailNotificacioLog is called again.
            m_msg = String.Empty
            m_TeContingut = False
            m_EnviarEmail = False
        End If

    End Sub

#End Region

End Class
