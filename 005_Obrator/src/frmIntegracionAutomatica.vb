Option Compare Text

Imports DigitalData
Imports DigitalData.Dominio
Imports DigitalData.Dictionary
Imports DigitalData.Process
Imports DigitalTacho
Imports DigitalData.Common.Excepcions
Imports DigitalData.Common.Excepcions.Excepcio

''' <summary>
''' Form that downloads pending remote files, then integrates every tachograph file from the driver,
''' vehicle and remote folders, one grid row and one progress step per file.
''' </summary>
Public Class frmIntegracionAutomatica

    Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.DefineScreen()
    End Sub

    Private Sub DefineScreen()

        Estil.FormObsolete(Me, False)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = True
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmIntegracionAutomatica_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Clears the vehicle and Reports.Xofer caches filled during this run, so later screens
        ' reload them.
        Dominio.Vehiculo.Cache.Clear()
        Reports.Xofer.Cache.Clear()

    End Sub

    Private Sub pRegistrar(ByVal value As String, ByVal Color As Drawing.Color)

        If My.Settings.Option_LogIntegrateAuto Then
            Log.Registra(value, Color, True)
        End If
    End Sub
    Private Sub pRegistrar(ByVal value As String)

        pRegistrar(value, True)
    End Sub
    Private Sub pRegistrar(ByVal value As String, ByVal _EnviarPerEmail As Boolean)

        If My.Settings.Option_LogIntegrateAuto Then
            Log.Registra(value, Drawing.Color.Black, _EnviarPerEmail)
        End If
    End Sub
    Private Shared Function pIsFileRemoteFTP(ByVal _PathFileName As String) As Boolean

        Try
            ' This reads ActiveProfessionalToDescarregaRemota, a different setting from the
            ' ActiveDescarregaRemotaToProfessional flag that gates the download and the remote
            ' folder scan.
            If My.Settings.ActiveProfessionalToDescarregaRemota Then
                Dim _sPath As String = IO.Path.GetDirectoryName(_PathFileName)
                ' GetDirectoryName returns no trailing separator, so the setting must name the
                ' folder exactly that way. Any exception, such as an empty setting, counts as not
                ' remote.
                If _sPath.ToUpper = My.Settings.ServerFTPPathDestiRecepcioDescRemota.ToUpper Then Return True
            End If
        Catch ex As Exception

        End Try
        Return False

    End Function
    Private Sub DoDownloadFTP()

        If Not My.Settings.ActiveDescarregaRemotaToProfessional Then Exit Sub

        Dim _oColor As Drawing.Color
        Dim _Result As String
        Dim _oResultStatus As ProcessResult

        'obtenim els paths
        Dim lstFiles As List(Of frmRecepcion.FileRecepcio) = frmRecepcion.FileRecepcio.GetFilesFTP
        ' Maximum equals the file count, so EditValue = index + 1 reaches it on the last file.
        ' Example: 4 files give 1, 2, 3, 4.
        ProgressBarControl1.Properties.Maximum = lstFiles.Count
        ProgressBarControl1.Properties.Minimum = 0

        'iterem per tots els ficehrs del path FTP
        For index As Integer = 0 To lstFiles.Count - 1
            Dim _oFileFTP As frmRecepcion.FileRecepcio = lstFiles(index)

            _Result = String.Empty
            _oResultStatus = ProcessResult.NoInicialitzat
            Try

                StateGrid1.AddMessage(TipusAccio.DOWNLOADING_FTP, My.Resources.ObratorLocal.Descargando & " " & IO.Path.GetFileName(_oFileFTP.FileName), String.Empty)

                If _oFileFTP.Descarregar() Then
                    _oResultStatus = ProcessResult.Integrado
                Else
                    _oResultStatus = ProcessResult.Error

                End If

            Catch ex As Exception
                _oResultStatus = ProcessResult.Error
                _Result = ex.Message
            End Try

            ' Removes a leading line break so the grid and log text do not start with an empty
            ' line.
            If _Result.StartsWith(vbCrLf) Then
                _Result = _Result.Substring(vbCrLf.Length)

            End If

            Select Case _oResultStatus

                Case ProcessResult.Integrado
                    StateGrid1.ChangeActualStatus(TipusAccio.DOWNLOADED_FTP)
                    _oColor = Drawing.Color.Green
                Case ProcessResult.Advertencia
                    StateGrid1.ChangeActualStatus(TipusAccio.WARNING)
                    _oColor = Drawing.Color.OrangeRed
                Case Else
                    StateGrid1.ChangeActualStatus(TipusAccio.ERRORS)
                    _oColor = Drawing.Color.Red
            End Select
            ' Shows the form while Load is still running, so progress is visible during the loop.
            Me.Show()
            ' With no exception message, a success shows the fixed text. A failure shows the
            ' file's own Resultat.
            If String.IsNullOrEmpty(_Result) Then
                If _oResultStatus = ProcessResult.Integrado Then
                    StateGrid1.ChangeActualEstat(My.Resources.ObratorLocal.Descargado)
                Else
                    StateGrid1.ChangeActualEstat(_oFileFTP.Resultat)
                End If
            Else
                StateGrid1.ChangeActualEstat(_Result)
            End If
            ProgressBarControl1.EditValue = index + 1

        Next
    End Sub
    Private Sub DoIntegration()

        Dim lstAllFiles As List(Of String)
        Dim _Result As String = String.Empty
        Dim _oResultStatus As ProcessResult
        Dim _oColor As Drawing.Color
        Dim _oFile As DigitalTacho.FileTGD.IFileInfo

        Dim allTachoFilesArX() As String = Nothing
        Dim allTachoFilesVEH() As String = Nothing
        Dim allTachoFilesFTPRemote() As String = Nothing

        'obtenir els paths per integrar els fitxers
        Dim _sPathARX As String = My.Settings.Path_BuscarArXOF
        Dim _sPathVEH As String = My.Settings.Path_BuscarArVEH
        Dim _sPathFTP As String = My.Settings.ServerFTPPathDestiRecepcioDescRemota
        Dim _sPathTemp As String = My.Settings.ServerFTPPathDestiRecepcioDescRemota
        Dim _sPathAuxiliar As String = IO.Path.GetTempPath

        'obtenim els fitxers dels directoris indicats
        If (Not String.IsNullOrEmpty(_sPathARX) AndAlso IO.Directory.Exists(_sPathARX)) Then
            allTachoFilesArX = DigitalData.Dominio.File.FindTachoFiles(_sPathARX)
        End If
        If (Not String.IsNullOrEmpty(_sPathVEH) AndAlso IO.Directory.Exists(_sPathVEH)) Then
            allTachoFilesVEH = DigitalData.Dominio.File.FindTachoFiles(_sPathVEH)
        End If

        If My.Settings.ActiveDescarregaRemotaToProfessional Then
            If (Not String.IsNullOrEmpty(_sPathFTP) AndAlso IO.Directory.Exists(_sPathFTP)) Then
                allTachoFilesFTPRemote = DigitalData.Dominio.File.FindTachoFiles(_sPathFTP)
            End If

        End If

        'construim el llistat de tots els fitxers a procesar
        lstAllFiles = New List(Of String)
        ' Files are processed in this order: driver folder, then vehicle folder, then remote
        ' folder.
        If (allTachoFilesArX IsNot Nothing) Then lstAllFiles.AddRange(allTachoFilesArX)
        If (allTachoFilesVEH IsNot Nothing) Then lstAllFiles.AddRange(allTachoFilesVEH)
        If (allTachoFilesFTPRemote IsNot Nothing) Then lstAllFiles.AddRange(allTachoFilesFTPRemote)

        If lstAllFiles.Count = 0 Then
            Me.Close()

        End If

        ' Maximum equals the file count, so EditValue = index + 1 reaches it on the last file.
        ProgressBarControl1.Properties.Maximum = lstAllFiles.Count
        ProgressBarControl1.Properties.Minimum = 0

        'iterem per tots els fitxers per a integrar-los
        If My.Settings.Option_LogIntegrateAuto Then
            ' Starts collecting the log entries that the email after the loop will send.
            ' pRegistrar marks each entry for email unless told otherwise.
            Log.InicialitzaEmailNotificacioLog()
        End If

        For index As Integer = 0 To lstAllFiles.Count - 1

            Dim _fileToProcess As String = lstAllFiles(index)
            _Result = String.Empty
            _oResultStatus = ProcessResult.NoInicialitzat

            Dim _oFTPExplotacion As FtpExplotacion = Nothing
            Try
                'IMPORTANTE
                'para hacer el ftp multi-cliente
                'hay que hacer estas dos llamadas
                pRegistrar(My.Resources.ObratorLocal.Integrando & " " & IO.Path.GetFileName(_fileToProcess))

                StateGrid1.AddMessage(TipusAccio.PROCESSING, My.Resources.ObratorLocal.Integrando & " " & IO.Path.GetFileName(_fileToProcess), String.Empty)
                If My.Settings.ActiveMultiplesFTP Then _oFTPExplotacion = New FtpExplotacion(_fileToProcess)


                'guardem l'arxiu integrat per enviar-lo més tard a Data100
                Dim bIsFileRemote As Boolean = False
                Dim _FileToCopy As String = String.Empty
                Try
                    ' The remote flag is set before the copy, so a failed copy does not lose it.
                    bIsFileRemote = pIsFileRemoteFTP(_fileToProcess)
                    _FileToCopy = IO.Path.Combine(_sPathAuxiliar, IO.Path.GetFileName(_fileToProcess))

                    ' Copy errors are swallowed, so the file is still integrated even if the temp
                    ' copy fails.
                    IO.File.Copy(_fileToProcess, _FileToCopy)
                Catch exCopy As Exception

                End Try
                'realitzem el fitxer...
                _oFile = DigitalData.Dominio.File.Integrate(_fileToProcess, bIsFileRemote, My.Settings.PermetIntegracioWithoutInfo, _Result, _oResultStatus)

                ' Only fully integrated files are queued for FTP sending. Warnings and errors are
                ' not.
                If (_oResultStatus = ProcessResult.Integrado) Then
                    ' The Nothing check is not needed here. The same setting created
                    ' _oFTPExplotacion above.
                    If My.Settings.ActiveMultiplesFTP Then _oFTPExplotacion.AsignarFlota()

                    FTPServer.RegistrarFitxerPerEnviarAFTP(_oFile, _Result, _oResultStatus)
                    FTPServer.RegistrarFitxerPerEnviarAFTPRemote(_fileToProcess, _oFile, _Result, _oResultStatus)

                End If
                Org.IncrSynkProcessId()

            Catch ex As Exception
                _oResultStatus = ProcessResult.Error
                _Result = ex.Message
            End Try

            ' Removes a leading line break so the grid and log text do not start with an empty
            ' line.
            If _Result.StartsWith(vbCrLf) Then
                _Result = _Result.Substring(vbCrLf.Length)
            End If

            Select Case _oResultStatus

                Case ProcessResult.Integrado
                    StateGrid1.ChangeActualStatus(TipusAccio.OK)
                    _oColor = Drawing.Color.Green
                Case ProcessResult.Advertencia
                    StateGrid1.ChangeActualStatus(TipusAccio.WARNING)
                    _oColor = Drawing.Color.OrangeRed
                Case Else
                    StateGrid1.ChangeActualStatus(TipusAccio.ERRORS)
                    _oColor = Drawing.Color.Red
            End Select
            ' Shows the form while Load is still running, so progress is visible during the loop.
            Me.Show()
            'afegim la informació al STATUS GRID del nom de l'arxiu i l'estat

            StateGrid1.ChangeActualEstat(_Result)
            ProgressBarControl1.EditValue = index + 1
            'escribim el resultat en la sessió actual de Log
            pRegistrar(_Result & " (" & IO.Path.GetFileName(_fileToProcess) & ")", _oColor)
        Next
        'obtenim l'estat actual del log de la sessió i preparem tots els corrreus per enviar-los-hi els mails als clients
        If My.Settings.Option_LogIntegrateAuto Then
            Log.EnviarEmailLogNotificacioIntegracioAutomatica()

        End If
        'si ha hagut dades que recuperar el resultat s'ha de notificar als clients de Notificacio SMS en el Data100

        If (lstAllFiles.Count > 0) AndAlso My.Settings.AvisoSMSActivo Then

            'eliminem totes els SMS pendents d'enviar
            Aviso.LoadByPendingToSend.DeleteAll()
            Org.IncrSynkProcessId()

            'recuperem de la taula Avisos i adf_ext_avisos els SMS pendents d'enviar
            mUtils.createAvisos()

            Org.IncrSynkProcessId()

        End If

    End Sub


    Private Sub frmIntegracioAutomatia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The close button stays disabled until both passes end, so the form cannot be closed
        ' mid-run from the button.
        btnClose.Enabled = False
        DefineScreen()

        'inicialitza el taula BBDD de control de estat integrador
        StateGrid1.InitComponent()

        ' Per-file errors are caught inside both loops, so only a failure outside them lands here.
        ' If DoDownloadFTP throws, DoIntegration does not run.
        Try

            'realitza pas previ del FTP de recepció de fitxers per a fer el download de la informació del Data100
            'descarrega al Temporal i processat i  avisa per SMS, email, Data100...
            DoDownloadFTP()

            'ens marca els fitxers integrables en la BBDD per integrar-los i avisar als clients si es necessari
            DoIntegration()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        StateGrid1.StatusGridUpdateCurrentRow()
        btnClose.Enabled = True
        ' Resets the bar once both passes have finished.
        ProgressBarControl1.Position = 0
        ' With automatic logging on, the form closes itself after the run. Otherwise it stays open
        ' to show the results.
        If (My.Settings.Option_LogIntegrateAuto) Then Me.Close()

    End Sub

End Class
