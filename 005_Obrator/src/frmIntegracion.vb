' Lists files from a folder and integrates the rows the user ticks, showing each file's outcome in
' the grid. DisplayFilesInFolder picks the folder and fills m_fileList, which stays bound to
' grdForm, and m_selection tracks which rows are ticked. bOk_Click sends each ticked row to
' IntegrarFile. That call writes its status back into the row's FileItem, and RowCellStyle colours
' the status cell from it. ShowResultIntegracio then sends pending notices and FTP uploads and
' shows a summary. DefineScreen must create m_selection before any refresh runs, because every
' list rebuild clears the selection through it.
Option Compare Text

Imports System.Resources
Imports DigitalDocuments.mAcceso
Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data.Filtering
Imports DigitalData.Dominio
Imports DigitalData
Imports DigitalTacho.FileTGD
Imports DigitalReports
Imports Ixtavex.Common
Imports DigitalData.Dictionary
Imports DigitalTacho
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Public Class frmIntegracion
#Region "Attributes"
    ''' <summary>
    ''' Check-mark helper that adds the tick column; created once in DefineScreen and queried by
    ''' every button handler.
    ''' </summary>
    Private m_myApp As App
    Private m_selection As GridCheckMarksSelection
    Private m_edit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' The single list instance bound to the grid; it is cleared and refilled in place rather than
    ''' replaced.
    ''' </summary>
    Dim m_fileList As List(Of FileItem)
#End Region

#Region "Public methods"

    ''' <summary>
    ''' DefineScreen runs here and again in Load. Its m_selection guard and primeraVegada flag stop
    ''' handlers from being added twice and labels from being shifted twice.
    ''' </summary>
    Public Sub New()
        m_myApp = App.GetInstance

        m_fileList = New List(Of FileItem)
        ' Aquesta crida és requerida per al Dissenyador.
        InitializeComponent()
        ' Afegiu qualsevol inicialització després de la crida a InitializeComponent().

        Me.DefineScreen()

    End Sub

    Private Sub frmIntegracion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dominio.Vehiculo.Cache.Clear()
        DigitalData.Reports.Xofer.Cache.Clear()
    End Sub

    ''' <summary>
    ''' By now m_selection exists, so DisplayFilesInFolder can safely clear the selection after
    ''' rebinding.
    ''' </summary>
    Private Sub IntegrarFitxer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.DefineScreen()
        Me.DisplayFilesInFolder()
    End Sub
#End Region

#Region "Private methods"
    Private Sub DefineScreen()
        Dim marges As Integer
        Dim pos As New Point
        Try
            ' Estil básic dels formularis
            Estil.FormObsolete(Me, True)
            Estil.Look(mDefaultLookAndFeel)
            Estil.GridObsolete(grdForm, GridView1)

            grdForm.UseEmbeddedNavigator = False
            GridView1.OptionsView.ShowGroupPanel = False
            GridView1.OptionsBehavior.Editable = True
            ' Locks the first three columns so the tick column is the only editable cell, which is
            ' why the view itself stays Editable.
            GridView1.Columns(0).OptionsColumn.AllowEdit = False
            GridView1.Columns(1).OptionsColumn.AllowEdit = False
            GridView1.Columns(2).OptionsColumn.AllowEdit = False

            ' A white focused row and cell look like every other row, so only the tick marks show
            ' which files are chosen.
            GridView1.Appearance.FocusedCell.BackColor = Color.White
            GridView1.Appearance.FocusedRow.BackColor = Color.White

            'Afegir les opcionals dextensió de com hemós configurat aquest GRID
            Dim primeraVegada As Boolean = m_selection Is Nothing
            ' Guarded so the helper and its two event handlers are attached only on the first of
            ' the two DefineScreen calls.
            If m_selection Is Nothing Then
                m_selection = New GridCheckMarksSelection(Me.GridView1)
                m_selection.CheckMarkColumn.VisibleIndex = 0
                m_edit = CType(m_selection.CheckMarkColumn.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit)
                AddHandler m_edit.EditValueChanged, AddressOf selection_CheckStateCanviat
                AddHandler m_selection.RowSelected, AddressOf OnRowSelection
            End If
            If My.Settings.Option_CustodiaFitxers Then
                Me.LayoutAvisoAlmacenajeDesactivado.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Else
                Me.LayoutAvisoAlmacenajeDesactivado.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If
            ' Changing a radio button raises RadioButtons_CheckedChanged, which rebuilds the list.
            ' Setting iFolderName.Text below can rebuild it again through EditValueChanged.
            If Not My.Settings.Option_CustodiaFitxers Then
                Me.RadioButton2.Checked = True
                Me.RadioButton1.Enabled = False
            Else
                RadioButton1.Enabled = True
                RadioButton1.Checked = True
                iFolderName.Enabled = False
            End If
            Me.iFolderName.Text = My.Settings.LastImportFolder
            'Panel vermell, seguint les normes de disseny OBRATOR
            Me.Panel1.BackColor = Color.FromArgb(251, 179, 198)               'FBB3C6
            Me.linkParametres.Appearance.BackColor = Color.FromArgb(251, 179, 198)
            ' The spare width over 710 px is split into four, and the two labels move right by one
            ' share. For example, a width of 1000 gives 290 / 4 = 72.5, which rounds to 72 when
            ' stored in the Integer. A width of 710 or less moves nothing.
            marges = (Me.LayoutAvisoAlmacenajeDesactivado.Width - 710) / 4
            If marges > 0 AndAlso primeraVegada Then
                pos.X = Me.LabelControl2.Location.X + marges
                pos.Y = Me.LabelControl2.Location.Y
                Me.LabelControl2.Location = pos
                pos.X = Me.linkParametres.Location.X + marges
                pos.Y = Me.linkParametres.Location.Y
                Me.linkParametres.Location = pos
            End If
            Me.progressBar.EditValue = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds m_fileList from either the configured folder or the typed folder, then rebinds the
    ''' grid and clears all ticks. It runs after every mode change, folder change or refresh click.
    ''' </summary>
    Private Sub DisplayFilesInFolder()
        Dim readFiles As ReadFiles
        Dim pathToRead As String
        Dim fileList2 As List(Of String)
        Dim pattern As String
        Dim ord As Ordenacions
        Dim fitxerTrobat As String
        Dim searchOption As System.IO.SearchOption

        ' Cleared first so the missing-folder and error paths both end with an empty, bound list.
        m_fileList.Clear()

        Try
            readFiles = New ReadFiles()
            ord = New Ordenacions
            searchOption = System.IO.SearchOption.TopDirectoryOnly
            If Me.RadioButton1.Checked Then
                pathToRead = My.Settings.Path_BuscarArXOF
                ' Subfolders are searched only in configured-folder mode with multiple FTP
                ' enabled; a typed folder is always searched at the top level only.
                If My.Settings.ActiveMultiplesFTP Then 'Afegim la cerca a tots els directoris
                    searchOption = System.IO.SearchOption.AllDirectories
                End If
            Else
                pathToRead = iFolderName.Text
            End If

            ' Directory.Exists is false for a missing path or an empty string, so these cases show
            ' an empty grid with no message.
            If Not System.IO.Directory.Exists(pathToRead) Then
                Me.grdForm.BeginUpdate()
                grdForm.DataSource = Nothing
                grdForm.DataSource = m_fileList
                Me.grdForm.EndUpdate()
                m_selection.ClearSelection()
                Exit Sub
            End If
            fileList2 = New List(Of String)

            ' Six searches cover three formats, each with two equipment types. Results are
            ' appended in that order without removing repeats, so a file matched by two patterns
            ' gets two rows.
            pattern = FileTGD.Tools.GetSearchPattern(IFileInfo.eFormats.DDD, FileTGD.Dictionary.eEquipmentType.Truck)
            fileList2.AddRange(System.IO.Directory.GetFiles(pathToRead, pattern, searchOption))
            pattern = FileTGD.Tools.GetSearchPattern(IFileInfo.eFormats.DDD, FileTGD.Dictionary.eEquipmentType.VuTruck)
            fileList2.AddRange(System.IO.Directory.GetFiles(pathToRead, pattern, searchOption))
            pattern = FileTGD.Tools.GetSearchPattern(IFileInfo.eFormats.ESM, FileTGD.Dictionary.eEquipmentType.Truck)
            fileList2.AddRange(System.IO.Directory.GetFiles(pathToRead, pattern, searchOption))
            pattern = FileTGD.Tools.GetSearchPattern(IFileInfo.eFormats.ESM, FileTGD.Dictionary.eEquipmentType.VuTruck)
            fileList2.AddRange(System.IO.Directory.GetFiles(pathToRead, pattern, searchOption))
            pattern = FileTGD.Tools.GetSearchPattern(IFileInfo.eFormats.TGD, FileTGD.Dictionary.eEquipmentType.Truck)
            fileList2.AddRange(System.IO.Directory.GetFiles(pathToRead, pattern, searchOption))
            pattern = FileTGD.Tools.GetSearchPattern(IFileInfo.eFormats.TGD, FileTGD.Dictionary.eEquipmentType.VuTruck)
            fileList2.AddRange(System.IO.Directory.GetFiles(pathToRead, pattern, searchOption))

            For Each fitxerTrobat In fileList2
                m_fileList.Add(New FileItem(fitxerTrobat, ""))
            Next

            Me.grdForm.BeginUpdate()
            grdForm.DataSource = Nothing 'Importante para actualizar el control de datos si hay filtro aplicado
            grdForm.DataSource = m_fileList
            Me.grdForm.EndUpdate()
            m_selection.ClearSelection()

        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            m_fileList.Clear()
            grdForm.DataSource = Nothing
            grdForm.DataSource = m_fileList
            If m_selection IsNot Nothing Then m_selection.ClearSelection()
            MessageBox.Show(ex.Message, My.Resources.Mensajes.Caption_Aviso, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when Dominio.File.Integrate reports Integrated. _resultMsg and _result are
    ''' ByRef. When bOk passes FileItem properties, VB copies the values in and writes them back
    ''' after the call, and this is how the grid row receives its status. Any exception sets KO and
    ''' uses the exception text as the message.
    ''' </summary>
    Public Shared Function IntegrarFile(ByVal _FullName As String, ByVal _IsDescarregaRemota As Boolean, ByRef _resultMsg As String, ByRef _result As ProcessResult) As Boolean
        Dim FileInfo As FileTGD.IFileInfo
        Dim FileIntegrat As Boolean = False
        Dim ftpeportfile As FtpExplotacion
        ftpeportfile = Nothing

        Try
            If My.Settings.ActiveMultiplesFTP Then
                ' Built before integration but used only after a successful one, to call
                ' AsignarFlota.
                ftpeportfile = New FtpExplotacion(_FullName)
            End If
            FileInfo = Dominio.File.Integrate(_FullName, _IsDescarregaRemota, My.Settings.PermetIntegracioWithoutInfo, _resultMsg, _result)
            ' Increments the process id after every Integrate call that returns, whatever the
            ' outcome.
            Org.IncrSynkProcessId()
            If _result = ProcessResult.Integrated Then
                FileIntegrat = True
                If My.Settings.ActiveMultiplesFTP Then
                    ftpeportfile.AsignarFlota()
                End If
                ' Both registration calls share the same ByRef result and message, so they can
                ' change what the row shows. The True return value is already fixed by this point.
                FTPServer.RegistrarFitxerPerEnviarAFTP(FileInfo, _resultMsg, _result)
                FTPServer.RegistrarFitxerPerEnviarAFTPRemote(_FullName, FileInfo, _resultMsg, _result)
            End If
        Catch ex As Exception
            _result = ProcessResult.KO
            _resultMsg = ex.Message
        End Try
        ' Removes one leading line break, so vbCrLf & "Error" becomes "Error". A second leading
        ' break would remain.
        If Not String.IsNullOrEmpty(_resultMsg) Then
            If _resultMsg.StartsWith(vbCrLf) Then _resultMsg = _resultMsg.Substring(vbCrLf.Length)
        End If
        Return FileIntegrat
    End Function

    ''' <summary>
    ''' Does nothing when no file was selected. Otherwise it clears and recreates pending notices if
    ''' SMS is on, and sends pending FTP files if either web option is on. It then saves the folder
    ''' and reports complete or incomplete.
    ''' </summary>
    Public Shared Sub ShowResultIntegracio(ByVal _ficherosSeleccionados As Integer, ByVal _ficherosIntegrados As Integer, ByVal _FolderAlternatiuIntegracio As String)
        If _ficherosSeleccionados > 0 Then
            'Envio de SMS
            If My.Settings.AvisoSMSActivo Then
                'Nova versio-> primer creem el sms
                Aviso.LoadByPendingToSend.DeleteAll()   'Incialitza tot, inclou les condicions
                ' The process id is incremented both before and after notices are created.
                Org.IncrSynkProcessId()
                createAvisos()
                Org.IncrSynkProcessId()
            End If


            If (My.Settings.PermitirEnvioObratorWeb OrElse My.Settings.ActiveProfessionalToDescarregaRemota) Then
                FTPServer.EnviarFitxersPendentsPerFTP()
            End If
            'Guardem a la configuració de l'ultima ruta d'integració NOMÉS si es una ruta alternativa a la definida a (directorio de trabajo,.mas opcionses)
            If _FolderAlternatiuIntegracio <> String.Empty Then
                ' bOk always passes iFolderName.Text, so the folder is saved in either mode
                ' whenever the editor holds text.
                My.Settings.LastImportFolder = _FolderAlternatiuIntegracio
                My.Settings.Save()
            End If
            If _ficherosSeleccionados = _ficherosIntegrados Then
                MessageBox.Show(String.Format(My.Resources.Mensajes.ImportacionCompleta, _ficherosSeleccionados), My.Resources.Mensajes.Caption_ImportacionFinalizada, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' The message takes both counts. For example, 5 selected with 3 integrated shows
                ' the incomplete message with 5 and 3.
                MessageBox.Show(String.Format(My.Resources.Mensajes.ImportacionIncompleta, _ficherosSeleccionados, _ficherosIntegrados), My.Resources.Mensajes.Caption_ImportacionFinalizada, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub

#End Region

#Region "Botons"
    ''' <summary>
    ''' Integrates every ticked row in order, unticking each one as it goes. It updates the row's
    ''' status and the progress bar, then shows the summary.
    ''' </summary>
    Private Sub bOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOk.Click
        Dim fitxersSeleccionats As Integer
        Dim fitxersIntegrats As Integer
        Dim i As Integer
        Dim filaGrid As Integer
        Dim _gridViewFileItem As FileItem
        Dim percentatgeCarrega As Integer
        progressBar.EditValue = 0
        ' The count is taken before the loop, because UnSelectRow below lowers SelectedCount while
        ' the loop runs.
        fitxersSeleccionats = m_selection.SelectedCount
        fitxersIntegrats = 0

        ' Every row is reset to OK with no message, so earlier outcomes disappear and RowCellStyle
        ' paints the rows plain.
        For i = 0 To GridView1.RowCount - 1
            _gridViewFileItem = GridView1.GetRow(i)
            _gridViewFileItem.StatusEnd = ProcessResult.OK
            _gridViewFileItem.StatusName = String.Empty
        Next

        Application.DoEvents()
        percentatgeCarrega = 1
        For filaGrid = 0 To GridView1.RowCount - 1
            If m_selection.IsRowSelected(filaGrid) Then
                _gridViewFileItem = GridView1.GetRow(filaGrid)
                ' StatusName and StatusEnd are passed ByRef, so IntegrarFile's outcome lands
                ' directly in this row's FileItem.
                If IntegrarFile(_gridViewFileItem.FullName, False, _gridViewFileItem.StatusName, _gridViewFileItem.StatusEnd) Then 'Integrar
                    fitxersIntegrats += 1
                End If
                GridView1.RefreshRow(filaGrid)
                GridView1.FocusedRowHandle = filaGrid
                ' Each processed row is unticked whether or not it integrated, so pressing OK
                ' again does not repeat finished files.
                m_selection.UnSelectRow(filaGrid)
                ' For example, with 4 ticked files the bar shows 25, 50, 75 and then 100, since
                ' the counter starts at 1.
                progressBar.Position = ((percentatgeCarrega / fitxersSeleccionats) * 100)
                percentatgeCarrega = percentatgeCarrega + 1
                ' Lets the refreshed row and the progress bar repaint between files.
                Application.DoEvents()
            End If
        Next

        ShowResultIntegracio(fitxersSeleccionats, fitxersIntegrats, Me.iFolderName.Text.ToString)
        progressBar.EditValue = 0
        m_selection.CheckMarkColumn.VisibleIndex = 0
    End Sub

    ''' <summary>
    ''' Opens the browser at the current folder. On OK the choice is stored in settings and the list
    ''' is rebuilt. Setting the text also raises EditValueChanged, so the list can be rebuilt twice.
    ''' </summary>
    Private Sub iFolderName_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iFolderName.ButtonClick
        FolderBrowserDialog.SelectedPath = iFolderName.Text
        If FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            iFolderName.Text = FolderBrowserDialog.SelectedPath
            My.Settings.LastImportFolder = Me.iFolderName.Text
            My.Settings.Save()
            DisplayFilesInFolder()
        End If
    End Sub
    Private Sub iFolderName_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFolderName.EditValueChanged
        ' Text shorter than four characters, such as "C:\", does not start a scan, while "C:\a"
        ' does.
        If iFolderName.Text.Length >= 4 Then
            DisplayFilesInFolder()
        End If
    End Sub
    ''' <summary>
    ''' Shared by both radio buttons and the refresh button. Switching mode raises CheckedChanged on
    ''' both radios, so the list is rebuilt once for each.
    ''' </summary>
    Private Sub RadioButtons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, sbtt_ActulizarLista.Click
        iFolderName.Enabled = RadioButton2.Checked
        DisplayFilesInFolder()
    End Sub

    ''' <summary>
    ''' Tooltips for the two radio buttons: the configured paths or the typed folder when checked,
    ''' or a setup hint otherwise.
    ''' </summary>
    Private Sub toolTipController2_BeforeShow(ByVal sender As System.Object, ByVal e As DevExpress.Utils.ToolTipControllerShowEventArgs) Handles ToolTipController2.BeforeShow
        If (e.SelectedControl Is RadioButton1) Then
            If RadioButton1.Checked Then
                e.ToolTip = String.Format(My.Resources.IntegrarFitxerLocal.toolTipParam, My.Settings.Path_BuscarArXOF, My.Settings.Path_BuscarArVEH)
            Else
                e.ToolTip = My.Resources.IntegrarFitxerLocal.tooTipNotConfig
            End If
        End If
        If (e.SelectedControl Is RadioButton2) Then
            If RadioButton2.Checked Then
                e.ToolTip = My.Resources.IntegrarFitxerLocal.toolTipDirector & ": " & iFolderName.Text
            Else
                e.ToolTip = My.Resources.IntegrarFitxerLocal.toolTipReadConfig
            End If
        End If
    End Sub
#End Region

#Region "selection"
    ''' <summary>
    ''' When a tick is set, the file of the focused row is checked on disk and the tick is removed
    ''' if the file is gone. This assumes the focused row is the one being ticked.
    ''' </summary>
    Private Sub selection_CheckStateCanviat(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim _fileItem As FileItem
        If (DirectCast(sender, DevExpress.XtraEditors.CheckEdit)).Checked Then
            _fileItem = GridView1.GetRow(GridView1.FocusedRowHandle)
            If Not (IO.File.Exists(_fileItem.FullName)) Then
                m_selection.UnSelectRow(GridView1.FocusedRowHandle)
            End If
        End If
    End Sub
#End Region

#Region "parametres"
    ''' <summary>
    ''' Only after the password check passes, it opens the parameters dialog at the file-location
    ''' section. It then shows or hides the storage warning to match the new setting. This handler
    ''' only ever enables RadioButton1, never disables it.
    ''' </summary>
    Private Sub linkParametres_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles linkParametres.MouseClick
        If Util.IsPasswordParOK() Then
            With New frmParametrosGenerales
                .LinkToUbicacioFitxers()
                .ShowDialog()
                If Not My.Settings.Option_CustodiaFitxers Then
                    If Me.LayoutAvisoAlmacenajeDesactivado.IsHidden Then
                        Me.LayoutAvisoAlmacenajeDesactivado.RestoreFromCustomization(Me.LayoutControlGroup2)
                    End If
                Else
                    Me.LayoutAvisoAlmacenajeDesactivado.HideToCustomization()
                End If
                If My.Settings.Option_CustodiaFitxers Then
                    Me.RadioButton1.Enabled = True
                End If
            End With
        End If
    End Sub
#End Region

#Region "analizar,Mostrar contenido y printar Report"
    ''' <summary>
    ''' Uses only the first ticked row whose file name passes validation; rows with invalid names
    ''' are skipped with a message. Exit For stops after that one report.
    ''' </summary>
    Private Sub btnAnalize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalize.Click
        Dim i As Integer
        Dim _type As FileTGD.Dictionary.eEquipmentType
        Dim _gridItem As FileItem
        Dim msgError As String
        Dim f As IFileReport
        Dim myfrmparameters As frmParametrosGenerales
        If m_selection.SelectedCount = 0 Then
            MessageBox.Show(My.Resources.Mensajes.SeleccionarFichero, My.Resources.Mensajes.Caption_Aviso, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        For i = 0 To GridView1.RowCount() - 1
            If m_selection.IsRowSelected(i) Then
                _gridItem = GridView1.GetRow(i)
                msgError = String.Empty

                ' Validation runs on the file name alone; msgError is filled but not shown.
                If Not Factory.IsValidFileName(IO.Path.GetFileName(_gridItem.FullName), msgError) Then
                    MsgBox(My.Resources.resIntegracion.NombreFicheroInvalido)
                    Continue For 'no hi ha cap que funcioni
                End If

                ' The loop ends when Config.CheckAcceleracionMS passes; a failed password
                ' check leaves the handler.
                While Not Config.CheckAcceleracionMS
                    MsgBox(My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido)
                    If Util.IsPasswordParOK() Then
                        myfrmparameters = New frmParametrosGenerales
                        Using myfrmparameters
                            myfrmparameters.ShowDialog()
                        End Using
                    Else
                        Exit Sub
                    End If

                End While
                _type = Tools.GetEquipmentTypeFromFile(IO.Path.GetFileName(_gridItem.FullName))
                ' The report object is built from the file path, the equipment type derived from
                ' its name and current settings, and then runs its analysis.
                f = FactoryFileReport.getFileReport(_gridItem.FullName, _type, My.Settings.UnificarDescansos, True, My.Settings.AcceleracionMS)

                f.RunReportAnalysis(My.Settings.BaremoSancionador, My.Settings.Color_Drive, My.Settings.Color_Pause, My.Settings.Color_Work, My.Settings.Color_Available, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue)

                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Same flow as btnAnalize_Click, but it opens the contents report for the first valid ticked
    ''' file.
    ''' </summary>
    Private Sub btnContenido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContenido.Click
        Dim i As Integer
        Dim _type As FileTGD.Dictionary.eEquipmentType
        Dim _gridItem As FileItem
        Dim msgError As String
        Dim f As IFileReport
        Dim myfrmparameters As frmParametrosGenerales
        If m_selection.SelectedCount = 0 Then
            MessageBox.Show(My.Resources.Mensajes.SeleccionarFichero, My.Resources.Mensajes.Caption_Aviso, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        For i = 0 To GridView1.RowCount() - 1
            If m_selection.IsRowSelected(i) Then
                _gridItem = GridView1.GetRow(i)
                msgError = String.Empty

                If Not Factory.IsValidFileName(IO.Path.GetFileName(_gridItem.FullName), msgError) Then
                    MsgBox(My.Resources.resIntegracion.NombreFicheroInvalido)
                    Continue For 'no hi ha cap que funcioni
                End If

                While Not Config.CheckAcceleracionMS
                    MsgBox(My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido)
                    If Util.IsPasswordParOK() Then
                        myfrmparameters = New frmParametrosGenerales
                        Using myfrmparameters
                            myfrmparameters.ShowDialog()
                        End Using
                    Else
                        Exit Sub
                    End If

                End While
                _type = Tools.GetEquipmentTypeFromFile(IO.Path.GetFileName(_gridItem.FullName))
                f = FactoryFileReport.getFileReport(_gridItem.FullName, _type, My.Settings.UnificarDescansos, False, My.Settings.AcceleracionMS, True)
                f.RunReportContents()

                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Applies the standard grid report format with this form's title to the printable link, builds
    ''' the document and opens a preview.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim estandardGrid As New EstilReportsGrid
        Dim titolListing As String

        titolListing = My.Resources.IntegrarFitxerLocal.reportTitol
        estandardGrid.EstandardFormat(titolListing, Me.PrintableComponentLink1)

        Me.PrintableComponentLink1.CreateDocument()
        DigitalReports.Util.PreviewReport(Me.PrintingSystem1)
    End Sub
#End Region
    Private Sub RefrescaLlista()
        DisplayFilesInFolder()
    End Sub

    ''' <summary>
    ''' Called by the selection helper when a row is ticked; it removes the tick if the row's file
    ''' no longer exists on disk.
    ''' </summary>
    Private Sub OnRowSelection(ByVal RowHandle As Integer)
        Dim _ItemFitxer As FileItem
        _ItemFitxer = GridView1.GetRow(RowHandle)
        If Not (IO.File.Exists(_ItemFitxer.FullName)) Then 'No existeix el fitxer
            m_selection.UnSelectRow(RowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Every cell is reset to white and black. Only the StatusName cell is coloured from StatusEnd:
    ''' red for KO, yellow for Warning and translucent green for Integrated. OK and other values
    ''' keep the plain colours.
    ''' </summary>
    Private Sub GridView1_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridView1.RowCellStyle
        Try
            Dim actionEnd As DigitalData.Dictionary.ProcessResult
            actionEnd = DirectCast(GridView1.GetRowCellValue(e.RowHandle, "StatusEnd"), DigitalData.Dictionary.ProcessResult)
            e.Appearance.BackColor = Color.White
            e.Appearance.ForeColor = Color.Black
            If e.Column.FieldName = "StatusName" Then
                Select Case actionEnd
                    Case DigitalData.Dictionary.ProcessResult.KO
                        e.Appearance.BackColor = Color.Firebrick
                        e.Appearance.ForeColor = Color.White
                    Case DigitalData.Dictionary.ProcessResult.Warning
                        e.Appearance.BackColor = Color.LightYellow
                        e.Appearance.ForeColor = Color.Black
                    Case DigitalData.Dictionary.ProcessResult.Integrated
                        ' An alpha of 50 out of 255 lets about a fifth of the green show over the
                        ' background.
                        e.Appearance.BackColor = Color.FromArgb(50, Color.Green)
                        e.Appearance.ForeColor = Color.Black
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One grid row per file found; FullName, dateCreation and StatusName are bound by field name, and StatusEnd
    ''' is read by RowCellStyle.
    ''' </summary>
    Private Class FileItem
        Private m_fullName As String
        Private m_statusName As String
        Private m_actionEnd As DigitalData.Dictionary.ProcessResult
        Private m_dateCreation As Date

        ''' <summary>
        ''' The creation time is read once here, so the grid keeps this value even if the file
        ''' changes afterwards.
        ''' </summary>
        Public Sub New(ByVal _fullName As String, ByVal _statusName As String)
            m_fullName = _fullName
            m_statusName = _statusName
            m_dateCreation = System.IO.File.GetCreationTime(_fullName)
        End Sub
        Public Property FullName() As String
            Get
                Return m_fullName
            End Get
            Set(ByVal Value As String)
                m_fullName = Value
            End Set
        End Property
        Public ReadOnly Property dateCreation() As Date
            Get
                Return m_dateCreation
            End Get
        End Property
        Public Property StatusName() As String
            Get
                Return m_statusName
            End Get
            Set(ByVal Value As String)
                m_statusName = Value
            End Set
        End Property
        ''' <summary>
        ''' Set by bOk_Click through IntegrarFile and read by GridView1_RowCellStyle by its field
        ''' name "StatusEnd".
        ''' </summary>
        Public Property StatusEnd() As DigitalData.Dictionary.ProcessResult
            Get
                Return m_actionEnd
            End Get
            Set(ByVal Value As DigitalData.Dictionary.ProcessResult)
                m_actionEnd = Value
            End Set
        End Property

    End Class
End Class
