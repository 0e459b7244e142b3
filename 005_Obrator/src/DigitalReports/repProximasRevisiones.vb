Namespace DigitalReports

    ''' <summary>
    ''' Upcoming revisions: a line per revision due (vehicle, model, type, last and next date and
    ''' kilometres, notice date and kilometres, the vehicle's present kilometres).
    ''' </summary>
    Public Class repProximasRevisiones

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        ''' <summary>Vehicle, model, revision type, present kilometres and the next and notice dates and kilometres (blank when none, as in the grid) come from the revision.</summary>
        Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Detail.BeforePrint
            Dim revision As Object = GetCurrentRow()
            If revision Is Nothing Then Exit Sub
            If revision.Vehiculo Is Nothing Then
                Me.lblVehiculo.Text = String.Empty
                Me.lblModelo.Text = String.Empty
                Me.lblKmActual.Text = String.Empty
            Else
                Me.lblVehiculo.Text = revision.Vehiculo.Matricula
                Me.lblModelo.Text = If(revision.Vehiculo.ModeloVehiculo Is Nothing, String.Empty, revision.Vehiculo.ModeloVehiculo.ToString)
                Me.lblKmActual.Text = CStr(revision.Vehiculo.LastKm)
            End If
            Me.lblTipoRevision.Text = If(revision.TipoRevision Is Nothing, String.Empty, revision.TipoRevision.Nombre)
            Me.lblFechaProximaRevision.Text = If(revision.FechaProximaRevision = Date.MinValue, String.Empty, Format(revision.FechaProximaRevision, "dd/MM/yyyy"))
            Me.lblFechaPreaviso.Text = If(revision.FechaPreaviso = Date.MinValue, String.Empty, Format(revision.FechaPreaviso, "dd/MM/yyyy"))
            Me.lblKmsProximaRevision.Text = If(revision.KmsProximaRevision = 0, String.Empty, CStr(revision.KmsProximaRevision))
            Me.lblKmsPreaviso.Text = If(revision.KmsPreaviso = 0, String.Empty, CStr(revision.KmsPreaviso))
        End Sub

    End Class

End Namespace
