''' <summary>
''' Shows versions.rtf, resolved against the working directory, as RTF in a maximized window that
''' stays off the taskbar; the setup runs both in the constructor and again on Load.
''' </summary>
Public Class frmHistorialVersiones

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.DefineScreen()
    End Sub
    Private Sub DefineScreen()
        Me.ShowInTaskbar = False
        Me.WindowState = FormWindowState.Maximized
        Estil.Look(DefaultLookAndFeel1)
        Me.Text1.Rtf = getFileVersions()
    End Sub


    Private Sub Versions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.DefineScreen()
    End Sub
    Public Function getFileVersions() As String
        Try
            Dim file As New IO.StreamReader("versions.rtf")
            Dim content As String = file.ReadToEnd
            file.Close()
            Return content
        Catch ex As Exception
            ' Any failure to open or read the file leaves the text box empty instead of raising an
            ' error.
            Return String.Empty
        End Try

    End Function
End Class
