Namespace DigitalReports

    ''' <summary>
    ''' Kilometres by vehicle: fleet (optional), vehicle, then the period the caller groups
    ''' GroupHeader by (year, month, week or day); a line per driver use with the period's and
    ''' the vehicle's totals.
    ''' </summary>
    Public Class repKmsPerVehicle

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
