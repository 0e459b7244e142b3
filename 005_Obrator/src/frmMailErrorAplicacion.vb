''' <summary>
''' Shows the error report that is about to be mailed to support; OK sends it, Cancel does not.
''' </summary>
Public Class frmMailErrorAplicacion

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal _bodyHtml As String)
        Me.New()
        ' The report is HTML: it is shown as text, one line per break.
        Me.iReport.Text = System.Text.RegularExpressions.Regex.Replace(_bodyHtml.Replace("<br>", vbCrLf).Replace("<br />", vbCrLf), "<[^>]+>", String.Empty)
    End Sub

End Class
