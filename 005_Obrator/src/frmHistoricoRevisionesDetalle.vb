''' <summary>
''' Edits a revision already done: its date, kilometres and notes, written back as entered (the
''' master's list is reloaded after it closes).
''' </summary>
Public Class frmHistoricoRevisionesDetalle
    Private wctl As New wCtlRevisiones(App.GetInstance.User)

    Public Sub New()
        InitializeComponent()
        Estil.Form(Me, Estil.eWindowState.SizeLocked)
    End Sub

    Public Sub New(ByVal _revision As DigitalData.Dominio.Revision)
        Me.New()
        wctl.revision = _revision
        iVehiculo.Text = _revision.Vehiculo.Matricula
        iTipo.Text = _revision.TipoRevision.Nombre
        iFecha.EditValue = _revision.FechaUltimaRevision
        iKm.EditValue = _revision.KmsUltimaRevision
        iObservaciones.Text = _revision.Observaciones
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        wctl.revision.FechaUltimaRevision = CDate(iFecha.EditValue)
        wctl.revision.KmsUltimaRevision = CInt(iKm.EditValue)
        wctl.revision.Observaciones = iObservaciones.Text
        If wctl.Update() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MsgBox(My.Resources.resRevisiones.ErrorInsertRevision, MsgBoxStyle.Exclamation)
        End If
    End Sub

End Class
