' Shows the revision history of one vehicle over a date range and opens any listed revision for
' editing. Pressing Aceptar loads the list from ctl, using the two date editors and the vehicle
' combo. Two unbound grid columns show text taken from each row's Vehiculo and TipoRevision
' objects. A double-click, the Enter key or the row button all go through EditRevision. That
' method shows a modal detail dialog, then reloads the list and refocuses the row. Print previews
' a report over the grid's current data source.
Option Compare Text

Imports DigitalReports

Public Class frmHistoricoRevisionesMaster
    Private ctl As New ctlRevisiones(App.GetInstance().User)

    ''' <summary>
    ''' Fills the unbound columns from the row's domain objects: the vehicle's Matricula and the
    ''' revision type's Nombre. Any exception, such as a missing object, is swallowed and the cell
    ''' gets no value.
    ''' </summary>
    Private Sub gridViewRevisiones_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles gridViewRevisiones.CustomUnboundColumnData
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        Try
            If e.IsGetData Then
                Select Case e.Column.FieldName
                    Case colVehiculo.FieldName
                        Dim vehiculoFila As DigitalData.Dominio.Vehiculo = CType(view.GetRowCellValue(e.RowHandle, "Vehiculo"), DigitalData.Dominio.Vehiculo)
                        e.Value = vehiculoFila.Matricula
                    Case colTipoRevision.FieldName
                        Dim tipoRevisionFila As DigitalData.Dominio.TipoRevision = CType(view.GetRowCellValue(e.RowHandle, "TipoRevision"), DigitalData.Dominio.TipoRevision)
                        e.Value = tipoRevisionFila.Nombre
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()
        InitializeComponent()
        DefineScreen()
    End Sub

    Private Sub LoadData()
        ' In VB, an empty editor converts to Date.MinValue for the dates or to 0 for the vehicle,
        ' and that value is still passed to ctl.
        bindingSourceRevisiones.DataSource = ctl.GetHistoricoRevisiones(CType(iFechaInicial.EditValue, Date), CType(iFechaFinal.EditValue, Date), CType(iVehiculo.EditValue, Integer))
    End Sub

    Private Sub DefineScreen()
        Estil.Form(Me, Estil.eWindowState.FullScreen)
        Estil.Grid(gridRevisiones, True, False, True)
        Estil.Look(DefaultLookAndFeel1)
        Estil.DateEdit(iFechaInicial)
        ' The start date defaults to three months before today.
        iFechaInicial.EditValue = Today.AddMonths(-3)
        Estil.DateEdit(iFechaFinal)
        Estil.Combo(iVehiculo)
        Vehiculo.FillCombo(iVehiculo)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim rep As New repHistoricoRevisiones
        rep.DataSource = gridRevisiones.DataSource
        DigitalReports.Util.PreviewReport(rep)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        LoadData()
    End Sub

    Private Sub gridRevisiones_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridRevisiones.DoubleClick
        EditRevision()
    End Sub

    Private Sub EditRevision()
        ' The handle is saved so focus can return to the same grid position after the reload.
        Dim rowIndex As Integer = gridViewRevisiones.FocusedRowHandle
        Dim revisionSel As DigitalData.Dominio.Revision = CType(gridViewRevisiones.GetRow(rowIndex), DigitalData.Dominio.Revision)
        ' No focused data row gives Nothing here, so no dialog opens.
        If revisionSel Is Nothing Then
            Return
        End If
        Using frm As New frmHistoricoRevisionesDetalle(revisionSel)
            frm.ShowDialog()
        End Using
        'Refrescamos la rejilla
        LoadData()
        ' Focus is restored by position, not by revision.
        gridViewRevisiones.FocusedRowHandle = rowIndex
    End Sub

    Private Sub gridRevisiones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridRevisiones.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            EditRevision()
        End If
    End Sub

    Private Sub RepositoryItemButtonEdit1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemButtonEdit1.Click
        EditRevision()
    End Sub
End Class
