''' <summary>
''' Lets the user pick a fleet from a list and reports the choice. The list is filled when the form
''' is built, Accept stores the chosen id, and Cancel clears it, so callers read IdSelectedFlota
''' after the form closes.
''' </summary>
Public Class mantConductoresSeleccionFlota
    Private _idSelectedFlota As Integer?
    Public ReadOnly Property IdSelectedFlota() As Integer?
        Get
            Return _idSelectedFlota
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        Estil.Form(Me, Estil.eWindowState.SizeLocked)
        Estil.Look(mDefaultLookAndFeel)
        ' The list must be filled here so it already holds the fleets when the form first shows.
        Obrator.UI.Flota.Fill(iFlotaConductor, True, False, True)
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Clearing the id here means a cancel always reports Nothing, even if an earlier Accept
        ' stored an id.
        _idSelectedFlota = Nothing
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' With no fleet chosen, EditValue is Nothing and CInt would yield 0, so the result stays Nothing.
        If Me.iFlotaConductor.EditValue IsNot Nothing Then
            ' CInt throws if the edit value can't be converted to an integer.
            _idSelectedFlota = CInt(Me.iFlotaConductor.EditValue)
        End If
        Me.Close()
    End Sub
End Class
