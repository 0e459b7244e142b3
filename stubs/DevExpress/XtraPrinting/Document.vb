' Replaces DevExpress for this program: the laid-out pages that grid links and reports produce
' (texts, images, lines in hundredths of an inch), drawn for print and preview and written to
' PDF (PDFsharp), XLS/XLSX (NPOI), HTML and CSV files.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Namespace DevExpress.XtraPrinting

    ''' <summary>What part of the document an item belongs to; page headers and footers stay out of data exports.</summary>
    Friend Enum ItemKind
        Data
        PageBand
        RepeatedHeader
    End Enum

    Friend MustInherit Class PageItem
        Public Bounds As RectangleF
        Public Kind As ItemKind = ItemKind.Data
    End Class

    Friend Class TextItem
        Inherits PageItem
        Public Text As String = ""
        Public Font As Font
        Public ForeColor As Color = Color.Black
        Public BackColor As Color = Color.Empty
        Public Alignment As StringAlignment = StringAlignment.Near
        Public LineAlignment As StringAlignment = StringAlignment.Near
        Public Borders As BorderSide = BorderSide.None
        Public BorderColor As Color = Color.Black
        Public WordWrap As Boolean = True
        Public Padding As Single = 2
    End Class

    Friend Class ImageItem
        Inherits PageItem
        Public Image As Image
        Public Sizing As ImageSizeMode = ImageSizeMode.ZoomImage
        Public Borders As BorderSide = BorderSide.None
    End Class

    Friend Class LineItem
        Inherits PageItem
        Public Color As Color = Color.Black
        Public Width As Single = 1
        Public Vertical As Boolean
    End Class

    Friend Class BoxItem
        Inherits PageItem
        Public BackColor As Color = Color.Empty
        Public Borders As BorderSide = BorderSide.None
        Public BorderColor As Color = Color.Black
    End Class

    Friend Class DocPage
        Public ReadOnly Items As New List(Of PageItem)
    End Class

    ''' <summary>A document: pages of one size (hundredths of an inch) with margins.</summary>
    Friend Class PrintDoc
        Public PageSize As New SizeF(827, 1169)
        Public Margins As New Margins(100, 100, 100, 100)
        Public Landscape As Boolean
        Public PaperKind As PaperKind = PaperKind.A4
        Public ReadOnly Pages As New List(Of DocPage)
        Public Title As String = ""

        ''' <summary>Replaces the page number tokens of texts once every page is laid out.</summary>
        Public Sub ResolvePageTokens()
            For p = 0 To Pages.Count - 1
                For Each it In Pages(p).Items
                    Dim t = TryCast(it, TextItem)
                    If t Is Nothing OrElse Not t.Text.Contains("[") Then Continue For
                    t.Text = t.Text.Replace("[Page # of Pages #]", (p + 1) & " / " & Pages.Count).Replace("[Page #]", (p + 1).ToString()).Replace("[Pages #]", Pages.Count.ToString())
                Next
            Next
        End Sub

        Public Shared Function PaperSize(kind As PaperKind) As SizeF
            Select Case kind
                Case PaperKind.Letter : Return New SizeF(850, 1100)
                Case PaperKind.Legal : Return New SizeF(850, 1400)
                Case PaperKind.A3 : Return New SizeF(1169, 1654)
                Case PaperKind.A5 : Return New SizeF(583, 827)
                Case Else : Return New SizeF(827, 1169)
            End Select
        End Function

#Region "Drawing"
        Public Sub DrawPage(g As Graphics, index As Integer)
            For Each it In Pages(index).Items
                DrawItem(g, it)
            Next
        End Sub

        Private Shared Sub DrawItem(g As Graphics, it As PageItem)
            Dim r = it.Bounds
            If TypeOf it Is BoxItem Then
                Dim b = DirectCast(it, BoxItem)
                If Not b.BackColor.IsEmpty AndAlso b.BackColor.A > 0 Then
                    Using br As New SolidBrush(b.BackColor)
                        g.FillRectangle(br, r)
                    End Using
                End If
                DrawBorders(g, r, b.Borders, b.BorderColor)
            ElseIf TypeOf it Is TextItem Then
                Dim t = DirectCast(it, TextItem)
                If Not t.BackColor.IsEmpty AndAlso t.BackColor.A > 0 Then
                    Using br As New SolidBrush(t.BackColor)
                        g.FillRectangle(br, r)
                    End Using
                End If
                Dim inner = RectangleF.Inflate(r, -t.Padding, 0)
                Using br As New SolidBrush(t.ForeColor), sf As New StringFormat
                    sf.Alignment = t.Alignment
                    sf.LineAlignment = t.LineAlignment
                    sf.Trimming = StringTrimming.EllipsisCharacter
                    If Not t.WordWrap Then sf.FormatFlags = StringFormatFlags.NoWrap
                    g.DrawString(t.Text, If(t.Font, SystemFonts.DefaultFont), br, inner, sf)
                End Using
                DrawBorders(g, r, t.Borders, t.BorderColor)
            ElseIf TypeOf it Is ImageItem Then
                Dim im = DirectCast(it, ImageItem)
                If im.Image IsNot Nothing Then g.DrawImage(im.Image, FitImage(im.Image, r, im.Sizing))
                DrawBorders(g, r, im.Borders, Color.Black)
            ElseIf TypeOf it Is LineItem Then
                Dim l = DirectCast(it, LineItem)
                Using p As New Pen(l.Color, l.Width)
                    If l.Vertical Then
                        g.DrawLine(p, r.X + r.Width / 2, r.Top, r.X + r.Width / 2, r.Bottom)
                    Else
                        g.DrawLine(p, r.Left, r.Y + r.Height / 2, r.Right, r.Y + r.Height / 2)
                    End If
                End Using
            End If
        End Sub

        Private Shared Sub DrawBorders(g As Graphics, r As RectangleF, sides As BorderSide, c As Color)
            If sides = BorderSide.None Then Return
            Using p As New Pen(c, 1)
                If (sides And BorderSide.Left) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom)
                If (sides And BorderSide.Top) <> 0 Then g.DrawLine(p, r.Left, r.Top, r.Right, r.Top)
                If (sides And BorderSide.Right) <> 0 Then g.DrawLine(p, r.Right, r.Top, r.Right, r.Bottom)
                If (sides And BorderSide.Bottom) <> 0 Then g.DrawLine(p, r.Left, r.Bottom, r.Right, r.Bottom)
            End Using
        End Sub

        Friend Shared Function FitImage(img As Image, r As RectangleF, mode As ImageSizeMode) As RectangleF
            Select Case mode
                Case ImageSizeMode.StretchImage
                    Return r
                Case ImageSizeMode.Normal
                    Return New RectangleF(r.X, r.Y, Math.Min(r.Width, img.Width), Math.Min(r.Height, img.Height))
                Case Else
                    Dim s = Math.Min(r.Width / img.Width, r.Height / img.Height)
                    If mode = ImageSizeMode.CenterImage OrElse (mode = ImageSizeMode.Squeeze AndAlso s > 1) Then s = Math.Min(1, s)
                    Dim w = img.Width * s, h = img.Height * s
                    Return New RectangleF(r.X + (r.Width - w) / 2, r.Y + (r.Height - h) / 2, w, h)
            End Select
        End Function

        ''' <summary>A PrintDocument that prints these pages (for the printer and the preview).</summary>
        Public Function CreatePrintDocument() As PrintDocument
            Dim pd As New PrintDocument
            pd.DocumentName = If(Title = "", "Document", Title)
            pd.DefaultPageSettings.Landscape = Landscape
            pd.DefaultPageSettings.Margins = New Margins(0, 0, 0, 0)
            Try
                pd.DefaultPageSettings.PaperSize = New PaperSize(PaperKind.ToString(), CInt(PaperSize(PaperKind).Width), CInt(PaperSize(PaperKind).Height))
            Catch ex As Exception
            End Try
            Dim index = 0
            AddHandler pd.BeginPrint, Sub(s, e) index = 0
            AddHandler pd.PrintPage,
                Sub(s, e)
                    e.Graphics.PageUnit = GraphicsUnit.Display
                    If index < Pages.Count Then DrawPage(e.Graphics, index)
                    index += 1
                    e.HasMorePages = index < Pages.Count
                End Sub
            Return pd
        End Function

        Public Function RenderPage(index As Integer, dpi As Single) As Bitmap
            Dim bmp As New Bitmap(CInt(PageSize.Width * dpi / 100), CInt(PageSize.Height * dpi / 100))
            ' Fonts are sized at 100 dpi, so one pixel is a hundredth of an inch before the zoom.
            bmp.SetResolution(100, 100)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.PageUnit = GraphicsUnit.Pixel
                g.ScaleTransform(dpi / 100.0F, dpi / 100.0F)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                DrawPage(g, index)
            End Using
            Return bmp
        End Function
#End Region

#Region "Data rows for CSV / Excel / HTML"
        ''' <summary>The texts of the data items, row by row: items whose tops meet on a page form a row, left to right.</summary>
        Public Function DataRows() As List(Of List(Of String))
            Dim rows As New List(Of List(Of String))
            For Each p In Pages
                Dim texts = p.Items.OfType(Of TextItem)().Where(Function(t) t.Kind = ItemKind.Data).ToList()
                texts.Sort(Function(a, b)
                               Dim c = Math.Round(a.Bounds.Top).CompareTo(Math.Round(b.Bounds.Top))
                               Return If(c <> 0, c, a.Bounds.Left.CompareTo(b.Bounds.Left))
                           End Function)
                Dim cur As List(Of String) = Nothing
                Dim top As Single = Single.MinValue
                For Each t In texts
                    If cur Is Nothing OrElse Math.Abs(t.Bounds.Top - top) > 3 Then
                        cur = New List(Of String)
                        rows.Add(cur)
                        top = t.Bounds.Top
                    End If
                    cur.Add(t.Text)
                Next
            Next
            Return rows
        End Function
#End Region

    End Class

    ''' <summary>Writes a document to the export formats.</summary>
    Friend NotInheritable Class DocExporter

        Public Shared Sub ToCsv(doc As PrintDoc, stream As Stream, enc As Encoding, separator As String)
            Dim w As New StreamWriter(stream, enc)
            For Each row In doc.DataRows()
                w.WriteLine(String.Join(separator, row.Select(Function(s) CsvField(s, separator))))
            Next
            w.Flush()
        End Sub

        Private Shared Function CsvField(s As String, sep As String) As String
            s = If(s, "").Replace(vbCr, "").Replace(vbLf, " ")
            If s.Contains(sep) OrElse s.Contains("""") Then Return """" & s.Replace("""", """""") & """"
            Return s
        End Function

        Public Shared Sub ToText(doc As PrintDoc, stream As Stream, enc As Encoding)
            ToCsv(doc, stream, enc, vbTab)
        End Sub

        Public Shared Sub ToHtml(doc As PrintDoc, stream As Stream, title As String, charset As String)
            ' The charset argument is ignored here: the page is always encoded as UTF-8 and
            ' declares utf-8 in its meta tag, whereas DevExpress HTML export writes the document
            ' in the character set its export options name.
            Dim enc = Encoding.UTF8
            Dim sb As New StringBuilder
            sb.AppendLine("<!DOCTYPE html>")
            sb.AppendLine("<html><head><meta charset=""utf-8""><title>" & Net.WebUtility.HtmlEncode(If(title, "")) & "</title>")
            sb.AppendLine("<style>table{border-collapse:collapse;font-family:sans-serif;font-size:10pt}td{border:1px solid #ccc;padding:2px 4px}</style></head><body>")
            sb.AppendLine("<table>")
            For Each row In doc.DataRows()
                sb.Append("<tr>")
                For Each c In row
                    sb.Append("<td>").Append(Net.WebUtility.HtmlEncode(c)).Append("</td>")
                Next
                sb.AppendLine("</tr>")
            Next
            sb.AppendLine("</table></body></html>")
            Dim bytes = enc.GetBytes(sb.ToString())
            stream.Write(bytes, 0, bytes.Length)
        End Sub

        Public Shared Sub ToExcel(doc As PrintDoc, stream As Stream, xlsx As Boolean, sheetName As String)
            Dim wb As NPOI.SS.UserModel.IWorkbook
            If xlsx Then wb = New NPOI.XSSF.UserModel.XSSFWorkbook() Else wb = New NPOI.HSSF.UserModel.HSSFWorkbook()
            Dim sheet = wb.CreateSheet(If(String.IsNullOrEmpty(sheetName), "Sheet1", sheetName))
            Dim r = 0
            For Each row In doc.DataRows()
                Dim xr = sheet.CreateRow(r)
                For c = 0 To row.Count - 1
                    ' Every cell is written as a string, because the data rows hold only the texts
                    ' of the laid-out items, whereas DevExpress XLS and XLSX export by default
                    ' keeps numbers and dates as typed cell values.
                    xr.CreateCell(c).SetCellValue(row(c))
                Next
                r += 1
            Next
            If xlsx Then
                Using ms As New MemoryStream
                    wb.Write(ms)
                    Dim b = ms.ToArray()
                    stream.Write(b, 0, b.Length)
                End Using
            Else
                wb.Write(stream)
            End If
        End Sub

        Public Shared Sub ToPdf(doc As PrintDoc, stream As Stream, opts As PdfDocumentOptions)
            PdfFonts.Install()
            Using pdf As New PdfSharp.Pdf.PdfDocument
                If opts IsNot Nothing Then
                    pdf.Info.Title = If(opts.Title, "")
                    pdf.Info.Author = If(opts.Author, "")
                    pdf.Info.Subject = If(opts.Subject, "")
                    pdf.Info.Keywords = If(opts.Keywords, "")
                    pdf.Info.Creator = If(opts.Application, "")
                End If
                For i = 0 To doc.Pages.Count - 1
                    Dim page = pdf.AddPage()
                    page.Width = PdfSharp.Drawing.XUnit.FromPoint(doc.PageSize.Width * 0.72)
                    page.Height = PdfSharp.Drawing.XUnit.FromPoint(doc.PageSize.Height * 0.72)
                    Using gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                        gfx.ScaleTransform(0.72)
                        For Each it In doc.Pages(i).Items
                            PdfItem(gfx, it)
                        Next
                    End Using
                Next
                pdf.Save(stream, False)
            End Using
        End Sub

        Private Shared Function XC(c As Color) As PdfSharp.Drawing.XColor
            Return PdfSharp.Drawing.XColor.FromArgb(c.A, c.R, c.G, c.B)
        End Function

        Private Shared Function XR(r As RectangleF) As PdfSharp.Drawing.XRect
            Return New PdfSharp.Drawing.XRect(r.X, r.Y, r.Width, r.Height)
        End Function

        Private Shared Sub PdfBorders(gfx As PdfSharp.Drawing.XGraphics, r As RectangleF, sides As BorderSide, c As Color)
            If sides = BorderSide.None Then Return
            Dim p As New PdfSharp.Drawing.XPen(XC(c), 1)
            If (sides And BorderSide.Left) <> 0 Then gfx.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom)
            If (sides And BorderSide.Top) <> 0 Then gfx.DrawLine(p, r.Left, r.Top, r.Right, r.Top)
            If (sides And BorderSide.Right) <> 0 Then gfx.DrawLine(p, r.Right, r.Top, r.Right, r.Bottom)
            If (sides And BorderSide.Bottom) <> 0 Then gfx.DrawLine(p, r.Left, r.Bottom, r.Right, r.Bottom)
        End Sub

        Private Shared Sub PdfItem(gfx As PdfSharp.Drawing.XGraphics, it As PageItem)
            Dim r = it.Bounds
            If TypeOf it Is BoxItem Then
                Dim b = DirectCast(it, BoxItem)
                If Not b.BackColor.IsEmpty AndAlso b.BackColor.A > 0 Then gfx.DrawRectangle(New PdfSharp.Drawing.XSolidBrush(XC(b.BackColor)), XR(r))
                PdfBorders(gfx, r, b.Borders, b.BorderColor)
            ElseIf TypeOf it Is TextItem Then
                Dim t = DirectCast(it, TextItem)
                If Not t.BackColor.IsEmpty AndAlso t.BackColor.A > 0 Then gfx.DrawRectangle(New PdfSharp.Drawing.XSolidBrush(XC(t.BackColor)), XR(r))
                If Not String.IsNullOrEmpty(t.Text) Then
                    Dim f = If(t.Font, SystemFonts.DefaultFont)
                    Dim style = PdfSharp.Drawing.XFontStyleEx.Regular
                    If f.Bold Then style = style Or PdfSharp.Drawing.XFontStyleEx.Bold
                    If f.Italic Then style = style Or PdfSharp.Drawing.XFontStyleEx.Italic
                    ' Font sizes are points; the page is in hundredths of an inch (x 100/72).
                    Dim xf As New PdfSharp.Drawing.XFont(f.FontFamily.Name, f.SizeInPoints * 100 / 72, style)
                    Dim inner = RectangleF.Inflate(r, -t.Padding, 0)
                    Dim brush As New PdfSharp.Drawing.XSolidBrush(XC(t.ForeColor))
                    Dim lineH = xf.GetHeight()
                    Dim lines = WrapLines(gfx, t.Text, xf, inner.Width, t.WordWrap)
                    Dim total = lines.Count * lineH
                    Dim y = inner.Top
                    If t.LineAlignment = StringAlignment.Center Then y = inner.Top + (inner.Height - total) / 2
                    If t.LineAlignment = StringAlignment.Far Then y = inner.Bottom - total
                    For Each line In lines
                        If y + lineH > inner.Bottom + lineH * 0.5 AndAlso y > inner.Top Then Exit For
                        Dim w = gfx.MeasureString(line, xf).Width
                        Dim x = inner.Left
                        If t.Alignment = StringAlignment.Center Then x = inner.Left + (inner.Width - w) / 2
                        If t.Alignment = StringAlignment.Far Then x = inner.Right - w
                        gfx.DrawString(line, xf, brush, New PdfSharp.Drawing.XPoint(x, y), PdfSharp.Drawing.XStringFormats.TopLeft)
                        y += lineH
                    Next
                End If
                PdfBorders(gfx, r, t.Borders, t.BorderColor)
            ElseIf TypeOf it Is ImageItem Then
                Dim im = DirectCast(it, ImageItem)
                If im.Image IsNot Nothing Then
                    Using ms As New MemoryStream
                        im.Image.Save(ms, Imaging.ImageFormat.Png)
                        ms.Position = 0
                        Using xi = PdfSharp.Drawing.XImage.FromStream(ms)
                            gfx.DrawImage(xi, XR(PrintDoc.FitImage(im.Image, r, im.Sizing)))
                        End Using
                    End Using
                End If
                PdfBorders(gfx, r, im.Borders, Color.Black)
            ElseIf TypeOf it Is LineItem Then
                Dim l = DirectCast(it, LineItem)
                Dim p As New PdfSharp.Drawing.XPen(XC(l.Color), l.Width)
                If l.Vertical Then
                    gfx.DrawLine(p, r.X + r.Width / 2, r.Top, r.X + r.Width / 2, r.Bottom)
                Else
                    gfx.DrawLine(p, r.Left, r.Y + r.Height / 2, r.Right, r.Y + r.Height / 2)
                End If
            End If
        End Sub

        Private Shared Function WrapLines(gfx As PdfSharp.Drawing.XGraphics, text As String, f As PdfSharp.Drawing.XFont, width As Double, wrap As Boolean) As List(Of String)
            Dim result As New List(Of String)
            For Each para In text.Replace(vbCrLf, vbLf).Split(ChrW(10))
                If Not wrap OrElse gfx.MeasureString(para, f).Width <= width Then
                    result.Add(para)
                    Continue For
                End If
                Dim line = ""
                For Each word In para.Split(" "c)
                    Dim candidate = If(line = "", word, line & " " & word)
                    If line <> "" AndAlso gfx.MeasureString(candidate, f).Width > width Then
                        result.Add(line)
                        line = word
                    Else
                        line = candidate
                    End If
                Next
                result.Add(line)
            Next
            Return result
        End Function
    End Class

    ''' <summary>Gives PDFsharp the TrueType files of this machine's fonts (by family name, else a sans-serif one).</summary>
    Friend Class PdfFonts
        Implements PdfSharp.Fonts.IFontResolver

        Private Shared _installed As Boolean
        Private Shared ReadOnly _files As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Shared Sub Install()
            If _installed Then Return
            _installed = True
            Dim dirs As New List(Of String) From {Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "/usr/share/fonts", "/usr/local/share/fonts",
                                                  Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".fonts")}
            For Each d In dirs
                If String.IsNullOrEmpty(d) OrElse Not Directory.Exists(d) Then Continue For
                For Each f In Directory.GetFiles(d, "*.ttf", SearchOption.AllDirectories)
                    Dim key = Path.GetFileNameWithoutExtension(f)
                    If Not _files.ContainsKey(key) Then _files(key) = f
                Next
            Next
            Try
                PdfSharp.Fonts.GlobalFontSettings.FontResolver = New PdfFonts()
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
            Dim baseName = familyName.Replace(" ", "")
            Dim suffixes As New List(Of String)
            If bold AndAlso italic Then suffixes.AddRange({"-BoldItalic", "-BoldOblique", "bi", "z"})
            If bold AndAlso Not italic Then suffixes.AddRange({"-Bold", "bd", "b"})
            If italic AndAlso Not bold Then suffixes.AddRange({"-Italic", "-Oblique", "i"})
            suffixes.AddRange({"", "-Regular", "-Book"})
            For Each fam In New String() {baseName, familyName.ToLowerInvariant(), "DejaVuSans", "LiberationSans-Regular".Replace("-Regular", ""), "Lato"}
                For Each s In suffixes
                    If _files.ContainsKey(fam & s) Then
                        Dim simulateBold = bold AndAlso Not s.ToLowerInvariant().Contains("b")
                        Dim simulateItalic = italic AndAlso Not (s.ToLowerInvariant().Contains("i") OrElse s.Contains("Oblique") OrElse s = "z")
                        Return New PdfSharp.Fonts.FontResolverInfo(fam & s, simulateBold, simulateItalic)
                    End If
                Next
            Next
            If _files.Count > 0 Then Return New PdfSharp.Fonts.FontResolverInfo(_files.Keys.First(), bold, italic)
            Return Nothing
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
            Dim f As String = Nothing
            If _files.TryGetValue(faceName, f) Then Return File.ReadAllBytes(f)
            Return Nothing
        End Function
    End Class

End Namespace
