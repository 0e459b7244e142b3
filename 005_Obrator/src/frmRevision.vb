' Shows a vehicle's revisions in a grid with check marks and saves the checked ones through a
' wCtlRevisiones controller. The constructor that takes the data sets up the grid and its
' check-mark selection, then binds the vehicle, the revisions and a form data object. It also
' registers the date, km and observations inputs for validation, then checks every row. OK passes
' the checked rows to ValidateAndSave, while the date and km inputs are validated as each finishes
' validating.
Option Compare Text

Imports DigitalData.Dominio

Public Class frmRevision
    Private wctl As New wCtlRevisiones(App.GetInstance.User)
    Private selection As GridCheckMarksSelection

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

    End Sub
    Public Sub New(ByVal vehiculo As DigitalData.Dominio.Vehiculo, ByVal revisiones As List(Of Revision))
        Me.New()
        ' DefineScreen must run first because it creates the selection that SelectAll uses at the
        ' end.
        DefineScreen()

        VehiculoBindingSource.DataSource = vehiculo
        RevisionBindingSource.DataSource = revisiones

        ' The form data object wraps the same revision list, starting at today's date, zero km and
        ' empty observations.
        wctl.dataObject = New ctlRevisiones.InnerDataObject(revisiones, Today, 0, String.Empty)
        FormBindingSource.DataSource = wctl.dataObject

        wctl.SetValidationControls(iFecha, iKm, iObservaciones)
        selection.SelectAll()
    End Sub
    Private Sub DefineScreen()
        Dim listColumnEdit As Integer
        Estil.Form(Me, Estil.eWindowState.Sizable)
        Estil.Grid(gridRevisiones, True, False, False)
        selection = New GridCheckMarksSelection(gridViewRevisiones)
        selection.CheckMarkColumn.VisibleIndex = 0
        ' Picks the last column by index and makes it editable.
        listColumnEdit = gridViewRevisiones.Columns.Count - 1
        gridViewRevisiones.Columns(listColumnEdit).OptionsColumn.AllowEdit = True
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        wctl.ValidateAndSave(selection.SelectedItems)
    End Sub

    Private Sub gridViewRevisiones_CustomUnboundColumnData(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles gridViewRevisiones.CustomUnboundColumnData
        Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        If e.IsGetData Then
            Dim tipo As DigitalData.Dominio.TipoRevision
            Select Case e.Column.FieldName
                ' The revision column is unbound, so its text comes from the Nombre of the row's
                ' TipoRevision object.
                Case colRevision.FieldName
                    tipo = CType(view.GetRowCellValue(e.RowHandle, "TipoRevision"), TipoRevision)
                    e.Value = tipo.Nombre
            End Select
        End If
    End Sub

    Private Sub iFecha_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles iFecha.Validated
        wctl.ValidateFecha()
    End Sub

    Private Sub iKm_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles iKm.Validated
        wctl.ValidateKm()
    End Sub
End Class
