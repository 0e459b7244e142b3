' Copies every value on the general-parameters form into My.Settings, then rebuilds the
' application's database connections and writes the settings to disk only if the database then
' reports as connected. gravaDades does the copying in one pass: connection fields, which fields
' depend on the selected connection type, optional groups that are written only when their
' checkbox is on, then display, language, FTP and serial-port options. The other handlers fill
' editors from folder and file dialogs and show or hide layout groups when their checkboxes or the
' database type change. With Option Compare Text, every string "=" and "<>" in this file ignores
' case, including the language-name match.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DigitalTacho
Imports DigitalReports
Imports Ixtavex.DB
Imports DigitalRules

Partial Public Class frmParametrosGenerales
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' All assignments change My.Settings in memory as they run, so a failed connection check at
    ''' the end still leaves the new values in memory; only My.Settings.Save is skipped, and the
    ''' form stays open.
    ''' </summary>
    Private Function gravaDades() As Boolean
        My.Settings.ServerName = iServerName.Text
        My.Settings.ServerPort = iPort.EditValue
        My.Settings.ConnectionType = iDBType.EditValue
        ' Only the branch for the chosen connection type is written; settings for the other types
        ' keep their old values, and a type with no Case here writes no database-specific fields.
        Select Case (My.Settings.ConnectionType)
            Case Ixtavex.DB.eConnectionType.OLEDBAccess
                My.Settings.DatabaseName = iDatabaseName.EditValue
                ' The trailing backslash is removed before storing, so a stored path such as
                ' "C:\bkp\" becomes "C:\bkp".
                My.Settings.path_bkpAcces = DigitalData.GestorPaths.RemoveLastBackSlash(iPathBackupAccess.EditValue)

            Case Ixtavex.DB.eConnectionType.OLEDBSQLServer
                My.Settings.DatabaseNameSQL = iDataBaseNameSQL.EditValue
                My.Settings.IntegratedSecuritySSPI = iAutenticationMode.EditValue
                My.Settings.UserId = iUserName.EditValue
                My.Settings.UserPassword = iPassword.EditValue
                My.Settings.Path_Bakup = DigitalData.GestorPaths.RemoveLastBackSlash(iPathBackupSQL.EditValue)

            ' Both ODBC types share the SQL database name and credentials but store neither an
            ' authentication mode nor a backup path.
            Case Ixtavex.DB.eConnectionType.OdbcSQLServer, Ixtavex.DB.eConnectionType.OdbcMySQL
                My.Settings.DatabaseNameSQL = iDataBaseNameSQL.EditValue
                My.Settings.UserId = iUserName.EditValue
                My.Settings.UserPassword = iPassword.EditValue
        End Select
        My.Settings.option_NightTime = chkHorariNocturn.Checked
        ' The night-time schedule list is saved only while the option is checked; unchecking it
        ' stores the flag but leaves the list from an earlier save untouched.
        If chkHorariNocturn.Checked Then
            Dim t As New TractarHorariNocturn
            Dim h As New Horario
            Country_List = New ArrayList

            ' Each row bound to HorariBindingSource is copied into a new HorarioNocturno, so
            ' Country_List, a field of the form, holds one entry per grid row in grid order before
            ' guardaLlista receives it.
            For Each h In HorariBindingSource
                Dim pH As New HorarioNocturno
                pH.CodiPais = h.CodiPais
                pH.HoraInici = h.HoraInici
                pH.HoraFinal = h.HoraFinal
                Country_List.Add(pH)
            Next
            t.guardaLlista(Country_List)
        End If

        '------------------------------------------------------
        My.Settings.Option_CustodiaFitxers = chk_CustodiaFitxers.EditValue
        ' The four folder paths and the automatic-integration options are written only when file
        ' custody is on; otherwise their previous values remain.
        If (chk_CustodiaFitxers.Checked) Then
            My.Settings.path_VEH = iPath_VEH.EditValue
            My.Settings.path_XOF = iPath_XOF.EditValue
            My.Settings.Path_BuscarArXOF = iPath_Importacion.EditValue
            My.Settings.Path_BuscarArVEH = iPath_ImportacionAdicional.EditValue

            My.Settings.Option_AutoIntegracio = chk_IntegracioAutomaticaStartUp.Checked
            My.Settings.Option_AutoIntegracioTimer = chk_IntegracioAutomaticaTimer.Checked
            My.Settings.Option_AutoIntegracioTimerMinutes = autoMinutes.EditValue
        End If
        '-----------------------------------------------------------
        My.Settings.Option_LogIntegrateAuto = chk_LogIntegracioAutomatica.Checked
        ' The log path and notification e-mail are written only when the automatic-integration log
        ' is enabled.
        If (chk_LogIntegracioAutomatica.Checked) Then
            My.Settings.path_LogIntegrateAuto = iPath_LogIntegracioAuto.EditValue
            My.Settings.EmailLogIntegracioAutomatica = iEmailNotificacioLogIntegracioAuto.Text
        End If
        My.Settings.option_ReIntegrar = EstatReintegrarDesintegrar()

        My.Settings.Option_ComprimirAlExportar = chk_ExportarComprimido.EditValue
        My.Settings.Option_IntegrateFiles = chk_PermitirIntegracionFicheros.Checked

        Dim oDiasSemana As New DiasSemana()
        ' The settings store the value returned by the helper for the combo's position, not the
        ' position itself, so the combo's item order must match what getDiaPerIndex expects.
        My.Settings.FirsDayofWeek() = oDiasSemana.getDiaPerIndex(iPrimerDiaLaborable.SelectedIndex)

        Dim oSemanaLaborable As New SetmanaLaborable
        My.Settings.FirsWeekofYear() = oSemanaLaborable.getSetmanaPerIndex(iPrimeraSetmanaLaborable.SelectedIndex)

        My.Settings.Option_ShowInfoMiddle = te_ShowInfoMiddle.EditValue
        My.Settings.Option_ShowInfoHight = te_ShowInfoHight.EditValue
        My.Settings.Option_ShowInfoLow = te_ShowInfoLow.EditValue
        My.Settings.Option_ShowInfoXOF = te_maxXOF.EditValue
        My.Settings.Option_ShowInfoVEH = te_maxVEH.EditValue
        My.Settings.Color_Drive = iColorDrive.EditValue
        My.Settings.Color_Pause = iColorPause.EditValue
        My.Settings.Color_Work = iColorWork.EditValue
        My.Settings.Color_Available = iColorAvailable.EditValue
        My.Settings.Color_NoCard = iColorNoCard.EditValue
        My.Settings.Color_DriveText = iColorDriveText.EditValue
        My.Settings.Color_PauseText = iColorPauseText.EditValue
        My.Settings.Color_WorkText = iColorWorkText.EditValue
        My.Settings.Color_AvailableText = iColorAvailableText.EditValue
        My.Settings.Color_NoCardText = iColorNoCardText.EditValue
        My.Settings.Color_InfraLeve = iColorInfrLeve.EditValue
        My.Settings.Color_InfraGrave = iColorInfrGrave.EditValue
        My.Settings.Color_InfraMGrave = iColorInfrMGrave.EditValue
        My.Settings.Color_InfraIncidencia = iColorInfrIncidencia.EditValue
        ' Comparing CheckState with Checked makes an Indeterminate checkbox count as False.
        My.Settings.Option_PasswordIni = iCheckPasswordIni.CheckState = CheckState.Checked
        My.Settings.Option_PasswordPar = iCheckPasswordPar.CheckState = CheckState.Checked

        My.Settings.PasswordIni = iPasswordIni1.Text
        My.Settings.PasswordPar = iPasswordPar1.Text
        My.Settings.VerSoloConductoresEmpresa = chk_VerSoloConductoresEmpresa.CheckState = CheckState.Checked
        My.Settings.VerSoloVehiculosEmpresa = chk_VerSoloVehiculosEmpresa.CheckState = CheckState.Checked
        ' Convert.ToByte rounds a fractional value and throws OverflowException for anything
        ' outside 0 to 255; nothing in this method catches it.
        My.Settings.AcceleracionMS = Convert.ToByte(iAcceleracionKHxS.Value)
        My.Settings.PermitirEnvioObratorWeb = (chk_PermitirObratorWeb.CheckState = CheckState.Checked)
        My.Settings.EnvioAutomaticoObratorWeb = (chk_EnvioAutomaticoFTP.CheckState = CheckState.Checked)
        My.Settings.Path_LogFTP = iPath_LogFTP.EditValue
        My.Settings.OmplirDiesDeDescansManual = iOmplirDescansManual.Checked
        My.Settings.PermetIntegracioWithoutInfo = chkPermetIntegracioWithoutInfo.Checked

        ' llegim l'index de l'idioma
        Try
            Dim langName As String = cbIdiomes.Text
            Dim cultures As List(Of System.Globalization.CultureInfo) = Idioma.GetDisponibles()
            Dim i As Integer
            ' The loop stops at the first culture whose native name equals the combo text. If none
            ' matches, i ends at cultures.Count, cultures(i) throws, and the Catch leaves Language
            ' unchanged with no message.
            For i = 0 To cultures.Count - 1
                If cultures(i).NativeName = langName Then
                    Exit For
                End If
            Next
            ' si ha canviat de idioma
            If cultures(i).Name <> My.Settings.Language Then
                My.Settings.Language = cultures(i).Name
                MsgBox(My.Resources.resParametrosGenerales.msgLanguageChanged, MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' IGNORE
        End Try

        '----------------------------------------------

        My.Settings.BaremoSancionador = CType(cboBaremoSancionador.SelectedIndex, DigitalRules.eBaremoSancionador)
        My.Settings.UnificarDescansos = chkUnificarDescansos.Checked
        My.Settings.IslaNoSuperior2300M2 = chkIslaNoSuperior2300M2.Checked
        My.Settings.NoShowReportInfraccionsEmpty = chkNoShowReportInfraccionsEmpty.Checked

        ' Calcula el pais perqué sigui tractat en certs informes com les estadístiques
        Dim obj As DevExpress.XtraEditors.Controls.ImageComboBoxItem = _
            cboPaisCompany.SelectedItem
        ' The country code is the selected item's Value as text, or an empty string when nothing
        ' is selected or the item has no value.
        If ((Not obj Is Nothing) AndAlso Not obj.Value Is Nothing) Then
            My.Settings.CountryCodeCompany = obj.Value.ToString
        Else
            My.Settings.CountryCodeCompany = String.Empty
        End If

        ' Both image paths call ToString on EditValue, which throws NullReferenceException if an
        ' editor holds Nothing.
        My.Settings.PathIMGTemp = iPathIMGTemp.EditValue.ToString
        My.Settings.PathIMGDef = iPathIMGDef.EditValue.ToString

        My.Settings.Serial_PortName = iSerial_Puerto.EditValue
        My.Settings.Serial_BaudRate = iSerial_Velocidad.EditValue
        ' The parity text goes through getParidad, so an unrecognised value is stored as Odd
        ' rather than failing the save.
        My.Settings.Serial_Parity = getParidad(iSerial_Paridad.EditValue)
        My.Settings.Serial_DataBits = iSerial_BitsDatos.EditValue
        My.Settings.Serial_StopBits = iSerial_BitsParada.EditValue
        My.Settings.DebugDatabaseConnection = ckDebug.Checked
        My.Settings.DebugDatabaseFileName = iPathDebug.EditValue.ToString
        My.Settings.ActiveMultiplesFTP = ckMultiplesFTP.Checked

        My.Settings.ActiveProfessionalToDescarregaRemota = iCheckProfessionalToDescarregaRemota.Checked
        My.Settings.ActiveDescarregaRemotaToProfessional = iCheckDescarregaRemotaToProfessional.Checked

        My.Settings.ServerFTPCarpetesRecepcioDescRemota = iServerFTPCarpetesRecepcioDescRemota.Text
        My.Settings.ServerFTPPathDestiRecepcioDescRemota = iServerFTPPathDestiRecepcioDescRemota.Text
        ' The password is trimmed and passed through Base64_Encrypt before storing, so the setting
        ' never holds the text exactly as typed.
        My.Settings.ServerFTPContrasenyaRecepcioDescRemota = Ixtavex.Security.Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", iServerFTPContrasenyaRecepcioDescRemota.Text.Trim)
        My.Settings.ServerFTPIPRecepcioDescRemota = iServerFTPIPRecepcioDescRemota.Text
        My.Settings.ServerFTPPortRecepcioDescRemota = Convert.ToInt32(iServerFTPPortRecepcioDescRemota.Value)
        My.Settings.ServerFTPUsuariRecepcioDescRemota = iServerFTPUsuariRecepcioDescRemota.Text
        My.Settings.ActiveServerFTPBinaryRecepcioDescRemota = iCheckServerFTPBinaryRecepcioDescRemota.Checked
        My.Settings.ActiveServerFTPPassiveRecepcioDescRemota = iCheckServerFTPPassiveRecepcioDescRemota.Checked
        My.Settings.ActiveServerFTPSSLRecepcioDescRemota = iCheckServerFTPSSLRecepcioDescRemota.Checked
        ' obj is reused for the provider combo; the stored value is the provider's Identificador,
        ' or 0 when no provider is selected.
        obj = iServerFTPProveidorRecepcioDescRemota.SelectedItem
        If ((Not obj Is Nothing) AndAlso Not obj.Value Is Nothing) Then
            ' The assignment expects the item's Value to be a ProveedorDescargaRemota; any other
            ' non-empty value would fail the conversion.
            Dim objProveedor As ProveedorDescargaRemota = obj.Value
            My.Settings.ServerFTPProveidorRecepcioDescRemota = objProveedor.Identificador
        Else
            My.Settings.ServerFTPProveidorRecepcioDescRemota = 0
        End If

        My.Settings.ServerFTPCarpetaEnviamentDescRemota = iServerFTPCarpetaEnviamentDescRemota.Text
        My.Settings.ServerFTPContrasenyaEnviamentDescRemota = Ixtavex.Security.Encryption.Base64_Encrypt("ENCRYPTION_KEY_PLACEHOLDER", iServerFTPContrasenyaEnviamentDescRemota.Text.Trim)
        My.Settings.ServerFTPIPEnviamentDescRemota = iServerFTPIPEnviamentDescRemota.Text
        My.Settings.ServerFTPPortEnviamentDescRemota = Convert.ToInt32(iServerFTPPortEnviamentDescRemota.Value)
        My.Settings.ServerFTPUsuariEnviamentDescRemota = iServerFTPUsuariEnviamentDescRemota.Text
        My.Settings.ActiveServerFTPBinaryEnviamentDescRemota = iCheckServerFTPBinaryEnviamentDescRemota.Checked
        My.Settings.ActiveServerFTPPassiveEnviamentDescRemota = iCheckServerFTPPassiveEnviamentDescRemota.Checked
        My.Settings.ActiveServerFTPSSLEnviamentDescRemota = iCheckServerFTPSSLEnviamentDescRemota.Checked
        ' The sending side repeats the receiving side's provider logic, with 0 again meaning no
        ' provider.
        obj = iServerFTPProveidorEnviamentDescRemota.SelectedItem
        If ((Not obj Is Nothing) AndAlso Not obj.Value Is Nothing) Then
            Dim objProveedor As ProveedorDescargaRemota = obj.Value
            My.Settings.ServerFTPProveidorEnviamentDescRemota = objProveedor.Identificador
        Else
            My.Settings.ServerFTPProveidorEnviamentDescRemota = 0
        End If

        Dim connectionError As String = String.Empty
        ' DefineConnections runs after all settings are assigned so it can use the values just
        ' entered. Its exception message is shown now and kept in connectionError for the message
        ' below.
        Try
            App.GetInstance().DefineConnections()
        Catch ex As Exception
            connectionError = ex.Message
            MessageBox.Show(ex.Message, My.Resources.resParametrosGenerales.DatabaseConnectionError, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' Saving to disk and closing depend only on IsDBConnected. When no exception was raised
        ' but the database is still not connected, connectionError is empty and the message shows
        ' just its two fixed lines.
        If (App.GetInstance().IsDBConnected) Then
            My.Settings.Save()
            Me.Close()
        Else
            MsgBox(My.Resources.resParametrosGenerales.msgDBnotConnectLine1 & vbCrLf & _
                   My.Resources.resParametrosGenerales.msgDBnotConnectLine2 & vbCrLf & _
                   connectionError, MsgBoxStyle.Exclamation)
        End If
    End Function

    ''' <summary>
    ''' Converts the serial-port parity text to the enum by name. For example "Even" gives
    ''' Parity.Even, while "xyz" or Nothing makes Enum.Parse throw and the Odd default is returned.
    ''' </summary>
    Private Function getParidad(ByVal paridad As String) As System.IO.Ports.Parity
        Dim result As System.IO.Ports.Parity = System.IO.Ports.Parity.Odd
        Try
            ' Enum.Parse without an ignoreCase argument is case-sensitive, so "even" also fails
            ' and falls back to Odd; Option Compare Text does not change this.
            result = System.Enum.Parse(GetType(System.IO.Ports.Parity), paridad)
        Catch ex As Exception

        End Try
        Return result
    End Function

    ''' <summary>
    ''' Closes without calling gravaDades or My.Settings.Save, so edits made on the form are not
    ''' stored.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub iPath_XOF_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPath_XOF.ButtonClick
        ' One FolderBrowserDialog is shared by all folder pickers, so each handler sets its own
        ' Description before showing it.
        FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgSelectXOF
        ' The editor changes only when the dialog ends with OK; cancelling keeps the current path.
        If FolderBrowserDialog.ShowDialog = DialogResult.OK Then iPath_XOF.EditValue = FolderBrowserDialog.SelectedPath
    End Sub

    Private Sub iPath_VEH_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPath_VEH.ButtonClick
        FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgSelectVEH
        If (FolderBrowserDialog.ShowDialog() = DialogResult.OK) Then Me.iPath_VEH.EditValue = FolderBrowserDialog.SelectedPath
    End Sub

    ''' <summary>
    ''' The handler name mentions BuscarArXOF, but it serves the iPath_Importacion editor, whose
    ''' value gravaDades stores in Path_BuscarArXOF.
    ''' </summary>
    Private Sub iPath_BuscarArXOF_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPath_Importacion.ButtonClick
        FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgCarpetaXOFSay
        If (FolderBrowserDialog.ShowDialog() = DialogResult.OK) Then Me.iPath_Importacion.EditValue = FolderBrowserDialog.SelectedPath
    End Sub

    ''' <summary>
    ''' iPath_ImportacionAdicional feeds the Path_BuscarArVEH setting in gravaDades.
    ''' </summary>
    Private Sub iPath_ImportacionAdicional_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPath_ImportacionAdicional.ButtonClick
        FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgCarpetaVEHSay
        If (FolderBrowserDialog.ShowDialog() = DialogResult.OK) Then Me.iPath_ImportacionAdicional.EditValue = FolderBrowserDialog.SelectedPath
    End Sub

    Private Sub iDatabaseName_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iDatabaseName.ButtonClick
        OpenFileDialog.Title = My.Resources.resParametrosGenerales.msgDBSay
        ' The filter has two entries, Access .mdb files first and then all files, with localised
        ' labels placed before the patterns.
        OpenFileDialog.Filter = (My.Resources.ObratorLocal.Files + " Microsoft Access (*.mdb)|*.mdb|" + My.Resources.ObratorLocal.FilesAll + " (*.*)|*.*")
        If (OpenFileDialog.ShowDialog() = DialogResult.OK) Then Me.iDatabaseName.EditValue = OpenFileDialog.FileName
    End Sub

    ''' <summary>
    ''' Keeps the schedule grid shown only while the night-time option is checked, matching
    ''' gravaDades, which reads the grid only in that state.
    ''' </summary>
    Private Sub ChkHorariNocturn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHorariNocturn.CheckedChanged
        SetGridHorarioVisibility()
    End Sub

    ''' <summary>
    ''' Always and Never make the layout item fully present or absent rather than only disabled.
    ''' </summary>
    Private Sub SetGridHorarioVisibility()
        If (chkHorariNocturn.Checked = True) Then
            LayoutHorario.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            LayoutHorario.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Shows both file-custody groups together so that their visibility follows the same checkbox
    ''' that decides whether gravaDades stores their paths.
    ''' </summary>
    Private Sub ActivarCustodiaFicheros()
        If (chk_CustodiaFitxers.Checked = True) Then
            groupDestinoFicheros.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            groupImportacionFicheros.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Else
            groupDestinoFicheros.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            groupImportacionFicheros.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the group holding the log path and e-mail, the fields that gravaDades writes
    ''' only when chk_LogIntegracioAutomatica is checked.
    ''' </summary>
    Private Sub ActivarLogIntegracioAutomatica()
        If (chk_LogIntegracioAutomatica.Checked = True) Then
            LayoutControlGroup20.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

        Else
            LayoutControlGroup20.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        End If
    End Sub

    Private Sub chk_CustodiaFitxers_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_CustodiaFitxers.CheckedChanged
        ActivarCustodiaFicheros()
    End Sub

    ''' <summary>
    ''' The combo's EditValue is cast to eConnectionType, so its items must carry values of that
    ''' enum; the panel matching the type is then chosen by showDBPanel.
    ''' </summary>
    Private Sub iDBType_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles iDBType.SelectedIndexChanged
        Dim eTipo As eConnectionType = CType(iDBType.EditValue, eConnectionType)
        showDBPanel(eTipo)
    End Sub
End Class
