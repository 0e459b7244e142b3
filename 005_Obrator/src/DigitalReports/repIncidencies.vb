Namespace DigitalReports

    ''' <summary>
    ''' Vehicle-unit incidents (over-speeding and the like): grouped by driver then vehicle, or by
    ''' vehicle then driver, as the caller shows and orders the four group headers; a line per
    ''' incident.
    ''' </summary>
    Public Class repIncidencies

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' A group header the caller hides does not group either, so only the two it shows decide
        ''' the order.
        ''' </summary>
        Private Sub repIncidencies_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint
            For Each grupo As DevExpress.XtraReports.UI.GroupHeaderBand In New DevExpress.XtraReports.UI.GroupHeaderBand() {Me.GroupHeaderConductorMain, Me.GroupHeaderVehiculoMain, Me.GroupHeaderConductorSub, Me.GroupHeaderVehiculoSub}
                If Not grupo.Visible Then grupo.GroupFields.Clear()
            Next
        End Sub

    End Class

End Namespace
