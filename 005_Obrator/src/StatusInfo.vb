''' <summary>
''' Shows a status message and an icon number in the main menu form's status bar, using the enum
''' value as the image editor's value. Application.DoEvents lets the bar repaint during long work on
''' the UI thread.
''' </summary>
Public Class statusInfo

    Public Enum typeMessage As Integer
        Critical = 0
        Warning = 1
        Alert = 2
        Information = 3
        OK = 4
        Working = 5
        Time = 6
        None = 7
    End Enum

    Public Shared Sub doRefresh(ByVal eTypeMessage As typeMessage, ByVal cText As String)
        frmMenuPrincipal.BarText.Caption = cText
        frmMenuPrincipal.barImage.EditValue = CInt(eTypeMessage)
        Application.DoEvents()
    End Sub

    Public Shared Sub Clear()
        frmMenuPrincipal.BarText.Caption = String.Empty
        frmMenuPrincipal.barImage.EditValue = Nothing
        Application.DoEvents()
    End Sub

End Class
