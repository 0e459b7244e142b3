Namespace DigitalReports

    ''' <summary>
    ''' Effective time summary by driver and week or month: like repResumenTiempos, with CT and availability counted with and without pauses.
    ''' The callers bind every field and set the grouping of GroupHeader (Week or Month).
    ''' </summary>
    Public Class repResumenTiemposEfectivos

        Public Sub New()
            MyBase.New()
            InitializeComponent()
            EnHorasMinutos(WeekDrive, WeekPause, WeekWork, WeekAvailable, WeekCT, WeekCTSum, WeekDis, WeekDisSum, WeekDriveNight, WeekPauseNight, WeekWorkNight, WeekAvailableNight, WeekCTNight, WeekDisNight, _
                           XOFDrive, XOFPause, XOFWork, XOFAvailable, XOFCT, XOFCTSum, XOFDis, XOFDisSum, XOFDriveNight, XOFPauseNight, XOFWorkNight, XOFAvailableNight, XOFCTNight, XOFDisNight, _
                           TotalDrive, TotalPause, TotalWork, TotalAvailable, TotalCT, TotalCTSum, TotalDis, TotalDSum, TotalDriveNight, TotalPauseNight, TotalWorkNight, TotalAvailableNight, TotalCTNight, TotalDNight)
        End Sub

        ''' <summary>The report of one fleet: its name follows the title.</summary>
        Public Sub New(ByVal flota As String)
            Me.New()
            Me.lblTitulo.Text &= " - " & flota
        End Sub

        ''' <summary>The report's night totals show with the night columns.</summary>
        Private Sub repResumenTiemposEfectivos_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles MyBase.BeforePrint
            Me.panRepNightTot.Visible = Me.PanNightTit.Visible
        End Sub

    End Class

End Namespace
