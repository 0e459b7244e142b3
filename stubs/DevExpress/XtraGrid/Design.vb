' Replaces DevExpress for this program: reads a grid style scheme file and applies a named scheme's
' colours to a view (Estil.vb calls it only when the file exists).
Imports System.Xml

Namespace DevExpress.XtraGrid.Design

    ''' <summary>
    ''' A scheme file: elements with a Name attribute (the scheme) whose child elements are named after
    ''' the view's appearances (Row, EvenRow, FocusedRow, HeaderPanel...) and carry BackColor,
    ''' BackColor2 and ForeColor attributes.
    ''' </summary>
    Public Class XAppearances
        Private ReadOnly _file As String

        Public Sub New(fileName As String)
            _file = fileName
        End Sub

        Public Sub LoadScheme(schemeName As String, view As Views.Base.BaseView)
            Dim gv = TryCast(view, Views.Grid.GridView)
            If gv Is Nothing Then Return
            Dim doc As New XmlDocument
            doc.Load(_file)
            Dim scheme = doc.SelectSingleNode("//*[@Name=" & XPathLiteral(schemeName) & "]")
            If scheme Is Nothing Then Throw New ArgumentException("Scheme not found: " & schemeName)
            Dim conv As New ColorConverter
            For Each node As XmlNode In scheme.ChildNodes
                Dim p = GetType(Views.Grid.GridViewAppearances).GetProperty(node.Name)
                If p Is Nothing OrElse node.Attributes Is Nothing Then Continue For
                Dim ap = DirectCast(p.GetValue(gv.Appearance, Nothing), DevExpress.Utils.AppearanceObject)
                For Each attr As XmlAttribute In node.Attributes
                    Select Case attr.Name
                        Case "BackColor" : ap.BackColor = CType(conv.ConvertFromInvariantString(attr.Value), Color)
                        Case "BackColor2" : ap.BackColor2 = CType(conv.ConvertFromInvariantString(attr.Value), Color)
                        Case "ForeColor" : ap.ForeColor = CType(conv.ConvertFromInvariantString(attr.Value), Color)
                    End Select
                Next
            Next
            gv.Invalidate()
        End Sub

        Private Shared Function XPathLiteral(s As String) As String
            If Not s.Contains("'") Then Return "'" & s & "'"
            Return "concat('" & s.Replace("'", "',""'"",'") & "')"
        End Function
    End Class

End Namespace
