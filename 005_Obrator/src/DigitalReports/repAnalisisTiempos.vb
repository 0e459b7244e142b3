Namespace DigitalReports

    ''' <summary>
    ''' Analysis of lost time: per driver and rest week, a line per working day (driving, work,
    ''' availability, productive and lost times, limits) and the week's totals. The caller binds
    ''' the fields and groups GroupConductor by driver and GroupConductorSemana by week.
    ''' </summary>
    Public Class repAnalisisTiempos

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
