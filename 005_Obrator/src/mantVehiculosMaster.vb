' Shows every vehicle in a check-mark grid and lets the user assign a fleet to the checked
' vehicles, merge exactly two of them, open one in its detail form, or print the list. ReloadData
' is the single path that refills the fleet lookup and the binding source, and every action that
' changes data calls it afterwards. gridCheckMarks is created only in the Load handler, and only
' when the database is connected, so every handler that uses it either tests it for Nothing or
' swallows exceptions. The pending notices are read once, at construction, and drive both the cell
' colouring and the status text. Option Compare Text makes the string "=" comparisons below
' case-insensitive.
Option Compare Text

#Region "Imports"

Imports DigitalData.Dominio
Imports DigitalData.Dictionary.DataVEH
Imports Obrator.UI.General
Imports DevExpress.XtraEditors
Imports DigitalData.Base.Support
Imports DigitalData.Repository

#End Region

Public Class mantVehiculosMaster

#Region "Constructores"

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        DefineScreen()
        iStatus.Text = String.Empty
        m_enviosPendientes = DigitalData.Dominio.Aviso.LoadByPendingToSend().FilterByUseFlotaContact()

    End Sub
#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Holds the vehicle last opened by ViewDetail, which then passes it to RefocusGrid after the
    ''' reload.
    ''' </summary>
    Private veh As DigitalData.Dominio.Vehiculo

#End Region

#Region "Grid"


    ''' <summary>
    ''' Stays Nothing when the form loads without a database connection.
    ''' </summary>
    Private gridCheckMarks As GridCheckMarksSelection
#End Region

#Region " Eventos "

    Private Sub mantVehiculosMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Empties the shared vehicle cache each time this form closes.
        DigitalData.Dominio.Vehiculo.Cache.Clear()

    End Sub

#End Region

#Region "Metodos"

    Private Sub MantVehiclesExplorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DefineScreen()
        ' Returning here skips creating gridCheckMarks, so the selection-based buttons fall back
        ' to their warnings.
        If Not App.GetInstance.IsDBConnected Then Return
        ReloadData()
        ' The key-press handler treats visible index 0 as the check column, so this placement must
        ' stay in step with it.
        gridCheckMarks = New GridCheckMarksSelection(gridView)
        gridCheckMarks.CheckMarkColumn.VisibleIndex = 0

        'Nos encargamos de ocultar y bloquear opciones a la última columna, que contiene el botón DETALLE, para los checks
        gridView.Columns.Item((gridView.Columns.Count - 1)).OptionsColumn.AllowEdit = True
        ' Fixed width and no sizing or moving keep the detail button in the last position.
        gridView.Columns.Item((gridView.Columns.Count - 1)).OptionsColumn.FixedWidth = True
        gridView.Columns.Item((gridView.Columns.Count - 1)).OptionsColumn.AllowSize = False
        gridView.Columns.Item((gridView.Columns.Count - 1)).OptionsColumn.AllowMove = False

    End Sub

    Private Sub btnEstablecerFlota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEstablecerFlota.Click
        ' Needs at least one checked vehicle; this test also covers a form loaded without a
        ' database, where gridCheckMarks is Nothing.
        If gridCheckMarks Is Nothing OrElse gridCheckMarks.SelectedCount <= 0 Then
            Toolbox.MessageBoxes.ShowBusinessException(New ApplicationException(My.Resources.resmantVehiculos.Error_VehiculoNoSeleccionado))
            Return
        End If


        Dim seleccionFlota As New mantConductoresSeleccionFlota

        seleccionFlota.ShowDialog()

        ' Closing the dialog without choosing a fleet leaves IdSelectedFlota empty, and nothing is
        ' changed.
        If Not (seleccionFlota.IdSelectedFlota.HasValue) Then Return

        Try
            Dim selectedVehiculo As DigitalData.Dominio.Vehiculo

            ' Each checked vehicle is updated by Id, one call at a time; at the first exception
            ' the loop stops, the message is shown and the grid is not reloaded.
            For Each selectedVehiculo In gridCheckMarks.SelectedItems
                DigitalData.Dominio.Vehiculo.UpdateFlota(selectedVehiculo.Id, seleccionFlota.IdSelectedFlota.Value)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        ReloadData()
        gridView.RefreshData()
        grid.Select()
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The grid is reloaded once the dialog closes, whatever the user did in it.
        Dim detalle As New mantVehiculosDetalle
        detalle.ShowDialog()
        ReloadData()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim reportsGrid As New EstilReportsGrid
        ' Sets "Vehículos" as the title on printableComponentLink, builds the pages with
        ' CreateDocument, then previews them through localPrintingSystem.
        reportsGrid.EstandardFormat("Vehículos", Me.printableComponentLink)
        Me.printableComponentLink.CreateDocument()
        DigitalReports.Util.PreviewReport(localPrintingSystem, True)
    End Sub

    Private Sub DefineScreen()

        Estil.Form(Me, Estil.eWindowState.FullScreen)
        Estil.Look(Me.mDefaultLookAndFeel)
        Estil.GridObsolete(grid, gridView)

        'ES EDITABLE
        gridView.OptionsBehavior.Editable = True
        'ELIMINAR LAS RAYAS VERTICALES 
        gridView.OptionsView.ShowVertLines = False

    End Sub

    Private Sub ReloadData()
        'Arreglo temporal para fix del problema que se nos presenta al darle al botón Nuevo 
        Try
            ' The fleet lookup is filled only on the first reload; an error here is ignored so
            ' that the vehicles still load.
            If flotasRepositorio.DataSource Is Nothing Then
                UI.Flota.Fill(flotasRepositorio, False, True, True)
            End If
        Catch ex As Exception
        End Try
        Dim vsource = New VehiculoRepository(App.GetInstance.User, False)
        ' The checkbox state is passed as the second argument to RetrieveAll, which is why
        ' toggling chkCompanyLockWarning reloads the list.
        Me.bindingSourceVehiculo.DataSource = vsource.RetrieveAll(False, chkCompanyLockWarning.Checked)
    End Sub

    'Hacer dobleclick sobre la fila seleccionará
    Private Sub gridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridView.DoubleClick
        Try
            ' Flips the check state of the focused row; if gridCheckMarks is Nothing, the
            ' exception is swallowed and nothing changes.
            Dim row As Integer = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle

            Dim newSelectionState As Boolean = Not gridCheckMarks.IsRowSelected(row)
            gridCheckMarks.SelectRow(row, newSelectionState)

        Catch ex As Exception

        End Try

    End Sub

    'Pulsar espacio sobre la columna del check seleccionará
    Private Sub gridView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles gridView.KeyPress

        ' The focused column is read before the key test, so a view with no focused column throws
        ' here, outside the Try.
        Dim columnInFocus As Integer = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedColumn.VisibleIndex

        'Si se aprieta una tecla diferente al espacio, salimos
        If Not CStr(e.KeyChar) = " " Then Exit Sub

        'Si estamos en la columna del CHECK, no hacemos nada.
        If columnInFocus = 0 Then Exit Sub

        ' For example, space pressed on row 5 in the second visible column toggles the check mark
        ' of row 5.
        Try

            Dim row As Integer = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).FocusedRowHandle

            Dim newSelectionState As Boolean = Not gridCheckMarks.IsRowSelected(row)
            gridCheckMarks.SelectRow(row, newSelectionState)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnUnify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnify.Click

        ' Merging needs exactly two checked vehicles; one, three or none shows the warning
        ' instead.
        If gridCheckMarks Is Nothing OrElse gridCheckMarks.SelectedCount <> 2 Then

            MessageBox.Show(My.Resources.resmantVehiculos.WarningUnify, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else

            ' The first selected item is the one kept and the second is the one removed, so
            ' selection order decides the outcome.
            Dim keepVehicle As DigitalData.Dominio.Vehiculo = CType(gridCheckMarks.SelectedItems(0), DigitalData.Dominio.Vehiculo)
            Dim removeVehicle As DigitalData.Dominio.Vehiculo = CType(gridCheckMarks.SelectedItems(1), DigitalData.Dominio.Vehiculo)

            If MessageBox.Show(String.Format(My.Resources.resmantVehiculos.QuestionUnify, removeVehicle.Matricula, keepVehicle.Matricula), _
            Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                App.GetInstance.User.WorksDB.TransBegin()
                ' commited starts False, so if Unify throws, the Finally block still ends the
                ' transaction with False, and the exception then propagates past the message
                ' boxes.
                Dim commited As Boolean = False
                Try
                    commited = DigitalData.Dictionary.DataVEH.Unify(My.Settings.path_VEH, App.GetInstance.User, keepVehicle, removeVehicle)
                Finally
                    App.GetInstance.User.WorksDB.TransEnd(commited)
                End Try

                If commited Then
                    MessageBox.Show(My.Resources.resmantVehiculos.InfoUnify, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The selection is cleared before reloading, because the removed vehicle will
                    ' no longer be in the list.
                    gridCheckMarks.ClearSelection()
                    ReloadData()
                Else
                    MessageBox.Show(My.Resources.resmantVehiculos.ErrorUnify, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Return
            End If

        End If

    End Sub

    'Visualización del detalle de la ficha 
    Private Sub ViewDetail()

        ' The handle is saved before the reload and restored afterwards, and RefocusGrid then
        ' moves the focus to the same vehicle if its row has shifted.
        Dim currentFocusedRowHandle As Integer = gridView.FocusedRowHandle
        Try
            ' With no focused row, GetFocusedRow yields Nothing and the method returns; a row of
            ' another type makes DirectCast throw, and the message is shown.
            veh = DirectCast(gridView.GetFocusedRow, DigitalData.Dominio.Vehiculo)

            If veh Is Nothing Then Return

            'Invocámos a la ficha
            Dim detalle As New mantVehiculosDetalle(veh)
            detalle.ShowDialog()

            'Actualizamos los datos
            ReloadData()
            'Reposicionamos el cursor sobre el elemento editado
            gridView.FocusedRowHandle = currentFocusedRowHandle
            RefocusGrid(veh)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub RefocusGrid(ByVal veh As DigitalData.Dominio.Vehiculo)

        Dim row As Integer
        ' Linear scan over the view's rows using Equals1; if nothing matches, the handle restored
        ' by ViewDetail stays in place.
        For row = 0 To gridView.RowCount - 1
            If DirectCast(gridView.GetRow(row), DigitalData.Dominio.Vehiculo).Equals1(veh) Then
                gridView.FocusedRowHandle = row
                Return
            End If
        Next
    End Sub

    Private Sub grid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grid.DoubleClick

        Me.ViewDetail()

    End Sub

    Private Sub grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grid.KeyDown

        ' Enter on the grid opens the same detail form as a double click.
        If e.KeyCode = Keys.Enter Then _
        Me.ViewDetail()

    End Sub

    'Cambiar el valor del checkBox
    Private Sub ckVerSoloPropios_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ReloadData()
    End Sub

    Private Sub btnActivarEnvios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The button in the last column opens the detail of the focused row.
    ''' </summary>
    Private Sub RepositoryItemButtonEdit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepositoryItemButtonEdit1.Click

        ViewDetail()

    End Sub
    ''' <summary>
    ''' Filled once in the constructor from the pending notices filtered by FilterByUseFlotaContact,
    ''' and never refreshed by ReloadData.
    ''' </summary>
    Dim m_enviosPendientes As DigitalData.Dominio.Aviso.Collection

    Private Sub gridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gridView.CellValueChanged

        ' Lowering the field name matches the check column whatever its casing; every toggle
        ' recomputes the status and the fleet button.
        If e.Column.FieldName.ToLower() = "checkmarkselection" Then
            pControlVehiculos()
        End If
    End Sub

    Private Sub gridView_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gridView.CustomDrawCell
        If e.Column.FieldName.ToLower() = "checkmarkselection" Then

            ' Each check cell scans every pending notice, so drawing costs rows times notices; any
            ' notice whose Motivo.Details.IsFromThis matches the vehicle tints the cell.
            Dim rowVehiculo As DigitalData.Dominio.Vehiculo = DirectCast(gridView.GetRow(e.RowHandle), DigitalData.Dominio.Vehiculo)

            For Each avisoPendiente As DigitalData.Dominio.Aviso In m_enviosPendientes.Items
                If avisoPendiente.Motivo.Details.IsFromThis(rowVehiculo) Then
                    e.Appearance.BackColor = Color.LavenderBlush
                End If
            Next
        End If

    End Sub

    Private Sub pControlVehiculos()
        ' Resets to enabled and clears the status first, then any checked vehicle with a pending
        ' notice disables the button; with nothing checked, the button stays enabled.
        btnEstablecerFlota.Enabled = True
        iStatus.Text = String.Empty
        For Each item As Object In gridCheckMarks.SelectedItems
            Dim itemVehiculo As DigitalData.Dominio.Vehiculo = CType(item, DigitalData.Dominio.Vehiculo)

            For Each avisoPendiente As DigitalData.Dominio.Aviso In m_enviosPendientes.Items
                If avisoPendiente.Motivo.Details.IsFromThis(itemVehiculo) Then
                    iStatus.Text = My.Resources.resMantenimientos.AvisosPendientesEnvioSinCiertasModificaciones
                    iStatus.ForeColor = Color.Firebrick
                    btnEstablecerFlota.Enabled = False
                End If
            Next

        Next

    End Sub

    Private Sub gridView_RowCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles gridView.RowCellStyle

        Try

            ' A missing or non-Boolean value makes DirectCast throw; the Catch then leaves the
            ' cell with the grid's own appearance.
            Dim kmControl As Boolean = DirectCast(gridView.GetRowCellValue(e.RowHandle, "HasCompanyLockData"), Boolean)
            e.Appearance.BackColor = Color.White
            e.Appearance.ForeColor = Color.Black
            ' Every cell is reset to black on white first, so only the last-lock company column
            ' turns yellow, and only when the row has no lock data.
            If e.Column.FieldName = "VisualCompanyNameLastLock" AndAlso Not kmControl Then
                e.Appearance.BackColor = Color.LightYellow
                e.Appearance.ForeColor = Color.Black
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub chkCompanyLockWarning_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCompanyLockWarning.CheckedChanged
        ' Reloads because the checkbox value is passed into RetrieveAll.
        ReloadData()
    End Sub
#End Region

End Class
