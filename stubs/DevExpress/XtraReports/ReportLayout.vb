' Replaces DevExpress for this program: lays a report's bands out into pages, row by row of its
' data, with groups, detail reports, summaries, page headers and footers.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI

    Friend Class ReportLayout
        Private ReadOnly _report As XtraReport
        Private ReadOnly _doc As New PrintDoc
        Private _f As Single = 1
        Private _page As DocPage
        Private _y, _top, _bottom, _left, _width As Single
        Private _pageHasContent As Boolean
        Private _breakPending As Boolean
        Private _groupRows As IList(Of Object) = New List(Of Object)
        Private ReadOnly _baseRows As New Dictionary(Of XtraReportBase, IList(Of Object))
        Private ReadOnly _pageRows As New List(Of List(Of Object))
        Private ReadOnly _measure As Graphics

        Public Sub New(report As XtraReport)
            _report = report
            Dim bmp As New Bitmap(1, 1)
            bmp.SetResolution(100, 100)
            _measure = Graphics.FromImage(bmp)
            _measure.PageUnit = GraphicsUnit.Pixel
        End Sub

        Private Function U(v As Double) As Single
            Return CSng(v * _f)
        End Function

        Public Function Build() As PrintDoc
            Dim r = _report
            _f = If(r.ReportUnit = ReportUnit.TenthsOfAMillimeter, 100.0F / 254.0F, If(r.ReportUnit = ReportUnit.Pixels, 100.0F / 96.0F, 1.0F))
            Dim size As SizeF
            If r.PageWidth > 0 AndAlso r.PageHeight > 0 Then
                size = New SizeF(U(r.PageWidth), U(r.PageHeight))
            Else
                size = PrintDoc.PaperSize(r.PaperKind)
            End If
            If r.Landscape AndAlso size.Width < size.Height Then size = New SizeF(size.Height, size.Width)
            _doc.PageSize = size
            _doc.PaperKind = r.PaperKind
            _doc.Landscape = r.Landscape
            Dim m = r.Margins
            _doc.Margins = New Margins(CInt(U(m.Left)), CInt(U(m.Right)), CInt(U(m.Top)), CInt(U(m.Bottom)))
            _left = _doc.Margins.Left
            _width = size.Width - _doc.Margins.Left - _doc.Margins.Right
            _top = _doc.Margins.Top
            Dim footer = PageFooter(r)
            _bottom = size.Height - _doc.Margins.Bottom - If(footer IsNot Nothing AndAlso footer.Visible, U(footer.Height), 0)

            NewPage()
            Dim rows = RowsOf(r, Nothing)
            For Each b In r.Bands.OfType(Of ReportHeaderBand)()
                RenderBand(b, r, rows)
            Next
            RenderBase(r, rows)
            For Each b In r.Bands.OfType(Of ReportFooterBand)()
                RenderBand(b, r, rows)
            Next
            If footer IsNot Nothing Then
                For p = 0 To _doc.Pages.Count - 1
                    _page = _doc.Pages(p)
                    _groupRows = _pageRows(p)
                    PlaceBand(footer, r, size.Height - _doc.Margins.Bottom - U(footer.Height), ItemKind.PageBand)
                Next
            End If
            _doc.ResolvePageTokens()
            Return _doc
        End Function

        Private Shared Function PageFooter(b As XtraReportBase) As PageFooterBand
            Return b.Bands.OfType(Of PageFooterBand)().FirstOrDefault()
        End Function

        Private Sub NewPage()
            _page = New DocPage
            _doc.Pages.Add(_page)
            _pageRows.Add(New List(Of Object))
            _y = _top
            _pageHasContent = False
            _breakPending = False
            Dim header = _report.Bands.OfType(Of PageHeaderBand)().FirstOrDefault()
            If header IsNot Nothing Then
                Dim saved = _groupRows
                _y += PlaceBand(header, _report, _y, ItemKind.PageBand)
                _groupRows = saved
            End If
        End Sub

#Region "Data"
        ''' <summary>The rows of a report (its data source) or of a detail report (its member of the parent row).</summary>
        Private Function RowsOf(b As XtraReportBase, parentRow As Object) As IList(Of Object)
            Dim result As New List(Of Object)
            Dim src As Object = Nothing
            If TypeOf b Is DetailReportBand AndAlso b.DataMember <> "" AndAlso parentRow IsNot Nothing Then
                src = GetField(parentRow, b.DataMember)
                If src Is Nothing AndAlso b.DataSource IsNot Nothing AndAlso Not IsTypeSource(b.DataSource) Then src = ListBindingHelper.GetList(b.DataSource, b.DataMember)
            ElseIf b.DataSource IsNot Nothing AndAlso Not IsTypeSource(b.DataSource) Then
                src = ListBindingHelper.GetList(b.DataSource, b.DataMember)
            End If
            Dim en = TryCast(src, IEnumerable)
            If en Is Nothing OrElse TypeOf src Is String Then Return result
            For Each o In en
                result.Add(o)
            Next
            Return result
        End Function

        ''' <summary>A binding source that only names the row type (as designers leave it) holds no rows.</summary>
        Private Shared Function IsTypeSource(src As Object) As Boolean
            If TypeOf src Is Type Then Return True
            Dim bs = TryCast(src, BindingSource)
            Return bs IsNot Nothing AndAlso (bs.DataSource Is Nothing OrElse TypeOf bs.DataSource Is Type)
        End Function

        Friend Shared Function GetField(row As Object, member As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(member) Then Return Nothing
            Dim obj = row
            For Each part In member.Split("."c)
                If obj Is Nothing OrElse obj Is DBNull.Value Then Return Nothing
                Dim p = TypeDescriptor.GetProperties(obj).Find(part, True)
                If p Is Nothing Then Return Nothing
                obj = p.GetValue(obj)
            Next
            Return obj
        End Function

        ''' <summary>A binding's member on a row of its report, without the detail reports' member prefixes.</summary>
        Private Shared Function Resolve(b As XtraReportBase, row As Object, member As String) As Object
            Dim m = member
            Dim p As XRControl = b
            While p IsNot Nothing
                Dim rb = TryCast(p, XtraReportBase)
                If rb IsNot Nothing AndAlso rb.DataMember <> "" AndAlso m.StartsWith(rb.DataMember & ".", StringComparison.OrdinalIgnoreCase) Then
                    m = m.Substring(rb.DataMember.Length + 1)
                    Exit While
                End If
                p = p.Parent
            End While
            Return GetField(row, m)
        End Function

        Private Shared Function CompareKeys(a As Object, b As Object) As Integer
            Return DevExpress.XtraGrid.Views.Base.ColumnView.CompareObjects(a, b)
        End Function
#End Region

#Region "Bands"
        Private Sub RenderBase(b As XtraReportBase, rows As IList(Of Object))
            Dim headers = b.Bands.OfType(Of GroupHeaderBand)().OrderByDescending(Function(h) h.Level).ToList()
            Dim detail = b.Bands.OfType(Of DetailBand)().FirstOrDefault()
            ' Sort by the group fields (outer first), then by the detail's sort fields; equal rows keep their order.
            Dim keys As New List(Of GroupField)
            For Each h In headers
                keys.AddRange(h.GroupFields)
            Next
            If detail IsNot Nothing Then keys.AddRange(detail.SortFields)
            keys = keys.Where(Function(k) k.SortOrder <> XRColumnSortOrder.None AndAlso k.FieldName <> "").ToList()
            Dim sorted = rows.ToList()
            If keys.Count > 0 Then
                Dim idx = sorted.Select(Function(o, i) New KeyValuePair(Of Object, Integer)(o, i)).ToList()
                idx.Sort(Function(x, y)
                             For Each k In keys
                                 Dim c = CompareKeys(Resolve(b, x.Key, k.FieldName), Resolve(b, y.Key, k.FieldName))
                                 If c <> 0 Then Return If(k.SortOrder = XRColumnSortOrder.Descending, -c, c)
                             Next
                             Return x.Value.CompareTo(y.Value)
                         End Function)
                sorted = idx.Select(Function(kv) kv.Key).ToList()
            End If
            _baseRows(b) = sorted
            RenderGroups(b, 0, sorted, headers, detail)
        End Sub

        Private Sub RenderGroups(b As XtraReportBase, level As Integer, rows As IList(Of Object), headers As List(Of GroupHeaderBand), detail As DetailBand)
            If level = headers.Count Then
                If rows.Count = 0 Then
                    If detail IsNot Nothing AndAlso detail.PrintOnEmptyDataSource AndAlso TypeOf b Is XtraReport Then
                        b.CurrentRow = Nothing
                        RenderBand(detail, b, rows)
                    End If
                    Return
                End If
                For Each row In rows
                    b.CurrentRow = row
                    If detail IsNot Nothing Then
                        RenderBand(detail, b, rows)
                        _pageRows(_doc.Pages.Count - 1).Add(row)
                    End If
                    For Each dr In b.Bands.OfType(Of DetailReportBand)().OrderBy(Function(d) d.Level)
                        If Not dr.Visible Then Continue For
                        RenderBase(dr, RowsOf(dr, row))
                    Next
                Next
                Return
            End If
            Dim h = headers(level)
            Dim footer = b.Bands.OfType(Of GroupFooterBand)().FirstOrDefault(Function(f) f.Level = h.Level)
            For Each part In Partition(b, rows, h)
                b.CurrentRow = part.FirstOrDefault()
                RenderBand(h, b, part)
                RenderGroups(b, level + 1, part, headers, detail)
                b.CurrentRow = part.LastOrDefault()
                If footer IsNot Nothing Then RenderBand(footer, b, part)
            Next
        End Sub

        ''' <summary>Consecutive rows with equal group fields; a header without fields makes one group of every row.</summary>
        Private Function Partition(b As XtraReportBase, rows As IList(Of Object), h As GroupHeaderBand) As List(Of List(Of Object))
            Dim parts As New List(Of List(Of Object))
            Dim fields = h.GroupFields.Where(Function(g) g.FieldName <> "").ToList()
            If fields.Count = 0 Then
                parts.Add(rows.ToList())
                Return parts
            End If
            Dim cur As List(Of Object) = Nothing
            Dim prev As Object() = Nothing
            For Each row In rows
                Dim key = fields.Select(Function(g) Resolve(b, row, g.FieldName)).ToArray()
                If cur Is Nothing OrElse Not key.SequenceEqual(prev) Then
                    cur = New List(Of Object)
                    parts.Add(cur)
                    prev = key
                End If
                cur.Add(row)
            Next
            Return parts
        End Function

        ''' <summary>Prints a band at the current position, on a new page when it does not fit or asks for one.</summary>
        Private Sub RenderBand(band As Band, b As XtraReportBase, rows As IList(Of Object))
            If band Is Nothing OrElse Not band.Visible Then Return
            _groupRows = rows
            If Not band.OnBeforePrint() Then Return
            If _breakPending OrElse (band.PageBreak = PageBreak.BeforeBand AndAlso _pageHasContent) Then NewPage()
            Dim items As New List(Of PageItem)
            Dim h = LayoutBand(band, b, items)
            If _y + h > _bottom AndAlso _pageHasContent Then NewPage()
            For Each it In items
                it.Bounds.Offset(0, _y)
                _page.Items.Add(it)
            Next
            _y += h
            _pageHasContent = True
            If band.PageBreak = PageBreak.AfterBand Then _breakPending = True
        End Sub

        Private Function PlaceBand(band As Band, b As XtraReportBase, y As Single, kind As ItemKind) As Single
            If Not band.Visible OrElse Not band.OnBeforePrint() Then Return 0
            Dim items As New List(Of PageItem)
            Dim h = LayoutBand(band, b, items)
            For Each it In items
                it.Bounds.Offset(0, y)
                it.Kind = kind
                _page.Items.Add(it)
            Next
            Return h
        End Function

        ''' <summary>The items of a band at y = 0; returns its height (grown to fit controls that grew).</summary>
        Private Function LayoutBand(band As Band, b As XtraReportBase, items As List(Of PageItem)) As Single
            Dim h = U(band.Height)
            If Not band.BackColor.IsEmpty Then items.Add(New BoxItem With {.Bounds = New RectangleF(_left, 0, _width, h), .BackColor = band.BackColor})
            Dim bottom = LayoutControls(band, b, _left, 0, items)
            Return Math.Max(h, bottom)
        End Function

        Private Function LayoutControls(parent As XRControl, b As XtraReportBase, ox As Single, oy As Single, items As List(Of PageItem)) As Single
            Dim bottom As Single = 0
            For Each c In parent.Controls
                If Not c.Visible OrElse Not c.OnBeforePrint() Then Continue For
                Dim r As New RectangleF(ox + U(c.Left), oy + U(c.Top), U(c.Width), U(c.Height))
                If TypeOf c Is XRTable Then
                    LayoutTable(DirectCast(c, XRTable), b, r, items)
                ElseIf TypeOf c Is XRPictureBox Then
                    Dim pb = DirectCast(c, XRPictureBox)
                    items.Add(New ImageItem With {.Bounds = r, .Image = pb.Image, .Sizing = pb.Sizing, .Borders = pb.Borders})
                ElseIf TypeOf c Is XRLine Then
                    Dim ln = DirectCast(c, XRLine)
                    items.Add(New LineItem With {.Bounds = r, .Color = c.EffectiveForeColor(), .Width = ln.LineWidth, .Vertical = ln.LineDirection = LineDirection.Vertical})
                ElseIf TypeOf c Is XRLabel Then
                    ' In this stub the grown label only extends the band's bottom; controls lying
                    ' below it keep their positions, whereas DevExpress moves them down.
                    r = LayoutLabel(DirectCast(c, XRLabel), b, r, items)
                Else
                    items.Add(New BoxItem With {.Bounds = r, .BackColor = c.BackColor, .Borders = c.Borders, .BorderColor = c.BorderColor})
                    Dim inner = LayoutControls(c, b, r.X, r.Y, items)
                    If inner > r.Bottom Then r.Height = inner - r.Y
                End If
                bottom = Math.Max(bottom, r.Bottom)
            Next
            Return bottom
        End Function

        Private Sub LayoutTable(t As XRTable, b As XtraReportBase, r As RectangleF, items As List(Of PageItem))
            Dim rowsW = t.Rows.Where(Function(x) x.Visible).Sum(Function(x) x.Weight)
            Dim y = r.Y
            For Each row In t.Rows
                If Not row.Visible Then Continue For
                Dim rh = CSng(r.Height * If(rowsW > 0, row.Weight / rowsW, 1))
                Dim cellsW = row.Cells.Sum(Function(cc) cc.Weight)
                Dim x = r.X
                For Each cell In row.Cells
                    Dim cw = CSng(r.Width * If(cellsW > 0, cell.Weight / cellsW, 1))
                    If cell.Visible AndAlso cell.OnBeforePrint() Then
                        Dim cr = New RectangleF(x, y, cw, rh)
                        If cell.Borders = BorderSide.None AndAlso t.Borders <> BorderSide.None Then cell.Borders = t.Borders
                        ' This stub drops the rectangle that CanGrow enlarged, so the row keeps
                        ' its weighted height, unlike DevExpress, which grows the row to fit the
                        ' cell.
                        LayoutLabel(cell, b, cr, items)
                    End If
                    x += cw
                Next
                y += rh
            Next
        End Sub

        Private Function LayoutLabel(l As XRLabel, b As XtraReportBase, r As RectangleF, items As List(Of PageItem)) As RectangleF
            Dim text = LabelText(l, b)
            Dim font = l.EffectiveFont()
            Dim pad = l.Padding
            Dim padL = If(pad.Dpi > 0, pad.Left * 100.0F / pad.Dpi, 0)
            Dim padR = If(pad.Dpi > 0, pad.Right * 100.0F / pad.Dpi, 0)
            If l.CanGrow AndAlso text <> "" Then
                Dim need = _measure.MeasureString(text, font, CInt(Math.Max(1, r.Width - padL - padR))).Height
                If need > r.Height Then r.Height = need
            End If
            Dim item As New TextItem With {.Text = text, .Font = font, .ForeColor = l.EffectiveForeColor(), .BackColor = l.BackColor, .Bounds = r,
                .Borders = l.Borders, .BorderColor = l.BorderColor, .WordWrap = l.WordWrap, .Padding = Math.Max(padL, 1)}
            Dim a = l.TextAlignment.ToString()
            item.Alignment = If(a.EndsWith("Center"), StringAlignment.Center, If(a.EndsWith("Right"), StringAlignment.Far, StringAlignment.Near))
            item.LineAlignment = If(a.StartsWith("Middle"), StringAlignment.Center, If(a.StartsWith("Bottom"), StringAlignment.Far, StringAlignment.Near))
            items.Add(item)
            Return r
        End Function

        ''' <summary>What a label shows: page info, its summary, its bound field (formatted) or its Text.</summary>
        Private Function LabelText(l As XRLabel, b As XtraReportBase) As String
            Dim pi = TryCast(l, XRPageInfo)
            If pi IsNot Nothing Then
                Dim fmt = pi.Format
                Select Case pi.PageInfo
                    Case PageInfo.DateTime
                        Return If(fmt = "", Date.Now.ToString(), String.Format(fmt, Date.Now))
                    Case PageInfo.Number
                        Return If(fmt = "", "[Page #]", String.Format(fmt, "[Page #]"))
                    Case PageInfo.Total
                        Return If(fmt = "", "[Pages #]", String.Format(fmt, "[Pages #]"))
                    Case PageInfo.NumberOfTotal
                        Return If(fmt = "", "[Page #] / [Pages #]", String.Format(fmt, "[Page #]", "[Pages #]"))
                    Case PageInfo.UserName
                        Return Environment.UserName
                    Case PageInfo.None
                        Return l.Text
                End Select
            End If
            Dim chk = TryCast(l, XRCheckBox)
            Dim binding = l.DataBindings("Text")
            Dim owner = If(l.Report, b)
            Dim text As String
            If binding IsNot Nothing AndAlso l.Summary.Running <> SummaryRunning.None Then
                Dim rows = If(l.Summary.Running = SummaryRunning.Report AndAlso _baseRows.ContainsKey(owner), _baseRows(owner), If(l.Summary.Running = SummaryRunning.Page, _pageRows(_doc.Pages.Count - 1), _groupRows))
                Dim value = Summarize(l.Summary, rows.Select(Function(row) Resolve(owner, row, binding.DataMember)).ToList(), owner)
                Dim fmt = If(l.Summary.FormatString <> "", l.Summary.FormatString, binding.FormatString)
                text = l.OnSummaryCalculated(value, fmt, FormatValue(value, fmt))
            ElseIf binding IsNot Nothing Then
                text = FormatValue(Resolve(owner, owner.CurrentRow, binding.DataMember), binding.FormatString)
            Else
                text = If(l.Text, "")
            End If
            Dim checkedBinding = l.DataBindings("Checked")
            If chk IsNot Nothing Then
                Dim isOn = chk.Checked
                If checkedBinding IsNot Nothing Then
                    Dim v = Resolve(owner, owner.CurrentRow, checkedBinding.DataMember)
                    isOn = v IsNot Nothing AndAlso v IsNot DBNull.Value AndAlso Convert.ToBoolean(v)
                End If
                ' This stub shows the check state as a character in front of the text, where
                ' DevExpress draws a check box glyph.
                text = If(isOn, ChrW(&H2611), ChrW(&H2610)) & If(text = "", "", " " & text)
            End If
            Return text
        End Function

        Private Shared Function Summarize(s As XRSummary, values As List(Of Object), b As XtraReportBase) As Object
            Dim present = values.Where(Function(v) v IsNot Nothing AndAlso v IsNot DBNull.Value).ToList()
            Select Case s.Func
                Case SummaryFunc.Count
                    Return If(s.IgnoreNullValues, present.Count, values.Count)
                Case SummaryFunc.DCount
                    Return present.Distinct().Count()
                Case SummaryFunc.RecordNumber
                    ' On every row this stub gives the number of rows in the summary range, not
                    ' the running number of the current record that DevExpress shows.
                    Return values.Count
                Case SummaryFunc.Min, SummaryFunc.Max
                    Dim best As Object = Nothing
                    For Each v In present
                        If best Is Nothing Then
                            best = v
                        Else
                            Dim c = CompareKeys(v, best)
                            If (s.Func = SummaryFunc.Min AndAlso c < 0) OrElse (s.Func = SummaryFunc.Max AndAlso c > 0) Then best = v
                        End If
                    Next
                    Return best
                ' In this stub every other function falls through to the plain sum of all values,
                ' including RunningSum, Median, StdDev, Var, Percentage and the distinct variants,
                ' while DevExpress computes each one separately.
                Case Else
                    Dim sum As Decimal = 0
                    Dim n = 0
                    For Each v In present
                        Dim d As Decimal
                        If TypeOf v Is TimeSpan Then
                            sum += CDec(DirectCast(v, TimeSpan).TotalMinutes) : n += 1
                        ElseIf Decimal.TryParse(Convert.ToString(v), d) Then
                            sum += d : n += 1
                        End If
                    Next
                    If s.Func = SummaryFunc.Avg Then Return If(n = 0, CObj(Nothing), sum / n)
                    Return sum
            End Select
        End Function

        Friend Shared Function FormatValue(value As Object, fmt As String) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            If String.IsNullOrEmpty(fmt) Then Return Convert.ToString(value)
            Try
                If fmt.Contains("{0") Then Return String.Format(fmt, value)
                If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(fmt, Nothing)
            Catch ex As FormatException
            End Try
            Return Convert.ToString(value)
        End Function
#End Region

    End Class

End Namespace
