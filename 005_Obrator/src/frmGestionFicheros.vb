' Lists stored files for a chosen Flota, driver or vehicle and date range, and runs actions on the
' rows the user ticks. DefineScreen sets up the grid and buttons from the settings. btnOk first
' reads the filters into the m_ fields through getParametersFromUser, then ReloadData fetches a
' FileCollection, loads it into llista and binds it to the grid. The grid's unbound-column,
' cell-style and tooltip handlers look each file up in llista through getDadesArxiu to show
' whether it is stored. Each action button walks every grid row, acts only on rows ticked in
' selection and moves the shared progress bar as it goes. Option Compare Text makes the string
' comparisons below, such as the column FieldName checks, ignore case.
Option Compare Text

Imports DigitalData.Dominio
Imports DigitalData.Dictionary
Imports DigitalData.Reports
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DigitalData
Imports DigitalTacho
Imports DigitalTacho.Dictionary
Imports DigitalReports
Imports Obrator.Seguridad
Imports Obrator.UI
Imports DevExpress.Utils

Public Class frmGestionFicheros

#Region "Atributs Privats"
    ''' <summary>
    ''' Added to a row's TransferFileDate to fill the ProximaDesc column: 27 days for driver files
    ''' and 89 for vehicle files, so a transfer on day D shows D+27 or D+89.
    ''' </summary>
    Private Const MAX_DIAS_DESCARGA_CONDUCTOR As Integer = 27
    Private Const MAX_DIAS_DESCARGA_VEHICULO As Integer = 89
    ''' <summary>
    ''' Shared application instance; its User is passed to every data read and lookup below.
    ''' </summary>
    Private myApp As App = App.GetInstance
    Private m_flota As DigitalData.Dominio.Flota
    Private m_Conductor As Integer = 0
    Private m_Vehicle As Integer = 0
    ''' <summary>
    ''' The date range is copied from the two date editors by getParametersFromUser and passed to
    ''' FileCollection.DoRead.
    ''' </summary>
    Private m_DataInicial As DateTime
    Private m_DataFinal As DateTime
    ''' <summary>
    ''' Also set by the radTipusFitxer handler. getParametersFromUser overwrites it on every call,
    ''' and sets Desconocido when neither radio item is selected.
    ''' </summary>
    Private m_TipusDV As DigitalTacho.Dictionary.eTypeDV = DigitalTacho.Dictionary.eTypeDV.Conductor 'Sempre posem conductor i l'usuari ja canviara el modo segons el necessiti
    ''' <summary>
    ''' Driver or vehicle id taken from the iXOFVEH combo. When an external code is typed it is
    ''' replaced by the id found for that code.
    ''' </summary>
    Private m_IdXofVeh As Integer
#End Region


    ''' <summary>
    ''' Keeps the files of the last non-null read. The grid handlers and the action buttons ask it
    ''' for each file's storage details by file name.
    ''' </summary>
    Private llista As New FileStore
    ''' <summary>
    ''' Check-mark selection on GridView1, created once by MarcarElementsDelGrid. Every action
    ''' button processes only the rows it reports as selected.
    ''' </summary>
    Private selection As Obrator.GridCheckMarksSelection

    Public Enum eTypeDesintegracio
        Reintegrar
        Desintegrar
    End Enum

    Public Sub New()
        InitializeComponent()
        ' DefineScreen runs here and again on Load, so every step in it has to tolerate running
        ' twice.
        DefineScreen()
    End Sub

    Private Sub myForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Second run of DefineScreen. Its combos are refilled, and the guard in
        ' MarcarElementsDelGrid keeps a second check column from being created.
        DefineScreen()
    End Sub

    Private Sub MarcarElementsDelGrid()
        ' Only the first call creates the selection and puts its check-mark column first. Later
        ' calls keep the existing one.
        If selection Is Nothing Then
            selection = New Obrator.GridCheckMarksSelection(Me.GridView1)
            selection.CheckMarkColumn.VisibleIndex = 0
        End If
    End Sub

    Private Sub DefineScreen()
        ' Any exception ends the remaining setup at the step that threw, and no message is shown.
        Try

            Estil.FormObsolete(Me, True)
            Estil.Look(mDefaultLookAndFeel)
            Estil.GridObsolete(gridForm, GridView1)
            gridForm.UseEmbeddedNavigator = False
            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)
            Estil.Combo(iFlota)
            Estil.Combo(iXOFVEH)

            ' Item 0 is the driver type and item 1 the vehicle type. getParametersFromUser, the
            ' radio handler, ProximaDesc and the tooltip all rely on these indexes.
            radTipusFitxer.Properties.Items(0).Description = My.Resources.ObratorLocal.XOF
            radTipusFitxer.Properties.Items(1).Description = My.Resources.ObratorLocal.VEH

            ' RadTipusData.SelectedIndex (0, 1 or 2) is passed unchanged to FileCollection.DoRead
            ' in ReloadData.
            RadTipusData.Properties.Items(0).Description = My.Resources.MasterFitxerLocal.radioCreacion
            RadTipusData.Properties.Items(1).Description = My.Resources.MasterFitxerLocal.radioDatos
            RadTipusData.Properties.Items(2).Description = My.Resources.MasterFitxerLocal.radioIntegracion

            ' The view must be editable so the check marks and the last column can change. The
            ' loop below locks every other column.
            GridView1.OptionsBehavior.Editable = True

            If My.Settings.Option_CustodiaFitxers Then
                GridView1.OptionsView.AutoCalcPreviewLineCount = True
            Else
                GridView1.OptionsView.AutoCalcPreviewLineCount = False
            End If

            ' Every column is locked first. The web-send status and date columns are made visible
            ' only when PermitirEnvioObratorWeb is on, and the remote ones only with
            ' ActiveProfessionalToDescarregaRemota. Nothing here hides them, so otherwise they
            ' keep the visibility set in the designer.
            For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                col.OptionsColumn.AllowEdit = False

                If col.FieldName = "StatusFTP_Display" OrElse col.FieldName = "DateSendFTP_Display" Then
                    If My.Settings.PermitirEnvioObratorWeb Then
                        col.Visible = True
                    End If
                End If

                If col.FieldName = "StatusFTPRemote_Display" OrElse col.FieldName = "DateSendFTPRemote_Display" Then
                    If My.Settings.ActiveProfessionalToDescarregaRemota Then
                        col.Visible = True
                    End If
                End If
            Next

            MarcarElementsDelGrid()

            ' The column at the last index of Columns gets AllowEdit back after the loop, which
            ' makes it the only data column the user can edit.
            Dim col_Descripcio As Integer = GridView1.Columns.Count - 1
            GridView1.Columns(col_Descripcio).OptionsColumn.AllowEdit = True

            ' Default start date is one month before today. The end date editor is not set here.
            iDataInicial.EditValue = Microsoft.VisualBasic.Today.AddMonths(-1)
            Obrator.UI.Flota.Fill(iFlota, True, True, True)
            ' The combo starts with drivers, matching the default driver radio item and the
            ' initial m_TipusDV.
            Xofer.FillComboName(iXOFVEH, True)


            ' option_ReIntegrar levels: 0 disables both buttons, 1 allows reintegrate only, and 2
            ' allows both. Any other value leaves the designer state unchanged.
            Select Case My.Settings.option_ReIntegrar
                Case 0
                    Me.btnDesintegrar.Enabled = False
                    Me.btnReintegrar.Enabled = False
                Case 1
                    Me.btnDesintegrar.Enabled = False
                    Me.btnReintegrar.Enabled = True
                Case 2
                    Me.btnDesintegrar.Enabled = True
                    Me.btnReintegrar.Enabled = True
            End Select

            ' Export, contents and analysis all open the stored file, so they are enabled only
            ' when files are kept in custody.
            If My.Settings.Option_CustodiaFitxers Then
                Me.sbtt_Exportar.Enabled = True
                Me.btnContent.Enabled = True
                Me.btnAnalizar.Enabled = True
            Else
                Me.sbtt_Exportar.Enabled = False
                Me.btnContent.Enabled = False
                Me.btnAnalizar.Enabled = False
            End If

            ' Starts disabled. The Flota and iXOFVEH handlers enable it later when the chosen
            ' Flota, driver or vehicle has ActiveFTP.
            btnEnvioObratorWeb.Enabled = False

            btnEnvioDescRemota.Enabled = My.Settings.ActiveProfessionalToDescarregaRemota

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Parameters must be read before ReloadData because the reload uses only the m_ fields. The
    ''' wait cursor is restored in Finally on every path.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ok As Boolean = True
            Try
                ' A parameter error is shown to the user and stops the reload. Errors from
                ' ReloadData itself are shown by the outer Catch.
                getParametersFromUser()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Obrator")
                ok = False
            End Try
            If ok Then
                ReloadData()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Obrator")
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Uses the m_ fields exactly as getParametersFromUser last left them. A Nothing result
    ''' disables printing and binds Nothing, which empties the grid, while llista keeps the files of
    ''' the previous read.
    ''' </summary>
    Private Sub ReloadData()
        Dim newData As FileCollection
        newData = FileCollection.DoRead(myApp.User, RadTipusData.SelectedIndex, m_DataInicial, m_DataFinal, m_flota, m_TipusDV, m_IdXofVeh)

        If Not newData Is Nothing Then
            btnPrintGrid.Enabled = True
            ' llista is loaded before the grid is rebound so the unbound-column and style
            ' handlers, which look files up by name while rows are shown, find the new files.
            llista.Carrega(newData)
        Else
            btnPrintGrid.Enabled = False
        End If

        Me.gridForm.DataSource = newData

    End Sub

    ''' <summary>
    ''' Reads the filters into the m_ fields: radTipusFitxer gives the file type, and the combo, or
    ''' the external code typed in its place, the driver or vehicle id. A code that matches nobody
    ''' throws.
    ''' </summary>
    Private Sub getParametersFromUser()
        m_flota = Obrator.UI.Flota.SelectedItem(iFlota)
        m_DataInicial = CDate(iDataInicial.EditValue)
        m_DataFinal = CDate(iDataFinal.EditValue)
        ' Convert.ToInt32 of Nothing gives 0, so an empty combo leaves the id at 0.
        m_IdXofVeh = Convert.ToInt32(iXOFVEH.EditValue)

        Select Case radTipusFitxer.SelectedIndex
            Case 0
                m_TipusDV = DigitalTacho.Dictionary.eTypeDV.Conductor
                ' A typed external code takes priority over the combo. The lookup goes to the
                ' driver table here and to the vehicle table in Case 1.
                If Not String.IsNullOrEmpty(iExternalCodeDV.Text) Then
                    Dim myXofer As DigitalData.Reports.Xofer = DigitalData.Reports.Xofer.DoRead(myApp.User, iExternalCodeDV.Text)
                    If myXofer Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
                    m_IdXofVeh = myXofer.Id
                End If
                m_Conductor = m_IdXofVeh
            Case 1
                m_TipusDV = DigitalTacho.Dictionary.eTypeDV.Vehiculo
                If Not String.IsNullOrEmpty(iExternalCodeDV.Text) Then
                    Dim myVehicle As DigitalData.Dominio.Vehiculo = DigitalData.Dominio.Vehiculo.FindByExternalCodeV(iExternalCodeDV.Text)
                    If myVehicle Is Nothing Then Throw New ApplicationException(My.Resources.mensajesValidacion.ExternalCodeC_Incorrecte)
                    m_IdXofVeh = myVehicle.Id
                End If
                m_Vehicle = m_IdXofVeh
            ' No radio item selected gives Desconocido. The id stays the combo value, and
            ' m_Conductor and m_Vehicle are not touched.
            Case Else
                m_TipusDV = DigitalTacho.Dictionary.eTypeDV.Desconocido
        End Select
    End Sub

    ''' <summary>
    ''' Switching between drivers and vehicles refills iXOFVEH for the current Flota and resets it
    ''' to its first item. It clears the external code and relabels the field. The speed button's
    ''' layout item is shown only for vehicles.
    ''' </summary>
    Private Sub RadioGroup1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTipusFitxer.SelectedIndexChanged

        Select Case radTipusFitxer.SelectedIndex
            Case 0
                Xofer.FillComboName(iXOFVEH, CFlota(iFlota.EditValue), True)
                ' Changing the index raises iXOFVEH_SelectedIndexChanged, which re-reads all
                ' parameters and updates the web-send button.
                iXOFVEH.SelectedIndex = 0

                ' Clearing the code raises iExternalCodeDV_EditValueChanged when the text changes,
                ' which enables the combos again.
                iExternalCodeDV.EditValue = String.Empty
                iExternalCodeDV.ToolTip = My.Resources.resGestionFicheros.CodigoExternoConductor
                m_TipusDV = DigitalTacho.Dictionary.eTypeDV.Conductor

                lblCondVeh.Text = My.Resources.ObratorLocal.XOF & ":"

                layoutSpeed.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Case 1
                Vehiculo.FillCombo(iXOFVEH, CFlota(iFlota.EditValue), DigitalData.Dominio.Vehiculo.eVehicleType.Todos, True)
                iXOFVEH.SelectedIndex = 0

                iExternalCodeDV.EditValue = String.Empty
                iExternalCodeDV.ToolTip = My.Resources.resGestionFicheros.CodigoExternoVehiculo
                m_TipusDV = DigitalTacho.Dictionary.eTypeDV.Vehiculo

                lblCondVeh.Text = My.Resources.ObratorLocal.VEH & ":"

                layoutSpeed.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Select

    End Sub

    ''' <summary>
    ''' Refills iXOFVEH with the drivers or vehicles of the newly chosen Flota, according to the
    ''' radio type. Errors while filling are ignored.
    ''' </summary>
    Private Sub iFlota_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged
        Try
            Select Case radTipusFitxer.SelectedIndex
                Case 0
                    Xofer.FillComboName(iXOFVEH, Obrator.UI.Flota.SelectedItem(iFlota), True)
                Case 1
                    Vehiculo.FillCombo(iXOFVEH, Obrator.UI.Flota.SelectedItem(iFlota), DigitalData.Dominio.Vehiculo.eVehicleType.Todos, True)
            End Select
        Catch ex As Exception

        End Try


        ' Outside the Try, so an error in getting the selected Flota here is not caught by this
        ' handler.
        btnEnvioObratorWeb.Enabled = Obrator.UI.Flota.SelectedItem(iFlota).ActiveFTP

    End Sub

    ''' <summary>
    ''' Supplies both unbound columns each time a cell is read, so they follow the current radio
    ''' type and llista rather than the moment of loading.
    ''' </summary>
    Private Sub GridView1_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles GridView1.CustomUnboundColumnData
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

        ' The radio selection is read now, not at load time. Example: a transfer on day D shows
        ' D+27 under the driver item; switching to the vehicle item without reloading shows D+89
        ' until the next reload refills the grid.
        If e.Column.FieldName = "ProximaDesc" AndAlso e.IsGetData Then
            Dim dataDesde As DateTime = Convert.ToDateTime(view.GetRowCellValue(e.RowHandle, "TransferFileDate"))

            Dim numDias As Integer = 0
            If radTipusFitxer.SelectedIndex = 0 Then
                numDias = MAX_DIAS_DESCARGA_CONDUCTOR
            Else
                numDias = MAX_DIAS_DESCARGA_VEHICULO
            End If

            e.Value = dataDesde.AddDays(numDias)
        ElseIf e.IsGetData AndAlso e.Column.FieldName = "colCustodia" Then
            Dim dt As DigitalData.Reports.DTFile = GridView1.GetRow(e.RowHandle)
            Dim info As ExisteixArxiu = llista.getDadesArxiu(dt.FileName)
            Dim msg As String = String.Empty
            If info IsNot Nothing AndAlso info.FileExist Then
                e.Value = True
            Else
                e.Value = False
            End If


        End If
    End Sub

    ''' <summary>
    ''' Builds a printable preview of the grid with a title made from the file type and date range.
    ''' </summary>
    Private Sub btnPrintGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintGrid.Click
        ' The column at index 7 of Columns is hidden while the document is built, then shown again
        ' as the first visible column at the end.
        GridView1.Columns(7).VisibleIndex = -1

        Dim estilGrid As EstilReportsGrid = New EstilReportsGrid
        ' The Force flag makes the style handler skip its focused-row exits for the focused row's
        ' FileName cell.
        Dim args As RowCellStyleEventArgsForceDraw = New RowCellStyleEventArgsForceDraw(Me.GridView1.FocusedRowHandle, Me.FileName, True)

        Dim myTitle As String
        Dim descripcion As String = String.Empty
        Dim tipoFichero As String = String.Empty

        descripcion = IIf(Me.RadTipusData.SelectedIndex = 0, My.Resources.FormsLocal.masterFitxerTrans, My.Resources.FormsLocal.masterFitxerConte)
        tipoFichero = IIf(Me.radTipusFitxer.SelectedIndex = 0, My.Resources.ObratorLocal.XOF, My.Resources.ObratorLocal.VEH)
        ' The dates come from the editors' text, so CDate throws when an editor is empty or holds
        ' text that is not a date.
        myTitle = String.Format(My.Resources.FormsLocal.masterFitxerTrans, tipoFichero, CDate(iDataInicial.Text).ToShortDateString, CDate(iDataFinal.Text).ToShortDateString)


        ' Calls the style handler directly with the forced arguments before the document is
        ' created.
        GridView1_RowCellStyle(GridView1, args)
        estilGrid.EstandardFormat(myTitle, PrintableComponentLink2)
        PrintableComponentLink2.CreateDocument()
        DigitalReports.Util.PreviewReport(PrintingSystem1)

        GridView1.Columns(7).VisibleIndex = 0

    End Sub

    ''' <summary>
    ''' Opens the contents report for each ticked row whose file llista knows and finds. Other
    ''' ticked rows get an error message and the loop moves on to the next row.
    ''' </summary>
    Private Sub btnContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContent.Click
        Dim j As Integer = 0
        For i As Integer = j To GridView1.RowCount - 1
            If selection.IsRowSelected(i) Then
                Dim vGoOn As Boolean = True
                Dim Info As ExisteixArxiu = llista.getDadesArxiu(CType(GridView1.GetRow(i), DigitalData.Reports.DTFile).FileName)
                If Info Is Nothing Then
                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgContentError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    vGoOn = False
                ElseIf Not Info.FileExist Then
                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgContentError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    vGoOn = False
                End If

                If vGoOn Then
                    ' Blocks until the acceleration parameter is defined. Failing the password
                    ' check cancels the report.
                    While Not Config.CheckAcceleracionMS()
                        MsgBox(My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido)
                        If Util.IsPasswordParOK() Then
                            Using frm As New frmParametrosGenerales()
                                frm.ShowDialog()
                            End Using
                        Else
                            Exit Sub
                        End If
                    End While


                    ' The equipment type is worked out from the stored file's name and decides
                    ' which kind of report the factory builds.
                    Dim TypeCard As DigitalTacho.FileTGD.Dictionary.eEquipmentType = DigitalTacho.FileTGD.Tools.GetEquipmentTypeFromFile(Info.NomArxiu)
                    Dim fr As DigitalReports.IFileReport = DigitalReports.FactoryFileReport.getFileReport(Info.PathFileName, TypeCard, My.Settings.UnificarDescansos, True, My.Settings.AcceleracionMS, True)
                    fr.RunReportContents()
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs the analysis report for each ticked row with a known, existing file. A refused password
    ''' in the acceleration loop leaves the whole handler, so later ticked rows are skipped.
    ''' </summary>
    Private Sub btnAnalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalizar.Click
        Dim j As Integer = 0
        For i As Integer = j To GridView1.RowCount - 1
            If selection.IsRowSelected(i) Then
                Dim vGoOn As Boolean = True
                Dim Info As ExisteixArxiu = llista.getDadesArxiu(CType(GridView1.GetRow(i), DigitalData.Reports.DTFile).FileName)
                If Info Is Nothing Then
                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgContentError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    vGoOn = False
                ElseIf Not Info.FileExist Then
                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgContentError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    vGoOn = False
                End If

                If vGoOn Then
                    ' Keeps asking until the acceleration parameter is defined. The settings form
                    ' can be opened only after the password check passes.
                    While Not Config.CheckAcceleracionMS()
                        MsgBox(My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido)
                        If Util.IsPasswordParOK() Then
                            Using frm As New frmParametrosGenerales()
                                frm.ShowDialog()
                            End Using
                        Else
                            Exit Sub
                        End If
                    End While

                    ' Gets the file name from the full stored path, then passes sanction scale,
                    ' colours, rest-day options and the company country from the settings.
                    ' Date.MaxValue is the last argument.
                    Dim TypeCard As DigitalTacho.FileTGD.Dictionary.eEquipmentType = DigitalTacho.FileTGD.Tools.GetEquipmentTypeFromFile(System.IO.Path.GetFileName(Info.PathFileName))
                    Dim fr As DigitalReports.IFileReport = DigitalReports.FactoryFileReport.getFileReport(Info.PathFileName, TypeCard, My.Settings.UnificarDescansos, True, My.Settings.AcceleracionMS)
                    fr.RunReportAnalysis(My.Settings.BaremoSancionador, My.Settings.Color_Drive, My.Settings.Color_Pause, My.Settings.Color_Work, My.Settings.Color_Available, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Colours the two status columns on every call. Only FileName and Description then get the
    ''' custody colour: a high colour when the file is not listed or not found, and a low colour
    ''' when it exists. With custody off they only get a horizontal gradient.
    ''' </summary>
    Private Sub GridView1_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridView1.RowCellStyle

        Try

            Dim myColor As Color
            Dim Info As ExisteixArxiu
            Dim df As DigitalData.Reports.DTFile
            Dim bForceDraw As Boolean = False

            ' Only the direct call from btnPrintGrid passes this subclass, and only that call can
            ' set the force flag.
            If TypeOf (e) Is RowCellStyleEventArgsForceDraw Then
                Dim args As RowCellStyleEventArgsForceDraw = CType(e, RowCellStyleEventArgsForceDraw)
                If args IsNot Nothing Then
                    bForceDraw = args.Force
                End If
            End If

            If e.Column.FieldName = ("StatusFTP_Display") Then
                ' The displayed cell text is parsed back to a status. Sent OK gives olive with
                ' white text, error gives firebrick with white text, and pending gives orange. Any
                ' other value keeps the default look.
                Dim val As DigitalData.Dictionary.eStatusFTP = DigitalData.Reports.DTFile.ParseToStatusFTP(e.CellValue)

                If val = DigitalData.Dictionary.eStatusFTP.Enviado_OK Then
                    e.Appearance.BackColor = Color.OliveDrab
                    e.Appearance.ForeColor = Color.White
                ElseIf val = DigitalData.Dictionary.eStatusFTP.Enviado_Error Then
                    e.Appearance.BackColor = Color.Firebrick
                    e.Appearance.ForeColor = Color.White

                ElseIf val = DigitalData.Dictionary.eStatusFTP.Enviado_Pendente Then
                    e.Appearance.BackColor = Color.Orange
                End If
            End If

            If e.Column.FieldName = ("StatusFTPRemote_Display") Then
                ' Same scheme for the remote status, plus dark blue with white text for
                ' Enviado_SinAsignar.
                Dim val As DigitalData.Dictionary.eStatusFTPProfessionalToServerRemotas = DigitalData.Reports.DTFile.ParseToStatusFTPRemote(e.CellValue)

                If val = DigitalData.Dictionary.eStatusFTPProfessionalToServerRemotas.Enviado_OK Then
                    e.Appearance.BackColor = Color.OliveDrab
                    e.Appearance.ForeColor = Color.White

                ElseIf val = DigitalData.Dictionary.eStatusFTPProfessionalToServerRemotas.Enviado_Error Then
                    e.Appearance.BackColor = Color.Firebrick
                    e.Appearance.ForeColor = Color.White

                ElseIf val = DigitalData.Dictionary.eStatusFTPProfessionalToServerRemotas.Enviado_Pendente Then
                    e.Appearance.BackColor = Color.Orange

                ElseIf val = DigitalData.Dictionary.eStatusFTPProfessionalToServerRemotas.Enviado_SinAsignar Then
                    e.Appearance.BackColor = Color.DarkBlue
                    e.Appearance.ForeColor = Color.White

                End If
            End If


            ' Without the force flag, the focused row leaves through the first or third exit
            ' whichever column is being drawn. Only FileName and Description on other rows reach
            ' the custody colouring.
            If Not bForceDraw Then
                If e.RowHandle = Me.GridView1.FocusedRowHandle AndAlso e.Column IsNot Me.GridView1.FocusedColumn Then
                    Exit Sub
                End If

                ' With Option Compare Text these name checks ignore case. Every other column stops
                ' here after its status colouring.
                If e.Column.FieldName <> ("FileName") And e.Column.FieldName <> ("Description") Then Exit Sub

                If e.RowHandle = Me.GridView1.FocusedRowHandle AndAlso e.Column Is Me.GridView1.FocusedColumn Then
                    Exit Sub
                End If
            End If

            If Not My.Settings.Option_CustodiaFitxers Then
                If e.Column.FieldName = ("FileName") Then
                    e.Appearance.GradientMode = Drawing2D.LinearGradientMode.Horizontal
                    Exit Sub
                End If
                If e.Column.FieldName = ("Description") Then
                    e.Appearance.GradientMode = Drawing2D.LinearGradientMode.Horizontal
                    Exit Sub
                End If


            Else
                ' The row comes from the view that raised the event. A row that is not a DTFile
                ' ends in the empty Catch with only the earlier colouring applied.
                df = CType(CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetRow(e.RowHandle), DigitalData.Reports.DTFile)
                Info = llista.getDadesArxiu(df.FileName)

                myColor = New Color

                If Info Is Nothing Then
                    myColor = Common.ColorHigh
                ElseIf Not Info.FileExist Then
                    myColor = Common.ColorHigh
                Else
                    myColor = Common.ColorLow
                End If
                e.Appearance.BackColor = myColor

                If e.Column.FieldName = ("FileName") Then
                    e.Appearance.GradientMode = Drawing2D.LinearGradientMode.Horizontal
                    Exit Sub
                End If
                If e.Column.FieldName = ("Description") Then
                    e.Appearance.GradientMode = Drawing2D.LinearGradientMode.Horizontal
                    Exit Sub
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Tooltip text for the custody cell. It gives a not-listed message when llista lacks the file.
    ''' Otherwise it builds the destination path from the XOF or VEH path setting, the transfer date
    ''' and the file's reference, and reports either custody OK with that path or file not found.
    ''' </summary>
    Private Function getTooltipMessage(ByVal rowHandle As Integer) As String
        Dim message As String = String.Empty
        Dim df As DigitalData.Reports.DTFile = CType(Me.GridView1.GetRow(rowHandle), DigitalData.Reports.DTFile)
        Dim info As ExisteixArxiu = llista.getDadesArxiu(df.FileName)

        If (info Is Nothing) Then
            message = My.Resources.MasterFitxerLocal.msgFileNotList
            Return message
        End If

        ' The type comes from the radio's current selection, not from the type used when the grid
        ' was loaded.
        Dim typeDV As DigitalTacho.Dictionary.eTypeDV = CType(IIf(radTipusFitxer.SelectedIndex = 0, DigitalTacho.Dictionary.eTypeDV.Conductor, DigitalTacho.Dictionary.eTypeDV.Vehiculo), DigitalTacho.Dictionary.eTypeDV)

        Dim msg As String = String.Empty
        Select Case typeDV
            Case DigitalTacho.Dictionary.eTypeDV.Conductor
                msg = GestorPaths.GetDestinationPathXOF(My.Settings.path_XOF, df.TransferFileDate, info.Referencia)
            Case DigitalTacho.Dictionary.eTypeDV.Vehiculo
                msg = GestorPaths.GetDestinationPathVEH(My.Settings.path_VEH, df.TransferFileDate, info.Referencia)
        End Select

        If info.FileExist Then
            Return String.Format(My.Resources.MasterFitxerLocal.msgCustodiaOK, msg)
        Else
            Return My.Resources.MasterFitxerLocal.msgFileNotFound & " " & msg
        End If
    End Function

    ''' <summary>
    ''' Tooltip text for the FileName cell, taken from the file's company-lock status. Three lock
    ''' states map to messages. Any other state, or a file unknown to llista, gives an empty string,
    ''' which makes the tooltip handler show nothing.
    ''' </summary>
    Private Function getTooltipMessageCompanyLock(ByVal rowHandle As Integer) As String
        Dim message As String = String.Empty
        Dim df As DigitalData.Reports.DTFile = CType(Me.GridView1.GetRow(rowHandle), DigitalData.Reports.DTFile)
        Dim info As ExisteixArxiu = llista.getDadesArxiu(df.FileName)

        If (info Is Nothing) Then
            Return String.Empty
        End If

        Select Case info.StatusCompanyLockData
            Case DigitalData.ImportFileTGD.eErrorText.MultipleEmpresaBloqueo
                Return My.Resources.MasterFitxerLocal.msgManyCompanyLock
            Case DigitalData.ImportFileTGD.eErrorText.NingunaEmpresaBloqueo
                Return My.Resources.MasterFitxerLocal.msgNoneCompanyLock
            Case DigitalData.ImportFileTGD.eErrorText.EmpresaBloqueoNoDesbloqueada
                Return My.Resources.MasterFitxerLocal.msgUnlockedCompanyLock
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Exports the stored files of the ticked rows to a folder chosen in a dialog. A cancelled
    ''' dialog or an empty path does nothing.
    ''' </summary>
    Private Sub sbtt_Exportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtt_Exportar.Click

        Using frm As New frmEscollirPathExportacio
            Dim strSavePath As String = ""
            Dim origPaths As New List(Of String)
            Dim res As DialogResult = frm.ShowDialog()


            If res = Windows.Forms.DialogResult.OK Then

                strSavePath = frm.DestinationPath

                If String.IsNullOrEmpty(strSavePath) Then Exit Sub

                'Cursot d'espera
                Me.Cursor = Cursors.WaitCursor

                Dim IntegDesing As ArrayList = New ArrayList

                Dim numFiles As Integer = Me.GridView1.RowCount

                Me.progBar_IntegracioDesintegracio.Properties.Maximum = numFiles
                Me.progBar_IntegracioDesintegracio.Properties.Minimum = 0
                Me.progBar_IntegracioDesintegracio.EditValue = 0

                Dim df As DigitalData.Reports.DTFile
                ' Paths are only collected here, and the progress bar counts every row, ticked or
                ' not. The first ticked row whose file is not stored stops the whole export, so no
                ' file is written.
                For i As Integer = 0 To numFiles - 1

                    If selection.IsRowSelected(i) Then

                        df = CType(Me.GridView1.GetRow(i), DigitalData.Reports.DTFile)

                        If DigitalData.Dominio.File.IsStored(df) Then
                            origPaths.Add(DigitalData.Dominio.File.GetPathFileName(df))
                        Else
                            MessageBox.Show(My.Resources.MasterFitxerLocal.msgExportFileNotFound, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If

                    End If

                    Me.progBar_IntegracioDesintegracio.EditValue = i + 1
                    System.Windows.Forms.Application.DoEvents()

                Next

                Try

                    ' All collected paths are exported in one call, compressed or not according to
                    ' the setting. Any exception is reported together with its message.
                    DigitalData.Dominio.File.Export(strSavePath, origPaths.ToArray, My.Settings.Option_ComprimirAlExportar)

                    'Torna a pintar el perfil del cursor
                    Me.Cursor = Cursors.Arrow

                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgExportOK, My.Resources.MasterFitxerLocal.msgOK, MessageBoxButtons.OK, MessageBoxIcon.Information)


                Catch ex As Exception

                    'Torna a pintar el perfil del cursor
                    Me.Cursor = Cursors.Arrow

                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgExportError & " " & ex.Message, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Shows the custody tooltip over colCustodia cells and the company-lock tooltip over FileName
    ''' cells. Elsewhere info stays Nothing.
    ''' </summary>
    Private Sub ToolTipController1_GetActiveObjectInfo(ByVal sender As Object, _
    ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo

        If e.SelectedControl Is gridForm Then
            Dim info As ToolTipControlInfo = Nothing
            Try
                'Get the view at the current mouse position 
                Dim view As GridView = TryCast(Me.gridForm.GetViewAt(e.ControlMousePosition), GridView)
                If view Is Nothing Then Return
                'Get hint object information 
                Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(e.ControlMousePosition)

                'When the mouse is over a row cell 
                If hi.InRowCell AndAlso hi.Column Is colCustodia Then
                    'Pass the required row's handle and column to the SuperToolTip 
                    info = New ToolTipControlInfo(New DevExpress.XtraGrid.Views.Base.CellToolTipInfo(hi.RowHandle, hi.Column, "cell"), getTooltipMessage(hi.RowHandle))
                    Return
                ElseIf hi.InRowCell AndAlso hi.Column Is FileName Then
                    Dim msg As String = getTooltipMessageCompanyLock(hi.RowHandle)
                    If Not String.IsNullOrEmpty(msg) Then
                        info = New ToolTipControlInfo(New DevExpress.XtraGrid.Views.Base.CellToolTipInfo(hi.RowHandle, hi.Column, "cell"), msg)
                    End If

                    Return
                End If
            Finally
                ' Runs on every path, including the early Returns, so leaving the two columns or
                ' getting an empty lock message clears the tooltip.
                e.Info = info 'Return info
            End Try

        End If
    End Sub

#Region "Velocidades"

    ''' <summary>
    ''' Runs the detailed speed report for each ticked row with a known, existing file, using the
    ''' same checks and acceleration loop as the contents and analysis buttons.
    ''' </summary>
    Private Sub btnSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpeed.Click
        Dim j As Integer = 0
        For i As Integer = j To GridView1.RowCount - 1
            If selection.IsRowSelected(i) Then
                Dim vGoOn As Boolean = True
                Dim Info As ExisteixArxiu = llista.getDadesArxiu(CType(GridView1.GetRow(i), DigitalData.Reports.DTFile).FileName)
                If Info Is Nothing Then
                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgContentError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    vGoOn = False
                ElseIf Not Info.FileExist Then
                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgContentError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    vGoOn = False
                End If

                If vGoOn Then
                    While Not Config.CheckAcceleracionMS()
                        MsgBox(My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido)
                        If Util.IsPasswordParOK() Then
                            Using frm As New frmParametrosGenerales()
                                frm.ShowDialog()
                            End Using
                        Else
                            Exit Sub
                        End If
                    End While

                    ' The handler gets the stored path and the acceleration setting. The report
                    ' method is called straight after construction.
                    Dim fr As HandlerFicheroVehiculo = New HandlerFicheroVehiculo(Info.PathFileName, My.Settings.AcceleracionMS)
                    fr.RunReportcontentsDetailedSpeed()
                End If
            End If
        Next
    End Sub

#End Region

#Region "Desintegrar"
    ''' <summary>
    ''' Disintegrates each ticked file from the database by its file name, reporting each failure as
    ''' it happens, then shows how many succeeded. Rows stay ticked, and the grid is not reloaded.
    ''' </summary>
    Private Sub btnDesintegrar_Click(sender As System.Object, e As System.EventArgs) Handles btnDesintegrar.Click

        'Cursot d'espera
        Me.Cursor = Cursors.WaitCursor

        Dim numFiles As Integer = Me.GridView1.RowCount

        Me.progBar_IntegracioDesintegracio.Properties.Maximum = numFiles
        Me.progBar_IntegracioDesintegracio.Properties.Minimum = 0
        Me.progBar_IntegracioDesintegracio.EditValue = 0

        Dim df As DigitalData.Reports.DTFile
        Dim msg As String
        Dim estado As DigitalData.Dictionary.ProcessResult
        Dim reinteg As Integer = 0
        For i As Integer = 0 To numFiles - 1
            If selection.IsRowSelected(i) Then

                df = CType(Me.GridView1.GetRow(i), DigitalData.Reports.DTFile)
                msg = String.Empty
                ' Reset for every row so a status left by the previous row is never read as this
                ' row's result.
                estado = eProcessResult.Ok
                Try

                    ' reinteg counts calls that returned an Ok status; any other status or an
                    ' exception shows msg to the user.
                    DigitalData.Dominio.File.DisintegrateDB(df.FileName, msg, estado)
                    If estado = eProcessResult.Ok Then
                        reinteg += 1
                    Else
                        MessageBox.Show(msg, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch ex As Exception
                    estado = eProcessResult.Error
                    msg = ex.Message
                    MessageBox.Show(msg, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            ' The bar moves for every row, ticked or not. DoEvents repaints it during the long
            ' loop and also lets other UI events run meanwhile.
            Me.progBar_IntegracioDesintegracio.EditValue = i + 1
            System.Windows.Forms.Application.DoEvents()
        Next

        'Torna a pintar el perfil del cursor
        Me.Cursor = Cursors.Arrow

        MessageBox.Show(String.Format(My.Resources.MasterFitxerLocal.msgDesintegOKMulti, reinteg), My.Resources.MasterFitxerLocal.msgOK, MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub
#End Region

#Region "Reintegrar"

    ''' <summary>
    ''' Reintegrates each ticked row's stored file and shows how many were reintegrated. Failures
    ''' are reported one by one, and the progress bar follows every row.
    ''' </summary>
    Private Sub btnReintegrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReintegrar.Click

        Dim dtFil As DigitalData.Reports.DTFile
        Dim i1 As Integer = GridView1.RowCount

        Dim myFile As DigitalTacho.FileTGD.IFileInfo
        Dim msg As String
        Dim estado As DigitalData.Dictionary.ProcessResult

        Dim reinteg As Integer = 0

        'Cursot d'espera
        Me.Cursor = Cursors.WaitCursor

        Me.progBar_IntegracioDesintegracio.Properties.Maximum = i1
        Me.progBar_IntegracioDesintegracio.Properties.Minimum = 0
        Me.progBar_IntegracioDesintegracio.EditValue = 0


        For i As Integer = 0 To i1 - 1
            If selection.IsRowSelected(i) Then
                dtFil = CType(Me.GridView1.GetRow(i), DigitalData.Reports.DTFile)


                msg = String.Empty
                estado = eProcessResult.Ok

                Try
                    ' The stored file is reopened from its path and handed to Reintegrate. The count
                    ' only reflects calls that did not fail; a warning still counts as reintegrated.
                    Dim strPath As String = DigitalData.Dominio.File.GetPathFileName(dtFil)
                    ' The file object is rebuilt from the stored path. A missing or unreadable
                    ' file lands in the Catch and is reported there.
                    myFile = DigitalTacho.FileTGD.Factory.CreateNewInstance(strPath)

                    DigitalData.Dominio.File.Reintegrate(myFile, msg, estado)
                    If estado <> eProcessResult.Failed Then
                        reinteg += 1
                    Else
                        MessageBox.Show(msg, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch ex As Exception
                    estado = eProcessResult.Error
                    msg = ex.Message
                    MessageBox.Show(msg, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            Me.progBar_IntegracioDesintegracio.EditValue = i + 1
            System.Windows.Forms.Application.DoEvents()
        Next

        'Torna a pintar el perfil del cursor
        Me.Cursor = Cursors.Arrow

        MessageBox.Show(String.Format(My.Resources.MasterFitxerLocal.msgReintegOK, reinteg), My.Resources.MasterFitxerLocal.msgOK, MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub


#End Region

#Region "Enviar Obrator Web"
    ''' <summary>
    ''' Queues ticked files for web sending. A file is marked pending only when the Flota of its
    ''' driver or vehicle is IsAlguna, Enable and ActiveFTP, and only marks that save successfully
    ''' are counted. After the summary, every pending file is sent.
    ''' </summary>
    Private Sub btnEnvioObratorWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnvioObratorWeb.Click

        'Cursot d'espera
        Me.Cursor = Cursors.WaitCursor

        Dim numFiles As Integer = Me.GridView1.RowCount

        Me.progBar_IntegracioDesintegracio.Properties.Maximum = numFiles
        Me.progBar_IntegracioDesintegracio.Properties.Minimum = 0
        Me.progBar_IntegracioDesintegracio.EditValue = 0

        Dim df As DigitalData.Reports.DTFile
        Dim dataFile As DigitalData.Dictionary.DataFile
        Dim enableFTP As Boolean = False
        Dim myXOf As DigitalData.Dictionary.DataXOF
        Dim myVEH As DigitalData.Dictionary.DataVEH

        Dim reinteg As Integer = 0
        For i As Integer = 0 To numFiles - 1
            If selection.IsRowSelected(i) Then

                df = CType(Me.GridView1.GetRow(i), DigitalData.Reports.DTFile)
                dataFile = df.ParseToDataFile


                Try
                    ' Reset per row so a file whose Flota fails the checks is not queued because
                    ' of the previous row.
                    enableFTP = False

                    If dataFile.TypeDV = DigitalTacho.Dictionary.eTypeDV.Conductor Then
                        myXOf = DigitalData.Dictionary.DataXOF.Find(App.GetInstance.User, dataFile.IdXofVeh)

                        If myXOf.Flota.IsAlguna AndAlso myXOf.Flota.Enable AndAlso myXOf.Flota.ActiveFTP Then
                            enableFTP = True
                        End If

                    ElseIf dataFile.TypeDV = DigitalTacho.Dictionary.eTypeDV.Vehiculo Then
                        myVEH = DigitalData.Dictionary.DataVEH.Find(App.GetInstance.User, dataFile.IdXofVeh)

                        If myVEH.Flota.IsAlguna AndAlso myVEH.Flota.Enable AndAlso myVEH.Flota.ActiveFTP Then
                            enableFTP = True
                        End If
                    End If

                    If enableFTP Then

                        If FTPServer.DoSaveStatusFTP(dataFile, DigitalData.Dictionary.eStatusFTP.Enviado_Pendente) Then
                            reinteg += 1
                            df.StatusFTP = DigitalData.Dictionary.eStatusFTP.Enviado_Pendente
                        End If

                    End If

                Catch ex As Exception
                    ' Any failure while checking or saving records the Error status both in the
                    ' store and on the row object, so the status cell turns red.
                    FTPServer.DoSaveStatusFTP(dataFile, DigitalData.Dictionary.eStatusFTP.Enviado_Error)
                    df.StatusFTP = DigitalData.Dictionary.eStatusFTP.Enviado_Error
                End Try

                ' Redraws the row so RowCellStyle recolours its status cell. Focusing it moves the
                ' grid along with the loop.
                Me.GridView1.RefreshRow(i)
                Me.GridView1.FocusedRowHandle = i

                ' Ticked rows are unticked once processed, whatever the outcome, so a second click
                ' does not queue them again. Here the progress bar moves only on ticked rows.
                selection.UnSelectRow(i)

                Me.progBar_IntegracioDesintegracio.EditValue = i + 1
                System.Windows.Forms.Application.DoEvents()
            End If
        Next

        'Torna a pintar el perfil del cursor
        Me.Cursor = Cursors.Arrow

        MessageBox.Show(String.Format(My.Resources.MasterFitxerLocal.msgEnvioObratorWebOK, reinteg), My.Resources.MasterFitxerLocal.msgOK, MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Called after the summary, so the count reflects only the status marks, not the transfer
        ' itself.
        FTPServer.EnviarFitxersPendentsPerFTP()

    End Sub
#End Region

    ''' <summary>
    ''' Re-reads all filters and enables web sending from the ActiveFTP flag of the chosen driver's
    ''' or vehicle's Flota. The external code field is usable only while the combo is on its first
    ''' item.
    ''' </summary>
    Private Sub iXOFVEH_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles iXOFVEH.SelectedIndexChanged
        ' An unknown external code makes this call throw, and this handler does not catch it.
        getParametersFromUser()

        Select Case Me.m_TipusDV
            Case DigitalTacho.Dictionary.eTypeDV.Conductor
                btnEnvioObratorWeb.Enabled = DigitalData.Reports.Xofer.Cache.FindById(Me.m_IdXofVeh).Flota.ActiveFTP
            Case DigitalTacho.Dictionary.eTypeDV.Vehiculo
                btnEnvioObratorWeb.Enabled = DigitalData.Dictionary.DataVEH.Find(Me.myApp.User, Me.m_IdXofVeh).Flota.ActiveFTP
            Case DigitalTacho.Dictionary.eTypeDV.Desconocido
                btnEnvioObratorWeb.Enabled = False
        End Select

        iExternalCodeDV.Enabled = (iXOFVEH.SelectedIndex = 0)
    End Sub

    ''' <summary>
    ''' A typed external code locks iXOFVEH and iFlota and puts both back on their first item, so
    ''' the code alone picks the driver or vehicle. Clearing it unlocks them again.
    ''' </summary>
    Private Sub iExternalCodeDV_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles iExternalCodeDV.EditValueChanged
        iXOFVEH.Enabled = String.IsNullOrEmpty(iExternalCodeDV.Text)
        iFlota.Enabled = iXOFVEH.Enabled
        If Not iXOFVEH.Enabled Then
            ' This index change raises iXOFVEH_SelectedIndexChanged, which keeps the external code
            ' field enabled because index 0 is selected.
            iXOFVEH.SelectedIndex = 0
            iFlota.SelectedIndex = 0
        End If
    End Sub

#Region "Enviar a servidor remoto"
    ''' <summary>
    ''' Marks each ticked file as pending for the remote server, with no Flota check, and counts the
    ''' marks saved. The row status updates, rows are redrawn and unticked as in the web send, and
    ''' pending files are sent after the summary.
    ''' </summary>
    Private Sub btnEnvioDescRemota_Click(sender As System.Object, e As System.EventArgs) Handles btnEnvioDescRemota.Click
        'Cursot d'espera
        Me.Cursor = Cursors.WaitCursor

        Dim numFiles As Integer = Me.GridView1.RowCount

        Me.progBar_IntegracioDesintegracio.Properties.Maximum = numFiles
        Me.progBar_IntegracioDesintegracio.Properties.Minimum = 0
        Me.progBar_IntegracioDesintegracio.EditValue = 0

        Dim df As DigitalData.Reports.DTFile
        Dim dataFile As DigitalData.Dictionary.DataFile
        Dim myXOf As DigitalData.Dictionary.DataXOF
        Dim myVEH As DigitalData.Dictionary.DataVEH

        Dim reinteg As Integer = 0
        For i As Integer = 0 To numFiles - 1
            If selection.IsRowSelected(i) Then
                df = CType(Me.GridView1.GetRow(i), DigitalData.Reports.DTFile)
                dataFile = df.ParseToDataFile

                Try
                    If dataFile.TypeDV = DigitalTacho.Dictionary.eTypeDV.Conductor Then
                        myXOf = DigitalData.Dictionary.DataXOF.Find(App.GetInstance.User, dataFile.IdXofVeh)

                    ElseIf dataFile.TypeDV = DigitalTacho.Dictionary.eTypeDV.Vehiculo Then
                        myVEH = DigitalData.Dictionary.DataVEH.Find(App.GetInstance.User, dataFile.IdXofVeh)

                    End If

                    ' The file is counted only when the pending status is saved. A save that
                    ' returns False leaves the row's status unchanged.
                    If FTPServer.DoSaveStatusFTPRemote(dataFile, DigitalData.Dictionary.eStatusFTPProfessionalToServerRemotas.Enviado_Pendente) Then
                        reinteg += 1
                        df.StatusFTPRemote = DigitalData.Dictionary.eStatusFTPProfessionalToServerRemotas.Enviado_Pendente
                    End If

                Catch ex As Exception
                    ' On any exception the Error status is saved for the file and set on the row,
                    ' so its remote status cell turns red.
                    FTPServer.DoSaveStatusFTPRemote(dataFile, DigitalData.Dictionary.eStatusFTPProfessionalToServerRemotas.Enviado_Error)
                    df.StatusFTPRemote = DigitalData.Dictionary.eStatusFTPProfessionalToServerRemotas.Enviado_Error
                End Try

                Me.GridView1.RefreshRow(i)
                Me.GridView1.FocusedRowHandle = i

                selection.UnSelectRow(i)

                Me.progBar_IntegracioDesintegracio.EditValue = i + 1
                System.Windows.Forms.Application.DoEvents()
            End If
        Next

        'Torna a pintar el perfil del cursor
        Me.Cursor = Cursors.Arrow

        MessageBox.Show(String.Format(My.Resources.MasterFitxerLocal.msgEnvioServidorRemotOK, reinteg), My.Resources.MasterFitxerLocal.msgOK, MessageBoxButtons.OK, MessageBoxIcon.Information)

        FTPServer.EnviarFitxersPendentsPerFTP()
    End Sub
#End Region


End Class
