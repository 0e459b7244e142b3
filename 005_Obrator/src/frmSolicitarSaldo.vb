Public Class frmSolicitarSaldo

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Estil.Form(Me, Estil.eWindowState.AlmostFullScreen)
    End Sub

    Private Sub frmSolicitarSaldo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim url As String = DigitalData.Dominio.SMS.GetUrlPayPal()
            WebBrowser.Navigate(url)
        Catch ex As Exception
            ' Any failure fetching the address or navigating is only shown in a message box; the
            ' form stays open.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
