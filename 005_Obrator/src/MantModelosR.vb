' A maintenance form that lists refrigeration models in a grid and lets the user create, edit and
' delete them. The grid is bound to the domain cache. Focusing a row copies that model into m_item
' and the editor fields. pActiveModus switches between a read-only view mode and insert/edit modes
' that lock the grid and show the save/cancel buttons. Saving validates the name, then creates or
' updates the model, rebinds the grid and returns to view mode. Deletion acts on rows marked with
' the space bar rather than on the focused row, and closing the form clears the cache.
Option Compare Text
Public Class mantModelosR

#Region " Propietats i Variables "

    ''' <summary>
    ''' The model shown in the editor fields; Nothing means the next save creates a new model
    ''' through CreateNew instead of updating one.
    ''' </summary>
    Private m_item As DigitalData.Dominio.ModeloRefrijeracion
    ''' <summary>
    ''' Records the mode most recently applied by pActiveModus.
    ''' </summary>
    Private m_currentModus As modus

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        pDefineScreen()
    End Sub

    ''' <summary>
    ''' Accepts only a stored model (Id of at least 1) and throws before any control is built
    ''' otherwise. The grid is loaded by pDefineScreen first, so the item can then be shown and
    ''' selected in it.
    ''' </summary>
    Public Sub New(ByVal _item As DigitalData.Dominio.ModeloRefrijeracion)
        MyBase.New()
        If _item Is Nothing OrElse _item.Id < 1 Then Throw New ArgumentException("item")
        InitializeComponent()
        pDefineScreen()
        m_item = _item
        pLoadCurrentItem()
        UI.ModeloRefrijeracion.SelectItem(gridViewModeloR, _item)
    End Sub

#End Region

#Region " Mètodes Privats "

    Private Sub pDefineScreen()
        Estil.Form(Me, Obrator.Estil.eWindowState.AlmostFullScreen)
        Estil.Look(mDefaultLookAndFeel)
        pActiveModus(modus.view)
        pLoadDades()
    End Sub

    Private Sub pLoadDades()
        ' The focused position is restored by row handle, not by item. If a row above it
        ' disappears on reload, focus lands on whichever model moved into that position.
        Dim selectedRowModeloR As Integer = gridViewModeloR.FocusedRowHandle
        gridModeloR.DataSource = DigitalData.Dominio.ModeloRefrijeracion.Cache.All(True).Items()
        gridViewModeloR.FocusedRowHandle = selectedRowModeloR
    End Sub

    ''' <summary>
    ''' On a validation failure, focuses the offending control and throws the message; every caller
    ''' catches it and shows it in a MsgBox. Convert.ToInt32 on the spin value rounds halves to
    ''' even, so 2.5 hours is stored as 2.
    ''' </summary>
    Private Sub pSave()
        Dim controlError As Control = Nothing
        Dim msgError As String = String.Empty
        If Not pCheckDades(controlError, msgError) Then
            controlError.Focus()
            Throw New Exception(msgError)
        End If

        If m_item Is Nothing Then
            m_item = DigitalData.Dominio.ModeloRefrijeracion.CreateNew(iNombre.Text.Trim,Convert.ToInt32(iHorasFuncionamiento.Value) ,chkEnable.Checked)
        Else
            m_item.Enable = chkEnable.Checked
            m_item.WorkHours =Convert.ToInt32(iHorasFuncionamiento.Value)
            m_item.Name = iNombre.Text.Trim
            m_item.Save()
        End If
    End Sub

    ''' <summary>
    ''' Returns False and fills both ByRef outputs only when CheckName rejects the name. The id
    ''' passed is -1 when no model is loaded. The untrimmed text is checked, while pSave stores the
    ''' trimmed text.
    ''' </summary>
    Private Function pCheckDades(ByRef _controlError As Windows.Forms.Control, _
                          ByRef _msgError As String) As Boolean
        Dim idMR As Integer
        If m_item Is Nothing Then
            idMR = -1
        Else
            idMR = m_item.Id
        End If

        If Not DigitalData.Dominio.ModeloRefrijeracion.CheckName(idMR, iNombre.Text) Then
            _controlError = iNombre
            _msgError = My.Resources.resmantModelosRefrijerados.NombreModeloInvalido
            Return False
        End If

        Return True
    End Function

    Private Sub pActiveModus(ByVal _newModus As modus)

        ' Insert and edit lock the grid so the focused row cannot change under the editor. View
        ' mode does the reverse and makes the fields read-only.
        Select Case _newModus
            Case modus.insert, modus.edit
                gridModeloR.Enabled = False
                layoutNuevo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutSave.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ' Save-and-new is offered only while inserting, never while editing an existing
                ' model.
                If _newModus = modus.insert Then layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always _
                Else layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutCancel.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                iNombre.Enabled = True
                iHorasFuncionamiento.Enabled = True
                chkEnable.Enabled = True
                iNombre.Focus()

            Case modus.view
                gridModeloR.Enabled = True
                layoutNuevo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ' Delete is hidden only when there is no data source at all; an empty array still
                ' shows it.
                If gridModeloR.DataSource Is Nothing Then
                    layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Else
                    layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If
                ' Edit is available only when a model is loaded into the editor.
                If m_item Is Nothing Then
                    layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Else
                    layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If
                layoutSave.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutCancel.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                iNombre.Enabled = False
                iHorasFuncionamiento.Enabled = False
                chkEnable.Enabled = False
                gridModeloR.Focus()

        End Select
        m_currentModus = _newModus
    End Sub

    ''' <summary>
    ''' Requires m_item to be non-null. Because it forces view mode, loading a row also leaves any
    ''' insert or edit that is in progress.
    ''' </summary>
    Private Sub pLoadCurrentItem()
        iNombre.Text = m_item.Name
        iHorasFuncionamiento.Value = m_item.WorkHours
        chkEnable.Checked = m_item.Enable
        pActiveModus(modus.view)
    End Sub

    ''' <summary>
    ''' Resets the editor for a new model, which defaults to enabled with 0 hours. The current mode
    ''' is left unchanged.
    ''' </summary>
    Private Sub pClearModeloR()
        m_item = Nothing
        iNombre.Text = String.Empty
        iHorasFuncionamiento.Value = 0
        chkEnable.Checked = True
    End Sub

    Private Sub pDeleteSelectedItems()
        Dim selectedItems As DigitalData.Dominio.ModeloRefrijeracion.Collection = SelectedModelosR()
        If selectedItems.Items().Length = 0 Then Return

        ' Confirms using the number of marked rows; anything other than OK leaves everything
        ' untouched.
        If MsgBox(String.Format(My.Resources.resmantModelosRefrijerados.ConfirmacionEliminacionModelosFormat, selectedItems.Items().Length), MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Return

        Dim lastError As String = My.Resources.resMantenimientos.ErrorEliminar & " " & Chr(13) & Chr(10)
        Dim someItemCantBeDeleted As Boolean = False
        ' Deletable rows are removed and the rest are collected by name. For example, with 3
        ' marked rows and 1 refusing CanDelete, 2 are deleted and the message lists the one name.
        For Each _row As DigitalData.Dominio.ModeloRefrijeracion In selectedItems.Items
            If _row.CanDelete() Then
                _row.Delete()
            Else
                someItemCantBeDeleted = True
                lastError &= _row.Name & Chr(13) & Chr(10)
            End If
        Next
        ' The cache is refreshed before the error is thrown, so the deletions that succeeded still
        ' show up on the next load.
        DigitalData.Dominio.ModeloRefrijeracion.Cache.Refresh()

        If someItemCantBeDeleted Then
            Throw New Exception(lastError)
        End If
    End Sub

    Private Function SelectedModelosR() As DigitalData.Dominio.ModeloRefrijeracion.Collection
        Dim result As New DigitalData.Dominio.ModeloRefrijeracion.Collection
        ' DirectCast requires the data source to be a ModeloRefrijeracion array, which is what
        ' pLoadDades binds.
        Dim MR() As DigitalData.Dominio.ModeloRefrijeracion = DirectCast(gridModeloR.DataSource, DigitalData.Dominio.ModeloRefrijeracion())
        If (MR Is Nothing) Then Return result
        For Each mod_ref As DigitalData.Dominio.ModeloRefrijeracion In MR
            If mod_ref.IsSelected Then result.Add(mod_ref)
        Next
        Return result
    End Function

#End Region

#Region " Base Events "

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            pSave()
            ' Clearing m_item keeps Edit hidden after saving until another row is focused.
            pClearModeloR()
            pLoadDades()
            pActiveModus(modus.view)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub btnSaveAndNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndNew.Click
        Try
            pSave()
            pLoadDades()
            ' Insert mode is set after the reload, so it still holds if the refocus during
            ' rebinding loaded a row and switched to view. Clearing afterwards empties the fields
            ' without changing mode.
            pActiveModus(modus.insert)
            pClearModeloR()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    Private Sub btnModeloRNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModeloNuevo.Click
        pClearModeloR()
        pActiveModus(modus.insert)
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        pActiveModus(modus.edit)
    End Sub

    ''' <summary>
    ''' Edits reach m_item only on save, so reloading the focused row restores its stored values in
    ''' the editor.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim selectedRow As Integer = gridViewModeloR.FocusedRowHandle
        pClearModeloR()
        pActiveModus(modus.view)
        If selectedRow < 0 Then Return
        m_item = gridViewModeloR.GetRow(selectedRow)
        If Not m_item Is Nothing Then
            pLoadCurrentItem()
        End If
    End Sub

    ''' <summary>
    ''' The clear, reload and return to view run whether or not deletion raised an error.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            pDeleteSelectedItems()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
        pClearModeloR()
        pLoadDades()
        pActiveModus(modus.view)
    End Sub

#End Region

#Region " Grid Events "

    Private Sub gridViewModeloRs_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gridViewModeloR.FocusedRowChanged
        Dim selectedRow As Integer = e.FocusedRowHandle
        ' Negative handles are not data rows, so they leave the editor as it is.
        If selectedRow >= 0 Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            m_item = view.GetRow(selectedRow)
            If Not m_item Is Nothing Then
                pLoadCurrentItem()
            End If
        End If
    End Sub

    Private Sub gridViewModeloR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridViewModeloR.KeyDown
        ' KeyData includes modifiers, so only a bare Space toggles the mark that
        ' pDeleteSelectedItems reads.
        If e.KeyData <> Keys.Space Then Return

        Dim currentView As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        Dim selectedRow As Integer = currentView.FocusedRowHandle
        If selectedRow < 0 Then Return

        Dim row As DigitalData.Dominio.ModeloRefrijeracion = currentView.GetRow(selectedRow)
        row.IsSelected = Not row.IsSelected
    End Sub

#End Region

#Region " Form Events "

    Private Sub mantModelosR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clears the shared cache so the next opening of the form reads fresh data.
        DigitalData.Dominio.ModeloRefrijeracion.Cache.Clear()
    End Sub


#End Region

#Region " Enumeracions "

    Private Enum modus
        view
        insert
        edit
    End Enum

#End Region

End Class
