''' <summary>Asks for a password: the start password, or the one a caption names.</summary>
Public Class frmLogin

    Public Sub New()
        InitializeComponent()
        Estil.Form(Me, Estil.eWindowState.SizeLocked)
    End Sub

    Public Sub New(ByVal _caption As String)
        Me.New()
        Me.lblPassword.Text = _caption
    End Sub

    Public ReadOnly Property LoginPassword() As String
        Get
            Return Me.iPassword.Text
        End Get
    End Property

End Class
