''' <summary>Asks for the folder where the chosen files are exported.</summary>
Public Class frmEscollirPathExportacio

    Public Sub New()
        InitializeComponent()
        Estil.Form(Me, Estil.eWindowState.SizeLocked)
    End Sub

    Public ReadOnly Property DestinationPath() As String
        Get
            ' The typed or chosen path is returned with surrounding spaces trimmed. An empty box
            ' gives an empty string.
            Return Me.iPath.Text.Trim
        End Get
    End Property

    Private Sub iPath_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iPath.ButtonClick
        FolderBrowserDialog.Description = My.Resources.FormsLocal.searchFolderExport
        If FolderBrowserDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The box changes only when the dialog returns OK, so cancelling keeps the current
            ' path.
            Me.iPath.Text = FolderBrowserDialog.SelectedPath
        End If
    End Sub

End Class
