''' <summary>
''' Collects filter choices for a detailed infractions report and passes them to a
''' wCtlViewInfraccionesDetalladas controller, which validates them and shows the report. The
''' constructor styles and fills the inputs, gives the controller a new
''' Obrator.Filtros.InfraccionesDetalladas and binds it to bindDatosFiltro, so bound editors write
''' straight into that object. Choosing a responsable refills the flota combo and then the conductor
''' combo, while choosing a flota refills only the conductor combo. On OK, GetBindings copies the
''' unbound selections into the same object before ValidateAndShow runs. The conductor and external
''' code inputs lock each other out, and the detail checkboxes lock the sort and filter options.
''' </summary>
Public Class viewInfraccionesDetalladas

    ''' <summary>
    ''' Built with the current user, it holds the filter object for the life of the form.
    ''' </summary>
    Private wctl As New wCtlViewInfraccionesDetalladas(App.GetInstance.User)
    Const SHOW_NINGUNA As Boolean = True
    Const SHOW_TODAS As Boolean = True
    Const ONLY_ENABLE As Boolean = True

    Private Sub DefineScreen()
        Try
            '--------------------------------------------
            '     Apariencia
            '--------------------------------------------
            Estil.Form(Me, Estil.eWindowState.SizeLocked)
            Estil.Look(Me.DefaultLookAndFeel)
            Estil.DateEdit(iDataInicial)
            Estil.DateEdit(iDataFinal)

            Estil.Combo(iConductor)
            Estil.Combo(iFlota)

            ' Only responsable is filled here; flota and conductor are filled later by
            ' iResponsable_SelectedIndexChanged from the selected contact.
            UI.Contacto.Fill(iResponsable, SHOW_TODAS, ONLY_ENABLE)
            UI.TipoCategoriaInfraccion.Fill(iTipoCategoriaIncidencia)
            ' Applies the starting checkbox state so the sort and filter controls begin consistent
            ' with it.
            pUpdateOptionSortStatus()
        Catch ex As Exception
            ' A failure here is shown to the user, and construction still goes on.
            MessageBox.Show(ex.Message, My.Resources.infraccionesDetalladas.Caption)
        End Try
    End Sub
    Private Sub FillComboFlota()
        Dim oContacto As DigitalData.Dominio.Contacto = DigitalData.Dominio.Contacto.Cache.All.FindById(CInt(iResponsable.EditValue))
        ' IsTodos on the selected contact decides whether owner fleets are included in the flota
        ' list.
        Dim includeOwner As Boolean = oContacto.IsTodos()
        UI.Flota.Fill(iFlota, includeOwner, ONLY_ENABLE, oContacto, True)
    End Sub
    Private Sub FillComboConductor()
        Try
            ' Conductors are narrowed by both the chosen contact and the chosen flota; the last
            ' argument is the inverse of VerSoloConductoresEmpresa, so with that setting on it
            ' passes False.
            Xofer.FillComboName(iConductor, _
                                    DigitalData.Dominio.Contacto.Cache.All.FindById(CInt(iResponsable.EditValue)), _
                                    DigitalData.Dominio.Flota.Cache.All.FindById(CInt(iFlota.EditValue)), _
                                    Not My.Settings.VerSoloConductoresEmpresa)
        Catch ex As Exception
            ' Any exception while filling ends in this same warning, whatever its cause.
            MsgBox(My.Resources.ObratorLocal.FlotaSenseXOF, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub iFlota_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iFlota.SelectedIndexChanged

        FillComboConductor()

    End Sub
    Private Sub UpdateComboBindings()
        '----------------------------------------------------------------------------------
        '  actualitza la collecció del dataObject
        '------------------------------------------------------------
        If bindDatosFiltro.DataSource Is Nothing Then
            Exit Sub
        End If
        Dim fi As Obrator.Filtros.InfraccionesDetalladas = TryCast(bindDatosFiltro.DataSource, Obrator.Filtros.InfraccionesDetalladas)
        If fi Is Nothing Then
            Exit Sub
        End If

        '--------------------------------------------------------------------
        '           carrega la col·lecció 
        '--------------------------------------------------------------------
        fi.IdFlota = CInt(CType(iFlota.SelectedItem, DevExpress.XtraEditors.Controls.ComboBoxItem).Value)
        fi.IdXofer = CInt(CType(iConductor.SelectedItem, DevExpress.XtraEditors.Controls.ComboBoxItem).Value)
        fi.ExternalCodeD = CStr(iExternalCodeD.EditValue).Trim

        wctl.DataObject = fi
    End Sub
    Private Sub iResponsable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iResponsable.SelectedIndexChanged
        ' Flota is refilled before conductor because FillComboConductor reads iFlota.EditValue.
        FillComboFlota()
        FillComboConductor()
    End Sub

    Private Sub SetBindingSources()
        ' Bound controls now edit wctl.DataObject itself.
        bindDatosFiltro.DataSource = wctl.DataObject

        bindTipoInfraccion.DataSource = UI.TipoInfraccion.GetTextosInfracciones(DigitalRules.Infraccion.CategoriaInfraccion.TODAS)
        ' Deselects index 0 so no infraction type starts selected, and GetBindings adds no type
        ' filter unless the user picks one.
        iTipoInfraccion.SetSelected(0, False)
        ' Reset after binding so setup is not counted as a user change; DetectChangeOfData sets it
        ' again on the first edit.
        wctl.HasDataObjectChanged = False
    End Sub
    Private Sub DetectChangeOfData(ByVal sender As Object, ByVal e As EventArgs) Handles bindDatosFiltro.CurrentItemChanged
        '-------------------------------------------------------
        '   informa al wrapper que s'ha modificat la informació
        '   i caldrà fer les validacions
        '----------------------------------
        wctl.HasDataObjectChanged = True
    End Sub
    Private Sub GetBindings()
        ' CType throws if the source is of another type; LoadReport catches and shows it.
        wctl.DataObject = CType(bindDatosFiltro.DataSource, Obrator.Filtros.InfraccionesDetalladas)
        wctl.DataObject.IdFlota = CInt(CType(iFlota.SelectedItem, DevExpress.XtraEditors.Controls.ComboBoxItem).Value)
        wctl.DataObject.IdXofer = CInt(CType(iConductor.SelectedItem, DevExpress.XtraEditors.Controls.ComboBoxItem).Value)
        wctl.DataObject.ExternalCodeD = CStr(iExternalCodeD.EditValue).Trim

        wctl.DataObject.CategoriasInfraccion.Clear()
        ' A category of 0 or less means no category filter and leaves the list empty; a value of 3
        ' adds category 3 through CByte.
        If CInt(iTipoCategoriaIncidencia.EditValue) > 0 Then
            wctl.DataObject.CategoriasInfraccion.Add(CType(CByte(iTipoCategoriaIncidencia.EditValue), DigitalRules.Infraccion.CategoriaInfraccion))
        End If

        wctl.DataObject.TiposPeriodoInfraccion.Clear()
        If iTipoInfraccion.SelectedItems.Count > 0 Then
            For i As Integer = 0 To iTipoInfraccion.SelectedItems.Count - 1
                ' Each selected UI.TipInfraccion adds its Index cast to eTipoPeriodoActividad, so
                ' the list order must match that enum.
                wctl.DataObject.TiposPeriodoInfraccion.Add(CType(CType(iTipoInfraccion.SelectedItems.Item(i), UI.TipInfraccion).Index, Obrator.Filtros.InfraccionesDetalladas.eTipoPeriodoActividad))
            Next
        End If


        ' Option 0 sorts by conductor with no page breaks, option 1 adds a page break per
        ' conductor, and any other option turns sorting by conductor off and leaves the page break
        ' flag unchanged.
        Select Case Util.GetIntegerValueFromRadioGroup(optionSort)
            Case 0
                wctl.DataObject.OrdenadoPorConductor = True
                wctl.DataObject.SaltoDePaginaPorConductor = False
            Case 1
                wctl.DataObject.OrdenadoPorConductor = True
                wctl.DataObject.SaltoDePaginaPorConductor = True
            Case Else
                wctl.DataObject.OrdenadoPorConductor = False
        End Select

    End Sub
    '--------------------------------------------------------------------------
    '       LOAD REPORT
    '------------------------------------------------
    Private Sub LoadReport()
        Try
            GetBindings()
            ' GetBindings runs first so the controller validates the latest selections; an
            ' exception from either call is shown with the report caption.
            wctl.ValidateAndShow()

        Catch ex As Exception

            MessageBox.Show(ex.Message, My.Resources.infraccionesDetalladas.Caption)
        End Try
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Disabling the form blocks repeat clicks while loading; LoadReport catches its own
        ' exceptions, so the form is enabled again afterwards.
        Me.Enabled = False
        LoadReport()
        Me.Enabled = True
    End Sub
    Public Sub New()

        '--------------------------------------------------
        '   constructor formulari s'ha de fer per aquí 
        '   per poder passar el wrapper
        '----------------------------------------------------
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs before any DataObject is assigned, so screen setup works without the filter object.
        DefineScreen()

        '-----------------------------------------------
        '       busca opcions
        '-------------------------------------------------
        wctl.DataObject = New Obrator.Filtros.InfraccionesDetalladas()
        ' Needs the DataObject assigned just above, since it binds that object.
        SetBindingSources()

        ' Gives the controller the inputs it checks during validation.
        wctl.SetValidationControls(iConductor, iExternalCodeD, iDataInicial, iDataFinal)
    End Sub
    Private Sub chkDetalle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDetalle.CheckedChanged
        pUpdateOptionSortStatus()
    End Sub
    Private Sub chkDetalleInfracciones_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDetalleInfracciones.CheckedChanged
        pUpdateOptionSortStatus()
    End Sub
    Private Sub pUpdateOptionSortStatus()
        ' With either detail box checked, sorting is forced to option 0, the category and type
        ' filters are disabled and the type selection is cleared; unchecking both enables them
        ' again but does not restore earlier choices.
        If (chkDetalle.Checked OrElse chkDetalleInfracciones.Checked) Then
            optionSort.SelectedIndex = 0
            optionSort.Enabled = False
            iTipoCategoriaIncidencia.Enabled = False
            iTipoInfraccion.Enabled = False
            iTipoInfraccion.SetSelected(0, False)

        Else
            optionSort.Enabled = True
            iTipoCategoriaIncidencia.Enabled = True
            iTipoInfraccion.Enabled = True
        End If
    End Sub

    Private Sub iExternalCodeD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iExternalCodeD.EditValueChanged
        ' Any text disables conductor and flota and resets both to their first item; clearing the
        ' text enables them again.
        iConductor.Enabled = String.IsNullOrEmpty(iExternalCodeD.Text)
        iFlota.Enabled = iConductor.Enabled
        If Not iConductor.Enabled Then
            iConductor.SelectedIndex = 0
            iFlota.SelectedIndex = 0
        End If

    End Sub

    Private Sub iXofer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iConductor.SelectedIndexChanged
        ' The code field is enabled only while conductor is on index 0, keeping the two filters
        ' exclusive in the UI.
        iExternalCodeD.Enabled = (iConductor.SelectedIndex = 0)
    End Sub

    Private Sub iTipoCategoriaIncidencia_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles iTipoCategoriaIncidencia.EditValueChanged
        ' A positive category limits the type list to that category, otherwise all types are
        ' listed; swapping the source replaces the choices in iTipoInfraccion.
        If CInt(CType(iTipoCategoriaIncidencia.SelectedItem, DevExpress.XtraEditors.Controls.ComboBoxItem).Value) > 0 Then
            bindTipoInfraccion.DataSource = UI.TipoInfraccion.GetTextosInfracciones(CType(CByte(CType(iTipoCategoriaIncidencia.SelectedItem, DevExpress.XtraEditors.Controls.ComboBoxItem).Value), DigitalRules.Infraccion.CategoriaInfraccion))
        Else
            bindTipoInfraccion.DataSource = UI.TipoInfraccion.GetTextosInfracciones(DigitalRules.Infraccion.CategoriaInfraccion.TODAS)
        End If

    End Sub

End Class
