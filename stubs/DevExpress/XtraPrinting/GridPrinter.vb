' Replaces DevExpress for this program: lays out a grid view's rows (headers, group rows, cells,
' footer summaries) into pages with the link's page header and footer.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraPrinting

    Friend Class GridPrinter
        Private ReadOnly _doc As PrintDoc
        Private ReadOnly _link As Link
        Private ReadOnly _header As PageArea
        Private ReadOnly _footer As PageArea
        Private _page As DocPage
        Private _y As Single
        Private _top, _bottom, _left, _width As Single

        Public Sub New(doc As PrintDoc, link As Link, header As PageArea, footer As PageArea)
            _doc = doc
            _link = link
            _header = header
            _footer = footer
        End Sub

        Public Sub Print(view As GridView)
            Dim m = _doc.Margins
            _left = m.Left
            _width = _doc.PageSize.Width - m.Left - m.Right
            Dim hh = _link.AreaHeight(_header)
            Dim fh = _link.AreaHeight(_footer)
            _top = m.Top + If(hh > 0, hh + 10, 0)
            _bottom = _doc.PageSize.Height - m.Bottom - If(fh > 0, fh + 10, 0)
            If view Is Nothing OrElse view.GridControl Is Nothing Then
                NewPage()
                Return
            End If
            Dim grid = view.GridControl
            Dim font = grid.Font
            Dim bold As New Font(font, FontStyle.Bold)
            Dim rowH = font.SizeInPoints * 100 / 72 * 1.7F
            Dim cols = view.VisibleColumns
            Dim total = Math.Max(1, cols.Sum(Function(c) Math.Max(c.Width, 10)))
            Dim widths = cols.Select(Function(c) CSng(Math.Max(c.Width, 10) * _width / total)).ToList()
            Dim lines = If(view.OptionsPrint.PrintVertLines, BorderSide.Left Or BorderSide.Right, BorderSide.None) Or If(view.OptionsPrint.PrintHorzLines, BorderSide.Top Or BorderSide.Bottom, BorderSide.None)
            Dim headBack = If(view.AppearancePrint.HeaderPanel.BackColor.IsEmpty, Color.Gainsboro, view.AppearancePrint.HeaderPanel.BackColor)
            Dim headFore = If(view.AppearancePrint.HeaderPanel.ForeColor.IsEmpty, Color.Black, view.AppearancePrint.HeaderPanel.ForeColor)
            Dim groupBack = If(view.AppearancePrint.GroupRow.BackColor.IsEmpty, Color.FromArgb(235, 235, 235), view.AppearancePrint.GroupRow.BackColor)

            Dim printHeaders = Sub(repeated As Boolean)
                                   If Not view.OptionsView.ShowColumnHeaders Then Return
                                   Dim x = _left
                                   For i = 0 To cols.Count - 1
                                       _page.Items.Add(New TextItem With {.Text = If(cols(i).OptionsColumn.ShowCaption, cols(i).Caption, ""), .Font = bold, .ForeColor = headFore, .BackColor = headBack,
                                           .Bounds = New RectangleF(x, _y, widths(i), rowH), .Borders = BorderSide.All, .BorderColor = Color.Gray, .LineAlignment = StringAlignment.Center, .WordWrap = False,
                                           .Kind = If(repeated, ItemKind.RepeatedHeader, ItemKind.Data)})
                                       x += widths(i)
                                   Next
                                   _y += rowH
                               End Sub
            NewPage()
            printHeaders(False)
            For Each h In view.AllRowsExpanded()
                If _y + rowH > _bottom Then
                    NewPage()
                    printHeaders(True)
                End If
                If view.IsGroupRow(h) Then
                    Dim indent = view.GetRowLevel(h) * 15
                    _page.Items.Add(New TextItem With {.Text = view.GetGroupRowText(h), .Font = bold, .BackColor = groupBack, .Bounds = New RectangleF(_left + indent, _y, _width - indent, rowH),
                                    .Borders = BorderSide.Bottom, .BorderColor = Color.Gray, .LineAlignment = StringAlignment.Center, .WordWrap = False})
                Else
                    Dim x = _left
                    For i = 0 To cols.Count - 1
                        Dim c = cols(i)
                        Dim ap = grid.CellAppearance(view, h, c)
                        Dim al = c.AppearanceCell.TextOptions.HAlignment
                        _page.Items.Add(New TextItem With {.Text = view.GetDisplayText(h, c, view.GetRowCellValue(h, c)), .Font = If(ap.Font IsNot Nothing AndAlso ap.Options.UseFont, ap.Font, font),
                            .ForeColor = If(ap.ForeColor.IsEmpty, Color.Black, ap.ForeColor), .BackColor = ap.BackColor, .Bounds = New RectangleF(x, _y, widths(i), rowH), .Borders = lines,
                            .BorderColor = Color.Silver, .LineAlignment = StringAlignment.Center, .WordWrap = False,
                            .Alignment = If(al = DevExpress.Utils.HorzAlignment.Far, StringAlignment.Far, If(al = DevExpress.Utils.HorzAlignment.Center, StringAlignment.Center, StringAlignment.Near))})
                        x += widths(i)
                    Next
                End If
                _y += rowH
                ' The footers of the groups this row ends, each group summary under its column.
                If Not view.OptionsPrint.PrintGroupFooter Then Continue For
                Dim gf = view.AppearancePrint.GroupFooter
                For Each gh In view.GetGroupFootersAfter(h, True)
                    If _y + rowH > _bottom Then NewPage()
                    Dim x = _left
                    For i = 0 To cols.Count - 1
                        _page.Items.Add(New TextItem With {.Text = view.GetGroupFooterText(gh, cols(i)), .Font = If(gf.Font IsNot Nothing AndAlso gf.Options.UseFont, gf.Font, bold),
                            .ForeColor = If(gf.ForeColor.IsEmpty, Color.Black, gf.ForeColor), .BackColor = If(gf.BackColor.IsEmpty, groupBack, gf.BackColor), .Bounds = New RectangleF(x, _y, widths(i), rowH),
                            .Borders = BorderSide.Bottom, .BorderColor = Color.Gray, .Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center, .WordWrap = False})
                        x += widths(i)
                    Next
                    _y += rowH
                Next
            Next
            If view.OptionsView.ShowFooter AndAlso view.OptionsPrint.PrintFooter Then
                If _y + rowH > _bottom Then NewPage()
                Dim x = _left
                For i = 0 To cols.Count - 1
                    Dim text = view.GetFooterText(cols(i))
                    _page.Items.Add(New TextItem With {.Text = text, .Font = bold, .Bounds = New RectangleF(x, _y, widths(i), rowH), .Borders = BorderSide.Top, .BorderColor = Color.Gray,
                                    .Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center, .WordWrap = False})
                    x += widths(i)
                Next
                _y += rowH
            End If
        End Sub

        Private Sub NewPage()
            _page = New DocPage
            _doc.Pages.Add(_page)
            Dim m = _doc.Margins
            Dim hh = _link.AreaHeight(_header)
            Dim fh = _link.AreaHeight(_footer)
            If hh > 0 Then _link.DrawArea(_page, _header, New RectangleF(_left, m.Top, _width, hh))
            If fh > 0 Then _link.DrawArea(_page, _footer, New RectangleF(_left, _doc.PageSize.Height - m.Bottom - fh, _width, fh))
            _y = _top
        End Sub
    End Class

End Namespace
