Namespace DigitalReports

    ''' <summary>
    ''' Attestation of activities: the company, the person signing for it, the driver, the period
    ''' and the reason he did not drive (the caller ticks one box), with places and dates of
    ''' signature. One page per row of its source.
    ''' </summary>
    Public Class repActividades

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
