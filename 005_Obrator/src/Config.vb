' Gives the DigitalData engine its configuration by implementing IConfig. Nearly every member
' reads a user setting or a localized resource string each time it is accessed instead of caching
' it. Shared helpers compare versions split into parts and find user.config files under the user
' profile whose text contains this application's settings section. They also export and import all
' settings as one text that holds each hex-encoded value between two separator characters, and
' ToPlainText and FromPlainText read each other's output when given the same separators. Option
' Compare Text makes = and Select Case on strings ignore letter case in this file.
Option Compare Text
Imports DigitalData

Public Class Config
    Implements DigitalData.Engine.IConfig

    ''' <summary>
    ''' Lower-cased copies of setting names, computed once when the class is first touched; the
    ''' class is private, so only Config code can reach them.
    ''' </summary>
    Private Class Fields
        Public Shared AcceleracionMS As String = "AcceleracionMS".ToLower ' Do not translate
        Public Shared AutomaticNotifyModeCode As String = "AutomaticNotifyModeCode".ToLower ' Do not translate
        Public Shared AutomaticNotifyModelCode As String = "AutomaticNotifyModelCode".ToLower ' Do not translate
        Public Shared AvisoCopiaEMailActivo As String = "AvisoCopiaEMailActivo".ToLower ' Do not translate
        Public Shared AvisoDescargaConductorDiasPrevios As String = "AvisoDescargaConductorDiasPrevios".ToLower ' Do not translate
        Public Shared AvisoDescargaTacografo As String = "AvisoDescargaTacografo".ToLower ' Do not translate
        Public Shared AvisoDescargaTarjeta As String = "AvisoDescargaTarjeta".ToLower ' Do not translate
        Public Shared AvisoDescargaVehiculoDiasPrevios As String = "AvisoDescargaVehiculoDiasPrevios".ToLower ' Do not translate
        Public Shared AvisoDiasParaFusionarActivo As String = "AvisoDiasParaFusionarActivo".ToLower ' Do not translate
        Public Shared AvisoDiasParaFusionarDescargas As String = "AvisoDiasParaFusionarDescargas".ToLower ' Do not translate
        Public Shared AvisoDiasParaRegenerar As String = "AvisoDiasParaRegenerar".ToLower ' Do not translate
        Public Shared AvisoEMailActivo As String = "AvisoEMailActivo".ToLower ' Do not translate
        Public Shared AvisoEMailAvisSubject As String = "AvisoEMailAvisSubject".ToLower ' Do not translate
        Public Shared AvisoEMailCopyAddress As String = "AvisoEMailCopyAddress".ToLower ' Do not translate
        Public Shared AvisoEMailEnableSSL As String = "AvisoEMailEnableSSL".ToLower ' Do not translate
        Public Shared AvisoEMailFromAddress As String = "AvisoEMailFromAddress".ToLower ' Do not translate
        Public Shared AvisoEMailHostName As String = "AvisoEMailHostName".ToLower ' Do not translate
        Public Shared AvisoEMailHtmlFooter As String = "AvisoEMailHtmlFooter".ToLower ' Do not translate
        Public Shared AvisoEMailNombreRemitente As String = "AvisoEMailNombreRemitente".ToLower ' Do not translate
        Public Shared AvisoEMailPassword As String = "AvisoEMailPassword".ToLower ' Do not translate
        Public Shared AvisoEMailPortNumber As String = "AvisoEMailPortNumber".ToLower ' Do not translate

    End Class

    ''' <summary>
    ''' This and the IConfig members that follow re-read My.Settings or the resources on every
    ''' access, so a changed setting takes effect at the next read without creating a new Config.
    ''' </summary>
    Public ReadOnly Property CardDownload_PeriodicDays() As Integer Implements DigitalData.Engine.IConfig.CardDownload_PeriodicDays
        Get
            ' The periodic card days come from Option_ShowInfoXOF, and TachoDownload_PeriodicDays
            ' likewise comes from Option_ShowInfoVEH, not from settings named after downloads.
            Return My.Settings.Option_ShowInfoXOF
        End Get
    End Property

    Public ReadOnly Property CardDownload_PreviousDays() As Integer Implements DigitalData.Engine.IConfig.CardDownload_PreviousDays
        Get
            Return My.Settings.AvisoDescargaConductorDiasPrevios
        End Get
    End Property

    Public ReadOnly Property NingunaText() As String Implements DigitalData.Engine.IConfig.NingunaText
        Get
            Return My.Resources.ObratorLocal.Ninguna
        End Get
    End Property

    Public ReadOnly Property NingunoText() As String Implements DigitalData.Engine.IConfig.NingunoText
        Get
            Return My.Resources.ObratorLocal.Ninguno
        End Get
    End Property

    Public ReadOnly Property SinFlotaText() As String Implements DigitalData.Engine.IConfig.SinFlotaText
        Get
            Return My.Resources.ObratorLocal.SinFlota
        End Get
    End Property

    Public ReadOnly Property TachoDownload_PeriodicDays() As Integer Implements DigitalData.Engine.IConfig.TachoDownload_PeriodicDays
        Get
            Return My.Settings.Option_ShowInfoVEH
        End Get
    End Property

    Public ReadOnly Property TachoDownload_PreviousDays() As Integer Implements DigitalData.Engine.IConfig.TachoDownload_PreviousDays
        Get
            Return My.Settings.AvisoDescargaVehiculoDiasPrevios
        End Get
    End Property

    Public ReadOnly Property TemplateCardDownloadWarning() As String Implements DigitalData.Engine.IConfig.TemplateCardDownloadWarning
        Get
            Return My.Settings.PlantillaAvisoDescargaTarjeta
        End Get
    End Property

    Public ReadOnly Property TemplateKmRevision() As String Implements DigitalData.Engine.IConfig.TemplateKmRevision
        Get
            Return My.Settings.PlatillaAvisoRevisionKmtrs
        End Get
    End Property

    Public ReadOnly Property TemplatePeriodicRevision() As String Implements DigitalData.Engine.IConfig.TemplatePeriodicRevision
        Get
            Return My.Settings.PlantillaAvisoRevisionTiempo
        End Get
    End Property

    Public ReadOnly Property TemplateTachoDownloadWarning() As String Implements DigitalData.Engine.IConfig.TemplateTachoDownloadWarning
        Get
            Return My.Settings.PlantillaAvisoDescargaVehiculo
        End Get
    End Property

    Public ReadOnly Property TemplateWorkedTimeRevision() As String Implements DigitalData.Engine.IConfig.TemplateWorkedTimeRevision
        Get
            Return My.Settings.PlantillaAvisoHorasFuncionamiento
        End Get
    End Property

    Public ReadOnly Property TodasText() As String Implements DigitalData.Engine.IConfig.TodasText
        Get
            Return My.Resources.ObratorLocal.Todas
        End Get
    End Property

    Public ReadOnly Property TodosText() As String Implements DigitalData.Engine.IConfig.TodosText
        Get
            Return My.Resources.ObratorLocal.Todos
        End Get
    End Property

    Public ReadOnly Property SinFechaText() As String Implements DigitalData.Engine.IConfig.SinFechaText
        Get
            Return My.Resources.ObratorLocal.SinFecha
        End Get
    End Property

    Public ReadOnly Property UrlSMS() As String Implements DigitalData.Engine.IConfig.UrlSMS
        Get
            ' A fixed value that no setting overrides, so moving the SMS endpoint means editing
            ' this getter.
            Return "http://localhost:49840/kProxy.asmx"
        End Get
    End Property

    Public ReadOnly Property User() As DigitalData.UserInfo Implements DigitalData.Engine.IConfig.User
        Get
            ' Delegates to the App singleton, so it returns whatever user that instance holds at
            ' the moment of the call.
            Return App.GetInstance.User
        End Get
    End Property

    Public ReadOnly Property AppId() As String Implements DigitalData.Engine.IConfig.AppId
        Get
            Return "DPC"
        End Get
    End Property

    Public ReadOnly Property SMSPassword() As String Implements DigitalData.Engine.IConfig.SMSPassword
        Get
            ' Decrypted on every read, because the setting holds only the text that Base64_Decrypt
            ' turns back into the password; a new password must be stored in that encrypted form.
            Return Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.AvisoSMSContrasena)
        End Get
    End Property

    Public ReadOnly Property SMSUserName() As String Implements DigitalData.Engine.IConfig.SMSUserName
        Get
            Return My.Settings.AvisoSMSUsuario
        End Get
    End Property

    Public ReadOnly Property NotificacionText() As String Implements DigitalData.Engine.IConfig.NotificacionText
        Get
            Return My.Resources.ObratorLocal.Notificacion
        End Get
    End Property

    Public ReadOnly Property CheckDownloadCards() As Boolean Implements DigitalData.Engine.IConfig.CheckDownloadCards
        Get
            ' True only when at least one notice channel, SMS or email, is on and card-download
            ' warnings are enabled. For example, email on, SMS off and AvisoDescargaTarjeta on
            ' gives True, while both channels off gives False whatever the warning flag says.
            Return (My.Settings.AvisoSMSActivo OrElse My.Settings.AvisoEMailActivo) AndAlso _
                My.Settings.AvisoDescargaTarjeta
        End Get
    End Property

    Public ReadOnly Property CheckDownloadVehicles() As Boolean Implements DigitalData.Engine.IConfig.CheckDownloadVehicles
        Get
            ' Same rule as CheckDownloadCards, but gated by AvisoDescargaTacografo.
            Return (My.Settings.AvisoSMSActivo OrElse My.Settings.AvisoEMailActivo) AndAlso _
                My.Settings.AvisoDescargaTacografo
        End Get
    End Property

    Public ReadOnly Property [Date]() As Date Implements DigitalData.Engine.IConfig.Date
        Get
            ' The current date comes from WebComm rather than the local clock, so date checks in
            ' the engine follow that source.
            Return WebComm.GetCurrentDate
        End Get
    End Property

    Public ReadOnly Property EMailOfAvisosCopy() As String Implements DigitalData.Engine.IConfig.EMailOfAvisosCopy
        Get
            ' The copy address is returned only when email notices and copying are both on;
            ' otherwise the result is an empty string even if an address is stored.
            If My.Settings.AvisoEMailActivo AndAlso My.Settings.AvisoEnviarCopiaCorreoE Then
                Return My.Settings.AvisoEMailCopyAddress
            End If

            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property MsgBadFile() As String Implements DigitalData.Engine.IConfig.MsgBadFile
        Get
            Return My.Resources.MasterFitxerLocal.msgBadFile
        End Get
    End Property

    Public ReadOnly Property MsgDesintegrationError(ByVal _fileName As String, _
                                                    ByVal _details As String) As String Implements DigitalData.Engine.IConfig.MsgDesintegrationError
        Get
            ' The resource text acts as a format string, with the file name filling {0} and the
            ' details filling {1}.
            Return String.Format(My.Resources.MasterFitxerLocal.msgDesintegError, _fileName, _details)
        End Get
    End Property

    Public ReadOnly Property MsgDesintegrationOK() As String Implements DigitalData.Engine.IConfig.MsgDesintegrationOK
        Get
            Return My.Resources.MasterFitxerLocal.msgDesintegOK
        End Get
    End Property

    Public ReadOnly Property MsgError() As String Implements DigitalData.Engine.IConfig.MsgError
        Get
            Return My.Resources.ObratorLocal.msgError
        End Get
    End Property

    Public ReadOnly Property MsgFileNotFoundInDB() As String Implements DigitalData.Engine.IConfig.MsgFileNotFoundInDB
        Get
            Return My.Resources.MasterFitxerLocal.msgNoInDB
        End Get
    End Property

    Public ReadOnly Property MsgIntegratedOK() As String Implements DigitalData.Engine.IConfig.MsgIntegratedOK
        Get
            Return My.Resources.MasterFitxerLocal.msgIntegraOK
        End Get
    End Property

    Public ReadOnly Property MsgFicheroYaIntegrado() As String Implements DigitalData.Engine.IConfig.MsgFicheroYaIntegrado
        Get
            Return My.Resources.MasterFitxerLocal.msgFicheroYaIntegrado
        End Get
    End Property

    Public ReadOnly Property PathVeh() As String Implements DigitalData.Engine.IConfig.PathVeh
        Get
            Return My.Settings.path_VEH
        End Get
    End Property

    Public ReadOnly Property PathXof() As String Implements DigitalData.Engine.IConfig.PathXof
        Get
            Return My.Settings.path_XOF
        End Get
    End Property

    Public ReadOnly Property SendEMailActivate() As Boolean Implements DigitalData.Engine.IConfig.SendEMailActivate
        Get
            Return My.Settings.AvisoEMailActivo
        End Get
    End Property

    Public ReadOnly Property CrearReenvios() As Boolean Implements DigitalData.Engine.IConfig.CrearReenvios
        Get
            Return My.Settings.AvisoRegenaracionActiva
        End Get
    End Property

    Public ReadOnly Property DiasReenvio() As Integer Implements DigitalData.Engine.IConfig.DiasReenvio
        Get
            Return My.Settings.AvisoDiasParaRegenerar
        End Get
    End Property

    Public ReadOnly Property TemplateMessageSignature() As String Implements DigitalData.Engine.IConfig.TemplateMessageSignature
        Get
            Return My.Settings.PlantillaPieMensaje
        End Get
    End Property

    Public ReadOnly Property TemplateDownloadsWarning() As String Implements DigitalData.Engine.IConfig.TemplateDownloadsWarning
        Get
            Return My.Settings.PlantillaAvisoDescargas
        End Get
    End Property

    Public ReadOnly Property StoreFilesActivate() As Boolean Implements DigitalData.Engine.IConfig.StoreFilesActivate
        Get
            Return My.Settings.Option_CustodiaFitxers
        End Get
    End Property

    Public ReadOnly Property HardwareId() As String Implements DigitalData.Engine.IConfig.HardwareId
        Get
            Return My.Settings.HardwareId
        End Get
    End Property

    Public ReadOnly Property DiasMargenFusionAvisosDescarga() As Integer Implements DigitalData.Engine.IConfig.DiasMargenFusionAvisosDescarga
        Get
            Return My.Settings.AvisoDiasParaFusionarDescargas
        End Get
    End Property

    Public ReadOnly Property FusionarAvisosPorDescarga() As Boolean Implements DigitalData.Engine.IConfig.FusionarAvisosPorDescarga
        Get
            Return My.Settings.AvisoDiasParaFusionarActivo
        End Get
    End Property

    ''' <summary>
    ''' Compares the version parts as text, position by position. If the arrays differ in length,
    ''' the loop runs past the end of the shorter one, and that exception, like a Nothing argument,
    ''' ends in False. So {"1","2"} against {"1","2","0"} is False.
    ''' </summary>
    Public Shared Function EsIgual(ByVal _version1 As String(), _
                                  ByVal _version2 As String()) As Boolean
        Try
            For i As Integer = 0 To Math.Max(_version1.Length - 1, _version2.Length - 1)
                ' Under Option Compare Text, parts that differ only in letter case count as equal.
                If _version1(i) <> _version2(i) Then Return False
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Comprueba si la versión 1 es mayor que la versión 2.
    ''' Si alguno de los parámetros no es una versión correcta
    ''' de ensamblado, devuelve False.
    ''' </summary>
    ''' <param name="_version1">Versión 1, en formato de ensamblado.</param>
    ''' <param name="_version2">Versión 2, en formato de ensamblado.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function EsMesGran(ByVal _version1 As String(), _
                                          ByVal _version2 As String()) As Boolean

        ' Walks only the common prefix and parses each part as an integer, so {"1","2","10"} beats
        ' {"1","2","9"} because 10 > 9, where a text compare would not. The first unequal part
        ' decides. Equal prefixes fall through to False, including a longer first version such as
        ' {"1","2","1"} against {"1","2"}.
        Try
            For i As Integer = 0 To Math.Min(_version1.Length - 1, _version2.Length - 1)
                If Integer.Parse(_version1(i)) > Integer.Parse(_version2(i)) Then
                    Return True
                ElseIf Integer.Parse(_version1(i)) < Integer.Parse(_version2(i)) Then
                    Return False
                End If
            Next

            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps the full path of each matching user.config to its text. If the profile variable is
    ''' unset or its folder is missing, the map is empty. Files are read in full one by one, and a
    ''' matching file that cannot be read throws out of this method, since only the folder search
    ''' catches errors.
    ''' </summary>
    Public Shared Function SearchConfigFiles() As Dictionary(Of String, String)
        Dim _result As New Dictionary(Of String, String)
        Dim _usrProfilePath As String
        Dim _contents As String

        _usrProfilePath = System.Environment.GetEnvironmentVariable("UserProfile")

        If System.IO.Directory.Exists(_usrProfilePath) Then
            For Each _file As String In pFindFiles(_usrProfilePath, _
                                                   "user.config").ToArray
                _contents = System.IO.File.ReadAllText(_file)

                ' A plain substring test on the raw text. String.Contains is not affected by
                ' Option Compare Text, so this match is case-sensitive.
                If _contents.Contains("<Obrator.My.MySettings>") Then
                    _result.Add(_file, _contents)
                End If
            Next
        End If

        Return _result
    End Function

    ''' <summary>
    ''' Depth-first search: the matching files in this folder come first, then each subfolder's
    ''' results in the order GetDirectories returns them. Errors are swallowed at three levels, so a
    ''' folder that cannot be listed or entered adds nothing and the walk goes on.
    ''' </summary>
    Private Shared Function pFindFiles(ByVal _path As String, _
                                       ByVal _pattern As String) As List(Of String)
        Dim _dirInfo As New System.IO.DirectoryInfo(_path)
        Dim _result As New List(Of String)

        Try
            _result.AddRange(System.IO.Directory.GetFiles(_path, _
                                                          _pattern, _
                                                          IO.SearchOption.TopDirectoryOnly))
        Catch ex As Exception
            'No action needed
        End Try

        Try
            For Each _dir As System.IO.DirectoryInfo In _dirInfo.GetDirectories
                ' Skips a child whose name equals the current folder's last path segment. For
                ' example, inside C:\a\b a child named b is not entered, but one named c is.
                If _path.EndsWith("\" & _dir.Name) Then Continue For

                Try
                    _result.AddRange(pFindFiles(_dir.FullName, _
                                                _pattern))

                Catch ex As Exception
                    'No action needed
                End Try
            Next
        Catch ex As Exception
            'No action needed
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Reads the layout that ToPlainText writes: sections split by _settingsSep, each holding a
    ''' name, then _fieldsSep, then the hex-encoded value. Blank sections, such as the one after a
    ''' trailing separator, are skipped. A non-blank section without _fieldsSep has no second field,
    ''' and the out-of-range error that follows is not caught here, so values applied up to that
    ''' point are left in memory unsaved.
    ''' </summary>
    Public Shared Sub FromPlainText(ByVal _content As String, _
                                    ByVal _fieldsSep As Char, _
                                    ByVal _settingsSep As Char)
        Dim _sections As String()
        Dim _fields As String()
        Dim _key As String
        Dim _value As String
        Dim _oSettProp As System.Configuration.SettingsProperty


        _sections = _content.Split(New Char() {_settingsSep})

        If _sections Is Nothing Then Return
        If _sections.Length = 0 Then Return

        For Each _seccio As String In _sections
            If String.IsNullOrEmpty(_seccio.Trim) Then Continue For

            _fields = _seccio.Split(New Char() {_fieldsSep})
            ' Only the first two fields are used; any text after a second _fieldsSep in the same
            ' section is ignored.
            _key = _fields(0)
            _value = ConvHex.Manager.TornarHexAText(_fields(1))

            ' Settings are looked up by name. Names that are not defined, or whose property is
            ' read-only, reach the empty Then branch and are ignored.
            _oSettProp = My.Settings.Properties.Item(_key)

            If _oSettProp Is Nothing OrElse _
                _oSettProp.IsReadOnly Then

            Else

                Select Case _key

                    Case "ConnectionType"
                        ' The enum is matched back by member name. Option Compare Text makes the
                        ' match ignore case, so "sqlserver" selects SQLServer, and an unknown name
                        ' sets None.
                        Select Case _value

                            Case Ixtavex.DB.eConnectionType.ADO.ToString
                                My.Settings.ConnectionType = Ixtavex.DB.eConnectionType.ADO

                            Case Ixtavex.DB.eConnectionType.ODBC.ToString
                                My.Settings.ConnectionType = Ixtavex.DB.eConnectionType.ODBC

                            Case Ixtavex.DB.eConnectionType.SQLServer.ToString
                                My.Settings.ConnectionType = Ixtavex.DB.eConnectionType.SQLServer

                            Case Ixtavex.DB.eConnectionType.MySQL50.ToString
                                My.Settings.ConnectionType = Ixtavex.DB.eConnectionType.MySQL50

                            Case Else
                                My.Settings.ConnectionType = Ixtavex.DB.eConnectionType.None

                        End Select

                    Case Else
                        ' Every other setting receives the decoded text through its raw
                        ' SettingsPropertyValue, so any name found above can be set without a
                        ' typed property.
                        My.Settings.PropertyValues(_oSettProp.Name).PropertyValue = _value

                End Select
            End If
        Next

        ' Save persists the user-scoped values, and Reload then refreshes the in-memory values
        ' from storage so later reads see what was written.
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    ''' <summary>
    ''' Writes each setting as name, _fieldsSep, hex value, _settingsSep, one after another with no
    ''' wrapper. For example, with '=' and ';' a setting Port with hex value H gives "Port=H;", so a
    ''' non-empty result ends with _settingsSep. Neither separator may occur in a name or in the hex
    ''' text, or FromPlainText will split in the wrong place.
    ''' </summary>
    Public Shared Function ToPlainText(ByVal _fieldsSep As Char, _
                                       ByVal _settingsSep As Char) As String
        Dim _result As String = String.Empty

        For Each _setting As KeyValuePair(Of String, String) In pToDictionary()
            _result &= String.Format("{0}{2}{1}{3}", _
                                     _setting.Key, _
                                     ConvHex.Manager.ConvertirTextHexadecimal(_setting.Value), _
                                     _fieldsSep, _
                                     _settingsSep)
        Next

        Return _result
    End Function

    ''' <summary>
    ''' Adds one entry per setting property. Names are unique within the settings collection, so Add
    ''' never meets a duplicate key.
    ''' </summary>
    Private Shared Function pToDictionary() As Dictionary(Of String, String)
        Dim _result As New Dictionary(Of String, String)

        For Each _prop As System.Configuration.SettingsProperty In My.Settings.Properties
            ' Uses the serialized form, so values of any type are exported as text. This is why
            ' ConnectionType is read back by enum name.
            ' Mono leaves SerializedValue empty (Nothing) for an application-scoped value read from its
            ' default (the web service address), which goes as empty text.
            _result.Add(_prop.Name, Convert.ToString(My.Settings.PropertyValues(_prop.Name).SerializedValue))

        Next

        Return _result
    End Function

    ''' <summary>
    ''' Returns False only when AcceleracionMS is exactly zero; any nonzero value gives True.
    ''' </summary>
    Public Shared Function CheckAcceleracionMS() As Boolean
        If My.Settings.AcceleracionMS = 0 Then Return False
        Return True
    End Function

End Class
