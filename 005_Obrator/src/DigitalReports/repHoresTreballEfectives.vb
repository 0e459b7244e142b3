Namespace DigitalReports

    ''' <summary>
    ''' Monthly register of effective working hours: a page per driver and month with the company
    ''' and driver data, a line per working period and the month's total in minutes. The caller
    ''' binds the fields and orders the rows through GroupHeader (fleet and driver), which prints
    ''' nothing; the months follow in the rows' own order.
    ''' </summary>
    Public Class repHoresTreballEfectives

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
