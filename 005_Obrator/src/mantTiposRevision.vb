' A maintenance screen for revision types: the user picks a type from a combo, edits its fields,
' marks which vehicle models and vehicles it covers, then saves or deletes it. All data goes
' through wctl, whose DataObject is the revision type being edited. The binding sources point at
' that object, its Modelos items and its Vehiculos list, so the grids edit it in place.
' Binding-source changes set the controller's changed flag and enable Save. SetBindingSources
' resets both, so it must run after every new DataObject is assigned.
Option Compare Text
Option Explicit On
Option Strict On


Imports DevExpress.XtraGrid.Views.Base
Imports DigitalData.Dominio

Public Class mantTiposRevision

    ''' <summary>
    ''' The controller is built for the current user and holds the edited object, the validation
    ''' controls and the load, save and delete calls used by the handlers below.
    ''' </summary>
    Private wctl As New wCtlTiposRevision(App.GetInstance.User)

    ''' <summary>
    ''' Runs on every close path, Cancel included, whether or not anything was saved.
    ''' </summary>
    Private Sub mantTiposRevision_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Limpiar la cache de tipos de revision
        TipoRevision.Cache.Clear()
    End Sub


    ''' <summary>
    ''' Editing stays disabled until a type is picked from the combo or Add is used. DefineScreen
    ''' also runs in the constructor, so styling is applied twice.
    ''' </summary>
    Private Sub mantTiposRevision_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DefineScreen()
        RefreshTiposRevision()
        wctl.FillComboTipoTiempoRevision(iTiposPeriodo)
        EnableForm(False)
        SetTextVehiclesFromBrand()
    End Sub

    ''' <summary>
    ''' Estil switches every form control. When enabling, the distance and time inputs are then
    ''' re-synced to their checkboxes, because the blanket enable would turn them on regardless. The
    ''' combo is re-enabled last so a type can still be chosen while the form is locked.
    ''' </summary>
    Private Sub EnableForm(ByVal enable As Boolean)
        Estil.EnableFormControls(Me, enable)
        btnSave.Enabled = enable
        If enable Then
            LayoutBtnDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            EnableFieldsTiempo()
            EnableFieldsDistancia()
        Else
            LayoutBtnDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
        cboTiposRevision.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the text to the resource string, then appends the focused model, giving
    ''' "&lt;resource&gt; (&lt;model&gt;)". Negative row handles mean no data row. A failed cast or
    ''' ToString is swallowed and leaves the plain text.
    ''' </summary>
    Private Sub SetTextVehiclesFromBrand()
        ckVerSoloVehiculosMarcaSeleccionada.Text = My.Resources.resRevisiones.TextViewOnlySelectedBrand
        If gvModelos.FocusedRowHandle > -1 Then
            Dim modelo As ModeloVehiculo
            Try
                modelo = CType(gvModelos.GetFocusedRow(), ModeloVehiculo)
                ckVerSoloVehiculosMarcaSeleccionada.Text &= " (" & modelo.ToString & ")"
            Catch ex As Exception

            End Try
        End If
    End Sub


    Private Sub DefineScreen()
        Estil.Form(Me, Estil.eWindowState.Sizable)
        Estil.Look(defaultLookAndFeel)
        ' Inicializar grids en modo de lectura
        Estil.Grid(gridModelos, True, False, False)
        Estil.Grid(gridVehiculos, True, False, False)
    End Sub

    ''' <summary>
    ''' Assigning an empty TipoRevision here means DataObject is not Nothing before the user chooses
    ''' or adds a type.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        DefineScreen()
        ' Crear nuevo objeto
        wctl.DataObject = New TipoRevision
        ' ponemos aqui los controles ya que no salta en init..
        wctl.SetValidationControls(TextEdit1, MemoEdit1, ckDistancia, ckTiempo, iDistancia, iNumPeriodos, iTiposPeriodo, iKmPreaviso, iDiasPreaviso)
    End Sub

    ''' <summary>
    ''' Setting DataSource raises CurrentItemChanged, which DetectChangeOfData counts as an edit. So
    ''' the flag and Save are cleared afterwards. In btnAdd_Click, EnableForm runs after this and
    ''' re-enables Save; here, in the combo handler, it runs before.
    ''' </summary>
    Private Sub SetBindingSources()
        bindingSourceTipoRevision.DataSource = wctl.DataObject
        bindingSourceModelos.DataSource = wctl.DataObject.Modelos.Items
        bindingSourceVehiculos.DataSource = wctl.DataObject.Vehiculos
        wctl.HasDataObjectChanged = False
        btnSave.Enabled = False
    End Sub

    Private Sub cboTiposRevision_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTiposRevision.SelectedIndexChanged
        ' Clearing the selection, as btnAdd_Click does with SelectedIndex = -1, yields Nothing and
        ' is ignored, so a freshly added object is not replaced.
        If CType(cboTiposRevision.EditValue, Object) IsNot Nothing Then
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            wctl.DataObject = wctl.RetrieveTipoById(CType(cboTiposRevision.EditValue, Integer))
            ' Refresh data
            EnableForm(True)
            SetBindingSources()
            Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Any change in the edited object, its models or its vehicles marks the data dirty. Cancel
    ''' uses that flag to decide whether to ask before closing.
    ''' </summary>
    Private Sub DetectChangeOfData(ByVal sender As Object, ByVal e As System.EventArgs) Handles bindingSourceTipoRevision.CurrentItemChanged, bindingSourceVehiculos.CurrentItemChanged, bindingSourceModelos.CurrentItemChanged
        wctl.HasDataObjectChanged = True
        btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Only enables Save; the dirty flag is left to DetectChangeOfData.
    ''' </summary>
    Private Sub gvVehiculos_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvVehiculos.CellValueChanged
        btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the unbound brand column with the vehicle's model text. A vehicle without a model, or
    ''' any failure, shows an empty string. FilterVehiculos filters on this column.
    ''' </summary>
    Private Sub gvVehiculos_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles gvVehiculos.CustomUnboundColumnData
        If e.IsGetData Then
            ' campo unbound
            If e.Column.Equals(Me.colNombreMarca) Then
                Dim vehiculo As DigitalData.Dominio.Vehiculo = CType(gvVehiculos.GetRow(e.RowHandle), DigitalData.Dominio.Vehiculo)
                Try
                    e.Value = vehiculo.ModeloVehiculo.ToString()
                Catch ex As Exception
                    e.Value = String.Empty
                End Try
            End If
        End If
    End Sub

    Private Sub ckSoloRevisionesActivas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSoloRevisionesActivas.CheckedChanged
        If ckSoloRevisionesActivas.Checked Then
            ' Shows only the models whose selection field is true; unchecking removes the filter.
            gvModelos.ActiveFilterString = "[" & colIsSelected.FieldName & "] = true"
        Else
            gvModelos.ActiveFilterString = ""
        End If
    End Sub

    ''' <summary>
    ''' CellValueChanging carries the new value before it is committed, so enable is the state being
    ''' set. The model is taken from the focused row. Whatever the answer, the model's own checkbox
    ''' change stands and Save is enabled; Yes also copies the state to that model's vehicles.
    ''' </summary>
    Private Sub gvModelos_CellValueChanging(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles gvModelos.CellValueChanging
        ' se ha activado o desactivado un modelo de vehiculo -> habilitar a los vehiculos del modelo
        If e.Column.FieldName = colIsSelected.FieldName Then
            Dim enable As Boolean = Convert.ToBoolean(e.Value)
            Dim msg As String
            Dim modelo As ModeloVehiculo = CType(gvModelos.GetFocusedRow, ModeloVehiculo)
            If enable Then
                msg = String.Format(My.Resources.resRevisiones.QuestionEnableBrandVehicles, wctl.DataObject.Nombre, modelo.ToString)
            Else
                msg = String.Format(My.Resources.resRevisiones.QuestionDisableBrandVehicles, wctl.DataObject.Nombre, modelo.ToString)
            End If
            If MessageBox.Show(msg, My.Resources.resRevisiones.Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                ' marcar las revisiones en los vehiculos
                SetRevisiones(modelo, enable)
            End If
            btnSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Walks the binding source, not the grid view, so vehicles hidden by the grid filter are
    ''' updated too. Vehicles whose model is Nothing throw on Equals and are skipped. BeginUpdate
    ''' and EndUpdate hold redraws until the loop ends.
    ''' </summary>
    Private Sub SetRevisiones(ByVal modelo As ModeloVehiculo, ByVal enable As Boolean)
        Dim v As DigitalData.Dominio.Vehiculo
        gridVehiculos.BeginUpdate()
        For Each v In bindingSourceVehiculos
            Try
                If v.ModeloVehiculo.Equals(modelo) Then
                    v.IsSelected = enable
                End If
            Catch ex As Exception

            End Try
        Next
        gridVehiculos.EndUpdate()
    End Sub

    Private Sub gvModelos_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles gvModelos.FocusedRowChanged
        ' si se esta viendo solo los vehiculos de la marca, filtrar el grid de vehiculos
        SetTextVehiclesFromBrand()
        FilterVehiculos()
    End Sub

    Private Sub FilterVehiculos()
        ' With the filter checked and no focused model, unchecking re-enters this method through
        ' CheckedChanged and clears the filter before the error is shown.
        If ckVerSoloVehiculosMarcaSeleccionada.Checked Then
            Dim modelo As ModeloVehiculo = CType(gvModelos.GetFocusedRow, ModeloVehiculo)
            If modelo Is Nothing Then
                ckVerSoloVehiculosMarcaSeleccionada.Checked = False
                MessageBox.Show(My.Resources.resmantTiposRevision.FiltroVehiculoPorMarcaSinSeleccion, My.Resources.resmantTiposRevision.Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Single quotes are doubled for the filter syntax: model text A'B becomes [col] =
                ' 'A''B'.
                gvVehiculos.ActiveFilterString = "[" & colNombreMarca.FieldName & "] = '" & modelo.ToString.Replace("'", "''") & "'"
            End If
        Else
            gvVehiculos.ActiveFilterString = ""
        End If
    End Sub

    Private Sub ckVerSoloVehiculosMarcaSeleccionada_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckVerSoloVehiculosMarcaSeleccionada.CheckedChanged
        FilterVehiculos()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show(My.Resources.resmantTiposRevision.QuestionDelete, My.Resources.resmantTiposRevision.Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ' After deleting, the combo and period list are reloaded and editing is locked until
            ' another type is chosen.
            wctl.Delete()
            RefreshTiposRevision()
            wctl.FillComboTipoTiempoRevision(iTiposPeriodo)
            EnableForm(False)
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If MessageBox.Show(My.Resources.resmantTiposRevision.QuestionAdd, My.Resources.resmantTiposRevision.Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            wctl.DataObject = wctl.CreateNewDataObject
            SetBindingSources()
            EnableForm(True)
            wctl.FillComboTipoTiempoRevision(iTiposPeriodo)
            cboTiposRevision.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' GetBindings must run first so validation sees the grid edits. Any exception from copying,
    ''' validating or saving is reported with its message and leaves Save enabled for a retry.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            GetBindings()
            ' Validar y grabar
            wctl.ValidateAndSave()
            RefreshTiposRevision()
            MessageBox.Show(My.Resources.resmantTiposRevision.InfoSaveOk, My.Resources.resmantTiposRevision.Caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            btnSave.Enabled = False
        Catch ex As Exception
            MessageBox.Show(String.Format(My.Resources.resmantTiposRevision.ErrorSave, ex.Message), My.Resources.resmantTiposRevision.Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' The casts rely on the types assigned in SetBindingSources: an array of ModeloVehiculo and a
    ''' List of Vehiculo. A different type throws, and btnOk_Click reports it. The models are
    ''' wrapped in a new Collection before being stored back.
    ''' </summary>
    Private Sub GetBindings()
        Dim modelos() As ModeloVehiculo = CType(bindingSourceModelos.DataSource, ModeloVehiculo())
        Dim col As New DigitalData.Dominio.ModeloVehiculo.Collection
        col.Add(modelos)
        wctl.DataObject.Modelos = col
        wctl.DataObject.Vehiculos = CType(bindingSourceVehiculos.DataSource, List(Of DigitalData.Dominio.Vehiculo))
    End Sub

    Private Sub RefreshTiposRevision()
        wctl.FillComboTiposRevision(cboTiposRevision)
    End Sub



    ''' <summary>
    ''' Distance and warning kilometres are editable only while the distance checkbox is ticked.
    ''' </summary>
    Private Sub EnableFieldsDistancia()
        iDistancia.Enabled = ckDistancia.Checked
        iKmPreaviso.Enabled = ckDistancia.Checked
    End Sub

    Private Sub ckDistancia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDistancia.CheckedChanged
        EnableFieldsDistancia()
    End Sub

    ''' <summary>
    ''' Period count, period type and warning days are editable only while the time checkbox is
    ''' ticked.
    ''' </summary>
    Private Sub EnableFieldsTiempo()
        iNumPeriodos.Enabled = ckTiempo.Checked
        iTiposPeriodo.Enabled = ckTiempo.Checked
        iDiasPreaviso.Enabled = ckTiempo.Checked
    End Sub

    Private Sub ckTiempo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckTiempo.CheckedChanged
        EnableFieldsTiempo()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Asks only when the dirty flag is set, with No as the default button. Otherwise the form
        ' closes at once.
        If wctl.HasDataObjectChanged Then
            If MessageBox.Show(My.Resources.resmantTiposRevision.QuestionClose, My.Resources.resmantTiposRevision.Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                Close()
            End If
        Else
            Close()
        End If
    End Sub

End Class
