' Lists received files from one or more FTP folders and from the local destination folder in a
' check-mark grid. The user ticks rows and, depending on the chosen action, downloads them,
' integrates them, or does both. The nested FileRecepcio class builds the list (FTP entries first,
' then local), holds each file's location, result text, status and download flag, and performs the
' download and the integration itself. A successful download turns an FTP entry into a LOCAL one
' that points at the written file, which is what lets Integrar run on it afterwards. The grid is
' bound directly to that list, so RowCellStyle colours the result column from the same fields the
' actions update.
Option Compare Text

Imports System.IO

Imports ConvHex

Imports DigitalData.Dictionary
Imports DigitalData.Dominio

Public Class frmRecepcion
    ''' <summary>
    ''' Check-mark helper on GridView2, created once in DefineScreen and cleared after each
    ''' successful refresh. Its row indices are the same visible-row indices that the download loop
    ''' walks.
    ''' </summary>
    Private m_selection As GridCheckMarksSelection

    ''' <summary>
    ''' The download handler casts iOpcioAccio's EditValue to Byte and selects on these members.
    ''' UNDEFINED matches no case, so ticked rows are only unticked and advanced on the progress
    ''' bar, with nothing processed.
    ''' </summary>
    Private Enum eAccio As Byte
        UNDEFINED = 0
        DESCARREGAR = 1
        INTEGRAR = 2
        DESCARREGAR_INTEGRAR = 3
    End Enum

    Private Sub linkParametres_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles linkParametres.MouseClick
        ' The parameters dialog opens only when the password check passes. Afterwards, the refresh
        ' button is enabled and the warning hidden if remote download is now active; turning the
        ' setting off does not reverse either change.
        If Util.IsPasswordParOK() = True Then
            ' Mostrar pantalla de parametros
            Dim frm As New frmParametrosGenerales
            frm.LinkToDescarreguesRemotes()
            frm.ShowDialog()

            If My.Settings.ActiveDescarregaRemotaToProfessional Then
                Me.btnActualitzar.Enabled = True
                Me.layoutAvis.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If

        End If
    End Sub

    Private Sub Recepcion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Definir estilo de pantalla
        DefineScreen()

        ' Refrescar el GRID
        pRefreshGrid(False)
    End Sub

    ' Definir estilo de pantalla
    Private Sub DefineScreen()
        Estil.FormObsolete(Me, True)
        Estil.Look(mDefaultLookAndFeel)

        ' Definir estilo del GRID
        Estil.GridObsolete(GridFilesFTP, GridView2)
        GridFilesFTP.UseEmbeddedNavigator = False
        GridView2.OptionsView.ShowGroupPanel = False
        GridView2.OptionsBehavior.Editable = True
        ' The view stays editable for the check marks, while columns 0 to 2 are locked against
        ' editing.
        GridView2.Columns(0).OptionsColumn.AllowEdit = False
        GridView2.Columns(1).OptionsColumn.AllowEdit = False
        GridView2.Columns(2).OptionsColumn.AllowEdit = False

        ' Focused cell and row keep a white background, so the focused row looks like the others.
        GridView2.Appearance.FocusedCell.BackColor = Color.White
        GridView2.Appearance.FocusedRow.BackColor = Color.White

        ' Guard so that a second call does not attach another selection helper to the same view.
        If (m_selection Is Nothing) Then
            m_selection = New GridCheckMarksSelection(GridView2)
            m_selection.CheckMarkColumn.VisibleIndex = 0
        End If

        ' The warning layout is hidden at load when remote download is already active; otherwise
        ' it stays visible until the parameters dialog turns the setting on.
        If My.Settings.ActiveDescarregaRemotaToProfessional Then
            Me.layoutAvis.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If

        Me.Panel2.BackColor = Color.FromArgb(251, 179, 198)
        linkParametres.Appearance.BackColor = Color.FromArgb(251, 179, 198)

    End Sub

    ' Cargar/Refrescar el grid
    Private Sub pRefreshGrid(ByVal _MostrarMsgError As Boolean)
        ' Catch ex below assigns the exception to this local instead of declaring a new variable.
        Dim ex As Exception
        Dim _iFullPathServerFTP As String

        Try
            ' An empty folder argument yields the server root path shown in iServerFTP; per-folder
            ' paths are built in GetFilesFTP.
            _iFullPathServerFTP = FTPServer.GetPathFolderServerFTP(My.Settings.ServerFTPIPRecepcioDescRemota, My.Settings.ServerFTPPortRecepcioDescRemota, My.Settings.ActiveServerFTPSSLRecepcioDescRemota, String.Empty)
            iServerFTP.Text = _iFullPathServerFTP
            iCarpetaDesti.Text = My.Settings.ServerFTPPathDestiRecepcioDescRemota

            ' EndUpdate sits in Finally so the grid is not left locked if listing throws.
            GridFilesFTP.BeginUpdate()
            Try
                GridFilesFTP.DataSource = Nothing
                ' DataSource is cleared first, so if GetFitxers throws (for example an FTP error
                ' or a missing local folder), the grid is left empty rather than showing stale
                ' rows.
                GridFilesFTP.DataSource = FileRecepcio.GetFitxers
            Finally
                GridFilesFTP.EndUpdate()
            End Try

            ' Ticks are cleared because the row indices now refer to the new list. This line is
            ' reached only when listing succeeded.
            m_selection.ClearSelection()
        Catch ex
            ' At form load the argument is False, so errors are swallowed and the form still
            ' opens; the refresh button passes True to show them.
            If _MostrarMsgError Then
                MsgBox(ex.Message, MsgBoxStyle.Critical + vbOKOnly)
            End If
        End Try
    End Sub

    Private Sub btnActualitzar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualitzar.Click
        ' Refrescar el GRID
        pRefreshGrid(True)
    End Sub

    Private Sub btnDescarregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescarregar.Click
        Dim _total As Integer
        Dim _totalOK As Integer
        Dim _count As Integer
        Dim row As FileRecepcio
        Dim x As Integer
        Dim _DescarregatOK As Boolean

        ' Obtener el total de registros
        _total = m_selection.SelectedCount()

        ' Actualizar el estado de tarjetas a "pendiente"
        _totalOK = 0
        ' Every row, ticked or not, has its status reset to 0 and its result cleared, removing
        ' colours from a previous run. Descarregat is not reset here.
        For x = 0 To GridView2.RowCount - 1
            row = CType(GridView2.GetRow(x), FileRecepcio)
            row.StatusEnd = 0
            row.Resultat = String.Empty
        Next
        Application.DoEvents()

        ' Proceso de descarga
        _count = 1
        ' Each handled row is unticked with UnSelectRow, so the rows processed in this run are no
        ' longer ticked when the loop ends.
        For x = 0 To GridView2.RowCount - 1
            If (m_selection.IsRowSelected(x)) Then

                ' Obtener fichero
                row = CType(GridView2.GetRow(x), FileRecepcio)

                ' Informe de progreso
                Select Case CType(iOpcioAccio.EditValue, Byte)
                    ' Download only: a row counts as OK only if it is on FTP and Descarregar
                    ' succeeds. LOCAL rows are skipped with an empty result and count as not OK.
                    Case eAccio.DESCARREGAR
                        If (row.Ubicacio = FileRecepcio.eUbicacio.FTP) Then
                            If (row.Descarregar) Then
                                _totalOK = _totalOK + 1
                            End If
                        End If
                    ' Integrate only: FTP rows are neither downloaded nor integrated, so they
                    ' count as not OK.
                    Case eAccio.INTEGRAR
                        If (row.Ubicacio = FileRecepcio.eUbicacio.LOCAL) Then
                            If (row.Integrar) Then
                                _totalOK = _totalOK + 1
                            End If
                        End If
                    ' Both: LOCAL rows go straight to integration. FTP rows are downloaded first;
                    ' on success the row is refreshed so its download result shows before
                    ' integration starts. Because Descarregar switches the row to LOCAL,
                    ' Integrar's location check then passes. Example: three ticked rows, where one
                    ' LOCAL row integrates, one FTP row downloads and integrates, and one FTP
                    ' download fails, give _totalOK = 2.
                    Case eAccio.DESCARREGAR_INTEGRAR
                        _DescarregatOK = False
                        If (row.Ubicacio = FileRecepcio.eUbicacio.LOCAL) Then
                            _DescarregatOK = True
                        Else
                            If (row.Descarregar) Then

                                ' Refrescar linea
                                GridView2.RefreshRow(x)
                                Application.DoEvents()
                                _DescarregatOK = True
                            End If
                        End If

                        If (_DescarregatOK) Then
                            If (row.Integrar) Then
                                _totalOK = _totalOK + 1
                            End If

                        End If
                End Select

                ' Refrescar linea
                GridView2.RefreshRow(x)

                ' Seleccionar linea
                GridView2.FocusedRowHandle = x
                m_selection.UnSelectRow(x)
                ' _count is 1-based. With _total = 4 the bar reads 25, 50, 75, 100; with _total =
                ' 3 the first step is CInt(33.33) = 33. This line is reached only for ticked rows,
                ' so _total is never zero here.
                ProgressBar.Position = CInt(_count / _total * 100)
                _count = _count + 1
                ' Lets the grid and progress bar repaint between files; other UI events can also
                ' run during the loop.
                Application.DoEvents()

            End If
        Next x

        ' Post-processing runs whenever any row was ticked, however many succeeded.
        If (_total > 0) Then
            ' When notices are enabled, pending notices are deleted and new ones created through
            ' mUtils.createAvisos, with the sync process id incremented before and after creation.
            If My.Settings.AvisoSMSActivo Then
                ' Actualizar tablas para generar avisos
                Aviso.LoadByPendingToSend.DeleteAll()
                Org.IncrSynkProcessId()

                ' Generar avisos get worked tacho cards
                Call mUtils.createAvisos()
                Call Org.IncrSynkProcessId()
            End If

            ' Pending files are sent over FTP after all ticked rows are processed, only when the
            ' setting allows it.
            If My.Settings.PermitirEnvioObratorWeb Then
                FTPServer.EnviarFitxersPendentsPerFTP()
            End If

            ' Mensaje de confirmacion
            If _total = _totalOK Then
                MessageBox.Show(String.Format(My.Resources.Mensajes.ImportacionCompleta, _total), My.Resources.Mensajes.Caption_ImportacionFinalizada, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format(My.Resources.Mensajes.ImportacionIncompleta, _total, _totalOK), My.Resources.Mensajes.Caption_ImportacionFinalizada, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        ProgressBar.EditValue = 0

        ' Puts the check-mark column back in the first visible position.
        m_selection.CheckMarkColumn.VisibleIndex = 0
    End Sub

    ' Set Row Styles
    Private Sub GridView2_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridView2.RowCellStyle
        ' Values are read through the view by field name ("StatusEnd", "Ubicacio", "Descarregat"),
        ' so renaming those FileRecepcio properties would silently break the colouring.
        Dim _isDescarregadoOK As Nullable(Of Boolean)
        Dim _statusEnd As ProcessResult
        Dim _Ubicacio As FileRecepcio.eUbicacio

        ' Obtener valores
        _statusEnd = CType(GridView2.GetRowCellValue(e.RowHandle, "StatusEnd"), ProcessResult)
        _Ubicacio = CType(GridView2.GetRowCellValue(e.RowHandle, "Ubicacio"), FileRecepcio.eUbicacio)
        _isDescarregadoOK = CType(GridView2.GetRowCellValue(e.RowHandle, "Descarregat"), Nullable(Of Boolean))

        ' Estado estándar
        e.Appearance.BackColor = Color.White
        e.Appearance.ForeColor = Color.Black

        ' Estado de barra de progreso
        If (e.Column.FieldName = "Resultat") Then

            ' For LOCAL rows the integration status decides the colour: Error gives red with white
            ' text, Warning gives yellow, Success gives translucent green. With status 0, a row
            ' downloaded in this session shows yellow, meaning it still awaits integration.
            If (_Ubicacio = FileRecepcio.eUbicacio.LOCAL) Then
                ' Pendiente de INTEGRAR
                Select Case _statusEnd
                    Case ProcessResult.Error
                        e.Appearance.BackColor = Color.Firebrick
                        e.Appearance.ForeColor = Color.White
                    Case ProcessResult.Warning
                        e.Appearance.BackColor = Color.LightYellow
                        e.Appearance.ForeColor = Color.Black
                    Case ProcessResult.Success
                        e.Appearance.BackColor = Color.FromArgb(50, Color.Green)
                        e.Appearance.ForeColor = Color.Black
                    Case Else
                        ' Descargado?
                        If (_isDescarregadoOK.GetValueOrDefault(False)) Then
                            e.Appearance.BackColor = Color.LightYellow
                            e.Appearance.ForeColor = Color.Black
                        End If
                End Select
            Else

                ' FTP rows are coloured only after a download attempt has given Descarregat a
                ' value; untouched rows stay white.
                If (_isDescarregadoOK.HasValue) Then
                    ' Pendiente de integrar en el sistema
                    If (_isDescarregadoOK) Then
                        e.Appearance.BackColor = Color.FromArgb(50, Color.Green)
                        e.Appearance.ForeColor = Color.Black
                    Else
                        e.Appearance.BackColor = Color.LightYellow
                        e.Appearance.ForeColor = Color.Black
                    End If

                End If
            End If

        End If
    End Sub

#Region " Ficheros Recepcion"
    Public Class FileRecepcio

#Region "Atributos privados"
        ''' <summary>
        ''' Full path used for I/O. For FTP rows it is the remote path; after a successful download
        ''' it becomes the local file written.
        ''' </summary>
        Private m_FullPathFile As String
        Private m_FileName As String
        Private m_Ubicacio As eUbicacio = eUbicacio.UNDEFINED
        Private m_Resultat As String
        ''' <summary>
        ''' 0 means not yet integrated. Integrar hands this property to frmIntegracion.IntegrarFile,
        ''' and RowCellStyle colours by its value.
        ''' </summary>
        Private m_StatusEnd As ProcessResult = 0
        ''' <summary>
        ''' Nothing until Descarregar runs. It is set to False at the start of each attempt and
        ''' becomes True only after a complete download and remote delete.
        ''' </summary>
        Private m_Descarregat As Nullable(Of Boolean)
#End Region

#Region "Constructores/Destructores"
        Public Enum eUbicacio As Byte
            UNDEFINED = 0
            FTP = 1
            LOCAL = 2
        End Enum

        ''' <summary>
        ''' Private, so entries are created only by the shared listing functions below.
        ''' </summary>
        Private Sub New(ByVal _FullPathFile As String, _
                        ByVal _FileName As String, _
                        ByVal _Ubicacio As eUbicacio)

            ' Constructor por defecto
            m_FullPathFile = _FullPathFile
            m_FileName = _FileName
            m_Ubicacio = _Ubicacio
        End Sub
#End Region

#Region "Propiedades publicas"
        Public Property FullPathFile() As String
            Get
                Return m_FullPathFile
            End Get
            Set(ByVal Value As String)
                m_FullPathFile = Value
            End Set
        End Property

        ''' <summary>
        ''' FTP rows show the full remote path and LOCAL rows only the file name, so a row's
        ''' displayed text shortens after it is downloaded.
        ''' </summary>
        Public ReadOnly Property VisualPathFile() As String
            Get
                Select Case Ubicacio
                    Case eUbicacio.FTP
                        Return FullPathFile
                    Case eUbicacio.LOCAL
                        Return FileName
                    Case Else
                        Return My.Resources.resRemotas.Desconocido
                End Select
            End Get
        End Property

        Public Property FileName() As String
            Get
                Return m_FileName
            End Get
            Set(ByVal Value As String)
                m_FileName = Value
            End Set
        End Property

        Public Property Ubicacio() As eUbicacio
            Get
                Return m_Ubicacio
            End Get
            Set(ByVal Value As eUbicacio)
                m_Ubicacio = Value
            End Set
        End Property

        Public ReadOnly Property UbicacioText() As String
            Get
                Select Case Ubicacio
                    Case eUbicacio.FTP
                        Return My.Resources.resRemotas.ServidorFTP
                    Case eUbicacio.LOCAL
                        Return My.Resources.resRemotas.Local
                    Case Else
                        Return My.Resources.resRemotas.Desconocido
                End Select
            End Get
        End Property

        Public Property Resultat() As String
            Get
                Return m_Resultat
            End Get
            Set(ByVal Value As String)
                m_Resultat = Value
            End Set
        End Property

        Public Property StatusEnd() As ProcessResult
            Get
                Return m_StatusEnd
            End Get
            Set(ByVal Value As ProcessResult)
                m_StatusEnd = Value
            End Set
        End Property

        Public ReadOnly Property Descarregat() As Nullable(Of Boolean)
            Get
                Return Me.m_Descarregat
            End Get
        End Property

#End Region

#Region "Metodos publicos"

        ''' <summary>
        ''' Downloads the remote file into memory, requires the destination folder, writes the file
        ''' there (replacing any file of the same name), then deletes the remote copy. Any failure
        ''' or exception sets Resultat and returns False, leaving the row as an FTP entry with
        ''' Descarregat False.
        ''' </summary>
        Friend Function Descarregar() As Boolean
            Try
                m_Descarregat = False

                If Ubicacio <> eUbicacio.FTP Then
                    Resultat = My.Resources.resRemotas.FicheroNoEncontradoServidorFTP
                    Return False
                End If

                ' Descargar fichero FTP
                Dim _daten() As Byte = Nothing
                If (FTPServer.DownloadFileFTP(My.Settings.ServerFTPUsuariRecepcioDescRemota, Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.ServerFTPContrasenyaRecepcioDescRemota), My.Settings.ActiveServerFTPPassiveRecepcioDescRemota, My.Settings.ActiveServerFTPBinaryRecepcioDescRemota, FullPathFile, _daten) = False) Then
                    Resultat = My.Resources.resRemotas.ErrorDescargaFichero
                    Return False
                End If

                ' Comprobar que existe directorio destino
                Dim _folderDest As String
                _folderDest = My.Settings.ServerFTPPathDestiRecepcioDescRemota
                ' The folder is checked only after the download, so on failure the downloaded
                ' bytes are discarded and the file remains on the server.
                If Directory.Exists(_folderDest) = False Then
                    ' Carpeta destino no encontrada
                    Resultat = My.Resources.resRemotas.SinCarpetaDestino
                    Return False
                End If

                ' Escribir archivo en el disco
                Dim _FullPathFile As String = Path.Combine(_folderDest, FileName)
                System.IO.File.WriteAllBytes(_FullPathFile, _daten)

                ' Eliminar fichero del FTP
                If (FTPServer.DeleteFileFTP(My.Settings.ServerFTPUsuariRecepcioDescRemota, Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.ServerFTPContrasenyaRecepcioDescRemota), My.Settings.ActiveServerFTPPassiveRecepcioDescRemota, My.Settings.ActiveServerFTPBinaryRecepcioDescRemota, FullPathFile) = False) Then
                    ' When the remote delete fails, the local copy is removed so the file exists
                    ' only on the server and the row can be retried later.
                    System.IO.File.Delete(_FullPathFile)
                    Resultat = My.Resources.resRemotas.ErrorEliminacionFicheroServidorFTPTrasDescarga
                    Return False
                End If

                ' Actualizar atributos del FileRecepcio
                Resultat = My.Resources.resRemotas.FicheroDescargadoOK
                ' Switching to LOCAL and pointing at the written file is what Integrar's checks
                ' require.
                Me.Ubicacio = eUbicacio.LOCAL
                Me.FullPathFile = _FullPathFile
                m_Descarregat = True

                Return True

            Catch ex As Exception
                Resultat = ex.Message
                Return False
            End Try

        End Function

        Friend Function Integrar() As Boolean
            ' Integration needs a LOCAL row whose file still exists on disk; otherwise it fails
            ' with a not-found result.
            If Ubicacio <> eUbicacio.LOCAL OrElse IO.File.Exists(FullPathFile) = False Then
                Resultat = My.Resources.resRemotas.FicheroNoEncontradoDestinoDescargasRemotas
                Return False
            End If

            ' Integrar el archivo
            Return frmIntegracion.IntegrarFile(Me.FullPathFile, True, Resultat, StatusEnd)
        End Function

#End Region

#Region "Estaticos"
        Private Shared Function pGetFilesFilter(ByVal _Items As List(Of String), ByVal _Folder As String, ByVal _Ubicacio As eUbicacio) As List(Of FileRecepcio)
            ' List overload that forwards to the array version.
            Return pGetFilesFilter(_Items.ToArray, _Folder, _Ubicacio)
        End Function

        ''' <summary>
        ''' Keeps only items whose bare file name passes the validator. Local items are already full
        ''' paths from Directory.GetFiles. FTP items are joined to the folder path by plain
        ''' concatenation, with no separator added.
        ''' </summary>
        Private Shared Function pGetFilesFilter(ByVal _Items() As String, ByVal _Folder As String, ByVal _Ubicacio As eUbicacio) As List(Of FileRecepcio)
            Dim result As New List(Of FileRecepcio)
            Dim _cif As String = String.Empty
            Dim _ShortFileName As String
            For Each _Item As String In _Items
                _ShortFileName = Path.GetFileName(_Item)
                If (DigitalTacho.FileTGD.Factory.IsValidFileName(_ShortFileName, _cif)) Then
                    If (_Ubicacio = eUbicacio.LOCAL) Then
                        result.Add(New FileRecepcio(_Item, _ShortFileName, _Ubicacio))
                    Else
                        result.Add(New FileRecepcio(_Folder & _Item, _ShortFileName, _Ubicacio))
                    End If
                End If
            Next

            Return result
        End Function

        Private Shared Function pGetFilesLocal() As List(Of FileRecepcio)
            ' Obtener ruta de las descargas remotas
            Dim _PathRemotas As String = My.Settings.ServerFTPPathDestiRecepcioDescRemota
            Dim result As New List(Of FileRecepcio)

            ' An empty setting yields no local entries instead of an error. A non-existent folder
            ' makes Directory.GetFiles throw, and that error reaches pRefreshGrid's Catch.
            If (String.IsNullOrEmpty(_PathRemotas)) Then Return result

            Dim _LocalFiles() As String = Directory.GetFiles(_PathRemotas)
            Dim _FileRecepcioLocal As List(Of FileRecepcio) = pGetFilesFilter(_LocalFiles, _PathRemotas, eUbicacio.LOCAL)
            result.AddRange(_FileRecepcioLocal)

            Return result
        End Function

        Public Shared Function GetFilesFTP() As List(Of FileRecepcio)
            Dim _DescarregasRemotas As New List(Of FileRecepcio)
            Dim _CarpetesRemotas As New List(Of String)
            ' The setting is a semicolon-separated folder list with empty pieces skipped, so
            ' "in;;out;" lists "in" and "out". An empty setting lists only the root folder (""),
            ' while a setting of just ";" lists no folder at all.
            If Not String.IsNullOrEmpty(My.Settings.ServerFTPCarpetesRecepcioDescRemota) Then
                Dim _CarpetesRemotasArray() As String
                _CarpetesRemotasArray = My.Settings.ServerFTPCarpetesRecepcioDescRemota.Split(CType(";", Char))
                For Each _Carpeta As String In _CarpetesRemotasArray
                    If String.IsNullOrEmpty(_Carpeta) = False Then
                        _CarpetesRemotas.Add(_Carpeta)
                    End If
                Next
            Else
                _CarpetesRemotas.Add("")
            End If
            ' Each folder is listed in turn, and its entries are appended in listing order.
            For Each _Carpeta As String In _CarpetesRemotas
                'Obtener ruta ftp remota de para las descargas
                Dim _PathRemotas As String = FTPServer.GetPathFolderServerFTP(My.Settings.ServerFTPIPRecepcioDescRemota, My.Settings.ServerFTPPortRecepcioDescRemota, My.Settings.ActiveServerFTPSSLRecepcioDescRemota, _Carpeta)
                Dim _FTPFiles As List(Of String) = FTPServer.ListFilesOfDirectoryFTP(My.Settings.ServerFTPUsuariRecepcioDescRemota, Ixtavex.Security.Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", My.Settings.ServerFTPContrasenyaRecepcioDescRemota), My.Settings.ActiveServerFTPPassiveRecepcioDescRemota, My.Settings.ActiveServerFTPBinaryRecepcioDescRemota, _PathRemotas, 0)
                Dim _FileRecepcioFTP As List(Of FileRecepcio) = pGetFilesFilter(_FTPFiles, _PathRemotas, eUbicacio.FTP)
                _DescarregasRemotas.AddRange(_FileRecepcioFTP)
            Next
            Return _DescarregasRemotas
        End Function

        ''' <summary>
        ''' FTP entries come first, then local ones. An FTP error throws before the local folder is
        ''' read, so no local files are listed either.
        ''' </summary>
        Public Shared Function GetFitxers() As List(Of FileRecepcio)
            Dim result As New List(Of FileRecepcio)

            ' FTP
            result.AddRange(GetFilesFTP)

            ' Local
            result.AddRange(pGetFilesLocal)

            Return result
        End Function
#End Region

    End Class
#End Region

End Class
