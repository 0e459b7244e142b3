' Declares the Windows message structure and the user32 calls that pAcquireGetEvent uses to pump
' messages while a source is enabled. Each tWinMsg is copied into unmanaged memory and offered to
' the source first; only messages the source does not claim are translated and dispatched.
Imports System.Runtime.InteropServices

Namespace Scanner
Partial Public Class ScannerTwain32

    ' Mensaje de Windows.
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure tWinMsg
        Dim hwnd As Integer
        Dim message As Integer
        Dim wParam As Integer
        Dim lParam As Integer
        Dim time As Integer
        Dim pt As tPOINTAPI
    End Structure

    ' La estructura utilizada por el tWinMsg
    Private Structure tPOINTAPI
        Dim x As Integer
        Dim Y As Integer
    End Structure

    ''' <summary>
    ''' The ANSI GetMessageA is called with a zero window and zero filters, so it retrieves any
    ''' message for the thread.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetMessageA")> _
    Private Shared Function GetMessageA(ByRef lpMsg As tWinMsg, ByVal hwnd As Integer, _
            ByVal wMsgFilterMin As Integer, _
            ByVal wMsgFilterMax As Integer) As Integer
    End Function
    <DllImport("user32.dll", EntryPoint:="TranslateMessage")> _
    Private Shared Function TranslateMessage(ByRef lpMsg As tWinMsg) As Long
    End Function
    <DllImport("user32.dll", EntryPoint:="DispatchMessage")> _
    Private Shared Function DispatchMessage(ByRef lpMsg As tWinMsg) As Long
    End Function

End Class
End Namespace
