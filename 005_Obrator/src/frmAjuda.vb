Public Class frmAjuda

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    Public Sub New(ByVal _Titol As String, ByVal _Text As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = _Titol
        Me.iAyuda.Text = _Text
        btnAceptar.Text = My.Resources.frmAyuda.Acceptar
        grpInformacio.Text = My.Resources.frmAyuda.Informacion
        ' The current four-digit year is prepended to the label text set in the designer.
        lblGalrivio.Text = String.Format("{0:yyyy}", Now) & lblGalrivio.Text
    End Sub

    Private Sub frmAjuda_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Focus moves to OK on each activation, so Enter closes the dialog.
        btnAceptar.Focus()
    End Sub

End Class
