Imports System.Net
Imports DigitalData.Dictionary

''' <summary>
''' Files sent by FTP: each integrated file is queued for its fleet's server (the fleet's
''' ServerFTP, UserFTP and PasswordFTP, when the fleet has FTP active) and for the remote-download
''' server of the settings; EnviarFitxersPendentsPerFTP sends the queues in the background and saves
''' each file's result. It also lists, downloads and deletes files on the remote-download server.
''' </summary>
Public Class FTPServer

    ''' <summary>
    ''' Key used to decrypt each fleet's PasswordFTP and the remote-download password from the
    ''' settings just before an upload.
    ''' </summary>
    Private Const KeyPassword As String = "ENCRYPTION_KEY_PLACEHOLDER"

    ''' <summary>
    ''' Shared by every instance and thread; it is true from the moment EnviarFitxersPendentsPerFTP
    ''' claims the send until the Finally block of pEnviarPendents, and it is only read or written
    ''' under m_Lock.
    ''' </summary>
    Private Shared m_Sending As Boolean = False
    Private Shared ReadOnly m_Lock As New Object

    ''' <summary>
    ''' These instance fields are used only by IsFTPConnectionOk; every other member is Shared and
    ''' takes its server and credentials as arguments.
    ''' </summary>
    Private m_Server As String
    Private m_User As String
    Private m_Password As String

    Public Sub New(ByVal _server As String, ByVal _user As String, ByVal _password As String)
        m_Server = _server
        m_User = _user
        m_Password = _password
    End Sub

    ''' <summary>True when the server answers and lists its root folder with these credentials.</summary>
    Public Function IsFTPConnectionOk() As Boolean
        Dim ex As Exception = Nothing
        ' A _max of 1 stops the listing after the first name, so the check stays short; passive
        ' and binary are fixed on. Only an exception means failure, so an empty root folder still
        ' counts as a working connection.
        ListFilesOfDirectoryFTP(m_User, m_Password, True, True, pServerUrl(m_Server), 1, ex)
        Return ex Is Nothing
    End Function

#Region "Rutes i peticions"

    ''' <summary>"ftp://server:port/folder/" (ftps:// when SSL is on); always ends in "/".</summary>
    Public Shared Function GetPathFolderServerFTP(ByVal _server As String, ByVal _port As Integer, ByVal _ssl As Boolean, ByVal _folder As String) As String
        Dim _path As String = If(_ssl, "ftps://", "ftp://") & _server.Trim.TrimEnd("/"c) & ":" & _port & "/"
        If Not String.IsNullOrEmpty(_folder) Then _path &= _folder.Trim.Trim("/"c) & "/"
        Return _path
    End Function

    ''' <summary>A fleet's server as typed ("host", "host:port" or a whole ftp:// address).</summary>
    Private Shared Function pServerUrl(ByVal _server As String) As String
        Dim _url As String = _server.Trim
        If Not _url.Contains("://") Then _url = "ftp://" & _url
        If Not _url.EndsWith("/") Then _url &= "/"
        Return _url
    End Function

    Private Shared Function pRequest(ByVal _url As String, ByVal _method As String, ByVal _user As String, ByVal _password As String, _
                                     ByVal _passive As Boolean, ByVal _binary As Boolean) As FtpWebRequest
        Dim _ssl As Boolean = _url.StartsWith("ftps://", StringComparison.OrdinalIgnoreCase)
        ' WebRequest.Create knows only the ftp scheme for FtpWebRequest, so an ftps address is
        ' rewritten to ftp and SSL is requested through EnableSsl instead.
        If _ssl Then _url = "ftp://" & _url.Substring("ftps://".Length)
        Dim _request As FtpWebRequest = CType(WebRequest.Create(_url), FtpWebRequest)
        _request.Method = _method
        _request.Credentials = New NetworkCredential(_user, _password)
        _request.UsePassive = _passive
        _request.UseBinary = _binary
        _request.EnableSsl = _ssl
        ' Each request logs in on its own control connection and closes it afterwards, so no
        ' connection is left open between calls.
        _request.KeepAlive = False
        Return _request
    End Function

#End Region

#Region "Servidor de descàrregues remotes"

    ''' <summary>Names of the files in the folder; _max above 0 stops after that many.</summary>
    Public Shared Function ListFilesOfDirectoryFTP(ByVal _user As String, ByVal _password As String, ByVal _passive As Boolean, ByVal _binary As Boolean, _
                                                   ByVal _path As String, ByVal _max As Integer) As List(Of String)
        Dim _files As New List(Of String)
        ' The list method returns one entry per line. GetFileName keeps only the last segment in
        ' case a server answers with paths, and blank lines are skipped without counting toward
        ' _max.
        Using _response As FtpWebResponse = CType(pRequest(_path, WebRequestMethods.Ftp.ListDirectory, _user, _password, _passive, _binary).GetResponse(), FtpWebResponse)
            Using _reader As New System.IO.StreamReader(_response.GetResponseStream())
                Dim _line As String = _reader.ReadLine()
                ' A _max of 0 or less reads the whole listing. With _max 2 the loop ends once two
                ' non-blank names are kept, even if more lines follow.
                While _line IsNot Nothing AndAlso (_max <= 0 OrElse _files.Count < _max)
                    If _line.Trim.Length > 0 Then _files.Add(System.IO.Path.GetFileName(_line.Trim))
                    _line = _reader.ReadLine()
                End While
            End Using
        End Using
        Return _files
    End Function

    ''' <summary>As above; a failure is handed back in _exception and the list is empty.</summary>
    Public Shared Function ListFilesOfDirectoryFTP(ByVal _user As String, ByVal _password As String, ByVal _passive As Boolean, ByVal _binary As Boolean, _
                                                   ByVal _path As String, ByVal _max As Integer, ByRef _exception As Exception) As List(Of String)
        ' Cleared first so that a caller can test it against Nothing after a successful listing.
        _exception = Nothing
        Try
            Return ListFilesOfDirectoryFTP(_user, _password, _passive, _binary, _path, _max)
        Catch ex As Exception
            _exception = ex
            Return New List(Of String)
        End Try
    End Function

    ''' <summary>
    ''' The whole file is read into memory. On failure the error is logged, False is returned and
    ''' _data is left as the caller passed it.
    ''' </summary>
    Public Shared Function DownloadFileFTP(ByVal _user As String, ByVal _password As String, ByVal _passive As Boolean, ByVal _binary As Boolean, _
                                           ByVal _fullPathFile As String, ByRef _data() As Byte) As Boolean
        Try
            Using _response As FtpWebResponse = CType(pRequest(_fullPathFile, WebRequestMethods.Ftp.DownloadFile, _user, _password, _passive, _binary).GetResponse(), FtpWebResponse)
                Using _stream As System.IO.Stream = _response.GetResponseStream(), _memory As New System.IO.MemoryStream
                    _stream.CopyTo(_memory)
                    _data = _memory.ToArray()
                End Using
            End Using
            Return True
        Catch ex As Exception
            pLog("Download " & _fullPathFile & ": " & ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function DeleteFileFTP(ByVal _user As String, ByVal _password As String, ByVal _passive As Boolean, ByVal _binary As Boolean, _
                                         ByVal _fullPathFile As String) As Boolean
        Try
            ' The response is closed at once, because only its success matters. Any failure is
            ' logged and reported as False instead of being thrown.
            pRequest(_fullPathFile, WebRequestMethods.Ftp.DeleteFile, _user, _password, _passive, _binary).GetResponse().Close()
            Return True
        Catch ex As Exception
            pLog("Delete " & _fullPathFile & ": " & ex.Message)
            Return False
        End Try
    End Function

    Private Shared Sub pUploadFile(ByVal _url As String, ByVal _user As String, ByVal _password As String, ByVal _passive As Boolean, _
                                   ByVal _binary As Boolean, ByVal _pathFile As String)
        ' The remote name is the local file name appended to _url, so _url must end in "/". Both
        ' pServerUrl and GetPathFolderServerFTP guarantee this. The file is read whole so that
        ' ContentLength can be set before the request stream is opened.
        Dim _request As FtpWebRequest = pRequest(_url & System.IO.Path.GetFileName(_pathFile), WebRequestMethods.Ftp.UploadFile, _user, _password, _passive, _binary)
        Dim _data() As Byte = System.IO.File.ReadAllBytes(_pathFile)
        _request.ContentLength = _data.Length
        Using _stream As System.IO.Stream = _request.GetRequestStream()
            _stream.Write(_data, 0, _data.Length)
        End Using
        ' GetResponse waits for the server's reply, so a rejected transfer is raised here and
        ' caught by pEnviarPendents.
        _request.GetResponse().Close()
    End Sub

#End Region

#Region "Cues d'enviament"

    Public Shared Function DoSaveStatusFTP(ByVal _dataFile As DataFile, ByVal _status As eStatusFTP) As Boolean
        Return DataFile.DoSaveResultSendFTP(_dataFile, _status)
    End Function

    Public Shared Function DoSaveStatusFTPRemote(ByVal _dataFile As DataFile, ByVal _status As eStatusFTPProfessionalToServerRemotas) As Boolean
        Return DataFile.DoSaveResultSendFTPRemote(_dataFile, _status)
    End Function

    ''' <summary>
    ''' Queues an integrated file for its fleet's FTP server when sending to the fleets is
    ''' allowed and automatic, and the fleet has FTP active.
    ''' </summary>
    Public Shared Sub RegistrarFitxerPerEnviarAFTP(ByVal _fileInfo As DigitalTacho.FileTGD.IFileInfo, ByRef _resultMsg As String, ByRef _result As ProcessResult)
        ' Both settings must be on. Otherwise nothing is queued and no message is added.
        If Not (My.Settings.PermitirEnvioObratorWeb AndAlso My.Settings.EnvioAutomaticoObratorWeb) OrElse _fileInfo Is Nothing Then Return
        Try
            Dim _dataFile As DataFile = DataFile.FindByFileName(_fileInfo.FileNameOfOriginalFormat)
            ' A file with no database record is skipped without a message.
            If _dataFile Is Nothing Then Return
            Dim _flota As DigitalData.Dominio.Flota = pFlota(_dataFile)
            ' The file is queued only when a fleet is found and all four of its conditions hold;
            ' otherwise its FTP status is left as it was.
            If _flota IsNot Nothing AndAlso _flota.IsAlguna AndAlso _flota.Enable AndAlso _flota.ActiveFTP Then
                DoSaveStatusFTP(_dataFile, eStatusFTP.Enviado_Pendente)
            End If
        Catch ex As Exception
            ' A failure here does not stop the integration: the message is appended and the result
            ' is lowered to Warning.
            _resultMsg &= vbCrLf & ex.Message
            _result = ProcessResult.Warning
        End Try
    End Sub

    ''' <summary>
    ''' Queues an integrated file for the remote-download server when sending to it is on and the
    ''' file did not come from it.
    ''' </summary>
    Public Shared Sub RegistrarFitxerPerEnviarAFTPRemote(ByVal _fullName As String, ByVal _fileInfo As DigitalTacho.FileTGD.IFileInfo, ByRef _resultMsg As String, ByRef _result As ProcessResult)
        If Not My.Settings.ActiveProfessionalToDescarregaRemota OrElse _fileInfo Is Nothing Then Return
        Try
            Dim _dataFile As DataFile = DataFile.FindByFileName(_fileInfo.FileNameOfOriginalFormat)
            ' A file whose status marks it as coming from the remote-download server is not queued
            ' to be sent back there.
            If _dataFile Is Nothing OrElse _dataFile.StatusFTPRemote = eStatusFTPProfessionalToServerRemotas.OrigenDescarregaRemota Then Return
            DoSaveStatusFTPRemote(_dataFile, eStatusFTPProfessionalToServerRemotas.Enviado_Pendente)
        Catch ex As Exception
            _resultMsg &= vbCrLf & ex.Message
            _result = ProcessResult.Warning
        End Try
    End Sub

    Public Shared Function ExecutingEnviantFTPProfessionalToServerRemotas() As Boolean
        SyncLock m_Lock
            ' The value is read under the lock, so it reflects the sending thread's last write.
            Return m_Sending
        End SyncLock
    End Function

    ''' <summary>Sends both queues on a background thread; a send already running is not started again.</summary>
    Public Shared Sub EnviarFitxersPendentsPerFTP()
        ' The check and the set happen inside one lock, so two calls at the same moment cannot
        ' both start a thread; the later call simply returns.
        SyncLock m_Lock
            If m_Sending Then Return
            m_Sending = True
        End SyncLock
        Dim _thread As New Threading.Thread(AddressOf pEnviarPendents)
        ' As a background thread, it does not keep the process alive when the application exits,
        ' so a send in progress can be cut short.
        _thread.IsBackground = True
        _thread.Start()
    End Sub

    Private Shared Sub pEnviarPendents()
        Try
            If My.Settings.PermitirEnvioObratorWeb Then
                For Each _dataFile As DataFile In DataFile.FindByPendingSendFTP(True)
                    ' The status starts as OK and becomes Error on any exception for this file,
                    ' including one from the fleet lookup, the stored path or the decryption. The
                    ' remaining files are still sent.
                    Dim _status As eStatusFTP = eStatusFTP.Enviado_OK
                    Try
                        Dim _flota As DigitalData.Dominio.Flota = pFlota(_dataFile)
                        ' Uploads to fleets are always passive and binary. Only the
                        ' remote-download server takes these choices from the settings.
                        pUploadFile(pServerUrl(_flota.ServerFTP), _flota.UserFTP, Ixtavex.Security.Encryption.Base64_Decrypt(KeyPassword, _flota.PasswordFTP), _
                                    True, True, pStoredPathFile(_dataFile))
                    Catch ex As Exception
                        _status = eStatusFTP.Enviado_Error
                        pLog(_dataFile.FileName & ": " & ex.Message)
                    End Try
                    ' The result is saved outside the inner Try, so an error while saving ends
                    ' both queues through the outer Catch.
                    DataFile.DoSaveResultSendFTP(_dataFile, _status, True)
                Next
            End If

            If My.Settings.ActiveProfessionalToDescarregaRemota Then
                ' The folder URL is built once and used for every file in this queue.
                Dim _url As String = GetPathFolderServerFTP(My.Settings.ServerFTPIPEnviamentDescRemota, My.Settings.ServerFTPPortEnviamentDescRemota, _
                                                            My.Settings.ActiveServerFTPSSLEnviamentDescRemota, My.Settings.ServerFTPCarpetaEnviamentDescRemota)
                For Each _dataFile As DataFile In DataFile.FindByPendingSendFTP_ProfessionalToServerRemotas(True)
                    Dim _status As eStatusFTPProfessionalToServerRemotas = eStatusFTPProfessionalToServerRemotas.Enviado_OK
                    Try
                        pUploadFile(_url, My.Settings.ServerFTPUsuariEnviamentDescRemota, _
                                    Ixtavex.Security.Encryption.Base64_Decrypt(KeyPassword, My.Settings.ServerFTPContrasenyaEnviamentDescRemota), _
                                    My.Settings.ActiveServerFTPPassiveEnviamentDescRemota, My.Settings.ActiveServerFTPBinaryEnviamentDescRemota, _
                                    pStoredPathFile(_dataFile))
                    Catch ex As Exception
                        _status = eStatusFTPProfessionalToServerRemotas.Enviado_Error
                        pLog(_dataFile.FileName & ": " & ex.Message)
                    End Try
                    DataFile.DoSaveResultSendFTPRemote(_dataFile, _status, True)
                Next
            End If
        Catch ex As Exception
            pLog(ex.Message)
        Finally
            SyncLock m_Lock
                ' Because this reset is in Finally, the flag is cleared even after an error. If it
                ' stayed set, no later EnviarFitxersPendentsPerFTP call could start a send.
                m_Sending = False
            End SyncLock
        End Try
    End Sub

    Private Shared Function pFlota(ByVal _dataFile As DataFile) As DigitalData.Dominio.Flota
        ' Driver files take their fleet through DataXOF and vehicle files through DataVEH; any
        ' other type gives Nothing.
        If _dataFile.TypeDV = DigitalTacho.Dictionary.eTypeDV.Conductor Then
            Return DataXOF.Find(App.GetInstance.User, _dataFile.IdXofVeh).Flota
        ElseIf _dataFile.TypeDV = DigitalTacho.Dictionary.eTypeDV.Vehiculo Then
            Return DataVEH.Find(App.GetInstance.User, _dataFile.IdXofVeh).Flota
        End If
        Return Nothing
    End Function

    ''' <summary>Where the integrated file is kept (the folders DigitalData.Dominio.File.Store uses).</summary>
    Private Shared Function pStoredPathFile(ByVal _dataFile As DataFile) As String
        Dim _path As String
        If _dataFile.TypeDV = DigitalTacho.Dictionary.eTypeDV.Conductor Then
            ' The path depends on the transfer date and on the card number or plate. If it does
            ' not match where the file was stored, ReadAllBytes fails and the file is saved as an
            ' error.
            _path = DigitalData.GestorPaths.GetDestinationPathXOF(DigitalData.Engine.Current.PathXof, _dataFile.TransferFileDate, DataXOF.Find(App.GetInstance.User, _dataFile.IdXofVeh).CardNumber14)
        Else
            _path = DigitalData.GestorPaths.GetDestinationPathVEH(DigitalData.Engine.Current.PathVeh, _dataFile.TransferFileDate, DataVEH.Find(App.GetInstance.User, _dataFile.IdXofVeh).Matricula)
        End If
        Return System.IO.Path.Combine(_path, _dataFile.FileName)
    End Function

    Private Shared Sub pLog(ByVal _text As String)
        Try
            ' With no log folder set, logging is off. Otherwise one file is written per day, and
            ' the empty Catch keeps a logging failure from breaking the FTP operation that called
            ' it.
            If String.IsNullOrEmpty(My.Settings.Path_LogFTP) Then Return
            System.IO.File.AppendAllText(System.IO.Path.Combine(My.Settings.Path_LogFTP, "FTP_" & Date.Now.ToString("yyyyMMdd") & ".log"), _
                                         Date.Now.ToString("HH:mm:ss") & " " & _text & vbCrLf)
        Catch
        End Try
    End Sub

#End Region

End Class
