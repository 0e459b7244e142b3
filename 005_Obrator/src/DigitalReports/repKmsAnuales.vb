Namespace DigitalReports

    ''' <summary>
    ''' Yearly kilometres by vehicle: a line per vehicle and period (first and last date and
    ''' kilometres, total), grouped as the caller sets Grup (year, fleet or both).
    ''' </summary>
    Public Class repKmsAnuales

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        ''' <summary>The report over the given rows.</summary>
        Public Sub New(ByVal dataSource As Object)
            Me.New()
            Me.DataSource = dataSource
        End Sub

    End Class

End Namespace
