' Event handlers and checks for the general-settings form. Check boxes enable, disable or clear
' the controls that depend on them. Path buttons fill editors from the shared FolderBrowserDialog
' or OpenFileDialog, or from fixed defaults once the user confirms. The Verify and IsValid
' functions return False on the first bad value, after switching TabGeneral to the page that holds
' it and showing a message. Several checks use the params object and read params.sError right
' after a failed call. Option Compare Text makes every = string comparison in this file
' case-insensitive.
Option Compare Text

Imports DigitalData
Imports Ixtavex.Common
Imports Ixtavex.DB
Imports Microsoft.Win32

Partial Public Class frmParametrosGenerales
  Inherits DevExpress.XtraEditors.XtraForm

#Region "Autenticación Web-Services"

  ''' <summary>
  ''' Passes True to EnableFields when the first entry (index 0) is selected, and False for any
  ''' other index.
  ''' </summary>
  Private Sub iAutenticationMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iAutenticationMode.SelectedIndexChanged
    EnableFields(iAutenticationMode.SelectedIndex = 0)
  End Sub

#End Region

#Region " Potencia (tab Entrada y Salida) "

  ''' <summary>
  ''' Reintegrar gates Desintegrar. Clearing it also clears and locks Desintegrar. Re-checking it
  ''' only unlocks Desintegrar and leaves it unchecked.
  ''' </summary>
  Private Sub chk_PotReintegrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_PotReintegrar.CheckedChanged
    If chk_PotReintegrar.Checked = False Then
      chk_PotDesintegrar.EditValue = False
      chk_PotDesintegrar.Enabled = False
    Else
      chk_PotDesintegrar.Enabled = True
    End If
  End Sub

#End Region

#Region " copia de seguridad (tab Base de Datos) "

  ''' <summary>
  ''' FolderBrowserDialog is one instance shared by every folder button, so each handler sets its
  ''' own Description before showing it. Cancel leaves the editor value unchanged.
  ''' </summary>
  Private Sub btte_PathCopiasSeguridad_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPathBackupAccess.ButtonClick
    FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgCarpetaBackupSay
    If FolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      iPathBackupAccess.EditValue = FolderBrowserDialog.SelectedPath
    End If
  End Sub

  ''' <summary>
  ''' Same flow as the Access backup button, but it fills the SQL Server backup path editor.
  ''' </summary>
  Private Sub te_PathCopiaSeguretatSQL_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPathBackupSQL.ButtonClick
    FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgCarpetaBackupSay
    If FolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      iPathBackupSQL.EditValue = FolderBrowserDialog.SelectedPath
    End If
  End Sub

  ''' <summary>
  ''' CheckFileExists = False lets the user name a debug file that does not exist yet.
  ''' CheckPathExists = True still requires its folder to exist.
  ''' </summary>
  Private Sub te_DebugFile_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPathDebug.ButtonClick
    OpenFileDialog.Title = My.Resources.resParametrosGenerales.msgFileDebug
    OpenFileDialog.CheckFileExists = False
    OpenFileDialog.CheckPathExists = True
    ' The filter is description|pattern pairs joined by '|', giving three entries: .txt, .log and
    ' all files. The resource texts prefix the first and last descriptions.
    OpenFileDialog.Filter = My.Resources.ObratorLocal.Files & " Text files (*.txt)|*.txt| Log files (*.log)|*.log|" & My.Resources.ObratorLocal.FilesAll & " (*.*)|*.*"
    If OpenFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      iPathDebug.EditValue = OpenFileDialog.FileName
    End If
  End Sub

#End Region

#Region " Configuracion (tab General) "

  ''' <summary>
  ''' Both password editors follow the check box. Unchecking disables them but keeps whatever was
  ''' typed.
  ''' </summary>
  Private Sub iCheckPasswordIni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iCheckPasswordIni.CheckedChanged
    iPasswordIni1.Enabled = iCheckPasswordIni.Checked
    iPasswordIni2.Enabled = iCheckPasswordIni.Checked
  End Sub

  Private Sub iCheckPasswordPar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iCheckPasswordPar.CheckedChanged
    iPasswordPar1.Enabled = iCheckPasswordPar.Checked
    iPasswordPar2.Enabled = iCheckPasswordPar.Checked
  End Sub

  ''' <summary>
  ''' A blank editor is turned into 0 when the user leaves it, so later numeric reads of autoMinutes
  ''' get a number instead of an empty text.
  ''' </summary>
  Private Sub autoMinutes_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
    If autoMinutes.EditValue.ToString = String.Empty Then
      autoMinutes.EditValue = 0
    End If
  End Sub

  ''' <summary>
  ''' Each LinkTo method only stores a tab page in m_TabOpen. Nothing here selects the page, so the
  ''' caller must set it before m_TabOpen is used.
  ''' </summary>
  Public Sub LinkToUbicacioFitxers()
    m_TabOpen = tabFicheros
  End Sub

  Public Sub LinkToDescarreguesRemotes()
    m_TabOpen = TabDescarreguesRemotes
  End Sub

  Public Sub LinkToBasedeDades()
    m_TabOpen = tabBaseDatos
  End Sub

  ''' <summary>
  ''' The two Ifs are independent. If ConnectionType is neither Access nor SqlServer, only the
  ''' database tab is stored and no backup editor gets focus.
  ''' </summary>
  Public Sub LinkToPathBaseDeDades()
    m_TabOpen = tabBaseDatos
    If My.Settings.ConnectionType = eConnectionType.Access Then
      iPathBackupAccess.Select()
    End If
    If My.Settings.ConnectionType = eConnectionType.SqlServer Then
      iPathBackupSQL.Select()
    End If
  End Sub

#Region " Colores "

  ''' <summary>
  ''' Answering Yes overwrites all fourteen color editors: five state backgrounds, their five text
  ''' colors and four infraction colors. Answering No leaves all of them as they were.
  ''' </summary>
  Private Sub btnRestoreColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreColors.Click
    If MessageBox.Show(My.Resources.resParametrosGenerales.Question_RestablecerColores, "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      iColorDrive.EditValue = Color.Firebrick
      iColorPause.EditValue = Color.YellowGreen
      iColorWork.EditValue = Color.Gold
      iColorAvailable.EditValue = Color.SteelBlue
      iColorNoCard.EditValue = Color.OliveDrab

      ' Text colors pair with the backgrounds above, e.g. white text on the Firebrick drive color
      ' and black text on the Gold work color.
      iColorDriveText.EditValue = Color.White
      iColorPauseText.EditValue = Color.Black
      iColorWorkText.EditValue = Color.Black
      iColorAvailableText.EditValue = Color.White
      iColorNoCardText.EditValue = Color.Black

      ' Infraction colors are reset together with the state colors in the same Yes branch.
      iColorInfrLeve.EditValue = Color.RoyalBlue
      iColorInfrGrave.EditValue = Color.Orange
      iColorInfrMGrave.EditValue = Color.Crimson
      iColorInfrIncidencia.EditValue = Color.Purple
    End If
  End Sub

#End Region

#Region " Rutas ficheros "

  ''' <summary>
  ''' The same literal appears in the question and in the assignment, so a new default must be
  ''' changed in both places. Tokens such as %year% and %drivercard% are stored as typed and are not
  ''' expanded here.
  ''' </summary>
  Private Sub btnDefaultDriverPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultDriverPath.Click
    If MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.Question_DriverPath, _
                                     "c:\obrator\professional\conductores\%year%\%drivercard%") _
        , My.Resources.Mensajes.Caption_Pregunta _
        , MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      iPath_XOF.EditValue = "c:\obrator\professional\conductores\%year%\%drivercard%"
    End If
  End Sub

  ''' <summary>
  ''' Vehicle counterpart of the driver default. It uses the %vehicle% token instead of
  ''' %drivercard%.
  ''' </summary>
  Private Sub btnDefaultVehiclePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultVehiclePath.Click
    If MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.Question_VehiclePath, _
                                     "c:\obrator\professional\vehiculos\%year%\%vehicle%") _
        , My.Resources.Mensajes.Caption_Pregunta _
        , MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      iPath_VEH.EditValue = "c:\obrator\professional\vehiculos\%year%\%vehicle%"
    End If
  End Sub

  ''' <summary>
  ''' Browse for the temporary image folder. The chosen path replaces the editor value only on OK.
  ''' </summary>
  Private Sub iPathIMGTemp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPathIMGTemp.ButtonClick
    FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgSelectIMGTemp
    If FolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      iPathIMGTemp.EditValue = FolderBrowserDialog.SelectedPath
    End If
  End Sub

  ''' <summary>
  ''' Browse for the final image folder, using the same shared dialog as the temporary one.
  ''' </summary>
  Private Sub iPathIMGDef_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPathIMGDef.ButtonClick
    FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgSelectIMGDef
    If FolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      iPathIMGDef.EditValue = FolderBrowserDialog.SelectedPath
    End If
  End Sub

  ''' <summary>
  ''' The temporary import default has no tokens, so it is a plain folder.
  ''' </summary>
  Private Sub btnDefaultFileTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultFileTemp.Click
    If MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.Question_TempPath, _
                                     "c:\obrator\temp") _
        , My.Resources.Mensajes.Caption_Pregunta _
        , MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      iPath_Importacion.EditValue = "c:\obrator\temp"
    End If
  End Sub

  ''' <summary>
  ''' Confirms and then writes the fixed temporary-image folder into iPathIMGTemp.
  ''' </summary>
  Private Sub btnDefaultIMGTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultIMGTemp.Click
    If MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.Question_IMG_TMPPath, _
                                     "c:\obrator\professional\img-tmp") _
        , My.Resources.Mensajes.Caption_Pregunta _
        , MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      iPathIMGTemp.EditValue = "c:\obrator\professional\img-tmp"
    End If
  End Sub

  ''' <summary>
  ''' Final image default. Like the driver path, it keeps %year% and %drivercard% tokens in the
  ''' stored value.
  ''' </summary>
  Private Sub btnDefaultIMGDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultIMGDef.Click
    If MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.Question_IMG_TMPPath, _
                                     "c:\obrator\professional\imagenes\%year%\%drivercard%") _
        , My.Resources.Mensajes.Caption_Pregunta _
        , MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      iPathIMGDef.EditValue = "c:\obrator\professional\imagenes\%year%\%drivercard%"
    End If
  End Sub

#End Region

#End Region

#Region " Verificación "

#Region " Avisos próximas descargas (tab Avisos) "

  Private Function VerifyEmailMulti(ByRef iControl As DevExpress.XtraEditors.TextEdit, ByRef tab As DevExpress.XtraLayout.LayoutControlGroup, ByVal errorMessage As String) As Boolean
    Dim str As String = iControl.Text.Trim

    Dim arrayMails() As String = str.Split(New Char() {Convert.ToChar(";")}, StringSplitOptions.RemoveEmptyEntries)
    For Each mail As String In arrayMails
      ' Stops at the first invalid address: it switches to the given tab, focuses the editor,
      ' shows errorMessage and returns False. Later addresses are not checked.
      If Not Ixtavex.Common.Mail.Address.IsValidate(mail) Then
        Me.TabGeneral.SelectedTabPage = tab
        iControl.Select()
        Windows.Forms.MessageBox.Show(errorMessage, _
                                      My.Resources.ObratorLocal.msgError, _
                                      MessageBoxButtons.OK, _
                                      MessageBoxIcon.Error)
        Return False
      End If
    Next
    Return True
  End Function

  ''' <summary>
  ''' Single-address version. The whole trimmed text goes to IsValidate as one value, with no
  ''' splitting.
  ''' </summary>
  Private Function VerifyEmail(ByRef iControl As DevExpress.XtraEditors.TextEdit, ByRef tab As DevExpress.XtraLayout.LayoutControlGroup, ByVal errorMessage As String) As Boolean
    Dim str As String = iControl.Text.Trim
    If Not Ixtavex.Common.Mail.Address.IsValidate(str) Then
      Me.TabGeneral.SelectedTabPage = tab
      iControl.Select()
      Windows.Forms.MessageBox.Show(errorMessage, _
                                    My.Resources.ObratorLocal.msgError, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
      Return False
    End If
    Return True
  End Function

  ''' <summary>
  ''' Order matters: first normalize the path ending, then check the folder and offer to create it,
  ''' then check the tokens with ParametresCorrectes. A normalized path is written back to the
  ''' editor, so the user sees the stored value.
  ''' </summary>
  Private Function VerifyPath(ByRef iControl As DevExpress.XtraEditors.ButtonEdit, ByRef tab As DevExpress.XtraLayout.LayoutControlGroup, ByVal errorMessage As String) As Boolean
    Dim path As String = iControl.EditValue.ToString.Trim

    If params.BadPathEnds(path) Then
      path = GestorPaths.RemoveLastBackSlash(path)
      iControl.EditValue = path
    End If

    If Not params.PathCorrecte(path) Then
      ' An empty path never triggers the create-folder question. It goes straight to the second
      ' PathCorrecte check.
      If path <> String.Empty Then
        Me.TabGeneral.SelectedTabPage = tab
        If System.Windows.Forms.MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.QuestionCreateFolder, path), _
                                 My.Resources.ObratorLocal.msgQuestion, _
                                 MessageBoxButtons.YesNo, _
                                 MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
          ' Creates the folder that GetFolderWithoutParams derives from the path, not the raw
          ' text, so token parts are not passed literally to Directory.Create.
          Ixtavex.Common.IO.Directory.Create(params.GetFolderWithoutParams(path))
        End If
      End If
      ' Checked again because creation may have fixed the path. It still fails on a No answer, a
      ' failed creation or an empty path, and params.sError is then prefixed to errorMessage.
      If Not params.PathCorrecte(path) Then
        iControl.Select()
        System.Windows.Forms.MessageBox.Show(params.sError & ". " & errorMessage, _
                                             My.Resources.ObratorLocal.msgError, _
                                             MessageBoxButtons.OK, _
                                             MessageBoxIcon.Error)
        Return False
      End If
    End If
    ' Reached only by a path that passes PathCorrecte, either at once or after creation. The error
    ' text here is params.sError alone.
    If Not params.ParametresCorrectes(path) Then
      Me.TabGeneral.SelectedTabPage = tab
      iControl.Select()
      System.Windows.Forms.MessageBox.Show(params.sError, _
                                        My.Resources.ObratorLocal.msgError, _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Error)
      Return False
    End If
    Return True
  End Function

  ''' <summary>
  ''' The three editor values go to TramsAvisosCorrectes in low, middle, high order. Each IsValid
  ''' check returns at its first failure, so one call shows at most one message.
  ''' </summary>
  Private Function IsValid_ProximasDescargas() As Boolean
    If Not params.TramsAvisosCorrectes(CInt(te_ShowInfoLow.EditValue), CInt(te_ShowInfoMiddle.EditValue), CInt(te_ShowInfoHight.EditValue)) Then
      Me.TabGeneral.SelectedTabPage = tabAvisos
      System.Windows.Forms.MessageBox.Show(params.sError, _
                                           My.Resources.ObratorLocal.msgError, _
                                           MessageBoxButtons.OK, _
                                           MessageBoxIcon.Error)
      Return False
    End If
    ' Upper bounds only: 30 days for driver files (30 passes, 31 fails) and 90 for vehicle files.
    ' No lower bound is checked here.
    If CInt(te_maxXOF.EditValue) > 30 Then
      Me.TabGeneral.SelectedTabPage = tabAvisos
      System.Windows.Forms.MessageBox.Show(My.Resources.resParametrosGenerales.msgMaxDaysXOFError, _
                                                   My.Resources.ObratorLocal.msgError, _
                                                   MessageBoxButtons.OK, _
                                                   MessageBoxIcon.Error)
      Return False
    End If
    If CInt(te_maxVEH.EditValue) > 90 Then
      Me.TabGeneral.SelectedTabPage = tabAvisos
      System.Windows.Forms.MessageBox.Show(My.Resources.resParametrosGenerales.msgMaxDaysVEHError, _
                                                   My.Resources.ObratorLocal.msgError, _
                                                   MessageBoxButtons.OK, _
                                                   MessageBoxIcon.Error)
      Return False
    End If
    Return True
  End Function

#End Region

#Region " Ubicación de los archivos "

#Region " descargas automáticas "

  ''' <summary>
  ''' Driver and vehicle paths both go through VerifyPath and report on tabFicheros with their own
  ''' messages.
  ''' </summary>
  Private Function IsValid_Conductor() As Boolean
    Return VerifyPath(iPath_XOF, tabFicheros, My.Resources.resParametrosGenerales.msgCarpetaXOFError)
  End Function

  Private Function IsValid_Vehiculo() As Boolean
    Return VerifyPath(iPath_VEH, tabFicheros, My.Resources.resParametrosGenerales.msgCarpetaVEHError)
  End Function

#End Region

#Region " integración automática "

  ''' <summary>
  ''' The automatic-integration log folder uses the same create-or-fail flow as the other file
  ''' paths.
  ''' </summary>
  Private Function IsValid_DirectoryLog() As Boolean
    Return VerifyPath(iPath_LogIntegracioAuto, tabFicheros, My.Resources.resParametrosGenerales.msgCarpetaLogError)
  End Function


  ''' <summary>
  ''' Empty text is accepted without a check. IsNullOrEmpty does not trim, so "   " reaches
  ''' VerifyEmailMulti, trims to nothing and also returns True.
  ''' </summary>
  Private Function IsValid_EmailLog() As Boolean
    If String.IsNullOrEmpty(iEmailNotificacioLogIntegracioAuto.Text) Then
      Return True
    End If
    Return Me.VerifyEmailMulti(iEmailNotificacioLogIntegracioAuto, tabFicheros, My.Resources.resParametrosGenerales.msgEmailLogError)
  End Function

#End Region

  ''' <summary>
  ''' The main import folder is required to pass VerifyPath, unlike the additional one below.
  ''' </summary>
  Private Function IsValid_PathImportacionPrincipal() As Boolean
    Return VerifyPath(iPath_Importacion, tabFicheros, My.Resources.resParametrosGenerales.msgCarpetaImportError)
  End Function

  ''' <summary>
  ''' A blank additional path is accepted. A copy of the main path is cleared and accepted without
  ''' VerifyPath. Thanks to Option Compare Text, "C:\Obrator\Temp" matches "c:\obrator\temp", but
  ''' this comparison is not trimmed, so a trailing space makes the two paths differ.
  ''' </summary>
  Private Function IsValid_PathImportacionAdicional() As Boolean
    If iPath_ImportacionAdicional.EditValue.ToString.Trim = String.Empty Then Return True
    If iPath_Importacion.EditValue.ToString = iPath_ImportacionAdicional.EditValue.ToString Then
      iPath_ImportacionAdicional.EditValue = String.Empty
      Return True
    End If
    Return VerifyPath(iPath_ImportacionAdicional, tabFicheros, My.Resources.resParametrosGenerales.msgCarpetaImportError)
  End Function

#End Region

#End Region

#Region " Regional y Entorno "

  ''' <summary>
  ''' The minutes editor is usable only with the timer on. The log check depends on both automatic
  ''' triggers, so it is re-evaluated here.
  ''' </summary>
  Private Sub chk_IntegracioAutomaticaTimer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_IntegracioAutomaticaTimer.CheckedChanged
    autoMinutes.Enabled = chk_IntegracioAutomaticaTimer.Checked
    pVerificarActivacioCheckLogIntegracioAutomatica()
  End Sub

  ''' <summary>
  ''' The log check is usable when either the startup or the timer trigger is on. When both are off
  ''' it is also cleared. If it was checked, clearing it fires its handler, which disables the log
  ''' path, e-mail and default button.
  ''' </summary>
  Private Sub pVerificarActivacioCheckLogIntegracioAutomatica()
    chk_LogIntegracioAutomatica.Enabled = chk_IntegracioAutomaticaStartUp.Checked OrElse chk_IntegracioAutomaticaTimer.Checked
    If Not chk_LogIntegracioAutomatica.Enabled Then
      chk_LogIntegracioAutomatica.Checked = False
    End If
  End Sub

  ''' <summary>
  ''' The debug file path is editable only while debugging is checked, and its value is kept when
  ''' disabled.
  ''' </summary>
  Private Sub ckDebug_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckDebug.CheckedChanged
    iPathDebug.Enabled = ckDebug.Checked
  End Sub

  ''' <summary>
  ''' Turning file integration off clears and locks both re-integration options and both automatic
  ''' triggers. Clearing the triggers cascades through
  ''' pVerificarActivacioCheckLogIntegracioAutomatica and turns the log check off as well.
  ''' </summary>
  Private Sub chk_PermitirIntegracionFicheros_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_PermitirIntegracionFicheros.CheckedChanged
    If Not chk_PermitirIntegracionFicheros.Checked Then
      chk_PotReintegrar.Checked = False
      chk_PotReintegrar.EditValue = False
      chk_PotDesintegrar.Checked = False
      chk_PotDesintegrar.EditValue = False
      chk_PotReintegrar.Enabled = False
      chk_PotDesintegrar.Enabled = False
      chk_IntegracioAutomaticaStartUp.EditValue = False
      chk_IntegracioAutomaticaTimer.EditValue = False
      chk_IntegracioAutomaticaStartUp.Enabled = False
      chk_IntegracioAutomaticaTimer.Enabled = False
    Else
      ' Only Reintegrar is unlocked here. Desintegrar becomes usable later through Reintegrar's
      ' own handler once Reintegrar is checked.
      chk_PotReintegrar.Enabled = True
      ' The automatic triggers always restart unchecked when integration is re-enabled, so earlier
      ' choices are not restored.
      chk_IntegracioAutomaticaStartUp.Checked = False
      chk_IntegracioAutomaticaTimer.Checked = False
      chk_IntegracioAutomaticaStartUp.Enabled = True
      chk_IntegracioAutomaticaTimer.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' Confirms and then sets the fixed log folder, which has no tokens.
  ''' </summary>
  Private Sub btnDefaultFileLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultFileLog.Click
    If MessageBox.Show(String.Format(My.Resources.resParametrosGenerales.Question_LogPath, _
                                     "c:\obrator\log") _
        , My.Resources.Mensajes.Caption_Pregunta _
        , MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      iPath_LogIntegracioAuto.EditValue = "c:\obrator\log"
    End If
  End Sub

  ''' <summary>
  ''' The startup trigger feeds the same rule as the timer trigger.
  ''' </summary>
  Private Sub chk_IntegracioAutomaticaStartUp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_IntegracioAutomaticaStartUp.CheckedChanged
    pVerificarActivacioCheckLogIntegracioAutomatica()
  End Sub

  ''' <summary>
  ''' The log path, notification e-mail and default-path button are enabled and disabled together
  ''' with the log check. Their values are kept while disabled.
  ''' </summary>
  Private Sub chk_LogIntegracioAutomatica_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_LogIntegracioAutomatica.CheckedChanged
    If chk_LogIntegracioAutomatica.Checked Then
      iPath_LogIntegracioAuto.Enabled = True
      iEmailNotificacioLogIntegracioAuto.Enabled = True
      btnDefaultFileLog.Enabled = True
    Else
      iPath_LogIntegracioAuto.Enabled = False
      iEmailNotificacioLogIntegracioAuto.Enabled = False
      btnDefaultFileLog.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Browse for the automatic-integration log folder with the shared dialog.
  ''' </summary>
  Private Sub iPath_LogIntegracioAuto_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPath_LogIntegracioAuto.ButtonClick
    FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgSelectLOG
    If FolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      iPath_LogIntegracioAuto.EditValue = FolderBrowserDialog.SelectedPath
    End If
  End Sub

#End Region

#Region "ObratorWEB"

  ''' <summary>
  ''' Uses CheckState, so an indeterminate state counts as off. The FTP log path follows whether the
  ''' automatic FTP check is enabled, not whether it is checked.
  ''' </summary>
  Private Sub chk_PermitirObratorWeb_CheckStateChanged(sender As Object, e As System.EventArgs) Handles chk_PermitirObratorWeb.CheckStateChanged
    chk_EnvioAutomaticoFTP.Enabled = chk_PermitirObratorWeb.CheckState = CheckState.Checked
    iPath_LogFTP.Enabled = chk_EnvioAutomaticoFTP.Enabled
  End Sub

  ''' <summary>
  ''' Browse for the FTP log folder.
  ''' </summary>
  Private Sub iPath_LogFTP_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPath_LogFTP.ButtonClick
    FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.msgSelectLogFTP
    If FolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      iPath_LogFTP.EditValue = FolderBrowserDialog.SelectedPath
    End If
  End Sub

#End Region

#Region "DATOS FTP"

  ''' <summary>
  ''' LayoutVisibility.Never hides the layout item and frees its space. Always shows it again
  ''' whenever the box is checked.
  ''' </summary>
  Private Sub iCheckAnalyzeToProfessional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iCheckDescarregaRemotaToProfessional.CheckedChanged
    If iCheckDescarregaRemotaToProfessional.Checked Then
      layoutFTPAnalyzeToProfessional.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
    Else
      layoutFTPAnalyzeToProfessional.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
    End If
  End Sub

  Private Sub iCheckProfessionalToAnalyze_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles iCheckProfessionalToDescarregaRemota.CheckedChanged
    If iCheckProfessionalToDescarregaRemota.Checked Then
      layoutFTPProfessionalToAnalyze.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
    Else
      layoutFTPProfessionalToAnalyze.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
    End If
  End Sub

  ''' <summary>
  ''' Connection test for the receiving server. It builds the server address from IP, port and SSL
  ''' with an empty folder, then lists files with the user, password, passive and binary settings.
  ''' The exception variable starts as Nothing, and success is reported only if it is still Nothing
  ''' after the call. The returned list is not inspected.
  ''' </summary>
  Private Sub iBtnVerificarFTPRecepcioAnalyze_Click(sender As System.Object, e As System.EventArgs) Handles iBtnVerificarFTPRecepcioAnalyze.Click
    Dim exception As Exception = Nothing
    Dim ListFilesServer As List(Of String)

    ListFilesServer = FTPServer.ListFilesOfDirectoryFTP(iServerFTPUsuariRecepcioDescRemota.Text,
                                                        iServerFTPContrasenyaRecepcioDescRemota.Text,
                                                        iCheckServerFTPPassiveRecepcioDescRemota.Checked,
                                                        iCheckServerFTPBinaryRecepcioDescRemota.Checked,
                                                        FTPServer.GetPathFolderServerFTP(iServerFTPIPRecepcioDescRemota.Text,
                                                                                         Convert.ToInt32(iServerFTPPortRecepcioDescRemota.Value),
                                                                                         iCheckServerFTPSSLRecepcioDescRemota.Checked,
                                                                                         String.Empty),
                                                        1,
                                                        exception)

    If exception Is Nothing Then
      MsgBox(My.Resources.resParametrosGenerales.VerificacionOk, MsgBoxStyle.Information)
    Else
      MsgBox("Error: " & exception.Message, MsgBoxStyle.Critical)
    End If
  End Sub

  ''' <summary>
  ''' Browse for the local folder named by this editor for storing remote files.
  ''' </summary>
  Private Sub iServerFTPPathDestiRecepcioDescRemota_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iServerFTPPathDestiRecepcioDescRemota.ButtonClick
    FolderBrowserDialog.Description = My.Resources.resParametrosGenerales.SeleccionarCarpetaAlmacenarArchivosRemotos
    If FolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
      iServerFTPPathDestiRecepcioDescRemota.EditValue = FolderBrowserDialog.SelectedPath
    End If
  End Sub

  ''' <summary>
  ''' Same test as the receiving button, but every value comes from the Enviament fields. Its result
  ''' is again judged only by the exception variable.
  ''' </summary>
  Private Sub iBtnVerificarFTPEnviamentAnalyze_Click(sender As System.Object, e As System.EventArgs) Handles iBtnVerificarFTPEnviamentAnalyze.Click
    Dim exception As Exception = Nothing
    Dim ListFilesServer As List(Of String)

    ListFilesServer = FTPServer.ListFilesOfDirectoryFTP(iServerFTPUsuariEnviamentDescRemota.Text,
                                                        iServerFTPContrasenyaEnviamentDescRemota.Text,
                                                        iCheckServerFTPPassiveEnviamentDescRemota.Checked,
                                                        iCheckServerFTPBinaryEnviamentDescRemota.Checked,
                                                        FTPServer.GetPathFolderServerFTP(iServerFTPIPEnviamentDescRemota.Text,
                                                                                         Convert.ToInt32(iServerFTPPortEnviamentDescRemota.Value),
                                                                                         iCheckServerFTPSSLEnviamentDescRemota.Checked,
                                                                                         String.Empty),
                                                        1,
                                                        exception)

    If exception Is Nothing Then
      MsgBox(My.Resources.resParametrosGenerales.VerificacionOk, MsgBoxStyle.Information)
    Else
      MsgBox("Error: " & exception.Message, MsgBoxStyle.Critical)
    End If
  End Sub

#End Region

End Class
