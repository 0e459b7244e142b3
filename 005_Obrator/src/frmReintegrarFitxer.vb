' Lets the user either confirm that a tachograph file should be split out or pick a copy of that
' file on disk to re-integrate, with the chosen path returned through UbicacioArxiu. Callers set
' operacio, cFileName and DirectoriInicial after construction and before showing the form.
' DefineScreen then sets the mode on Load. In split mode the path box is locked and OK is enabled
' at once; otherwise OK stays disabled until a file whose path contains cFileName is picked.
Option Compare Text

Imports System.Windows.Forms
Imports DigitalTacho.Dictionary

Public Class frmReintegrarFitxer

    Private myApp As App = App.GetInstance
    Public operacio As frmGestionFicheros.eTypeDesintegracio
    ''' <summary>
    ''' Used in the title, as the dialog filter and default name, and as the text the picked path
    ''' must contain.
    ''' </summary>
    Public cFileName As String = String.Empty
    Public nFileId As Integer = 0
    Public eTypeDV As DigitalTacho.Dictionary.eTypeDV
    Public DirectoriInicial As String = ""

    Public ReadOnly Property UbicacioArxiu As String
        Get
            ' Empty until a matching file is picked, and cleared again by a non-matching pick.
            Return iFilePlace.Text
        End Get
    End Property

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        DefineScreen()

    End Sub

    Private Sub reIntegrarFitxer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs again here because the constructor's call still sees the default field values,
        ' while the Load call sees the ones the caller set.
        DefineScreen()
    End Sub

    Private Sub DefineScreen()
        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen

        If operacio = frmGestionFicheros.eTypeDesintegracio.Desintegrar Then
            iFilePlace.Enabled = False
            bOK.Enabled = True
            Me.Text = My.Resources.IntegrarFitxerLocal.msgreIntegrarFitxerDes & " " & cFileName
        Else
            iFilePlace.Enabled = True
            bOK.Enabled = False
            Me.Text = My.Resources.IntegrarFitxerLocal.msgreIntegrarFitxerRei & " " & cFileName
        End If
    End Sub

    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bOK.Click
        ' No Close call is needed, since setting DialogResult on a form shown modally closes it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub iFilePlace_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles iFilePlace.ButtonClick
        OpenFileDialog.CheckFileExists = True
        OpenFileDialog.CheckPathExists = True
        ' The filter pattern is the file name itself, so the dialog lists only files with that
        ' name.
        OpenFileDialog.Filter = "Digital Tacho File |" & Me.cFileName
        OpenFileDialog.FileName = Me.cFileName
        If String.IsNullOrEmpty(DirectoriInicial) Then
            OpenFileDialog.InitialDirectory = My.Settings.LastImportFolder
        Else
            OpenFileDialog.InitialDirectory = DirectoriInicial
        End If

        ' Cancelling the dialog keeps the previous path and OK state.
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The name is matched ordinally and without regard to case, since Option Compare Text
            ' does not apply to String methods. A non-matching pick clears the path and disables OK.
            If OpenFileDialog.FileName.IndexOf(Me.cFileName, System.StringComparison.OrdinalIgnoreCase) >= 0 Then
                iFilePlace.Text = OpenFileDialog.FileName
                bOK.Enabled = True
            Else
                iFilePlace.Text = String.Empty
                bOK.Enabled = False
            End If
        End If

    End Sub


End Class
