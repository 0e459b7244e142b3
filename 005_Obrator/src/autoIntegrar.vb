''' <summary>
''' The timer of automatic integration: frmMenuPrincipal.myTimer ticks every
''' Option_AutoIntegracioTimerMinutes while Option_AutoIntegracioTimer is on, and each tick shows
''' frmIntegracionAutomatica.
''' </summary>
Public Module autoIntegrar

    Private Function Temporitzador() As Timer
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is frmMenuPrincipal Then Return CType(frm, frmMenuPrincipal).myTimer
        Next
        Return Nothing
    End Function

    Public Sub Iniciar()
        Dim t As Timer = Temporitzador()
        If t Is Nothing OrElse Not My.Settings.Option_AutoIntegracioTimer Then Return
        t.Interval = My.Settings.Option_AutoIntegracioTimerMinutes * 60000
        t.Start()
    End Sub

    Public Sub Parar()
        Dim t As Timer = Temporitzador()
        If t IsNot Nothing Then t.Stop()
    End Sub

End Module
