' Replaces DevExpress for this program: reports with their bands (detail, page and report headers
' and footers, groups, detail reports), data source, preview, printing and export.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI

    Public Class Band
        Inherits XRControl
        Public Property PageBreak As PageBreak = PageBreak.None
        ''' <summary>
        ''' This stub never reads this flag when laying out pages, so a band can land on a different
        ''' page from its detail reports, unlike DevExpress.
        ''' </summary>
        Public Property KeepTogetherWithDetailReports As Boolean
        Public Property PrintOnEmptyDataSource As Boolean = True

        Public Sub New()
            Size = New Size(650, 100)
        End Sub

        Public Overrides Property Height As Integer
            Get
                Return Size.Height
            End Get
            Set(value As Integer)
                Size = New Size(Size.Width, value)
            End Set
        End Property
    End Class

    Public Class DetailBand
        Inherits Band
        Public ReadOnly Property SortFields As New GroupFieldCollection
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    ''' <summary>Printed before each group of rows with equal GroupFields; a higher Level is an outer group.</summary>
    Public Class GroupHeaderBand
        Inherits Band
        Public ReadOnly Property GroupFields As New GroupFieldCollection
        ''' <summary>
        ''' This stub ignores the setting when laying out pages, so a group can split across pages,
        ''' unlike DevExpress.
        ''' </summary>
        Public Property GroupUnion As GroupUnion = GroupUnion.None
        Public Property Level As Integer
        ''' <summary>
        ''' This stub never reads this flag, so the header prints once per group and is not repeated
        ''' on later pages as in DevExpress.
        ''' </summary>
        Public Property RepeatEveryPage As Boolean
    End Class

    ''' <summary>Printed after the group of the header with the same Level.</summary>
    Public Class GroupFooterBand
        Inherits Band
        Public Property Level As Integer
        Public Property GroupUnion As GroupUnion = GroupUnion.None
    End Class

    Public Class BandCollection
        Inherits System.Collections.ObjectModel.Collection(Of Band)
        Private ReadOnly _owner As XtraReportBase

        Friend Sub New(owner As XtraReportBase)
            _owner = owner
        End Sub

        Public Sub AddRange(bands As Band())
            For Each b In bands
                Add(b)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Band)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Band
            Get
                Return Me.FirstOrDefault(Function(b) b.Name = name)
            End Get
        End Property
    End Class

    ''' <summary>A report or detail report: its bands, data source and the row being printed.</summary>
    Public Class XtraReportBase
        Inherits Band

        Friend CurrentRow As Object
        Public Sub New()
            Bands = New BandCollection(Me)
        End Sub

        Public ReadOnly Property Bands As BandCollection
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        ''' <summary>
        ''' This stub never applies this string to the rows, unlike DevExpress, which prints only
        ''' the rows that match it.
        ''' </summary>
        Public Property FilterString As String = ""

        ''' <summary>The data row whose bands are being printed.</summary>
        Public Function GetCurrentRow() As Object
            Return CurrentRow
        End Function

        Public Function GetCurrentColumnValue(columnName As String) As Object
            Return ReportLayout.GetField(CurrentRow, columnName)
        End Function
    End Class

    Public Class DetailReportBand
        Inherits XtraReportBase
        Public Property Level As Integer
    End Class

    ''' <summary>A report: page settings, bands, data; lays itself out into pages, previews, prints and exports them.</summary>
    Public Class XtraReport
        Inherits XtraReportBase
        Implements ISupportInitialize

        Private _ps As PrintingSystem
        Private _built As Boolean

        Public Property PaperKind As PaperKind = PaperKind.Letter
        Public Property Landscape As Boolean
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property PageWidth As Integer
        Public Property PageHeight As Integer
        Public Property ReportUnit As ReportUnit = ReportUnit.HundredthsOfAnInch
        Public Property Version As String = ""
        Public Property DisplayName As String = ""

        Public ReadOnly Property PrintingSystem As PrintingSystem
            Get
                If _ps Is Nothing Then _ps = New PrintingSystem
                Return _ps
            End Get
        End Property

        Public ReadOnly Property ExportOptions As ExportOptions
            Get
                Return PrintingSystem.ExportOptions
            End Get
        End Property

        ''' <summary>
        ''' This stub gives a count, while DevExpress returns the page collection; the document is
        ''' built first if no earlier call has built it.
        ''' </summary>
        Public ReadOnly Property Pages As Integer
            Get
                EnsureDocument()
                Return PrintingSystem.Document.Pages.Count
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Lays out the pages from the current data (again).</summary>
        Public Sub CreateDocument()
            If Not OnBeforePrint() Then
                PrintingSystem.Document = New PrintDoc
            Else
                Dim layout As New ReportLayout(Me)
                Dim doc = layout.Build()
                doc.Title = If(DisplayName <> "", DisplayName, ExportOptions.Pdf.DocumentOptions.Title)
                PrintingSystem.Document = doc
            End If
            _built = True
        End Sub

        Private Sub EnsureDocument()
            If Not _built Then CreateDocument()
        End Sub

        Public Sub ShowPreview()
            CreateDocument()
            PrintingSystem.ShowPreview()
        End Sub

        Public Sub ShowPreviewDialog()
            CreateDocument()
            PrintingSystem.ShowPreviewDialog()
        End Sub

        ''' <summary>
        ''' This stub opens the same preview as ShowPreview, without the ribbon that DevExpress
        ''' shows for this call.
        ''' </summary>
        Public Sub ShowRibbonPreview()
            ShowPreview()
        End Sub

        Public Sub ShowPreviewRibbon()
            ShowPreview()
        End Sub

        Public Sub ShowRibbonPreviewDialog()
            ShowPreviewDialog()
        End Sub

        Public Sub Print()
            CreateDocument()
            PrintingSystem.Print()
        End Sub

        Public Function PrintDialog() As DialogResult
            CreateDocument()
            Return PrintingSystem.PrintDlg()
        End Function

        Public Sub ExportToPdf(path As String)
            EnsureDocument()
            PrintingSystem.ExportToPdf(path)
        End Sub

        Public Sub ExportToPdf(stream As Stream)
            EnsureDocument()
            PrintingSystem.ExportToPdf(stream)
        End Sub

        Public Sub ExportToXls(path As String)
            EnsureDocument()
            PrintingSystem.ExportToXls(path)
        End Sub

        Public Sub ExportToXls(stream As Stream)
            EnsureDocument()
            PrintingSystem.ExportToXls(stream)
        End Sub

        Public Sub ExportToXlsx(path As String)
            EnsureDocument()
            PrintingSystem.ExportToXlsx(path)
        End Sub

        Public Sub ExportToXlsx(stream As Stream)
            EnsureDocument()
            PrintingSystem.ExportToXlsx(stream)
        End Sub

        Public Sub ExportToHtml(path As String)
            EnsureDocument()
            PrintingSystem.ExportToHtml(path)
        End Sub

        Public Sub ExportToHtml(stream As Stream)
            EnsureDocument()
            PrintingSystem.ExportToHtml(stream)
        End Sub

        Public Sub ExportToCsv(path As String)
            EnsureDocument()
            PrintingSystem.ExportToCsv(path)
        End Sub

        Public Sub ExportToCsv(stream As Stream)
            EnsureDocument()
            PrintingSystem.ExportToCsv(stream)
        End Sub

        Public Sub ExportToText(path As String)
            EnsureDocument()
            PrintingSystem.ExportToText(path)
        End Sub
    End Class

End Namespace
