''' <summary>
''' Asks how a new driver is identified: by the number of a real driver card, or by a temporary
''' number until the card is read. Cancel leaves CardType empty.
''' </summary>
Public Class mantConductoresSeleccionTipo

    Public Enum CardTypes
        ConCodigoDeTarjetaReal
        ConCodigoDeTarjetaTemporal
    End Enum

    Private m_CardType As CardTypes? = Nothing

    Public Sub New()
        InitializeComponent()
        Estil.Form(Me, Estil.eWindowState.SizeLocked)
    End Sub

    Public ReadOnly Property CardType() As CardTypes?
        Get
            Return m_CardType
        End Get
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        m_CardType = CType(CInt(radTipo.EditValue), CardTypes)
    End Sub

End Class
