Namespace DigitalReports

    ''' <summary>
    ''' History of the revisions done: a line per revision (vehicle, type, date and kilometres of
    ''' the revision, remarks). Its source is the revisions the history form lists.
    ''' </summary>
    Public Class repHistoricoRevisiones

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        ''' <summary>Vehicle and revision type come from the revision's own objects.</summary>
        Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
            Dim revision As Object = GetCurrentRow()
            If revision Is Nothing Then Exit Sub
            Me.lblVehiculo.Text = If(revision.Vehiculo Is Nothing, String.Empty, revision.Vehiculo.Matricula)
            Me.lblTipoRevision.Text = If(revision.TipoRevision Is Nothing, String.Empty, revision.TipoRevision.Nombre)
        End Sub

    End Class

End Namespace
