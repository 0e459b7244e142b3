' Runs a maintenance screen for fleets (Flota), with a grid listing the cached fleets and a detail
' panel showing the focused one. pActiveModus switches that panel between view, insert and edit
' modes. m_item holds the fleet being shown or edited and is Nothing while a new one is entered,
' and m_enviosPendientes holds the pending notices, loaded once, that lock some fields and the
' delete button. Saving validates through pCheckDades before pSave writes or creates the fleet,
' and the grid is then rebound from Flota.Cache. Deleting refreshes that cache and closing the
' form clears it, while the ObratorWeb FTP fields are enabled only while their activation checkbox
' is checked.
Imports DigitalData.Dominio
Imports DigitalData.UserInfo
Imports DigitalData.Dictionary
Imports Ixtavex.Common
Imports Ixtavex.Security

Partial Public Class mantFlotas
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Declarations "
    ''' <summary>
    ''' Screen states applied by pActiveModus: view shows read-only details with the grid usable,
    ''' while insert and edit lock the grid and show Save and Cancel instead of New, Edit and
    ''' Delete.
    ''' </summary>
    Private Enum modus
        view
        insert
        edit
    End Enum
#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        iStatus.Text = String.Empty
        ' Loaded only here, then filtered per fleet by TieneEnviosPendientes and pControlarFlota,
        ' so notices queued after the form opened are not taken into account.
        m_enviosPendientes = Aviso.LoadByPendingToSend().FilterByUseFlotaContact
        Me.pDefineScreen()
        m_user = App.GetInstance.User
        iStatus.Text = String.Empty
        ' The contact and country combos are filled before any fleet is loaded because
        ' pLoadCurrentItem and pClearFlota select entries in them.
        UI.Contacto.Fill(cbContacts, True, True)
        UI.Country.FillCombo(iPais, True)
        ' View mode is applied before the grid is bound, with m_item still Nothing, so Edit starts
        ' hidden until a fleet is loaded.
        pActiveModus(modus.view)
        pLoadDades()
    End Sub

    ''' <summary>
    ''' Opens the form directly on one stored fleet in edit mode. Nothing, or an Id below 1, raises
    ''' ArgumentException after the default constructor has already built the screen.
    ''' </summary>
    Public Sub New(ByVal _item As Flota)

        Me.New()
        If _item Is Nothing OrElse _item.Id < 1 Then
            Throw New ArgumentException("item")
        End If

        m_item = _item
        ' pLoadCurrentItem ends by switching to view mode, so edit mode has to be applied last,
        ' after the grid row is focused.
        pLoadCurrentItem()
        UI.Flota.SelectItem(gridViewFlotas, _item)
        pActiveModus(modus.edit)
    End Sub

    Private Sub pDefineScreen()
        Estil.Form(Me, Estil.eWindowState.AlmostFullScreen)
        Estil.Look(mDefaultLookAndFeel)

        ' The FTP panels are only shown when the PermitirEnvioObratorWeb setting is on, but pSave
        ' still writes their field values either way.
        If My.Settings.PermitirEnvioObratorWeb Then
            Me.iPanelObratorWeb.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Me.iPanelActivarObratorWeb.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            Me.iPanelObratorWeb.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.iPanelActivarObratorWeb.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If

    End Sub

    ''' <summary>
    ''' The focused row handle is captured before rebinding the grid to the cached fleets and then
    ''' reapplied, keeping the same position in the list. If the list changed, that position may now
    ''' hold another fleet.
    ''' </summary>
    Private Sub pLoadDades()
        Dim currentrow As Integer = gridViewFlotas.FocusedRowHandle

        gridFlotas.DataSource = Flota.Cache.All(True).Items

        gridViewFlotas.FocusedRowHandle = currentrow

    End Sub

    ''' <summary>
    ''' Validation failures focus the offending control and throw, and the button handlers show the
    ''' message. With m_item Nothing, a new fleet is built from every field through Flota.CreateNew;
    ''' otherwise the existing fleet's properties are overwritten and Save is called.
    ''' </summary>
    Private Sub pSave()
        Dim onControl As Control = Nothing
        Dim msgError As String = String.Empty
        If Not Me.pCheckDades(onControl, msgError) Then
            onControl.Focus()
            Throw New Exception(msgError)
        End If

        If m_item Is Nothing Then
            m_item = Flota.CreateNew(iName.Text.Trim, chkEnable.Checked, UI.Contacto.SelectedItem(cbContacts), iServidorFTP.Text.Trim, iUsuarioObratorWeb.Text.Trim, Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", iPwdObratorWeb.Text.Trim), Me.chk_ActivarObratorWeb.CheckState = CheckState.Checked, iCIF.Text.Trim, iWorkplace.Text.Trim, iCCC.Text.Trim, UI.Country.SelectedItem(iPais).Code, iDireccion.Text.Trim, iCP.Text.Trim, iPoblacion.Text.Trim, iPhone.Text.Trim, iFax.Text.Trim, iEmail.Text.Trim, iNombreCA.Text.Trim, iCargoCA.Text.Trim)
        Else
            m_item.Name = iName.Text.Trim
            m_item.Enable = chkEnable.Checked
            m_item.Contact = UI.Contacto.SelectedItem(cbContacts)
            m_item.ServerFTP = Me.iServidorFTP.Text.Trim
            m_item.UserFTP = Me.iUsuarioObratorWeb.Text.Trim
            ' The password is kept only in encrypted Base64 form, and pLoadCurrentItem reverses
            ' this with Base64_Decrypt and the same key.
            m_item.PasswordFTP = Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", Me.iPwdObratorWeb.Text.Trim)
            m_item.ActiveFTP = Me.chk_ActivarObratorWeb.CheckState = CheckState.Checked
            m_item.CIF = Me.iCIF.Text.Trim
            m_item.Workplace = Me.iWorkplace.Text.Trim
            m_item.CCC = Me.iCCC.Text.Trim
            ' Code is read straight from the selected country, so the country combo needs a
            ' selected entry when saving.
            m_item.Pais = UI.Country.SelectedItem(iPais).Code
            m_item.Poblacio = iPoblacion.Text.Trim
            m_item.CP = iCP.Text.Trim
            m_item.Phone = iPhone.Text.Trim
            m_item.Fax = iFax.Text.Trim
            m_item.Email = iEmail.Text.Trim
            m_item.NameResponsable = iNombreCA.Text.Trim
            m_item.CarrecResponsable = iCargoCA.Text.Trim
            m_item.Address = iDireccion.Text.Trim
            m_item.Save()
        End If


    End Sub

    ''' <summary>
    ''' Reports only the first rule that fails, returning the control to focus and the resource
    ''' message through the ByRef arguments. id is -1 while inserting and the fleet's own Id while
    ''' editing, and it is passed to Flota.CheckName together with the trimmed name.
    ''' </summary>
    Private Function pCheckDades(ByRef _controlError As Control, ByRef _msgError As String) As Boolean
        Dim id As Integer
        If m_item Is Nothing Then
            id = -1
        Else
            id = m_item.Id
        End If
        If Not Flota.CheckName(id, iName.Text.Trim) Then
            _controlError = Me.iName
            _msgError = My.Resources.resmantFlotas.NombreFlotaInvalido
            Return False
        ElseIf Not Flota.CheckContact(UI.Contacto.SelectedItem(cbContacts)) Then
            _controlError = Me.cbContacts
            _msgError = My.Resources.resmantFlotas.ConductorInvalido
            Return False
        ElseIf chk_ActivarObratorWeb.CheckState = CheckState.Checked AndAlso Not Flota.CheckServerFTP(Me.iServidorFTP.Text) Then
            _controlError = Me.iServidorFTP
            _msgError = My.Resources.resmantFlotas.ServidorFTPIncorrecto
            Return False
        ElseIf chk_ActivarObratorWeb.CheckState = CheckState.Checked AndAlso Not Flota.CheckUserFTP(Me.iUsuarioObratorWeb.Text) Then
            _controlError = Me.iUsuarioObratorWeb
            _msgError = My.Resources.resmantFlotas.UsuarioIncorrecto
            Return False
        ElseIf Me.chk_ActivarObratorWeb.CheckState = CheckState.Checked AndAlso Not Flota.CheckPasswordFTP(Me.iPwdObratorWeb.Text) Then
            _controlError = Me.iPwdObratorWeb
            _msgError = My.Resources.resmantFlotas.ContraseñaIncorrecta
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Shows or hides the action buttons and enables or disables each detail field for the
    ''' requested mode, then records the mode in m_currentModus.
    ''' </summary>
    Private Sub pActiveModus(ByVal _newModus As modus)

        Select Case _newModus
            Case modus.insert
                Me.gridFlotas.Enabled = False
                Me.layoutFlotaNuevo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutSave.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                If _newModus = modus.insert Then
                    Me.layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Else
                    Me.layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                End If
                Me.layoutCancel.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                Me.iName.Enabled = True
                Me.chkEnable.Enabled = True
                Me.cbContacts.Enabled = True
                Me.btnContactos.Enabled = True
                Me.chk_ActivarObratorWeb.Enabled = True
                ' In insert mode the FTP fields start disabled and are enabled later by
                ' chk_ActivarObratorWeb_CheckStateChanged when the checkbox is ticked.
                Me.iServidorFTP.Enabled = False
                Me.iUsuarioObratorWeb.Enabled = False
                Me.iPwdObratorWeb.Enabled = False
                Me.btnVerificarFTP.Enabled = False
                Me.iCIF.Enabled = True
                Me.iWorkplace.Enabled = True
                Me.iCCC.Enabled = True
                Me.iName.Focus()
                Me.iNombreCA.Enabled = True
                Me.iCargoCA.Enabled = True
                Me.iPais.Enabled = True
                Me.iPoblacion.Enabled = True
                Me.iCP.Enabled = True
                Me.iPhone.Enabled = True
                Me.iFax.Enabled = True
                Me.iEmail.Enabled = True
                Me.iPais.Enabled = True
                Me.iDireccion.Enabled = True
            Case modus.edit
                ' When the fleet has pending notices, its enabled flag, contact combo and contacts
                ' button stay disabled, while the name and the other data remain editable.
                Dim permitirEditarEliminarFlota As Boolean = Not Me.TieneEnviosPendientes(m_item)
                Me.gridFlotas.Enabled = False
                Me.layoutFlotaNuevo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutSave.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                If _newModus = modus.insert Then
                    Me.layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Else
                    Me.layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                End If

                Me.layoutCancel.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                Me.iName.Enabled = True
                Me.chkEnable.Enabled = permitirEditarEliminarFlota
                Me.cbContacts.Enabled = permitirEditarEliminarFlota
                Me.btnContactos.Enabled = permitirEditarEliminarFlota
                Me.chk_ActivarObratorWeb.Enabled = True
                ' The FTP fields follow the checkbox's current state, matching the rule in
                ' chk_ActivarObratorWeb_CheckStateChanged.
                Me.iServidorFTP.Enabled = Me.chk_ActivarObratorWeb.CheckState = CheckState.Checked
                Me.iUsuarioObratorWeb.Enabled = iServidorFTP.Enabled
                Me.iPwdObratorWeb.Enabled = iServidorFTP.Enabled
                Me.btnVerificarFTP.Enabled = iServidorFTP.Enabled
                Me.iCIF.Enabled = True
                Me.iWorkplace.Enabled = True
                Me.iCCC.Enabled = True
                Me.iName.Focus()
                Me.iNombreCA.Enabled = True
                Me.iCargoCA.Enabled = True
                Me.iPais.Enabled = True

                Me.iPoblacion.Enabled = True
                Me.iCP.Enabled = True
                Me.iPhone.Enabled = True
                Me.iFax.Enabled = True
                Me.iEmail.Enabled = True
                Me.iPais.Enabled = True
                Me.iDireccion.Enabled = True
            Case modus.view
                Me.gridFlotas.Enabled = True
                Me.layoutFlotaNuevo.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ' Delete is shown whenever the grid has any data source, even an empty list;
                ' pDeleteSelectedItems simply returns when nothing is ticked.
                If Me.gridFlotas.DataSource Is Nothing Then
                    Me.layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Else
                    Me.layoutDelete.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If
                ' Edit is only offered once a fleet has been loaded into m_item.
                If m_item Is Nothing Then
                    Me.layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Else
                    Me.layoutEdit.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If
                Me.layoutSave.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutSaveAndNew.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutCancel.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.iName.Enabled = False
                Me.chkEnable.Enabled = False
                Me.cbContacts.Enabled = False
                Me.btnContactos.Enabled = False
                Me.chk_ActivarObratorWeb.Enabled = False
                Me.iServidorFTP.Enabled = False
                Me.iUsuarioObratorWeb.Enabled = False
                Me.iPwdObratorWeb.Enabled = False
                Me.iCIF.Enabled = False
                Me.iWorkplace.Enabled = False
                Me.iCCC.Enabled = False
                Me.btnVerificarFTP.Enabled = False
                Me.gridFlotas.Focus()
                Me.iNombreCA.Enabled = False
                Me.iCargoCA.Enabled = False
                Me.iPais.Enabled = False
                Me.iPoblacion.Enabled = False
                Me.iCP.Enabled = False
                Me.iPhone.Enabled = False
                Me.iFax.Enabled = False
                Me.iEmail.Enabled = False
                Me.iPais.Enabled = False
                Me.iDireccion.Enabled = False
        End Select

        m_currentModus = _newModus
    End Sub

    ''' <summary>
    ''' True when at least one notice in m_enviosPendientes belongs to the fleet. For example, two
    ''' matching notices give Length 2, which is greater than 0.
    ''' </summary>
    Private Function TieneEnviosPendientes(ByVal _flota As Flota) As Boolean

        Return m_enviosPendientes.FilterByFlota(_flota).Items.Length > 0

    End Function

    ''' <summary>
    ''' Copies m_item into the detail controls and always ends in view mode, so any caller that
    ''' wants edit mode must call pActiveModus afterwards.
    ''' </summary>
    Private Sub pLoadCurrentItem()

        Me.iName.Text = m_item.Name
        Me.chkEnable.Checked = m_item.Enable
        UI.Contacto.SelectItem(cbContacts, m_item.Contact)
        ' Setting CheckState raises CheckStateChanged and toggles the FTP fields; the final
        ' pActiveModus(view) disables them again.
        If m_item.ActiveFTP Then
            Me.chk_ActivarObratorWeb.CheckState = CheckState.Checked
        Else
            Me.chk_ActivarObratorWeb.CheckState = CheckState.Unchecked
        End If
        Me.iServidorFTP.Text = m_item.ServerFTP
        Me.iUsuarioObratorWeb.Text = m_item.UserFTP
        ' Reverses the Base64_Encrypt applied in pSave so the field shows the plain password.
        Me.iPwdObratorWeb.Text = Encryption.Base64_Decrypt("ENCRYPTION_KEY_PLACEHOLDER", m_item.PasswordFTP)
        Me.iCIF.Text = m_item.CIF
        Me.iWorkplace.Text = m_item.Workplace
        Me.iCCC.Text = m_item.CCC
        Me.iNombreCA.Text = m_item.NameResponsable
        Me.iCargoCA.Text = m_item.CarrecResponsable
        ' The country is reset to Ninguno first, and then the first Country whose Code equals
        ' m_item.Pais is selected. If no code matches, Ninguno stays selected.
        UI.Country.SelectItem(Me.iPais, [Country].Ninguno)
        For Each tmp As Country In Country.All
            If tmp.Code = m_item.Pais Then
                UI.Country.SelectItem(Me.iPais, tmp)
                Exit For
            End If
        Next
        Me.iPoblacion.Text = m_item.Poblacio
        Me.iCP.Text = m_item.CP
        Me.iPhone.Text = m_item.Phone
        Me.iFax.Text = m_item.Fax
        Me.iEmail.Text = m_item.Email
        Me.iDireccion.Text = m_item.Address
        Me.pActiveModus(modus.view)
    End Sub

    ''' <summary>
    ''' Setting m_item to Nothing makes the next pSave create a new fleet and makes pCheckDades
    ''' validate with id -1. The defaults are enabled checked, the first contact and country
    ''' entries, and ObratorWeb off.
    ''' </summary>
    Private Sub pClearFlota()
        m_item = Nothing
        Me.iName.Text = String.Empty
        Me.chkEnable.Checked = True
        Me.cbContacts.SelectedIndex = 0
        Me.chk_ActivarObratorWeb.CheckState = CheckState.Unchecked
        Me.iServidorFTP.Text = String.Empty
        Me.iUsuarioObratorWeb.Text = String.Empty
        Me.iPwdObratorWeb.Text = String.Empty
        Me.iNombreCA.Text = String.Empty
        Me.iCargoCA.Text = String.Empty
        Me.iCIF.Text = String.Empty
        Me.iWorkplace.Text = String.Empty
        Me.iCCC.Text = String.Empty
        Me.iPais.SelectedIndex = 0
        Me.iPoblacion.Text = String.Empty
        Me.iCP.Text = String.Empty
        Me.iPhone.Text = String.Empty
        Me.iFax.Text = String.Empty
        Me.iEmail.Text = String.Empty
        Me.iDireccion.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Works on the fleets ticked through IsSelected, not on the focused row. After confirmation,
    ''' each fleet whose CanDelete is true is deleted and the others are collected by name into one
    ''' message. For example, with three ticked and one blocked, two are deleted and the message
    ''' names the third.
    ''' </summary>
    Private Sub pDeleteSelectedItems()
        Dim flotas As Flota.Collection = Me.SelectedFlotas
        Dim tmp As Flota

        If flotas.Items.Length = 0 Then Return
        If MsgBox(String.Format(My.Resources.resmantFlotas.ConfirmacionEliminacionFlotasFormat, flotas.Items.Length), MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Return

        Dim errorMsg As String = My.Resources.resmantFlotas.ErrorEliminar & " " & vbNewLine
        Dim hasErrors As Boolean = False
        For Each tmp In flotas.Items
            If tmp.CanDelete Then
                tmp.Delete()
            Else
                hasErrors = True
                errorMsg &= tmp.Name & vbNewLine
            End If
        Next
        ' The cache is refreshed before the error is thrown, so the pLoadDades in btnDelete_Click
        ' still sees the fleets that were deleted.
        Flota.Cache.Refresh()

        If hasErrors Then Throw New Exception(errorMsg)
    End Sub

    ''' <summary>
    ''' The grid's DataSource is read back as the Flota array bound in pLoadDades, and an empty
    ''' collection is returned when nothing is bound.
    ''' </summary>
    Private Function SelectedFlotas() As Flota.Collection
        Dim result As New Flota.Collection
        Dim tmp As Flota
        Dim flotas() As Flota = gridFlotas.DataSource

        If flotas Is Nothing Then Return result

        For Each tmp In flotas
            If tmp.IsSelected Then
                result.Add(tmp)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' If pSave throws, the form keeps its mode and the entered values, and only the message is
    ''' shown. On success the panel is cleared, the grid reloaded and view mode restored.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.pSave()
            Me.pClearFlota()
            Me.pLoadDades()
            Me.pActiveModus(modus.view)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as Save, but the form returns to insert mode with blank fields, and m_item Nothing,
    ''' ready for the next fleet.
    ''' </summary>
    Private Sub btnSaveAndNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAndNew.Click
        Try
            pSave()
            Me.pLoadDades()
            Me.pActiveModus(modus.insert)
            Me.pClearFlota()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnFlotaNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFlotaNuevo.Click
        Me.pClearFlota()
        Me.pActiveModus(modus.insert)
    End Sub

    ''' <summary>
    ''' Relies on m_item already holding the fleet loaded by the focus-change handler, which also
    ''' decides whether its contact fields are locked.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Me.pActiveModus(modus.edit)
    End Sub

    ''' <summary>
    ''' Discards unsaved input by clearing the panel and reloading the fleet at the focused grid
    ''' row. When no row is focused (a handle below 0), the panel stays empty in view mode.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Dim resultOfDrowDown As Integer = gridViewFlotas.FocusedRowHandle
        Me.pClearFlota()
        Me.pActiveModus(modus.view)
        If resultOfDrowDown >= 0 Then
            m_item = gridViewFlotas.GetRow(resultOfDrowDown)
            If Not m_item Is Nothing Then
                pLoadCurrentItem()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletion errors are shown, but the panel is cleared and the grid reloaded in every case, so
    ''' partial deletions still appear.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Me.pDeleteSelectedItems()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Me.pClearFlota()
        Me.pLoadDades()
        Me.pActiveModus(modus.view)
    End Sub

    ''' <summary>
    ''' Negative row handles, which the grid uses for rows that are not data rows, are ignored. Each
    ''' real row is loaded through pLoadCurrentItem, which also returns the form to view mode.
    ''' </summary>
    Private Sub gridViewFlotas_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gridViewFlotas.FocusedRowChanged
        Dim resultOfDrowDown As Integer = e.FocusedRowHandle
        If resultOfDrowDown >= 0 Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            m_item = view.GetRow(resultOfDrowDown)
            If Not m_item Is Nothing Then
                pLoadCurrentItem()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Space toggles IsSelected on the focused fleet, and that flag, rather than the grid's own
    ''' selection, drives SelectedFlotas and deletion.
    ''' </summary>
    Private Sub gridViewFlotas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridViewFlotas.KeyDown

        If e.KeyData = Keys.Space Then
            Dim resultOfDrowDown As Integer
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            resultOfDrowDown = view.FocusedRowHandle
            If resultOfDrowDown >= 0 Then
                Dim item As Flota = view.GetRow(resultOfDrowDown)
                ' GetRow is cast straight to Flota, and the handle check above keeps non-data rows
                ' out.
                item.IsSelected = Not item.IsSelected
            End If
        End If

    End Sub

    ''' <summary>
    ''' The contacts form may change the contact list, so the combo is refilled afterwards and the
    ''' contact chosen before it opened is selected again.
    ''' </summary>
    Private Sub btnContactos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContactos.Click
        Dim frm As mantContactos = New mantContactos
        frm.ShowDialog()
        frm.Dispose()

        Dim selectedItem As Contacto = UI.Contacto.SelectedItem(cbContacts)
        UI.Contacto.Fill(cbContacts, True, True)
        UI.Contacto.SelectItem(cbContacts, selectedItem)
    End Sub

    ''' <summary>
    ''' Re-evaluates the delete lock whenever a grid cell value changes, for instance a fleet's
    ''' selection mark.
    ''' </summary>
    Private Sub gridViewFlotas_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gridViewFlotas.CellValueChanged
        pControlarFlota()
    End Sub

    ''' <summary>
    ''' Delete is re-enabled and the status cleared first. If any ticked fleet has pending notices,
    ''' a warning is shown in iStatus and Delete is disabled, stopping at the first such fleet.
    ''' </summary>
    Private Sub pControlarFlota()
        Dim flotas As Flota.Collection = SelectedFlotas()
        Dim tmp As Flota
        Dim flotasEnvios As Aviso.Collection
        Me.btnDelete.Enabled = True
        iStatus.Text = String.Empty
        For Each tmp In flotas.Items
            flotasEnvios = m_enviosPendientes.FilterByFlota(tmp)
            If flotasEnvios.Items.Length > 0 Then
                iStatus.Text = My.Resources.resMantenimientos.AvisosPendientesEnvioSinCiertasModificaciones
                iStatus.ForeColor = Color.Firebrick
                btnDelete.Enabled = False
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empties the shared Flota.Cache that pLoadDades reads when this form closes.
    ''' </summary>
    Private Sub mantFlotas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Flota.Cache.Clear()
    End Sub

    ''' <summary>
    ''' Tests the connection with the values exactly as typed, using the plain password from the
    ''' field. A failed check and an exception are reported with different messages.
    ''' </summary>
    Private Sub btnVerificarFTP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerificarFTP.Click
        Try
            Dim ftpConexio As New FTPServer(Me.iServidorFTP.Text, Me.iUsuarioObratorWeb.Text, Me.iPwdObratorWeb.Text)
            If ftpConexio.IsFTPConnectionOk() Then
                MsgBox(My.Resources.resParametrosGenerales.VerificacionOk, , String.Empty)
            Else
                MsgBox(My.Resources.resmantFlotas.SinEstablecerConexionConfiguracion, MsgBoxStyle.Exclamation, My.Resources.resmantFlotas.ConexionIncorrecta)
            End If
        Catch ex As Exception
            MsgBox(My.Resources.resmantFlotas.SinEstablecerConexionMotivo & " " & vbNewLine & ex.Message, MsgBoxStyle.Critical, My.Resources.resmantFlotas.TextError)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the FTP server, user, password and verify button enabled only while activation is
    ''' checked. This also runs when pLoadCurrentItem or pClearFlota set CheckState in code.
    ''' </summary>
    Private Sub chk_ActivarObratorWeb_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_ActivarObratorWeb.CheckStateChanged
        Me.iServidorFTP.Enabled = Me.chk_ActivarObratorWeb.CheckState = CheckState.Checked
        Me.iUsuarioObratorWeb.Enabled = Me.iServidorFTP.Enabled
        Me.iPwdObratorWeb.Enabled = Me.iServidorFTP.Enabled
        Me.btnVerificarFTP.Enabled = Me.iServidorFTP.Enabled

    End Sub

End Class
