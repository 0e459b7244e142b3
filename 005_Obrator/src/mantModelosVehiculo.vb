''' <summary>
''' A form for maintaining one vehicle-model record at a time. Choosing an entry in cboModelos makes
''' wctl load the record, and pressing New makes wctl create a blank one. Either way the record and
''' its revision-type and vehicle lists are bound to the three binding sources, and the editing
''' controls are enabled. Edits flip wctl.HasDataObjectChanged and enable Save. EnableForm must run
''' after rebinding, because it clears that flag and disables Save again. Save, Delete and Close all
''' act through wctl's current DataObject.
''' </summary>
Public Class mantModelosVehiculo
    Private wctl As wCtlModeloVehiculo
    Public Sub New()
        wctl = New wCtlModeloVehiculo(App.GetInstance.User)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        DefineScreen()
        wctl.SetValidationControls(iMarca, iModelo)
        wctl.FillCombo(cboModelos, False)
    End Sub

    Private Sub DefineScreen()
        Estil.Form(Me, Estil.eWindowState.Sizable)
        Estil.Look(mDefaultLookAndFeel)
        Estil.Grid(GridRevisiones, True, False, True)
        Estil.Grid(GridVehiculos, False, False, True)
        ' The form opens locked until a model is picked or created.
        EnableForm(False)
    End Sub

    Private Sub EnableForm(ByVal enable As Boolean)
        Estil.EnableFormControls(Me, enable)
        If enable Then
            LayoutBtnDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            LayoutBtnDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
        ' The combo stays usable even when everything else is disabled, so a record can always be
        ' chosen.
        cboModelos.Enabled = True
        ' Rebinding can raise CurrentItemChanged, so the flag is cleared here to keep a fresh load
        ' from counting as an unsaved edit.
        wctl.HasDataObjectChanged = False
        btnSave.Enabled = False
    End Sub

    Private Sub SetBindingSources()
        bindingSourceModelo.DataSource = wctl.DataObject
        bindingSourceTipoRevision.DataSource = wctl.DataObject.TiposRevision
        bindingSourceVehiculo.DataSource = wctl.DataObject.Vehiculos
    End Sub

    Private Sub LoadData(ByVal idModelo As Integer)
        ' Replacing DataObject leaves the sources pointing at the old object, so they are rebound
        ' right after.
        wctl.DataObject = wctl.RetrieveById(idModelo)
        SetBindingSources()
    End Sub

#Region " Eventos "

    Private Sub iMarca_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles iMarca.Validated
        wctl.Validate_Marca()
    End Sub

    Private Sub iModelo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles iModelo.Validated
        wctl.Validate_Modelo()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Deletion needs both wctl's permission and a Yes from the user. On success the combo is
        ' refilled so the removed model disappears.
        If wctl.CanBeDeleted Then
            If MessageBox.Show(My.Resources.resmantModelosVehiculo.question_delete, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                wctl.Delete()
                wctl.FillCombo(cboModelos, False)
            End If
        Else
            MessageBox.Show(My.Resources.resmantModelosVehiculo.msg_cannotDelete, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub cboModelos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboModelos.SelectedIndexChanged
        ' EditValue is Nothing when the selection is cleared, as btnNew does, so the new blank
        ' object stays bound instead of being overwritten.
        If Not cboModelos.EditValue Is Nothing Then
            Dim id As Integer = CInt(cboModelos.EditValue)
            LoadData(id)
            EnableForm(True)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            wctl.ValidateAndSave()
            ' The combo is refilled so a new or renamed model appears, and then the saved item is
            ' reselected.
            wctl.FillCombo(cboModelos, False)
            UI.ModeloVehiculo.SelectItem(cboModelos, wctl.DataObject)
            btnSave.Enabled = False
            MessageBox.Show(My.Resources.resmantModelosVehiculo.InfoSaveOK, My.Resources.resmantModelosVehiculo.Caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Any validation or save failure only shows its message, and Save stays enabled for a
            ' retry.
            MessageBox.Show(ex.Message, My.Resources.resmantModelosVehiculo.Caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only the model and revision-type sources are watched, so changes in the vehicle list alone
    ''' do not enable Save.
    ''' </summary>
    Private Sub DetectChangeOfData(ByVal sender As Object, ByVal e As System.EventArgs) Handles bindingSourceModelo.CurrentItemChanged, bindingSourceTipoRevision.CurrentItemChanged
        wctl.HasDataObjectChanged = True
        btnSave.Enabled = True
    End Sub

#End Region


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If wctl.HasDataObjectChanged Then
            ' With unsaved changes, closing needs confirmation, and the default answer is No.
            If MessageBox.Show(My.Resources.resmantTiposRevision.QuestionClose, My.Resources.resmantTiposRevision.Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If MessageBox.Show(My.Resources.resmantModelosVehiculo.QuestionAdd, My.Resources.resmantTiposRevision.Caption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            wctl.DataObject = wctl.CreateNewDataObject()
            SetBindingSources()
            EnableForm(True)
            ' The selection is cleared so the combo does not keep showing the previous model while
            ' a new one is edited.
            cboModelos.SelectedIndex = -1
        End If
    End Sub

    Private Sub mantModelosVehiculo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The model cache is emptied whenever the form closes.
        DigitalData.Dominio.ModeloVehiculo.Cache.Clear()
    End Sub

End Class
