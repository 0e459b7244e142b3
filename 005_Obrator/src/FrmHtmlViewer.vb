''' <summary>
''' Shows HTML in a browser control with a given window title: callers either pass ready HTML or a
''' header plus lines that are joined into it.
''' </summary>
Public Class FrmHtmlViewer

    Public Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal _title As String, ByVal _htmlContent As String)
        Me.New()
        Me.Text = _title
        Me.WebBrowser1.DocumentText = _htmlContent
    End Sub
    Public Sub New(ByVal _title As String, ByVal _header As String, ByVal _content As List(Of String))
        Me.New()
        Dim _input As String = _header
        For Each line As String In _content
            ' A break follows every line, so header H with lines a and b yields Ha<br />b<br />.
            _input &= line & "<br />"
        Next
        Me.Text = _title
        Me.WebBrowser1.DocumentText = _input

    End Sub

End Class
