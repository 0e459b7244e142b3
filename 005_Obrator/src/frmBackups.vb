' A dialog that makes up to three independent backups in one pass: a zip of the program's data
' files, a copy of the database, and a copy of the user settings file. Each kind has a check box
' that enables its folder editor. On accept, each checked kind runs its own backup function, which
' returns success and leaves its message in the shared m_error field for the handler to show. A
' successful run writes the folder back to My.Settings, so the dialog offers it next time. Option
' Compare Text makes the string comparisons in this file, such as the SelectedPath tests,
' case-insensitive.
Option Compare Text

Imports Sistema.Framework.DatabaseTools.Common

Imports Ixtavex.Common

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Public Class frmBackups
    'Constructor
    Public Sub New()
        'Requerido por el Diseñador de Windows Forms
        InitializeComponent()
        Definescreen()
    End Sub
    ''' <summary>
    ''' Holds the message written by each backup function before it returns. For the file backup it
    ''' carries the success text too, while the database and settings backups show their own
    ''' resource text on success. It is overwritten by the next call, so it must be read straight
    ''' after each one.
    ''' </summary>
    Private m_error As String
#Region "Events d'esdeveniments"

    Private Sub frmBackups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Repeats the setup done in the constructor. Definescreen only sets control state from
        ' My.Settings, so running it twice leaves the same screen: all boxes cleared and all
        ' folder editors disabled.
        Definescreen()
    End Sub

#End Region

#Region "Private Property's"

    Private Sub Definescreen()
        Estil.FormObsolete(Me, False)
        Estil.Look(mDefaultLookAndFeel)

        'Files Backup
        chk_BkpFitxers.Checked = False
        ' The file backup can only be chosen when the option is turned on in settings, and
        ' btt_aceptar tests Enabled as well as Checked.
        chk_BkpFitxers.Enabled = My.Settings.Option_CustodiaFitxers
        iPathBackupFiles.Enabled = False
        iPathBackupFiles.EditValue = My.Settings.Path_BakupFitxers

        'Database Backup
        chk_BkpBdd.Checked = False
        iPathBackupSQL.Enabled = False
        ' SQL Server and Access each remember their own last backup folder. Any other connection
        ' type gets the database box cleared and disabled, and BddBackUp would report it as not
        ' found anyway.
        Select Case My.Settings.ConnectionType
            Case Ixtavex.DB.eConnectionType.SQLServer2005
                iPathBackupSQL.EditValue = My.Settings.Path_Bakup
            Case Ixtavex.DB.eConnectionType.MSAccess
                iPathBackupSQL.EditValue = My.Settings.path_bkpAcces
            Case Else 'SQLCE Firebird
                chk_BkpBdd.Checked = False
                chk_BkpBdd.Enabled = False
        End Select

        'Settings Backup
        chk_BkpSettings.Checked = False
        iPathBackupSettings.Enabled = False
        iPathBackupSettings.EditValue = My.Settings.PathBackupSettings
    End Sub

    Private Sub chk_BkpFitxers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_BkpFitxers.CheckedChanged
        iPathBackupFiles.Enabled = chk_BkpFitxers.Checked
    End Sub

    ''' <summary>
    ''' Runs the checked backups in a fixed order: files, database, settings. A failure only shows
    ''' its message and does not stop the later ones. The form stays open afterwards.
    ''' </summary>
    Private Sub btt_aceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btt_aceptar.Click
        If chk_BkpFitxers.Enabled AndAlso chk_BkpFitxers.Checked Then
            If FileBackUp(iPathBackupFiles.Text) Then
                My.Settings.Path_BakupFitxers = iPathBackupFiles.Text
                My.Settings.Save()
                MsgBox(m_error, MsgBoxStyle.Information)
            Else
                MsgBox(m_error, MsgBoxStyle.Critical)
            End If
        End If

        If chk_BkpBdd.Checked Then
            If BddBackUp(iPathBackupSQL.Text) Then
                ' Saves the folder to the setting that matches the connection type, mirroring the
                ' choice made in Definescreen.
                If My.Settings.ConnectionType = Ixtavex.DB.eConnectionType.MSAccess Then
                    My.Settings.path_bkpAcces = iPathBackupSQL.Text
                Else
                    My.Settings.Path_Bakup = iPathBackupSQL.Text
                End If
                My.Settings.Save()
                MsgBox(My.Resources.frmBackupsLocal.msgCopyDBOk, MsgBoxStyle.Information)
            Else
                MsgBox(m_error, MsgBoxStyle.Critical)
            End If
        End If

        If chk_BkpSettings.Enabled AndAlso chk_BkpSettings.Checked Then
            If SettingsBackUp(iPathBackupSettings.Text) Then
                My.Settings.PathBackupSettings = iPathBackupSettings.Text
                My.Settings.Save()
                MsgBox(My.Resources.frmBackupsLocal.msgCopySettingsOk, MsgBoxStyle.Information)
            Else
                MsgBox(m_error, MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    Private Sub btt_cancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btt_cancelar.Click
        ' Closes without running anything. Backups already made by an earlier accept are kept.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Gathers the files under the folder parts of path_XOF and path_VEH through ReadFiles, then
    ''' zips them into pathBackup with CompresBackup. Unlike the settings backup, the destination
    ''' folder must already exist and is not created here.
    ''' </summary>
    Private Function FileBackUp(ByVal pathBackup As String) As Boolean
        Dim tmpReadFile As New ReadFiles
        Dim aFiles As System.IO.FileInfo()

        Dim tmpXOF As String = String.Empty
        Dim tmpVEH As String = String.Empty

        If Not System.IO.Directory.Exists(pathBackup) Then
            m_error = My.Resources.frmBackupsLocal.msgFolderEmpty
            Return False
        End If

        ' With no '%' in the setting, the whole value is used as the folder.
        If My.Settings.path_XOF.IndexOf("%") = -1 Then
            tmpXOF = My.Settings.path_XOF
        ElseIf My.Settings.path_XOF.IndexOf("%") > 0 Then
            ' The character just before the first '%' is dropped as well. For example,
            ' "C:\Data\%X%" has '%' at index 8, so this keeps "C:\Data".
            ' A path that starts with '%' has no folder before it, so tmpXOF stays empty.
            tmpXOF = My.Settings.path_XOF.Substring(0, My.Settings.path_XOF.IndexOf("%") - 1)
        End If

        ' Same rule as for path_XOF: the whole value, or the part before the first '%' minus one
        ' more character, or empty when the value starts with '%'.
        If My.Settings.path_VEH.IndexOf("%") = -1 Then
            tmpVEH = My.Settings.path_VEH
        ElseIf My.Settings.path_VEH.IndexOf("%") > 0 Then
            tmpVEH = My.Settings.path_VEH.Substring(0, My.Settings.path_VEH.IndexOf("%") - 1)
        End If

        ' Both folders are added even when one of them was left empty by the '%' rule.
        tmpReadFile.AddPath(tmpXOF)
        tmpReadFile.AddPath(tmpVEH)

        aFiles = tmpReadFile.getFilesFromPath

        Dim tmpCompresBack As New CompresBackup
        If tmpCompresBack.CompresBackUpTo(pathBackup, aFiles) Then
            ' The success message names the zip file that CompresBackup produced.
            m_error = My.Resources.frmBackupsLocal.msgZipOkFormat(tmpCompresBack.ZipFileName)
            Return True
        Else
            m_error = My.Resources.ObratorLocal.msgError & ": " & tmpCompresBack.sError.ToString
            Return False
        End If
    End Function

    ''' <summary>
    ''' FactoriaBKP builds the backup object for the connection type. The SQL Server overload takes
    ''' the server, the database name and the folder; the Access overload takes the database name
    ''' setting and the folder. No object is made for other types, which then fail with the
    ''' not-found message.
    ''' </summary>
    Private Function BddBackUp(ByVal pathBackup As String) As Boolean
        Dim Database As IBackUp

        Dim myPath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        Database = Nothing

        If My.Settings.ConnectionType = Ixtavex.DB.eConnectionType.SQLServer2005 Then
            Dim tmpBackUp As New FactoriaBKP
            Database = tmpBackUp.getBackUp(My.Settings.ServerName, My.Settings.DatabaseNameSQL, pathBackup)
        ElseIf My.Settings.ConnectionType = Ixtavex.DB.eConnectionType.MSAccess Then
            Dim tmpBackupAccess As New FactoriaBKP
            Database = tmpBackupAccess.getBackUp(My.Settings.DatabaseName, pathBackup)
        End If

        If Database Is Nothing Then
            Me.m_error = My.Resources.FormsLocal.msgCopyDBNotFound
            Return False
        End If

        If Database.BddType = Ixtavex.DB.eConnectionType.MSAccess Then
            ' Access backups are refused while the folder chosen on screen is empty.
            If String.IsNullOrEmpty(pathBackup) Then
                Me.m_error = My.Resources.frmBackupsLocal.msgCopyFolderError1 & vbCrLf & _
                            My.Resources.frmBackupsLocal.msgCopyFolderError2
                Return False
            End If
        End If

        ' Credentials are set for every type, but the authentication mode is chosen only for SQL
        ' Server.
        Database.Login = My.Settings.UserId
        Database.Password = My.Settings.UserPassword

        If Database.BddType = Ixtavex.DB.eConnectionType.SQLServer2005 Then
            ' IntegratedSecuritySSPI selects Windows authentication; otherwise SQL Server logins
            ' are used with the credentials above.
            If My.Settings.IntegratedSecuritySSPI Then
                Database.Autentificacio = Common.MSSQLAuthentificationType.Windows
            Else
                Database.Autentificacio = Common.MSSQLAuthentificationType.SQLServer
            End If
        End If

        If Database.MakeBackup() Then
            Return True
        Else
            ' On failure the message comes from the backup object itself rather than from
            ' resources.
            Me.m_error = Database.sError
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies the active user.config into pathBackup under a time-stamped name, creating the folder
    ''' first when it is missing.
    ''' </summary>
    Private Function SettingsBackUp(ByVal pathBackup As String) As Boolean
        Dim lFileCopy As Boolean
        Dim sFileOrign As String

        Dim sFileDest As String
        Dim sPathDefault As String = "\user.config"
        ' Only '/' in the short date and ':' in the long time are replaced by '_'. Separators of
        ' other kinds in the current culture stay in the file name.
        Dim sFileSettings As String = "User_" & Date.Now.ToShortDateString.Replace("/", "_") & "_" & _
                                        Date.Now.ToLongTimeString.Replace(":", "_") & ".config"

        If Not System.IO.Directory.Exists(pathBackup) Then
            If Not Ixtavex.Common.IO.Directory.Create(pathBackup) Then
                Me.m_error = My.Resources.frmBackupsLocal.msgFolderNotCreated & " " & pathBackup
                Return False
            End If
        End If

        sFileDest = pathBackup & "\" & sFileSettings

        ' Looks for the source in this order: the product-version subfolder of
        ' LocalUserAppDataPath, LocalUserAppDataPath itself, the startup folder, and finally the
        ' search through local application data.
        sFileOrign = Application.LocalUserAppDataPath & "\" & Application.ProductVersion & sPathDefault
        If Not Ixtavex.Common.IO.File.Exists(sFileOrign) Then
            sFileOrign = Application.LocalUserAppDataPath & sPathDefault
            If Not Ixtavex.Common.IO.File.Exists(sFileOrign) Then
                sFileOrign = Application.StartupPath & sPathDefault
                ' Mono keeps user.config under folders of its own naming in the local application
                ' data: there the newest file holding the program's settings is the one in use.
                If Not Ixtavex.Common.IO.File.Exists(sFileOrign) Then sFileOrign = (From f In System.IO.Directory.GetFiles(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), "user.config", System.IO.SearchOption.AllDirectories) Where System.IO.File.ReadAllText(f).Contains("<Obrator.My.MySettings>") Order By System.IO.File.GetLastWriteTime(f) Descending).DefaultIfEmpty(sFileOrign).First()
                If Not Ixtavex.Common.IO.File.Exists(sFileOrign) Then
                    Me.m_error = My.Resources.frmBackupsLocal.msgSeetingsNotFound
                    Return False
                End If
            End If
        End If
        ' Overwrite is on, so a second backup taken within the same second replaces the first.
        lFileCopy = Ixtavex.Common.IO.File.Copy(sFileOrign, sFileDest, True)
        If Not lFileCopy Then
            Me.m_error = My.Resources.frmBackupsLocal.msgSeetingsNotCopied
            Return False
        End If

        Return True
    End Function

    Private Sub iPathBackupSQL_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPathBackupSQL.ButtonClick
        ' Only the database folder picker warns first. Answering No leaves the path as it was.
        If MsgBox(My.Resources.frmBackupsLocal.msgWarningPath & vbCrLf & vbCrLf & My.Resources.frmBackupsLocal.questionContinue, MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

        fbd_SearchDirectori.Description = My.Resources.frmBackupsLocal.msgFolderPick
        If fbd_SearchDirectori.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A cancelled or empty choice keeps the previous folder.
            If Not (fbd_SearchDirectori.SelectedPath = String.Empty) Then
                iPathBackupSQL.EditValue = fbd_SearchDirectori.SelectedPath
            End If
        End If
    End Sub

    Private Sub iPathBackupSettings_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPathBackupSettings.ButtonClick
        ' All three pickers share one folder dialog, so it opens wherever the last selection left
        ' it.
        fbd_SearchDirectori.Description = My.Resources.frmBackupsLocal.msgFolderPick
        If fbd_SearchDirectori.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not (fbd_SearchDirectori.SelectedPath = String.Empty) Then
                iPathBackupSettings.EditValue = fbd_SearchDirectori.SelectedPath
            End If
        End If
    End Sub

    Private Sub btte_PathBkpFiles_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPathBackupFiles.ButtonClick
        fbd_SearchDirectori.Description = My.Resources.frmBackupsLocal.msgFolderPick
        If fbd_SearchDirectori.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not (fbd_SearchDirectori.SelectedPath = String.Empty) Then
                iPathBackupFiles.EditValue = fbd_SearchDirectori.SelectedPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticking or clearing the box enables or disables its folder editor, as for the other two
    ''' backups.
    ''' </summary>
    Private Sub chk_BkpBdd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_BkpBdd.CheckedChanged
        iPathBackupSQL.Enabled = chk_BkpBdd.Checked
    End Sub

    Private Sub chk_BkpSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_BkpSettings.CheckedChanged
        iPathBackupSettings.Enabled = chk_BkpSettings.Checked
    End Sub
#End Region

End Class
