Option Compare Text

Imports DigitalData.Constants
Imports DigitalData.Dominio
Imports DigitalData.Reports
Imports DigitalTacho.Dictionary
Imports DigitalTacho.FileTGD
Imports DigitalReports
Imports Obrator.UI
Imports DigitalRules.Obsolete
Imports DigitalRules


Public Class frmFicherosAdministracion
    Private myApp As App
    Private m_flota As DigitalData.Dominio.Flota
    Private m_DataInicial As Date
    Private m_DataFinal As Date
    Private m_conductor As Integer
    Private m_vehicle As Integer
    Private llista As FileStore
    Private selection As GridCheckMarksSelection
    Private MAXDATA As Date
    Private MINDATA As Date
    Private Const DATESUSUARI As Boolean = True
    Private Const DATESMAXIMESIMINIMES As Boolean = False

    Private Enum eTipusExportacio
        TOT = 1
        VEHICLES = 2
        CONDUCTORS = 3
        SELECCIONATS = 4
    End Enum

    Public Sub New()
        MyBase.New()
        myApp = App.GetInstance
        m_flota = Nothing
        m_DataInicial = Nothing
        m_DataFinal = Nothing
        ' -1 means no driver or vehicle is chosen. pObtenirIdsXofVehUtilitzacio branches on it.
        m_conductor = -1
        m_vehicle = -1
        llista = New FileStore
        MAXDATA = DigitalData.Constants.DateInfinite
        MINDATA = DigitalData.Constants.DateNull

        InitializeComponent()
    End Sub


    Private Sub frmFicherosAdministracion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
    End Sub

    Private Sub DefineScreen()
        Dim ultimacolumna As Integer
        Try
            Estil.GridObsolete(Me.gridForm, Me.GridView1)
            Me.gridForm.UseEmbeddedNavigator = False

            ' The fleet combo must be filled first, because the driver and vehicle combos are
            ' filled for its selected item.
            Obrator.UI.Flota.Fill(Me.iFlota, True, True, False)
            Xofer.FillComboName(Me.iConductor, Obrator.UI.Flota.SelectedItem(Me.iFlota), True)
            Vehiculo.FillCombo(Me.iVehiculo, Obrator.UI.Flota.SelectedItem(Me.iFlota), DigitalData.Dominio.Vehiculo.eVehicleType.TRACTOR, True)
            Estil.DateEdit(Me.iDataDesde)
            Estil.DateEdit(Me.iDataHasta)
            Me.iDataDesde.EditValue = Today.AddMonths(-1)

            ' The view has to be editable for the check mark column to take clicks.
            Me.GridView1.OptionsBehavior.Editable = True        'Per habilitar la possibilitat de compravar (a la 1a columna)
            If My.Settings.Option_CustodiaFitxers Then
                Me.GridView1.OptionsView.AutoCalcPreviewLineCount = True
            Else
                Me.GridView1.OptionsView.AutoCalcPreviewLineCount = False
            End If

            ' This must run before ultimacolumna is worked out, so the last column is counted
            ' after the check mark column is added.
            MarcarElementsDelGrid()

            ultimacolumna = Me.GridView1.Columns.Count - 1
            Me.GridView1.Columns(ultimacolumna).OptionsColumn.AllowEdit = True       'Per habilitar l'edició de l'últim TD de cada fila

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub MarcarElementsDelGrid()
        ' The selection is created only once, so calling this again does not add a second check
        ' mark column.
        If (selection Is Nothing) Then
            selection = New GridCheckMarksSelection(Me.GridView1)
            selection.CheckMarkColumn.VisibleIndex = 0
        End If
    End Sub

#Region "Control"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            getParametersFromUser()
            ReloadData()
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    'Llegeix els filtres de la pantalla (flota, conductor, vehicle i dates) a les variables m_ que fa servir ReloadData.
    'El primer element dels combos de conductor i vehicle val -1: cap element acotat
    Private Sub getParametersFromUser()
        m_flota = Obrator.UI.Flota.SelectedItem(Me.iFlota)
        m_conductor = Convert.ToInt32(Me.iConductor.EditValue)
        m_vehicle = Convert.ToInt32(Me.iVehiculo.EditValue)
        m_DataInicial = CDate(Me.iDataDesde.EditValue)
        m_DataFinal = CDate(Me.iDataHasta.EditValue)
    End Sub

    'Retorna totes les id's de tots els Conductors i vehicles que han estat utilitzats durant les dates usuari
    'o els que s'han acotat seleccionar a l'usuari (vehicle o conductor). Per tant, si l'usuari ja ha acotat, enlloc de fer
    'una consulta nosaltres, usem els id's introduits per l"usuari
    Private Sub pObtenirIdsXofVehUtilitzacio(ByRef _IdsConductors As List(Of Integer), ByRef _IdsVehicles As List(Of Integer))
        Dim uvx As UsedVehByXOF
        Dim uvxcol As UsedVehByXOFCollection = Nothing
        Dim found As Boolean

        ' With neither driver nor vehicle chosen, usage is read over MINDATA to MAXDATA, not the
        ' user's dates, and -1 is passed for both ids.
        If m_conductor = -1 AndAlso m_vehicle = -1 Then     'No hem acotat cap element per el conductor ni pel vehicules
            uvxcol = UsedVehByXOFCollection.DoRead(myApp.User, Nothing, m_flota, m_conductor, m_vehicle, MINDATA, MAXDATA)
        ElseIf m_conductor <> -1 AndAlso m_vehicle <> -1 Then    'El conductor i el vehicle els ha introduït l'usuari
            _IdsConductors.Add(m_conductor)
            _IdsVehicles.Add(m_vehicle)
        ElseIf m_conductor <> -1 Then   'El conductor l'ha introduit l'usuari: el vehicle el llegim del grid
            ' Only a driver is chosen: the vehicles come from that driver's usage within the
            ' user's dates.
            uvxcol = UsedVehByXOFCollection.DoRead_FromXof(myApp.User, m_flota, m_conductor, m_DataInicial, m_DataFinal)
            _IdsConductors.Add(m_conductor)
        ElseIf m_vehicle <> -1 Then     'El vehicle l'ha introduit l'usuari: el conductor el llegim del grid
            uvxcol = UsedVehByXOFCollection.DoRead_FromVeh(myApp.User, m_flota, m_vehicle, m_DataInicial, m_DataFinal)
            _IdsVehicles.Add(m_vehicle)
        End If

        ' uvxcol stays Nothing when both ids were chosen. The lists then hold just those two ids.
        If Not uvxcol Is Nothing Then
            ' Each usage record adds its vehicle and its driver once. The linear searches keep the
            ' lists free of duplicate ids.
            For i As Integer = 0 To uvxcol.Count - 1 Step 1
                found = False
                uvx = CType(uvxcol(i), UsedVehByXOF)
                For j As Integer = 0 To _IdsVehicles.Count - 1 Step 1
                    If _IdsVehicles(j) = uvx.IdVeh Then
                        found = True
                        Exit For
                    End If
                Next
                If Not found Then
                    _IdsVehicles.Add(uvx.IdVeh)
                End If

                found = False
                For j As Integer = 0 To _IdsConductors.Count - 1 Step 1
                    If _IdsConductors(j) = uvx.IdXof Then
                        found = True
                        Exit For
                    End If
                Next
                If Not found Then
                    _IdsConductors.Add(uvx.IdXof)
                End If
            Next
        End If
    End Sub

    'Llegeix l'història dels fitxers (a partir de la/les Id's d'xofer o vehicle i de la/les dates dels periode)
    'Si les dates usuari són correctes obté totes les dades. Sinó, les obté amb dates màximes i/o mínimes
    '
    'Parametres
    '   [in] _TipusDV: Tipus de Identificador (xofer o vehicle)
    '   [in] _IdsXofVeh: List amb els Id's de tots els xofers o vehicles
    '   [in] _DatesUsuaris: Indica si hem de fer cerca amb dates usuari o màximes i mínimes
    '   
    Private Function pLlegirFileCollection(ByVal _TipusDV As eTypeDV, ByVal _IdsXofVeh As List(Of Integer), ByVal _DatesUsuaris As Boolean) As FileCollection
        ' Returns the files for one kind (driver or vehicle) only. With _DatesUsuaris False it
        ' always reads the whole MINDATA to MAXDATA range.
        Dim ret As FileCollection
        If _DatesUsuaris Then       'Llegeixo amb dates usuaris. Si no tinc totes les dades amb dates usuaris les aquiriré amb dates mínimes i/o màximes
            ret = FileCollection.DoRead(myApp.User, FileCollection.FileCriteria.INFO_DATE, m_DataInicial, m_DataFinal, m_flota, _TipusDV, _IdsXofVeh)
            Dim obteDesde As Boolean = False           'Indica si tenim informació des de la data que informa l'usuari
            Dim obteFins As Boolean = False           'Indica si tenim informació fins a la data que informa l'usuari
            If Not ret Is Nothing Then            'Si tenim dades, comprovo si tenim informació des de la data que ha informat l'usuari
                For Each fichero As DTFile In ret
                    If (fichero.InfoFromDate < m_DataInicial) Then       'Si la data de l'inici de les dades del fitxer és petita (més antiga que la que ha definit l'usuari)
                        obteDesde = True
                        ' Stop as soon as both sides are known to be covered; one file can set
                        ' both flags.
                        If obteDesde AndAlso obteFins Then Exit For
                    End If
                    If (fichero.InfoToDate > m_DataFinal) Then           'Si la data del final de les dades del fitxer és més gran (més recent que la que ha definit l'usuari)
                        obteFins = True
                        If obteDesde AndAlso obteFins Then Exit For
                    End If
                Next
            End If

            ' Only when some file starts before the user's start date and some file ends after the
            ' user's end date is the first read taken as complete. Example: for 1 Mar to 31 Mar,
            ' files covering 5-20 Mar and 10 Mar-2 Apr set only obteFins, so the re-read runs from
            ' MINDATA to 31 Mar.
            If obteDesde AndAlso obteFins Then Return ret    'Ja he llegit totes les dades i per tant, no cal llegir-les de nou amb dates màximes i mínimes

            'Hem de llegir amb dates màximes i/o mínimes
            Dim d1 As Date, d2 As Date
            ' Only a side not yet covered is widened to MINDATA or MAXDATA. If the first read
            ' returned Nothing, both sides widen.
            If Not obteDesde Then d1 = MINDATA Else d1 = m_DataInicial
            If Not obteFins Then d2 = MAXDATA Else d2 = m_DataFinal
            ' This result replaces the first read rather than adding to it, so the first
            ' collection is dropped.
            Return FileCollection.DoRead(myApp.User, FileCollection.FileCriteria.INFO_DATE, d1, d2, m_flota, _TipusDV, _IdsXofVeh)
        Else        'Llegeixo amb dates màximes i mínimes
            Return FileCollection.DoRead(myApp.User, FileCollection.FileCriteria.INFO_DATE, MINDATA, MAXDATA, m_flota, _TipusDV, _IdsXofVeh)
        End If
    End Function

    'Afegeix el contingut d'una FileCollection a una altre. Si tenim dates usuaris, llegeix primer els fitxers dins l'interval fixat per l'usuari.
    'Si hi ha algun dia que no hem obtingut llegir, es fa una lectura amb cerca per FromDate i/o ToDate emplenant amb dates màximes i mínimes
    '  NOTA: Estem parlant de conductors o de vehicles, no de les dues coses al mateix temps
    '[in/out] _DS: FileCollection on hem d'afegir dades
    '[in] _IdsConductors: Id de conductors de les dades a llegir
    '[in] _IdsVehicles: Id de vehicles de les dades a llegir
    Private Sub pAfegirXofVehALlista(ByRef _ds As FileCollection, ByVal _IdsConductors As List(Of Integer), ByVal _IdsVehicles As List(Of Integer))
        Dim ds2 As FileCollection
        If _IdsConductors.Count > 0 Then
            ' Drivers and vehicles are read separately. If a user-date read yields Nothing, it is
            ' retried over the full date range.
            ds2 = pLlegirFileCollection(eTypeDV.CONDUCTOR, _IdsConductors, True)
            If Not ds2 Is Nothing Then
                _ds.AddRange(ds2)
            Else
                ds2 = pLlegirFileCollection(eTypeDV.CONDUCTOR, _IdsConductors, False)
                If Not ds2 Is Nothing Then _ds.AddRange(ds2)
            End If
        End If

        If _IdsVehicles.Count > 0 Then
            ds2 = pLlegirFileCollection(eTypeDV.VEHICLE, _IdsVehicles, True)
            If Not ds2 Is Nothing Then
                _ds.AddRange(ds2)
            Else
                ds2 = pLlegirFileCollection(eTypeDV.VEHICLE, _IdsVehicles, False)
                If Not ds2 Is Nothing Then _ds.AddRange(ds2)
            End If
        End If
    End Sub

    Private Sub ReloadData()
        Dim ds As FileCollection
        Dim vehiculos As Integer
        Dim conductores As Integer

        Dim idsConductors As New List(Of Integer)
        Dim idsVehicles As New List(Of Integer)

        pObtenirIdsXofVehUtilitzacio(idsConductors, idsVehicles)

        ds = New FileCollection
        pAfegirXofVehALlista(ds, idsConductors, idsVehicles)

        'S'han d'eliminar els elements repetits de la llista '(Pot passar segons les dades obtingudes)
        '(id_xof, (id_veh:dates1, id_veh:dates2, id_veh:dates3)) -> Tres registre en FileCollection
        ds.EliminarRepetits()
        'S'han d'eliminar els contiguts a la col·lecció fora del rang que ha indicat l'usuari (minim i màxim)
        ds.EliminarInnecesaris(m_DataInicial, m_DataFinal)

        ' With no rows, llista is not reloaded, so it still holds the files from the last
        ' non-empty search. Printing is disabled.
        If ds.Count > 0 Then
            Me.btnImprimir.Enabled = True
            llista.Carrega(ds)
        Else
            Me.btnImprimir.Enabled = False
        End If

        conductores = 0
        vehiculos = 0

        ' Files whose TypeDV is neither CONDUCTOR nor VEHICLE are counted in neither label.
        For i As Integer = 0 To ds.Count - 1 Step 1
            Dim fd As DTFile = CType(ds(i), DTFile)
            If fd.TypeDV = eTypeDV.CONDUCTOR Then
                conductores += 1
            End If
            If fd.TypeDV = eTypeDV.VEHICLE Then
                vehiculos += 1
            End If
        Next

        lblFicherosVeh.Text = My.Resources.resFicherosAdministracion.NumFicherosVehiculo & vehiculos.ToString()
        lblNFicherosCond.Text = My.Resources.resFicherosAdministracion.NumFicherosConductor & conductores.ToString()

        ' The count labels start hidden in the designer and are shown from the first search on.
        Me.layNFicherosCond.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Me.layNFicherosVeh.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always


        ' The grid is bound to ds, so exports and analysis see exactly these rows.
        Me.gridForm.DataSource = ds
    End Sub

#End Region

#Region "Exportacions"

    Private Sub btnExportSeleccionats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportSeleccionats.Click
        Exportar(eTipusExportacio.SELECCIONATS)
    End Sub

    Private Sub btnExportVehiculos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportVehiculos.Click
        Exportar(eTipusExportacio.VEHICLES)
    End Sub

    ''' <summary>
    ''' Export is all or nothing. The first matching row whose file is not stored aborts before
    ''' Export is called, so nothing is copied.
    ''' </summary>
    Private Sub Exportar(ByVal _tipus As eTipusExportacio)
        'Demanar ruta
        Dim dlg As New frmEscollirPathExportacio
        Dim dt As DTFile
        Dim destinationPath As String = ""
        Dim stores As New List(Of String)
        Dim pot_exportar As Boolean
        Dim resultatDlg As Windows.Forms.DialogResult = dlg.ShowDialog()
        If resultatDlg = Windows.Forms.DialogResult.OK Then destinationPath = dlg.DestinationPath
        dlg.Dispose()
        If resultatDlg = Windows.Forms.DialogResult.OK Then

            ' An OK with an empty path leaves before the wait cursor is set, so there is nothing
            ' to restore.
            If (String.IsNullOrEmpty(destinationPath)) Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            Dim listExport As New ArrayList


            'Recorrem els elements del grid i afegim per exportar els que pertoca

            For i As Integer = 0 To Me.GridView1.RowCount - 1 Step 1
                dt = CType(Me.GridView1.GetRow(i), DTFile)
                pot_exportar = False
                Select Case _tipus
                    Case eTipusExportacio.CONDUCTORS
                        pot_exportar = dt.TypeDV = eTypeDV.CONDUCTOR
                    Case eTipusExportacio.SELECCIONATS
                        ' i is the grid row index, and it is also the index the check mark
                        ' selection is asked about.
                        pot_exportar = selection.IsRowSelected(i)
                    Case eTipusExportacio.TOT
                        pot_exportar = True
                    Case eTipusExportacio.VEHICLES
                        pot_exportar = dt.TypeDV = eTypeDV.VEHICLE
                End Select

                If pot_exportar Then
                    If DigitalData.Dominio.File.IsStored(dt) Then
                        stores.Add(DigitalData.Dominio.File.GetPathFileName(dt))
                    Else
                        MessageBox.Show(My.Resources.MasterFitxerLocal.msgExportFileNotFound, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                End If
                ' Keeps the form painting while a long grid is walked.
                Application.DoEvents()
            Next

            Try
                DigitalData.Dominio.File.Export(destinationPath, stores.ToArray(), My.Settings.Option_ComprimirAlExportar)
                Me.Cursor = Cursors.Arrow
                MessageBox.Show(My.Resources.MasterFitxerLocal.msgExportOK, My.Resources.MasterFitxerLocal.msgOK, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                Me.Cursor = Cursors.Arrow
                MessageBox.Show(My.Resources.MasterFitxerLocal.msgExportError + " " + ex.Message, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub btnExportXofers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportXofers.Click
        Exportar(eTipusExportacio.CONDUCTORS)
    End Sub

    Private Sub btnExportAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportAll.Click
        Exportar(eTipusExportacio.TOT)
    End Sub

#End Region

#Region "Print"

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        'Ocultem l'úlima Columna (Activitats)
        'Busco la última columna
        Dim ultima As Integer = Me.GridView1.Columns.Count - 1
        ' The last column is taken off the view so it is not printed.
        Me.GridView1.Columns(ultima).VisibleIndex = -1

        'Hago el report
        Dim Estilo As New EstilReportsGrid()
        Dim _eventArgs As New RowCellStyleEventArgsForceDraw(Me.GridView1.FocusedRowHandle, Me.colFichero, True)
        Dim titolReport As String
        Dim subTitolReport As String = String.Empty
        Dim subtitol As String = My.Resources.resFicherosAdministracion.ConductoresYVehiculos
        ' The title dates are parsed from the editors' text; an empty end date leaves its place
        ' in the title empty.
        titolReport = System.String.Format(My.Resources.FormsLocal.masterFitxerTrans, subtitol, CDate(Me.iDataDesde.Text).ToShortDateString, If(String.IsNullOrEmpty(Me.iDataHasta.Text), String.Empty, CDate(Me.iDataHasta.Text).ToShortDateString))
        Estilo.EstandardFormat(titolReport, Me.PrintableComponentLink1)
        Me.PrintableComponentLink1.CreateDocument()
        DigitalReports.Util.PreviewReport(Me.PrintingSystem1)

        ' VisibleIndex 0 puts the column back in front, where MarcarElementsDelGrid places the
        ' check mark column.
        Me.GridView1.Columns(ultima).VisibleIndex = 0


    End Sub
#End Region

#Region "Botons Auxiliars"

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        Dim dlgAyuda As New frmAjuda(My.Resources.frmAyuda.TitolfrmFicherosAdministracion, My.Resources.frmAyuda.AyudafrmFicherosAdministracion)
        dlgAyuda.ShowDialog()
    End Sub

    Private Sub btnAnalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalizar.Click

        ' Each ticked row is analysed in turn. A row that fails a check shows an error and the
        ' loop moves on to the next row.
        For line As Integer = 0 To Me.GridView1.RowCount - 1 Step 1
            If (selection.IsRowSelected(line)) Then
                Dim pot_analizar As Boolean = True

                Dim ficheroActual As DigitalData.Reports.DTFile
                ficheroActual = CType(Me.GridView1.GetRow(line), DigitalData.Reports.DTFile)

                Dim daActual As ExisteixArxiu
                ' Files are looked up by FileName in llista, which is filled only by a non-empty
                ' search.
                daActual = llista.getDadesArxiu(ficheroActual.FileName)
                If (daActual Is Nothing) Then
                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgContentError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    pot_analizar = False
                'Controlo que la ruta a arxiu d'entrada existeixin
                ElseIf Not (daActual.FileExist) Then
                    'El fitxer d'entrada no existeix
                    MessageBox.Show(My.Resources.MasterFitxerLocal.msgContentError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    pot_analizar = False
                End If

                If (pot_analizar) Then

                    'Si no s'ha indicat l'acceleració temporal mínima, la demanem a l'usuari
                    While Not Config.CheckAcceleracionMS()
                        ' This repeats until Config.CheckAcceleracionMS passes, and the analysis
                        ' stops when Util.IsPasswordParOK returns False. The settings
                        ' dialog opens only when Util.IsPasswordParOK returns True.
                        MsgBox(My.Resources.Mensajes.Aviso_ParametroAcceleracionNoDefinido)
                        If (Util.IsPasswordParOK()) Then
                            Dim DlgParamGeneral As New frmParametrosGenerales
                            Using (DlgParamGeneral)
                                DlgParamGeneral.ShowDialog()
                            End Using
                        Else
                            Exit Sub

                        End If
                    End While

                    Dim equipoActual As DigitalTacho.FileTGD.Dictionary.eEquipmentType
                    ' The equipment type is taken from the file name alone, without the folder.
                    equipoActual = DigitalTacho.FileTGD.Tools.GetEquipmentTypeFromFile(System.IO.Path.GetFileName(daActual.PathFileName))

                    Dim objFichero As IFileReport = FactoryFileReport.getFileReport(daActual.PathFileName, _
                        equipoActual, My.Settings.UnificarDescansos, True, My.Settings.AcceleracionMS)

                    objFichero.RunReportAnalysis(My.Settings.BaremoSancionador, My.Settings.Color_Drive, My.Settings.Color_Pause, My.Settings.Color_Work, _
                         My.Settings.Color_Available, My.Settings.UnificarDescansos, My.Settings.IslaNoSuperior2300M2, My.Settings.OmplirDiesDeDescansManual, _
                        DigitalTacho.FileTGD.Country.GetCountry(My.Settings.CountryCodeCompany), Date.MaxValue)

                End If
            End If
        Next

    End Sub

    Private Sub iFlota_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged
        Try
            ' Changing the fleet refills the driver and vehicle lists. Only TRACTOR vehicles are
            ' offered, as on load.
            Xofer.FillComboName(Me.iConductor, Obrator.UI.Flota.SelectedItem(Me.iFlota), True)
            Vehiculo.FillCombo(Me.iVehiculo, Obrator.UI.Flota.SelectedItem(Me.iFlota), DigitalData.Dominio.Vehiculo.eVehicleType.TRACTOR, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

#End Region

    Private Sub GridView1_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GridView1.RowCellStyle
        Dim nameFitxer As String
        If e.Column.FieldName = "FileName" Then
            nameFitxer = CStr(e.CellValue)
            Dim filename As String = String.Empty
            ' Names that neither SpainFileDC nor SpainFileVU accepts are shown with an orange
            ' background. Other columns are left unstyled.
            If SpainFileDC.IsValidFormat(nameFitxer, filename) OrElse SpainFileVU.IsValidFormat(nameFitxer, filename) Then
                Return
            End If
            e.Appearance.BackColor = Color.Orange
        End If
    End Sub

End Class
