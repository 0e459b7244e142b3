' Maintains contacts: a grid lists every cached contact, and the fields beside it show the focused
' one in one of three modes (view, insert, edit), each setting which buttons are visible and which
' fields are enabled. Focusing a row loads it into the fields. Save validates through pCheckDades
' and then creates or updates the contact. Delete works on rows checked with the space bar rather
' than the focused row. The constructor loads the pending-to-send notices once; a contact whose
' phone matches one of them has its email, country and phone locked in edit mode, and cannot be
' deleted while checked. Option Compare Text makes every "=" string comparison here, including
' phone numbers, case-insensitive.
Option Compare Text

Public Class mantContactos

    Private m_user As DigitalData.UserInfo
    ''' <summary>
    ''' The contact shown in the fields. Nothing means the next save creates a new contact. It is
    ''' set by the constructor, grid focus and Cancel, and cleared by pClearContacto.
    ''' </summary>
    Private m_item As DigitalData.Dominio.Contacto
    ''' <summary>
    ''' Last mode applied, written at the end of pActiveModus.
    ''' </summary>
    Private m_currentModus As modus
    ''' <summary>
    ''' Filled only in the constructor, so notices that change while the form is open are not
    ''' reflected in the edit lock or the delete check.
    ''' </summary>
    Private m_enviosPendientes As DigitalData.Dominio.Aviso.Collection

    Private Enum modus
        view
        insert
        edit
    End Enum

    ''' <summary>
    ''' The country combo is filled before the grid is bound, so a contact loaded from the grid can
    ''' select its country. The form ends in view mode with read-only fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        pDefineScreen()

        iStatus.Text = String.Empty
        m_enviosPendientes = DigitalData.Dominio.Aviso.LoadByPendingToSend.FilterByUseFlotaContact

        UI.Country.FillCombo(cbCountries, True)
        pLoadDades()
        pActiveModus(modus.view)
    End Sub

    ''' <summary>
    ''' Runs the parameterless constructor first, then opens the given contact in edit mode.
    ''' pLoadCurrentItem may switch to view, so the final edit call must come last.
    ''' </summary>
    Public Sub New(ByVal _item As DigitalData.Dominio.Contacto)

        Me.New()

        ' A contact with Id 0 or below is rejected here, so this overload never starts on an
        ' unsaved contact.
        If _item Is Nothing OrElse _item.Id < 1 Then
            Throw New ArgumentException("item")
        End If

        m_item = _item

        pLoadCurrentItem()
        UI.Contacto.SelectItem(gridViewContactos, _item)

        pActiveModus(modus.edit)
    End Sub
    Private Sub pDefineScreen()
        Estil.Form(Me, Estil.eWindowState.AlmostFullScreen)
        Estil.Look(mDefaultLookAndFeel)

        m_user = App.GetInstance.User
    End Sub
    ''' <summary>
    ''' Rebinds the grid to the cached contacts and restores the focused row handle. That keeps the
    ''' same row position, which after a delete may hold a different contact.
    ''' </summary>
    Private Sub pLoadDades()
        Dim focusedRowHandle As Integer = gridViewContactos.FocusedRowHandle

        gridContactos.DataSource = DigitalData.Dominio.Contacto.Cache.All(True).Items
        gridViewContactos.FocusedRowHandle = focusedRowHandle
    End Sub
    ''' <summary>
    ''' Validation failure focuses the offending control and throws the message, which each caller's
    ''' Try shows in a MsgBox. A new contact goes through CreateNew; an existing one is updated
    ''' field by field and then saved. Values are trimmed before storing.
    ''' </summary>
    Private Sub pSave()

        Dim controlError As Control = Nothing
        Dim msgError As String = String.Empty

        ' pCheckDades sets controlError whenever it returns False, so Focus is never called on
        ' Nothing here.
        If Not pCheckDades(controlError, msgError) Then
            controlError.Focus()
            Throw New Exception(msgError)
        End If

        If m_item Is Nothing Then
            m_item = DigitalData.Dominio.Contacto.CreateNew(iName.Text.Trim, UI.Country.SelectedItem(cbCountries), iPhoneNumber.Text.Trim, iEMail.Text.Trim)
        Else
            m_item.CountryPhone = UI.Country.SelectedItem(cbCountries)
            m_item.EMail = iEMail.Text.Trim
            m_item.Name = iName.Text.Trim
            m_item.PhoneNumber = iPhoneNumber.Text.Trim
            m_item.Save()
        End If

    End Sub
    ''' <summary>
    ''' Checks name, then phone against the selected country, then email, and stops at the first
    ''' failure, filling both ByRef outputs. CheckName receives -1 for a contact not yet created,
    ''' otherwise the contact's Id.
    ''' </summary>
    Private Function pCheckDades(ByRef _controlError As Control, ByRef _msgError As String) As Boolean

        Dim itemId As Integer
        If m_item Is Nothing Then
            itemId = -1
        Else
            itemId = m_item.Id
        End If

        If Not DigitalData.Dominio.Contacto.CheckName(itemId, iName.Text) Then
            _controlError = iName
            _msgError = My.Resources.resmantContactos.NombreContactoInvalido
            Return False
        End If

        If Not DigitalData.Dominio.Contacto.CheckPhoneNumber(UI.Country.SelectedItem(cbCountries), iPhoneNumber.Text) Then
            _msgError = My.Resources.resmantContactos.TelefonoContactoInvalido
            _controlError = iPhoneNumber
            Return False
        End If

        ' Email is optional, so text that is empty or only spaces skips the format check.
        If Not String.IsNullOrEmpty(iEMail.Text.Trim) Then
            If Not mUtils.IsEmail(iEMail.Text) Then
                _controlError = iEMail
                _msgError = My.Resources.resMantenimientos.CorreoEInvalido
                Return False
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' Insert and edit both disable the grid, hide New, Delete and Edit, and show Save and Cancel.
    ''' Within each case the inner If on _newModus always takes the same branch, so Save-and-new
    ''' shows only in insert. View re-enables the grid and makes every field read-only.
    ''' </summary>
    Private Sub pActiveModus(ByVal _newModus As modus)

        Select Case _newModus
            Case modus.insert
                'Grid contactos
                gridContactos.Enabled = False

                'LayoutButtons
                layoutContactoNuevo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutSave.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                If _newModus = modus.insert Then
                    layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Else
                    layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                End If
                layoutCancel.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                'datos
                iName.Enabled = True
                iEMail.Enabled = True
                cbCountries.Enabled = True
                iPhoneNumber.Enabled = True

                iName.Focus()

            Case modus.edit
                ' Needs m_item to be set, because TieneEnviosPendientes reads its phone number.
                ' View mode shows Edit only when m_item exists. Example: a pending notice matching
                ' the phone leaves only the name editable.
                Dim isEditing As Boolean = Not TieneEnviosPendientes(m_item)
                'Grid contactos
                gridContactos.Enabled = False

                'LayoutButtons
                layoutContactoNuevo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutSave.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                If _newModus = modus.insert Then
                    layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Else
                    layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                End If
                layoutCancel.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                'datos
                iName.Enabled = True
                iEMail.Enabled = isEditing
                cbCountries.Enabled = isEditing
                iPhoneNumber.Enabled = isEditing
                iName.Focus()

            Case modus.view
                'Grid contactos
                gridContactos.Enabled = True

                'LayoutButtons
                layoutContactoNuevo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                ' Delete is offered whenever the grid is bound, even if nothing is checked;
                ' pDeleteSelectedItems then does nothing.
                If gridContactos.DataSource Is Nothing Then
                    layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Else
                    layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If

                ' Edit is offered only when a contact is loaded in the fields.
                If m_item Is Nothing Then
                    layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Else
                    layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If

                layoutSave.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                layoutCancel.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                'datos
                iName.Enabled = False
                iEMail.Enabled = False
                cbCountries.Enabled = False
                iPhoneNumber.Enabled = False

                'control
                gridContactos.Focus()

        End Select

        m_currentModus = _newModus

    End Sub
    ''' <summary>
    ''' Linear scan of the pending notices. It returns True on the first one whose SMS phone or SMS
    ''' notify phone equals the contact's phone.
    ''' </summary>
    Private Function TieneEnviosPendientes(ByVal _contacto As DigitalData.Dominio.Contacto) As Boolean
        Dim itemAviso As DigitalData.Dominio.Aviso

        For Each itemAviso In m_enviosPendientes.Items
            If itemAviso.SmsPhoneNumber = _contacto.PhoneNumber OrElse _
                itemAviso.SmsNotifyPhoneNumber = _contacto.PhoneNumber Then
                Return True
            End If
        Next
        Return False

    End Function
    ''' <summary>
    ''' Copies the contact into the fields. Only when it has a country does it select that country
    ''' and switch to view mode. Without one, the combo keeps its previous selection and the mode is
    ''' unchanged.
    ''' </summary>
    Private Sub pLoadCurrentItem()
        iName.Text = m_item.Name
        iEMail.Text = m_item.EMail
        iPhoneNumber.Text = m_item.PhoneNumber

        Dim itemPhone As DigitalData.Dictionary.Country = m_item.CountryPhone
        If Not itemPhone Is Nothing Then
            UI.Country.SelectItem(cbCountries, itemPhone)
            pActiveModus(modus.view)
        End If
    End Sub
    ''' <summary>
    ''' Clearing m_item makes the next pSave create a new contact. The combo goes back to its first
    ''' entry.
    ''' </summary>
    Private Sub pClearContacto()
        m_item = Nothing
        iName.Text = String.Empty
        iEMail.Text = String.Empty
        iPhoneNumber.Text = String.Empty
        cbCountries.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Does nothing when no rows are checked, and asks for confirmation showing the count. Each
    ''' checked contact that allows deletion is deleted; the names of the others are gathered.
    ''' Example: with 3 checked and 1 refused, 2 are deleted and the message lists the one name.
    ''' </summary>
    Private Sub pDeleteSelectedItems()

        Dim itemsSeleccionados As DigitalData.Dominio.Contacto.Collection = SelectedContactos()

        If itemsSeleccionados.Items().Length = 0 Then
            Return
        End If

        If MsgBox(String.Format(My.Resources.resmantContactos.ConfirmacionEliminacionContactosFormat, itemsSeleccionados.Items.Length), MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
            Return
        End If

        Dim myItem As DigitalData.Dominio.Contacto
        Dim listItemsNoEliminados As String = My.Resources.resmantContactos.ErrorEliminar & " " & vbNewLine
        Dim hayItemsNoEliminados As Boolean = False

        For Each myItem In itemsSeleccionados.Items()
            If myItem.CanDelete Then
                myItem.Delete()
            Else
                hayItemsNoEliminados = True
                listItemsNoEliminados = listItemsNoEliminados & myItem.Name & vbNewLine
            End If
        Next

        ' The cache is refreshed before the failure is thrown, so deletions that succeeded are
        ' reflected even when some contacts were refused.
        DigitalData.Dominio.Contacto.Cache.Refresh()

        If hayItemsNoEliminados Then
            Throw New Exception(listItemsNoEliminados)
        End If


    End Sub
    ''' <summary>
    ''' Collects the contacts with IsSelected set from the grid's bound array. It returns an empty
    ''' collection when the grid has no data source.
    ''' </summary>
    Private Function SelectedContactos() As DigitalData.Dominio.Contacto.Collection

        Dim itemsSeleccionados As New DigitalData.Dominio.Contacto.Collection
        Dim item As DigitalData.Dominio.Contacto

        Dim contactos() As DigitalData.Dominio.Contacto = gridContactos.DataSource
        If contactos Is Nothing Then
            Return itemsSeleccionados
        End If

        For Each item In contactos
            If item.IsSelected Then
                itemsSeleccionados.Add(item)
            End If
        Next

        Return itemsSeleccionados
    End Function

    ''' <summary>
    ''' On success, clears the fields, rebinds the grid and returns to view. Any exception skips
    ''' those steps, so the typed values and current mode stay for correction.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            pSave()
            pClearContacto()
            pLoadDades()
            pActiveModus(modus.view)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Stays in insert mode after saving. The fields are cleared after the mode change, so the form
    ''' is ready for another new contact.
    ''' </summary>
    Private Sub btnSaveAndNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAndNew.Click
        Try
            pSave()
            pLoadDades()
            pActiveModus(modus.insert)
            pClearContacto()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub btnContactoNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContactoNuevo.Click
        pClearContacto()
        pActiveModus(modus.insert)
    End Sub
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        pActiveModus(modus.edit)
    End Sub
    ''' <summary>
    ''' Discards edits by reloading the focused data row from the grid. A negative handle means no
    ''' data row, so the fields stay empty.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Dim idx As Integer = gridViewContactos.FocusedRowHandle

        pClearContacto()

        If idx >= 0 Then
            m_item = gridViewContactos.GetRow(idx)
            If Not m_item Is Nothing Then
                pLoadCurrentItem()
            End If
        End If

        pActiveModus(modus.view)

    End Sub

    ''' <summary>
    ''' Clearing, rebinding and returning to view run even after a delete error, so the grid shows
    ''' any partial deletions.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            pDeleteSelectedItems()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        pClearContacto()
        pLoadDades()
        pActiveModus(modus.view)

    End Sub

    ''' <summary>
    ''' Negative handles are not data rows and are ignored, leaving m_item unchanged. The grid is
    ''' disabled in insert and edit, so this loads rows in view mode.
    ''' </summary>
    Private Sub gridViewContactos_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gridViewContactos.FocusedRowChanged

        Dim rowHandle As Integer = e.FocusedRowHandle
        If rowHandle >= 0 Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = sender
            m_item = view.GetRow(rowHandle)
            If Not m_item Is Nothing Then
                pLoadCurrentItem()
            End If
        End If

    End Sub
    ''' <summary>
    ''' The space bar toggles the checked flag of the focused contact; that flag is what Delete and
    ''' pControlarContacto act on.
    ''' </summary>
    Private Sub gridViewContactos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridViewContactos.KeyDown
        If e.KeyData = Keys.Space Then

            Dim viewVehiculos As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim rowHandle As Integer = viewVehiculos.FocusedRowHandle
            If rowHandle >= 0 Then
                Dim item As DigitalData.Dominio.Contacto = viewVehiculos.GetRow(rowHandle)
                item.IsSelected = Not item.IsSelected
            End If

        End If
    End Sub
    Private Sub gridViewContactos_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gridViewContactos.CellValueChanged
        pControlarContacto()
    End Sub
    ''' <summary>
    ''' Clears the warning and re-enables Delete, then looks for any checked contact whose phone
    ''' matches a pending notice. At the first match it shows the warning in red, disables Delete
    ''' and returns.
    ''' </summary>
    Private Sub pControlarContacto()
        Dim itemsSeleccionados As DigitalData.Dominio.Contacto.Collection = SelectedContactos()

        btnDelete.Enabled = True
        iStatus.Text = String.Empty

        Dim item As DigitalData.Dominio.Contacto
        Dim itemAviso As DigitalData.Dominio.Aviso

        For Each item In itemsSeleccionados.Items()
            For Each itemAviso In m_enviosPendientes.Items
                If itemAviso.SmsPhoneNumber = item.PhoneNumber OrElse _
                    itemAviso.SmsNotifyPhoneNumber = item.PhoneNumber Then
                    iStatus.Text = My.Resources.resMantenimientos.AvisosPendientesEnvioSinCiertasModificaciones
                    iStatus.ForeColor = Color.Firebrick
                    btnDelete.Enabled = False
                    Return
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Clears the shared contact cache when the form closes.
    ''' </summary>
    Private Sub mantContactos_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DigitalData.Dominio.Contacto.Cache.Clear()
    End Sub
End Class
