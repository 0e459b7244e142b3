Namespace DigitalReports

    ''' <summary>
    ''' Time summary by driver and week or month: a line per disk (the Detail band, hidden by the callers), totals per period, per driver and for the report, day and night (the night columns hide together).
    ''' The callers bind every field and set the grouping of GroupHeader (Week or Month).
    ''' </summary>
    Public Class repResumenTiempos

        Public Sub New()
            MyBase.New()
            InitializeComponent()
            EnHorasMinutos(WeekDrive, WeekPause, WeekWork, WeekAvailable, WeekCTD, WeekDriveNight, WeekPauseNight, WeekWorkNight, WeekAvailableNight, WeekCTDNight, _
                           XOFDrive, XOFPause, XOFWork, XOFAvailable, XOFCTD, XOFDriveNight, XOFPauseNight, XOFWorkNight, XOFAvailableNight, XOFCTDNight, _
                           TotalDrive, TotalPause, TotalWork, TotalAvailable, TotalCTD, TotalDriveNight, TotalPauseNight, TotalWorkNight, TotalAvailableNight, TotalCTDNight)
        End Sub

        ''' <summary>The report of one fleet: its name follows the title.</summary>
        Public Sub New(ByVal flota As String)
            Me.New()
            Me.lblTitulo.Text &= " - " & flota
        End Sub

        ''' <summary>The report's night totals show with the night columns.</summary>
        Private Sub repResumenTiempos_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint
            Me.panRepNightTot.Visible = Me.PanNightTit.Visible
        End Sub

    End Class

End Namespace
