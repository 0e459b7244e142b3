' Modal login dialog: it shows the configured server name, gives the caller the typed user name
' and password through read-only properties, and reports acceptance or cancellation as its
' DialogResult. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Public Class frmLoginSQL

    Public Sub New()
        ' Aquesta cridada és requerida pel Disenyador.
        InitializeComponent()
        ' This also runs on Load, so the server label is refreshed from settings whenever the form
        ' loads.
        DefineScreen()

    End Sub

    Private Sub DefineScreen()

        Estil.Look(DefaultLookAndFeel1)
        Me.lblServer.Text = My.Settings.ServerName
    End Sub

    Private Sub frmLogginSQL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DefineScreen()

    End Sub

    Public ReadOnly Property LoginName() As String
        Get
            Return te_Usuari.Text
        End Get

    End Property

    Public ReadOnly Property LoginPassword() As String

        Get
            Return te_password.Text
        End Get

    End Property

#Region "Control inputs"
    Dim texte As String = ""
#End Region

    Private Sub btt_acceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcceptar.Click
        ' The caller should check for OK before reading LoginName and LoginPassword.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btt_cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
