' Validates the general-parameters form before saving, fills two of its combo boxes, switches the
' visible database and credential fields, and derives one stored integer. When Accept is clicked,
' ParametresCorrectes runs every section check in a fixed order and stops at the first failure;
' each check shows its own message and moves focus, often to the tab, so the user sees one error
' at a time. Only if all pass are the data saved, followed by the post-save steps. Several checks
' share the params object: a failed params call leaves sError (and nError) set, and the message
' shown is built from it. Option Compare Text makes the = and <> string comparisons in this file
' ignore case.
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports Ixtavex.Common

Partial Public Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Controls"

#Region "Combos Ini"

    ''' <summary>
    ''' Clears the combo and adds a blank first item whose value is Nothing, then one item per
    ''' provider with the provider object as value. A blank selection is what both remote checks
    ''' reject as "no provider". Because of the blank item, a match at list position i is selected
    ''' as i + 1: a match on the third provider (i = 2) selects index 3. If no identifier matches,
    ''' nothing is selected. With duplicate identifiers, the last match wins.
    ''' </summary>
    Private Sub CarregaComboProveidorDescarregues(_Combo As DevExpress.XtraEditors.ComboBoxEdit, _ProveidorDescRemota As Int32)

        _Combo.Properties.Items.Clear()

        Dim iProveidor As ImageComboBoxItem = Nothing
        iProveidor = New ImageComboBoxItem(String.Empty, Nothing, 0)
        _Combo.Properties.Items.Add(iProveidor)
        Dim SelectedItem As Int32 = -1

        Dim i As Int32

        Dim Proveidors As List(Of ProveedorDescargaRemota) = ProveedorDescargaRemota.Proveedores()
        For i = 0 To Proveidors.Count - 1
            iProveidor = New ImageComboBoxItem(Proveidors(i).Descripcion, Proveidors(i))
            _Combo.Properties.Items.Add(iProveidor)
            If Proveidors(i).Identificador = _ProveidorDescRemota Then
                SelectedItem = i + 1
            End If
        Next

        If SelectedItem >= 0 Then
            _Combo.SelectedIndex = SelectedItem
        End If

    End Sub
    ''' <summary>
    ''' Unlike the provider combo, there is no blank item here, so a match at i selects index i
    ''' directly. Each item stores the country's Code2 as its value. If no code equals the saved
    ''' company country, nothing is selected; with duplicate codes, the last one wins.
    ''' </summary>
    Private Sub CarregaComboPaisos()

        Me.cboPaisCompany.Properties.Items.Clear()
        Dim countries As DigitalTacho.FileTGD.Country()
        countries = DigitalTacho.FileTGD.CountryCollection.All()
        Dim Country As DevExpress.XtraEditors.Controls.ImageComboBoxItem = Nothing
        Dim selectedIndex As Integer = -1
        For i As Integer = 0 To countries.Length - 1
            Country = New DevExpress.XtraEditors.Controls.ImageComboBoxItem(countries(i).Description, countries(i).Code2)
            Me.cboPaisCompany.Properties.Items.Add(Country)
            If countries(i).Code2 = My.Settings.CountryCodeCompany Then
                selectedIndex = i
            End If
        Next

        If selectedIndex >= 0 Then
            Me.cboPaisCompany.SelectedIndex = selectedIndex
        End If

    End Sub


#End Region

#End Region

#Region "ChangeLanguage"

    ''' <summary>
    ''' The resourceManager field is replaced only for cultures other than es-ES. For es-ES the
    ''' field keeps whatever value it already had.
    ''' </summary>
    Private Sub changeLanguage()

        ' Modificamos el ResourceManager si lenguage es diferente a ES
        If Application.CurrentCulture.Name <> "es-ES" Then
            resourceManager = New System.Resources.ResourceManager("Obrator.ParametresGeneralsLocal", Reflection.Assembly.GetExecutingAssembly())
        End If

    End Sub

#End Region

#Region "Gestió de Controls"

    ''' <summary>
    ''' Provider shows only the Access panel and leaves the type and port layouts untouched, so they
    ''' keep their previous state. SQL Server hides the port, while MySQL shows it and hides the
    ''' type selector. Any other connection value changes nothing.
    ''' </summary>
    Private Sub showDBPanel(ByVal connection As Ixtavex.DB.eConnectionType)

        Select Case connection
            Case Ixtavex.DB.eConnectionType.Provider
                Me.iPanelSQL.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.iPanelAccess.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Case Ixtavex.DB.eConnectionType.SQLServer
                Me.iPanelSQL.Text = My.Resources.resParametrosGenerales.DatosServidorSQLServer
                Me.iPanelSQL.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.iPanelAccess.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutDBType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.LayoutPuertoTCP.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Case Ixtavex.DB.eConnectionType.MySql, Ixtavex.DB.eConnectionType.MySqlProvider
                Me.iPanelSQL.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.iPanelSQL.Text = My.Resources.resParametrosGenerales.DatosServidorMySQL
                Me.iPanelAccess.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.layoutDBType.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.LayoutPuertoTCP.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Select

    End Sub

    ''' <summary>
    ''' With integrated security the user name and password boxes are disabled; otherwise they are
    ''' enabled.
    ''' </summary>
    Private Sub EnableFields(ByVal integratedSecurity As Boolean)

        If integratedSecurity Then
            'Usuario/Password desaparecen
            Me.iUserName.Enabled = False
            Me.iPassword.Enabled = False
        Else
            'Usuario/Password aparecen
            Me.iUserName.Enabled = True
            Me.iPassword.Enabled = True
        End If

    End Sub

#End Region

#Region "Validaciones"

#Region "Horarios"

    ''' <summary>
    ''' Runs only when the night schedule box is checked. params fills nRow (one-based, hence the -
    ''' 1 for the grid row handle) and sRow, and sets nError.
    ''' </summary>
    Private Function IsValid_HorarioNocturno() As Boolean

        If (Me.chkHorariNocturn.Checked) Then
            Dim nRow As Integer = 0
            Dim sRow As String = String.Empty
            If params.IsHorarioNocturnoOk(Me.HorariBindingSource, nRow, sRow) = False Then
                Me.TabGeneral.SelectedTabPage = Me.tabHorarios
                Me.GridViewHorarios.FocusedRowHandle = nRow - 1
                ' nError picks the grid column to focus: codes 1 and 10 go to the start hour, 2
                ' and 11 to the end hour, and 9 to the country code. Any other code leaves the
                ' focused column as it was.
                Select Case params.nError
                    Case 1, 10 : Me.GridViewHorarios.FocusedColumn = Me.colHoraInici
                    Case 2, 11 : Me.GridViewHorarios.FocusedColumn = Me.colHoraFinal
                    Case 9 : Me.GridViewHorarios.FocusedColumn = Me.colCodiPais
                End Select
                MessageBox.Show(Convert.ToString(sRow) & ": " & params.sError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If    'HorariNocturn

        Return True

    End Function

#End Region

#Region "Custodia y log"

    ''' <summary>
    ''' Passes immediately when automatic-integration logging is off. Otherwise the directory is
    ''' checked before the e-mail, and the first failure stops the check.
    ''' </summary>
    Private Function isValid_Log() As Boolean

        If Not Me.chk_LogIntegracioAutomatica.Checked Then Return True

        'comprobamos parametros
        If Not IsValid_DirectoryLog() Then Return False
        If Not IsValid_EmailLog() Then Return False

        Return True

    End Function
    Private Function IsValid_DirectoryLogFTP() As Boolean
        Return VerifyPath(Me.iPath_LogFTP, Me.tabEntorno, My.Resources.resParametrosGenerales.msgCarpetaLogFTPError)
    End Function


    ''' <summary>
    ''' Compares CheckState rather than Checked, so an indeterminate web checkbox also skips the FTP
    ''' log folder check.
    ''' </summary>
    Private Function IsValid_LogFTP() As Boolean

        If Me.chk_PermitirObratorWeb.CheckState <> CheckState.Checked Then Return True

        'comprobamos parametros
        If Not IsValid_DirectoryLogFTP() Then Return False


        Return True

    End Function
    ''' <summary>
    ''' Custody needs the driver, vehicle, main import and additional import settings, checked in
    ''' that order; the first failing one stops the rest.
    ''' </summary>
    Private Function IsValid_Custodia() As Boolean

        If Not Me.chk_CustodiaFitxers.Checked Then Return True

        'comprobamos parametros
        If Not IsValid_Conductor() Then Return False
        If Not IsValid_Vehiculo() Then Return False
        If Not IsValid_PathImportacionPrincipal() Then Return False
        If Not IsValid_PathImportacionAdicional() Then Return False

        Return True

    End Function

#End Region

    ''' <summary>
    ''' The order below sets which section's error the user sees first and which tab gets focus.
    ''' Every check that fails returns at once, so later sections stay unchecked until the earlier
    ''' ones pass.
    ''' </summary>
    Private Function ParametresCorrectes() As Boolean

        'Custodia fitxers
        If Not IsValid_Custodia() Then Return False

        'LogIntegracioAutomatica
        If Not isValid_Log() Then Return False

        'LogIntegracioAutomaticaFTP
        If Not IsValid_LogFTP() Then Return False

        'Horari nocturn
        If Not IsValid_HorarioNocturno() Then Return False

        'Proximas descargas
        If Not IsValid_ProximasDescargas() Then Return False

        'Configuración de acceso a la base de datos
        If Not IsValid_BaseDeDatos() Then Return False

        'Passwords de seguridad
        If Not IsValid_Passwords() Then Return False

        'Carpeta imagen discos analógicos
        If Not IsValid_ImgDiscosAnalogicos() Then Return False

        'Configuracio descarregues Remotes
        If Not IsValid_Remota() Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Reception is checked before sending. Each half is skipped when its own checkbox is off.
    ''' </summary>
    Private Function IsValid_Remota() As Boolean

        If Not IsValid_Remota_Recepcio() Then Return False
        If Not IsValid_Remota_Enviament() Then Return False

        Return True

    End Function

    ''' <summary>
    ''' IsNullOrEmpty lets whitespace-only text pass the IP, user, password and folder checks. The
    ''' port must lie between 1 and 65535.
    ''' </summary>
    Private Function IsValid_Remota_Recepcio() As Boolean

        If Me.iCheckDescarregaRemotaToProfessional.Checked = False Then Return True

        'Server receiver files
        'IP, usuari, pass i nom fitxer
        If Me.iServerFTPProveidorRecepcioDescRemota.SelectedItem Is Nothing OrElse DirectCast(Me.iServerFTPProveidorRecepcioDescRemota.SelectedItem, DevExpress.XtraEditors.Controls.ImageComboBoxItem).Value Is Nothing Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerReceiverRemoteNoProv, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPProveidorRecepcioDescRemota.Focus()
            Return False
        End If
        If String.IsNullOrEmpty(Me.iServerFTPIPRecepcioDescRemota.Text) Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerReceiverRemoteNoIP, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPIPRecepcioDescRemota.Focus()
            Return False
        End If
        If Me.iServerFTPPortRecepcioDescRemota.Value < 1 OrElse Me.iServerFTPPortRecepcioDescRemota.Value > 65535 Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerReceiverRemoteNoPort, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPPortRecepcioDescRemota.Focus()
            Return False
        End If
        If String.IsNullOrEmpty(Me.iServerFTPUsuariRecepcioDescRemota.Text) Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerReceiverRemoteNoUser, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPUsuariRecepcioDescRemota.Focus()
            Return False
        End If
        If String.IsNullOrEmpty(Me.iServerFTPContrasenyaRecepcioDescRemota.Text) Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerReceiverRemoteNoPwd, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPContrasenyaRecepcioDescRemota.Focus()
            Return False
        End If

        If String.IsNullOrEmpty(Me.iServerFTPPathDestiRecepcioDescRemota.Text) Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerReceiverRemoteNoFolder, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPPathDestiRecepcioDescRemota.Focus()
            Return False
        End If

        ' The reception folder must pass params.PathCorrecte; the message joins params.sError to
        ' the folder error.
        If Not params.PathCorrecte(Me.iServerFTPPathDestiRecepcioDescRemota.Text) Then
            Me.iServerFTPPathDestiRecepcioDescRemota.Select()
            MessageBox.Show(params.sError & ". " & My.Resources.ObratorLocal.ServerReceiverRemoteErrorFolder, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPPathDestiRecepcioDescRemota.Focus()
            Return False
        End If

        ' The custody (XOF, VEH) and import folders are lowercased and trimmed the same way as the
        ' reception path, so the overlap tests below compare like with like.
        Dim Folders As List(Of String) = New List(Of String)
        Folders.Add(Me.iPath_XOF.Text.ToLower.Trim)
        Folders.Add(Me.iPath_VEH.Text.ToLower.Trim)
        Folders.Add(Me.iPath_Importacion.Text.ToLower.Trim)
        Folders.Add(Me.iPath_ImportacionAdicional.Text.ToLower.Trim)

        Dim path As String = Me.iServerFTPPathDestiRecepcioDescRemota.Text.ToLower.Trim
        For Each folder As String In Folders

            ' Folders that fail PathCorrecte are skipped; an unset or invalid folder cannot block
            ' the reception path.
            If Not params.PathCorrecte(folder) Then Continue For

            Dim indexOfeRCeptions As Int32
            ' This rejects the reception path when it is a custody or import folder or a parent of
            ' one. For example, path "c:\data" against folder "c:\data\xof" is rejected, while
            ' folder "c:\database" is a sibling and passes.
            indexOfeRCeptions = folder.IndexOf(path)
            If indexOfeRCeptions > 0 OrElse (indexOfeRCeptions = 0 AndAlso (folder.Length = path.Length OrElse path.EndsWith("\") OrElse folder(path.Length) = "\"c)) Then
                pErrorCarpetaRecepcions()
                Return False
            End If

            ' This second test rejects a reception path that equals or lies inside a custody or
            ' import folder. For example, folder "c:\data\xof" with path "c:\data\xof\in" fails
            ' because path(11) is "\", while path "c:\data\xofs" passes. A match at any position
            ' other than 0 also fails.
            indexOfeRCeptions = path.IndexOf(folder)
            If indexOfeRCeptions <> -1 Then
                If indexOfeRCeptions <> 0 Then
                    pErrorCarpetaRecepcions()
                    Return False
                End If
                If path.Length = folder.Length Then
                    pErrorCarpetaRecepcions()
                    Return False
                End If
                If folder.Length > path.Length Then
                    pErrorCarpetaRecepcions()
                    Return False
                End If
                If folder.Length < path.Length Then
                    If path(folder.Length) = "\"c Then
                        pErrorCarpetaRecepcions()
                        Return False
                    End If
                End If
            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Shared error for every folder-overlap case. It selects the reception folder box, shows the
    ''' message and returns focus there.
    ''' </summary>
    Private Sub pErrorCarpetaRecepcions()

        Me.iServerFTPPathDestiRecepcioDescRemota.Select()
        MessageBox.Show(My.Resources.ObratorLocal.ServerReceiverRemoteErrorFolder, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Me.iServerFTPPathDestiRecepcioDescRemota.Focus()

    End Sub

    ''' <summary>
    ''' Applies the same provider, IP, port (1 to 65535), user and password rules as reception, but
    ''' has no folder check.
    ''' </summary>
    Private Function IsValid_Remota_Enviament() As Boolean

        If Me.iCheckProfessionalToDescarregaRemota.Checked = False Then Return True

        'Server send files
        'IP, usuri, pass 
        If Me.iServerFTPProveidorEnviamentDescRemota.SelectedItem Is Nothing OrElse DirectCast(Me.iServerFTPProveidorEnviamentDescRemota.SelectedItem, DevExpress.XtraEditors.Controls.ImageComboBoxItem).Value Is Nothing Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerSendRemoteNoProv, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPProveidorEnviamentDescRemota.Focus()
            Return False
        End If
        If String.IsNullOrEmpty(Me.iServerFTPIPEnviamentDescRemota.Text) Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerSendRemoteNoIP, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPIPEnviamentDescRemota.Focus()
            Return False
        End If

        If Me.iServerFTPPortEnviamentDescRemota.Value < 1 OrElse Me.iServerFTPPortEnviamentDescRemota.Value > 65535 Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerSendRemoteNoPort, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPPortEnviamentDescRemota.Focus()
            Return False
        End If

        If String.IsNullOrEmpty(Me.iServerFTPUsuariEnviamentDescRemota.Text) Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerSendRemoteNoUser, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPUsuariEnviamentDescRemota.Focus()
            Return False
        End If

        If String.IsNullOrEmpty(Me.iServerFTPContrasenyaEnviamentDescRemota.Text) Then
            MessageBox.Show(My.Resources.ObratorLocal.ServerSendRemoteNoPwd, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.iServerFTPContrasenyaEnviamentDescRemota.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' For each image folder, a path that fails PathCorrecte prompts the user to create it. The
    ''' folder passed to Create goes through params.GetFolderWithoutParams first. PathCorrecte then
    ''' runs again, so answering No, or a creation that does not fix the path, still fails.
    ''' </summary>
    Private Function IsValid_ImgDiscosAnalogicos() As Boolean

        ' paths imágenes individuales y definitivo
        Dim sIM As String = Me.iPathIMGTemp.EditValue.ToString

        ' The temporary path is tested for emptiness after trimming but checked untrimmed. This
        ' block switches to the analog discs tab before asking the question.
        If Not sIM.Trim = String.Empty Then
            If Not params.PathCorrecte(sIM) Then
                'pregunta usuari su crea el path
                Me.TabGeneral.SelectedTabPage = Me.DiscosAnalogicos
                If MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.QuestionCreateFolder, sIM), My.Resources.ObratorLocal.msgQuestion, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Ixtavex.Common.IO.Directory.Create(params.GetFolderWithoutParams(sIM))
                End If
                If Not params.PathCorrecte(sIM) Then
                    Me.iPathIMGTemp.Select()
                    MessageBox.Show(params.sError & ". " & My.Resources.resParametrosGenerales.msgCarpetaIMGTempError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        End If


        ' The definitive path is trimmed before both the emptiness test and PathCorrecte. The tab
        ' switch happens only after the second check fails.
        Dim sIMDef As String = Me.iPathIMGDef.EditValue.ToString.Trim

        If sIMDef <> String.Empty Then
            If Not params.PathCorrecte(sIMDef) Then
                If MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.QuestionCreateFolder, sIMDef), My.Resources.ObratorLocal.msgQuestion, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Ixtavex.Common.IO.Directory.Create(params.GetFolderWithoutParams(sIMDef))
                End If
                If Not params.PathCorrecte(sIMDef) Then
                    Me.TabGeneral.SelectedTabPage = Me.DiscosAnalogicos
                    Me.iPathIMGDef.Select()
                    MessageBox.Show(params.sError & ". " & My.Resources.resParametrosGenerales.msgCarpetaIMGDefError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' String.CompareOrdinal makes the match case-sensitive despite Option Compare Text. A mismatch
    ''' is reported before an empty password, so two empty boxes count as matching and give the
    ''' empty message.
    ''' </summary>
    Private Function IsValid_Passwords() As Boolean

        ' passwords de seguridad
        Dim sMsg As String = String.Empty

        If Me.iCheckPasswordIni.CheckState = CheckState.Checked Then
            If String.CompareOrdinal(Me.iPasswordIni1.Text, Me.iPasswordIni2.Text) <> 0 Then
                sMsg = My.Resources.resParametrosGenerales.msgPassDif
            ElseIf Me.iPasswordIni1.Text = String.Empty Then
                sMsg = My.Resources.resParametrosGenerales.msgPassEmp
            End If
            If Not sMsg = String.Empty Then
                Me.TabGeneral.SelectedTabPage = Me.tabSeguridad
                Me.iPasswordIni2.Focus()

                MessageBox.Show(sMsg & params.sError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If

        ' sMsg is still empty here, because the first block returns whenever it set a message. The
        ' message appends params.sError, whatever value it currently holds.
        If Me.iCheckPasswordPar.CheckState = CheckState.Checked Then
            If String.CompareOrdinal(Me.iPasswordPar1.Text, Me.iPasswordPar2.Text) <> 0 Then
                sMsg = My.Resources.resParametrosGenerales.msgPassDif
            ElseIf Me.iPasswordPar1.Text = String.Empty Then
                sMsg = My.Resources.resParametrosGenerales.msgPassEmp
            End If
            If Not sMsg = String.Empty Then
                Me.TabGeneral.SelectedTabPage = Me.tabSeguridad
                Me.iPasswordPar2.Focus()

                MessageBox.Show(sMsg & params.sError, My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' The leading backslashes are stripped from the server name for every database type, before
    ''' the early return. Replace removes every "\\" pair, so "\\SRV\INST" becomes "SRV\INST".
    ''' </summary>
    Private Function IsValid_BaseDeDatos() As Boolean

        '  elimina el \\ del servidor 
        If Me.iServerName.EditValue.ToString.StartsWith("\\") Then
            Me.iServerName.EditValue = Me.iServerName.EditValue.ToString.Replace("\\", String.Empty)
        End If

        ' Only the Provider (file-based) type is checked further: the database name must be an
        ' existing file according to params.ArxiuExisteix.
        If CType(Me.iDBType.EditValue, Ixtavex.DB.eConnectionType) <> Ixtavex.DB.eConnectionType.Provider Then Return True

        ' check si existeix database
        Dim sMDB As String = Me.iDatabaseName.EditValue.ToString
        If Not params.ArxiuExisteix(sMDB) Then
            Me.TabGeneral.SelectedTabPage = Me.tabBaseDatos
            Me.iDatabaseName.Select()
            MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.msgDBError, sMDB), My.Resources.ObratorLocal.msgError, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True

    End Function

#End Region

#Region "Format dles dades"

    ''' <summary>
    ''' Returns 2 when both reintegrate and disintegrate are checked and 1 when only reintegrate is
    ''' checked. Otherwise it returns 0, including when only disintegrate is checked.
    ''' </summary>
    Private Function EstatReintegrarDesintegrar() As Integer

        If Me.chk_PotReintegrar.Checked AndAlso Me.chk_PotDesintegrar.Checked = True Then
            Return 2
        ElseIf Me.chk_PotReintegrar.Checked = True Then
            Return 1
        Else
            Return 0
        End If

    End Function

#End Region

    ''' <summary>
    ''' gravaDades runs only after every check passes. The server settings refresh, the version
    ''' check with the hardware id and the cache clear then run in order inside one Try. An
    ''' exception in any of them skips the later steps and is discarded, while the data are already
    ''' saved.
    ''' </summary>
    Private Sub btnAcceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click

        If Not ParametresCorrectes() Then
            Return
        End If

        gravaDades()
        Try
            WebComm.UpdateServerSettingsContent()
            DatabaseMigration.ComprobarVersion(My.Settings.HardwareId)
            DigitalData.Engine.ClearCache()
        Catch ex As Exception
        End Try
    End Sub

End Class
