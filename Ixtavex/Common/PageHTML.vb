' Replaces the maker's library Ixtavex (Ixtavex.Common.PageHTML) for this program, written from its callers.
Namespace Ixtavex.Common.PageHTML

    Public Enum eAlign
        Left
        Center
        Right
    End Enum

    ''' <summary>
    ''' A style of the page: the CSS class KeyId (a style id in lower case) and its declarations.
    ''' </summary>
    Public Class Style
        Public Property KeyId As String = String.Empty
        Public Property StringStyle As String = String.Empty

        Friend Sub New(ByVal _KeyId As String)
            KeyId = _KeyId
        End Sub
    End Class

    ''' <summary>
    ''' An HTML page made of tables. Tables, rows and cells name a style id; DoRenewalStyles makes one
    ''' Style per style id used, the caller fills in each StringStyle, and DoWriteHTML writes the page
    ''' with a style sheet of those classes.
    ''' </summary>
    Public Class Document
        Public ReadOnly Property Tables As New List(Of Table)
        Public ReadOnly Property Styles As New List(Of Style)

        Public Function GetNewTable(ByVal _StyleId As String) As Table
            Dim oTable As New Table
            oTable.StyleId = _StyleId
            Tables.Add(oTable)
            Return oTable
        End Function

        ''' <summary>
        ''' Makes the style list match the style ids used in the page, nested tables included. A style
        ''' already in the list keeps its StringStyle; styles no longer used are dropped.
        ''' </summary>
        Public Sub DoRenewalStyles()
            Dim lKeys As New List(Of String)
            For Each oTable As Table In Tables
                oTable.AddStyleKeys(lKeys)
            Next

            Dim lStyles As New List(Of Style)
            For Each sKey As String In lKeys
                Dim oStyle As Style = Styles.Find(Function(s) s.KeyId = sKey)
                If oStyle Is Nothing Then oStyle = New Style(sKey)
                lStyles.Add(oStyle)
            Next
            Styles.Clear()
            Styles.AddRange(lStyles)
        End Sub

        ''' <summary>
        ''' Writes the page as UTF-8 HTML, replacing the file.
        ''' </summary>
        Public Sub DoWriteHTML(ByVal _Path As String)
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("<!DOCTYPE html>")
            sb.AppendLine("<html>")
            sb.AppendLine("<head>")
            sb.AppendLine("<meta charset=""utf-8"">")
            sb.AppendLine("<style type=""text/css"">")
            For Each oStyle As Style In Styles
                sb.Append(".").Append(oStyle.KeyId).Append(" { ").Append(oStyle.StringStyle).AppendLine(" }")
            Next
            sb.AppendLine("</style>")
            sb.AppendLine("</head>")
            sb.AppendLine("<body>")
            For Each oTable As Table In Tables
                oTable.WriteHTML(sb)
                sb.AppendLine("<br>")
            Next
            sb.AppendLine("</body>")
            sb.AppendLine("</html>")
            System.IO.File.WriteAllText(_Path, sb.ToString(), New System.Text.UTF8Encoding(False))
        End Sub

        ''' <summary>
        ''' CSS declarations for a text colour, a background colour and a font, each ending in ';'. An
        ''' empty colour or a missing font adds nothing.
        ''' </summary>
        Public Shared Function GetStringStyle(ByVal _ForeColor As System.Drawing.Color, ByVal _BackColor As System.Drawing.Color, ByVal _Font As System.Drawing.Font) As String
            Dim sb As New System.Text.StringBuilder
            If Not _ForeColor.IsEmpty Then sb.Append("color: ").Append(GetCssColor(_ForeColor)).Append("; ")
            If Not _BackColor.IsEmpty Then sb.Append("background-color: ").Append(GetCssColor(_BackColor)).Append("; ")
            If _Font IsNot Nothing Then
                ' The font asked for, not the one this machine substitutes for it: the browser picks its own.
                Dim sFamily As String = If(String.IsNullOrEmpty(_Font.OriginalFontName), _Font.FontFamily.Name, _Font.OriginalFontName)
                sb.Append("font-family: ").Append(sFamily).Append("; ")
                sb.Append("font-size: ").Append(_Font.SizeInPoints.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append("pt; ")
                If _Font.Bold Then sb.Append("font-weight: bold; ")
                If _Font.Italic Then sb.Append("font-style: italic; ")
                If _Font.Underline Then sb.Append("text-decoration: underline; ")
            End If
            Return sb.ToString()
        End Function

        Private Shared Function GetCssColor(ByVal _Color As System.Drawing.Color) As String
            Return String.Format("#{0:X2}{1:X2}{2:X2}", _Color.R, _Color.G, _Color.B)
        End Function

        Friend Shared Function GetKey(ByVal _StyleId As String) As String
            If _StyleId Is Nothing Then Return String.Empty
            Return _StyleId.Trim().ToLowerInvariant()
        End Function

        Friend Shared Sub AddKey(ByVal _Keys As List(Of String), ByVal _StyleId As String)
            Dim sKey As String = GetKey(_StyleId)
            If sKey.Length > 0 AndAlso Not _Keys.Contains(sKey) Then _Keys.Add(sKey)
        End Sub

        Friend Shared Function GetClass(ByVal _StyleId As String) As String
            Dim sKey As String = GetKey(_StyleId)
            If sKey.Length = 0 Then Return String.Empty
            Return " class=""" & sKey & """"
        End Function
    End Class

    Public Class Table
        Public Property StyleId As String = String.Empty
        Public Property CellPadding As Integer = 2
        Public Property CellSpacing As Integer = 0
        Friend ReadOnly Property Rows As New List(Of Row)

        Public Function GetNewRow(ByVal _StyleId As String) As Row
            Dim oRow As New Row
            oRow.StyleId = _StyleId
            Rows.Add(oRow)
            Return oRow
        End Function

        Friend Sub AddStyleKeys(ByVal _Keys As List(Of String))
            Document.AddKey(_Keys, StyleId)
            For Each oRow As Row In Rows
                Document.AddKey(_Keys, oRow.StyleId)
                For Each oCell As Cell In oRow.Cells
                    Document.AddKey(_Keys, oCell.StyleId)
                    For Each oTable As Table In oCell.Tables
                        oTable.AddStyleKeys(_Keys)
                    Next
                Next
            Next
        End Sub

        Friend Sub WriteHTML(ByVal sb As System.Text.StringBuilder)
            sb.Append("<table").Append(Document.GetClass(StyleId))
            sb.Append(" cellpadding=""").Append(CellPadding).Append("""")
            sb.Append(" cellspacing=""").Append(CellSpacing).Append("""").AppendLine(">")
            For Each oRow As Row In Rows
                oRow.WriteHTML(sb)
            Next
            sb.AppendLine("</table>")
        End Sub
    End Class

    Public Class Row
        Public Property StyleId As String = String.Empty
        Public Property VAlign As String = String.Empty
        Friend ReadOnly Property Cells As New List(Of Cell)

        Public Function GetNewCell(ByVal _Text As String, Optional ByVal _Align As eAlign = eAlign.Left, Optional ByVal _StyleId As String = "") As Cell
            Dim oCell As New Cell
            oCell.Text = _Text
            oCell.Align = _Align
            oCell.StyleId = _StyleId
            Cells.Add(oCell)
            Return oCell
        End Function

        Friend Sub WriteHTML(ByVal sb As System.Text.StringBuilder)
            sb.Append("<tr").Append(Document.GetClass(StyleId))
            If Not String.IsNullOrEmpty(VAlign) Then sb.Append(" valign=""").Append(VAlign.ToLowerInvariant()).Append("""")
            sb.AppendLine(">")
            For Each oCell As Cell In Cells
                oCell.WriteHTML(sb)
            Next
            sb.AppendLine("</tr>")
        End Sub
    End Class

    Public Class Cell
        Friend Property Text As String = String.Empty
        Friend Property Align As eAlign = eAlign.Left
        Public Property StyleId As String = String.Empty
        Public Property ColSpan As Integer = 1
        Public Property Width As String = String.Empty
        ''' <summary>Tables shown inside the cell, after its text.</summary>
        Public ReadOnly Property Tables As New List(Of Table)

        Friend Sub WriteHTML(ByVal sb As System.Text.StringBuilder)
            sb.Append("<td").Append(Document.GetClass(StyleId))
            sb.Append(" align=""").Append(Align.ToString().ToLowerInvariant()).Append("""")
            If ColSpan > 1 Then sb.Append(" colspan=""").Append(ColSpan).Append("""")
            If Not String.IsNullOrEmpty(Width) Then sb.Append(" width=""").Append(System.Net.WebUtility.HtmlEncode(Width)).Append("""")
            sb.Append(">")
            ' Line breaks in the text (two-line column headings) become <br>.
            Dim sText As String = System.Net.WebUtility.HtmlEncode(If(Text, String.Empty))
            sb.Append(sText.Replace(vbCrLf, "<br>").Replace(vbLf, "<br>"))
            For Each oTable As Table In Tables
                sb.AppendLine()
                oTable.WriteHTML(sb)
            Next
            sb.AppendLine("</td>")
        End Sub
    End Class

End Namespace
