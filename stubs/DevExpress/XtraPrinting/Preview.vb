' Replaces DevExpress for this program: the print preview window (pages, zoom, print, export).
Imports System.IO

Namespace DevExpress.XtraPrinting.Preview

    ''' <summary>Shows a printing system's pages one under the other, with print, export and zoom commands.</summary>
    Public Class PrintPreviewFormEx
        Inherits Form

        Private ReadOnly _ps As PrintingSystem
        Private ReadOnly _pages As New FlowLayoutPanel
        Private ReadOnly _info As New ToolStripLabel
        Private _zoom As Single = 1

        Public Sub New(ps As PrintingSystem)
            _ps = ps
            Text = If(String.IsNullOrEmpty(ps.Document.Title), "Vista previa", ps.Document.Title)
            Size = New Size(900, 720)
            StartPosition = FormStartPosition.CenterScreen
            Dim bar As New ToolStrip With {.Dock = DockStyle.Top}
            bar.Items.Add(New ToolStripButton("Imprimir...", Nothing, Sub() _ps.PrintDlg()) With {.Name = "Print"})
            Dim exportBtn As New ToolStripDropDownButton("Exportar") With {.Name = "Export"}
            exportBtn.DropDownItems.Add("PDF", Nothing, Sub() Export("pdf"))
            exportBtn.DropDownItems.Add("XLS", Nothing, Sub() Export("xls"))
            exportBtn.DropDownItems.Add("XLSX", Nothing, Sub() Export("xlsx"))
            exportBtn.DropDownItems.Add("HTML", Nothing, Sub() Export("html"))
            exportBtn.DropDownItems.Add("CSV", Nothing, Sub() Export("csv"))
            bar.Items.Add(exportBtn)
            bar.Items.Add(New ToolStripSeparator)
            bar.Items.Add(New ToolStripButton("-", Nothing, Sub() SetZoom(_zoom / 1.25F)) With {.Name = "ZoomOut"})
            bar.Items.Add(New ToolStripButton("+", Nothing, Sub() SetZoom(_zoom * 1.25F)) With {.Name = "ZoomIn"})
            bar.Items.Add(New ToolStripSeparator)
            bar.Items.Add(_info)
            bar.Items.Add(New ToolStripButton("Cerrar", Nothing, Sub() Close()) With {.Alignment = ToolStripItemAlignment.Right, .Name = "Close"})
            _pages.FlowDirection = FlowDirection.TopDown
            _pages.WrapContents = False
            _pages.AutoScroll = True
            _pages.Dock = DockStyle.Fill
            _pages.BackColor = Color.DimGray
            Controls.Add(_pages)
            Controls.Add(bar)
            ShowPages()
        End Sub

        ''' <summary>Number of pages shown.</summary>
        Public ReadOnly Property PageCount As Integer
            Get
                Return _ps.Document.Pages.Count
            End Get
        End Property

        Private Sub SetZoom(z As Single)
            _zoom = Math.Max(0.25F, Math.Min(4, z))
            ShowPages()
        End Sub

        Private Sub ShowPages()
            _pages.SuspendLayout()
            For Each c As Control In _pages.Controls.Cast(Of Control).ToList()
                c.Dispose()
            Next
            _pages.Controls.Clear()
            Dim doc = _ps.Document
            For i = 0 To doc.Pages.Count - 1
                Dim bmp = doc.RenderPage(i, 96 * _zoom)
                _pages.Controls.Add(New PictureBox With {.Image = bmp, .Size = bmp.Size, .Margin = New Padding(10), .BackColor = Color.White})
            Next
            _pages.ResumeLayout()
            _info.Text = String.Format("{0} pág. - {1:0}%", doc.Pages.Count, _zoom * 100)
        End Sub

        Private Sub Export(kind As String)
            Using dlg As New SaveFileDialog With {.Filter = kind.ToUpperInvariant() & "|*." & kind, .DefaultExt = kind, .FileName = Text & "." & kind}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                ExportTo(kind, dlg.FileName)
            End Using
        End Sub

        ''' <summary>Writes the document to a file of the given kind (pdf, xls, xlsx, html, csv).</summary>
        Public Sub ExportTo(kind As String, path As String)
            Select Case kind
                Case "pdf" : _ps.ExportToPdf(path)
                Case "xls" : _ps.ExportToXls(path)
                Case "xlsx" : _ps.ExportToXlsx(path)
                Case "html" : _ps.ExportToHtml(path)
                Case "csv" : _ps.ExportToCsv(path)
            End Select
        End Sub
    End Class

End Namespace
