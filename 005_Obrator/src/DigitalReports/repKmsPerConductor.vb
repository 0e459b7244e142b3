Namespace DigitalReports

    ''' <summary>
    ''' Kilometres by driver: fleet (optional), driver, then the period the caller groups
    ''' GroupHeader by (year, month, week or day); a line per vehicle use, with the period's and
    ''' the driver's totals.
    ''' </summary>
    Public Class repKmsPerConductor

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
