Namespace DigitalReports

    ''' <summary>
    ''' Monthly register of effective working hours: a page per driver and month with the company
    ''' and driver data, a line per working period and the month's total in minutes. The caller
    ''' binds the fields and groups GroupHeader by fleet and driver.
    ''' </summary>
    Public Class repHoresTreballEfectives

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

    End Class

End Namespace
