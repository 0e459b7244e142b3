' Shows a grid of upcoming vehicle revisions, filtered by revision type, vehicle model, fleet and
' the iProximasRevisiones check box. Load fills the filter combos, updates the last kilometres
' and, in automatic mode, selects every type and model before running the first query. After Load,
' each filter change calls RefreshData, which re-queries and rebinds RevisionBindingSource. The
' grid, the print button and the revision dialog all read that binding source. Option Compare Text
' makes string comparisons case-insensitive, including the column-name Select Case checks below.
Option Compare Text

Public Class frmProximasRevisiones
    Private wctlRevisiones As New wCtlRevisiones(App.GetInstance.User)
    Private wctlTipos As New wCtlTiposRevision(App.GetInstance.User)
    Private wctlModelos As New wCtlModeloVehiculo(App.GetInstance.User)
    ''' <summary>
    ''' Stays False during construction and Load. Filling or selecting values in the combos raises
    ''' EditValueChanged, and this flag stops each of those events from running its own query.
    ''' </summary>
    Private m_canRefreshGridData As Boolean
    ''' <summary>
    ''' Set only by the Boolean constructor. It is read once, in Load.
    ''' </summary>
    Private m_automaticMode As Boolean


    Private Sub frmProximasRevisiones_Load(ByVal sender As Object, _
                ByVal e As System.EventArgs) _
                Handles MyBase.Load
        ' The parameterless constructor already sets this to False. The reset keeps the handlers
        ' quiet while the combos are filled below.
        m_canRefreshGridData = False

        DefineScreen()
        wctlTipos.FillCheckedCombo(iTipoRevision)
        wctlModelos.FillCheckedCombo(iModeloVehiculo)
        UI.Flota.Fill(iFlota, True, True, True)
        'Actualizar los Kms recorridos
        wctlRevisiones.UpdateLastKm()

        ' The flag is still False here, so selecting everything triggers no handler queries. The
        ' single RefreshData call that follows covers it.
        If m_automaticMode Then
            ViewAllPending()
        End If

        RefreshData()

        ' From this point on, every filter change reloads the grid.
        m_canRefreshGridData = True

    End Sub
    Private Sub DefineScreen()
        Estil.Form(Me, Estil.eWindowState.FullScreen)
        Estil.Grid(Me.gridRevisiones, True, True, True)

        Estil.CheckedCombo(Me.iTipoRevision)
        Estil.CheckedCombo(Me.iModeloVehiculo)

    End Sub

    ''' <summary>
    ''' DefineScreen runs here and runs again in Load.
    ''' </summary>
    Public Sub New()
        m_canRefreshGridData = False
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Añada cualquier inicialización después de la llamada a InitializeComponent().
        DefineScreen()
    End Sub

    Public Sub New(ByVal automaticMode As Boolean)
        ' Chains to the designer setup first. m_automaticMode is assigned before Load can run, so
        ' Load sees the value.
        Me.New()
        m_automaticMode = automaticMode
    End Sub
    Private Sub iTipoRevision_EditValueChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles iTipoRevision.EditValueChanged
        If m_canRefreshGridData Then RefreshData()
    End Sub

    Private Sub iModeloVehiculo_EditValueChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles iModeloVehiculo.EditValueChanged
        If m_canRefreshGridData Then RefreshData()

    End Sub

    Private Sub iProximasRevisiones_EditValueChanged(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) _
                Handles iProximasRevisiones.EditValueChanged
        If m_canRefreshGridData Then RefreshData()
    End Sub
    Private Sub RefreshData()
        Dim tipos As List(Of DigitalData.Dominio.TipoRevision) = _
                    wctlTipos.GetTipoRevisionFromCheckedCombo(iTipoRevision)
        Dim modelos As List(Of DigitalData.Dominio.ModeloVehiculo) = _
                    wctlModelos.GetModeloFromCheckedCombo(iModeloVehiculo)
        Dim Proximas As Boolean = Me.iProximasRevisiones.Checked
        Dim data As List(Of DigitalData.Dominio.Revision) = _
          wctlRevisiones.GetProximasRevisiones(tipos, modelos, UI.Flota.SelectedItem(iFlota), Proximas)
        ' The print button is disabled when the query returns Nothing or an empty list, so the
        ' report is never built without rows.
        If (data Is Nothing) OrElse (data.Count = 0) Then
            Me.btnPrint.Enabled = False
        Else
            Me.btnPrint.Enabled = True
        End If

        ' This list feeds both the grid and the report in btnPrint_Click.
        RevisionBindingSource.DataSource = data
    End Sub


    Private Sub gridViewRevisiones_CustomUnboundColumnData(ByVal sender As System.Object, _
                ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) _
                Handles gridViewRevisiones.CustomUnboundColumnData

        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = _
            CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

        ' The unbound columns are only read, never written back. Their values come from the row's
        ' Vehiculo or TipoRevision object. colFechaActual shows today's date on every row.
        If e.IsGetData Then
            Select Case e.Column.FieldName
                Case colVehiculo.FieldName
                    Dim rev As DigitalData.Dominio.Vehiculo = _
                        view.GetRowCellValue(e.RowHandle, "Vehiculo")
                    e.Value = rev.Matricula

                Case colModelo.FieldName
                    Dim rev As DigitalData.Dominio.Vehiculo = _
                        view.GetRowCellValue(e.RowHandle, "Vehiculo")
                    e.Value = rev.ModeloVehiculo.ToString

                Case colTipoRevision.FieldName
                    Dim rev As DigitalData.Dominio.TipoRevision = _
                        view.GetRowCellValue(e.RowHandle, "TipoRevision")
                    e.Value = rev.Nombre
                Case colFechaActual.FieldName
                    e.Value = Today
                Case colKmActual.FieldName
                    Dim rev As DigitalData.Dominio.Vehiculo = _
                        view.GetRowCellValue(e.RowHandle, "Vehiculo")
                    e.Value = rev.LastKm
            End Select
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        'Imprimir listado de próximas revisiones
        Dim rep As New repProximasRevisiones
        ' The report receives the list from the last RefreshData call, not whatever sorting or
        ' filtering the user applied in the grid view.
        rep.DataSource = RevisionBindingSource.DataSource
        DigitalReports.Util.PreviewReport(rep)

    End Sub

    Private Sub btnManTipoRevision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManTipoRevision.Click
        Util.carregaOpcio(My.Forms.mantTiposRevision)
        ' The combo is refilled after the maintenance form closes, so types added or changed there
        ' appear in it.
        wctlTipos.FillCheckedCombo(Me.iTipoRevision)
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        ' Same pattern as the type maintenance button, applied to vehicle models.
        Util.carregaOpcio(My.Forms.mantModelosVehiculo)
        wctlModelos.FillCheckedCombo(Me.iModeloVehiculo)

    End Sub

    Private Sub gridViewRevisiones_CustomDrawCell(ByVal sender As System.Object, _
                ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) _
                Handles gridViewRevisiones.CustomDrawCell

        ' A date of Date.MinValue or a km value of 0 marks a threshold the revision does not use.
        ' For example, a revision tracked only by kilometres has FechaProximaRevision =
        ' Date.MinValue, so setting Handled skips the default drawing and the cell stays blank.
        ' The warning columns are still drawn, but with the text painted in the GhostWhite
        ' background colour, which hides it.
        Select Case e.Column.Name
            Case colFechaProximaRevision.Name
                If CDate(e.CellValue) = Date.MinValue Then
                    e.Handled = True
                End If
            Case colFechaPreaviso.Name
                e.Appearance.BackColor = Color.GhostWhite
                If CDate(e.CellValue) = Date.MinValue Then
                    e.Appearance.ForeColor = e.Appearance.BackColor
                End If

            Case colKmsProximaRevision.Name
                If CInt(e.CellValue) = 0 Then
                    e.Handled = True
                End If
            Case colKmsPreaviso.Name
                e.Appearance.BackColor = Color.GhostWhite
                If CInt(e.CellValue) = 0 Then
                    e.Appearance.ForeColor = e.Appearance.BackColor
                End If
        End Select
    End Sub

    Private Sub RepositoryItemButtonEdit1_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEdit1.ButtonClick
        ' vehiculo starts as Nothing and the list starts empty. Both go to
        ' GetVehiculoAndListOfTipoRevision together with the grid view and binding source, and
        ' then to frmRevision.
        Dim vehiculo As DigitalData.Dominio.Vehiculo = Nothing
        Dim revisionsSeleccionades As New List(Of DigitalData.Dominio.Revision)
        wctlRevisiones.GetVehiculoAndListOfTipoRevision(gridViewRevisiones, _
            RevisionBindingSource, vehiculo, revisionsSeleccionades)

        ' The dialog is disposed when it closes, and the grid is not refreshed afterwards.
        Using f As New frmRevision(vehiculo, revisionsSeleccionades)
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Only the type and model combos change here; the fleet and the check box keep their values.
    ''' When this runs from btnSelectAll, the flag is True, so each combo change can run its own
    ''' RefreshData.
    ''' </summary>
    Private Sub ViewAllPending()
        Estil.CheckedComboSelectAll(Me.iTipoRevision)
        Estil.CheckedComboSelectAll(Me.iModeloVehiculo)
    End Sub
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        ViewAllPending()
    End Sub

    ''' <summary>
    ''' The fleet filter follows the same guard as the other filters.
    ''' </summary>
    Private Sub iFlota_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iFlota.EditValueChanged
        If m_canRefreshGridData Then
            RefreshData()
        End If
    End Sub
End Class
