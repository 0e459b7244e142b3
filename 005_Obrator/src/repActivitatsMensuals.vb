''' <summary>
''' Declares a class that handles its own BeforePrint event.
''' </summary>
Public Class repActivitatsMensuals

    ''' <summary>
    ''' The handler is empty, so printing proceeds unchanged.
    ''' </summary>
    Private Sub repActivitatsMensuals_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles Me.BeforePrint

    End Sub
End Class
