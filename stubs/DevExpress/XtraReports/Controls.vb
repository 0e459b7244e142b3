' Replaces DevExpress for this program: the report controls (labels, tables, panels, pictures,
' page info, check boxes, lines), their data bindings and summaries, as 005_Obrator's reports use them.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI

    ''' <summary>
    ''' Imitates the XtraReports control model: each control holds its position, text, styling,
    ''' child controls and data bindings. The control, table-row and table-cell collections set each
    ''' added item's Parent to their owner, so Report, RootReport, EffectiveFont and
    ''' EffectiveForeColor can walk up that chain. BeforePrint and SummaryCalculated are raised only
    ''' through the Friend methods.
    ''' </summary>
    Public Enum ReportUnit
        HundredthsOfAnInch
        TenthsOfAMillimeter
        Pixels
    End Enum

    Public Enum SummaryFunc
        Sum
        Avg
        Count
        Max
        Min
        RecordNumber
        DCount
    End Enum

    Public Enum SummaryRunning
        None
        Group
        Page
        Report
    End Enum

    Public Enum PageBreak
        None
        BeforeBand
        AfterBand
        BeforeBandExceptFirstEntry
        AfterBandExceptLastEntry
    End Enum

    Public Enum XRColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum GroupUnion
        None
        WholePage
        WithFirstDetail
    End Enum

    <Flags>
    Public Enum VerticalAnchorStyles
        None = 0
        Top = 1
        Bottom = 2
        Both = 3
    End Enum

    Public Enum LineDirection
        Horizontal
        Vertical
        Slant
        BackSlant
    End Enum

    ''' <summary>Which of a control's own settings win over its style (kept for the designers).</summary>
    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UseTextAlignment As Boolean = True
        Public Property UseBackColor As Boolean = True
        Public Property UseForeColor As Boolean = True
        Public Property UseBorderColor As Boolean = True
        Public Property UsePadding As Boolean = True
    End Class

    ''' <summary>Binds a property of a control ("Text") to a field of the report's data, with a format.</summary>
    Public Class XRBinding
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String)
            Me.New(propertyName, dataSource, dataMember, "")
        End Sub

        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, formatString As String)
            Me.PropertyName = propertyName
            Me.DataSource = dataSource
            Me.DataMember = If(dataMember, "")
            Me.FormatString = If(formatString, "")
        End Sub

        Public ReadOnly Property PropertyName As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property FormatString As String
    End Class

    Public Class XRBindingCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRBinding)

        Public Sub AddRange(bindings As XRBinding())
            For Each b In bindings
                Add(b)
            Next
        End Sub

        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String) As XRBinding
            Return Add(propertyName, dataSource, dataMember, "")
        End Function

        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String, formatString As String) As XRBinding
            Remove(propertyName)
            Dim b As New XRBinding(propertyName, dataSource, dataMember, formatString)
            Add(b)
            Return b
        End Function

        Default Public Overloads ReadOnly Property Item(propertyName As String) As XRBinding
            Get
                Return Me.FirstOrDefault(Function(b) String.Equals(b.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Overloads Sub Remove(propertyName As String)
            Dim b = Item(propertyName)
            If b IsNot Nothing Then MyBase.Remove(b)
        End Sub
    End Class

    ''' <summary>A summary a label shows instead of its field: Func over the group's, page's or report's rows.</summary>
    Public Class XRSummary
        Public Property Func As SummaryFunc = SummaryFunc.Sum
        Public Property Running As SummaryRunning = SummaryRunning.None
        Public Property FormatString As String = ""
        Public Property IgnoreNullValues As Boolean

        Public Sub New()
        End Sub

        Public Sub New(running As SummaryRunning, func As SummaryFunc, formatString As String)
            Me.Running = running
            Me.Func = func
            Me.FormatString = formatString
        End Sub
    End Class

    Public Class XRControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRControl)
        Private ReadOnly _owner As XRControl

        Friend Sub New(owner As XRControl)
            _owner = owner
        End Sub

        Public Sub AddRange(controls As XRControl())
            For Each c In controls
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As XRControl)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As XRControl
            Get
                Return Me.FirstOrDefault(Function(c) c.Name = name)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Base of report controls: position and size in the report's units, text, font, colours,
    ''' borders, children and bindings.
    ''' </summary>
    Public Class XRControl
        Inherits Component

        Private _controls As XRControlCollection

        Public Sub New()
            _controls = New XRControlCollection(Me)
        End Sub

        Public Property Name As String = ""
        Public Overridable Property Text As String = ""
        Public Property Location As Point
        Public Property Size As Size = New Size(100, 25)
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Black
        Public Property Borders As BorderSide = BorderSide.None
        Public Property BorderWidth As Integer = 1
        Public Property Padding As PaddingInfo
        Public Property TextAlignment As TextAlignment = TextAlignment.TopLeft
        Public Property Visible As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property WordWrap As Boolean = True
        Public Property KeepTogether As Boolean
        Public Property Dpi As Single = 100
        Public Property Tag As Object
        Public Property AnchorVertical As VerticalAnchorStyles = VerticalAnchorStyles.None
        Public ReadOnly Property StylePriority As New StylePriority
        Public ReadOnly Property DataBindings As New XRBindingCollection
        Public Property Parent As XRControl

        Public Event BeforePrint As PrintEventHandler

        Public ReadOnly Property Controls As XRControlCollection
            Get
                Return _controls
            End Get
        End Property

        Public Property Left As Integer
            Get
                Return Location.X
            End Get
            Set(value As Integer)
                Location = New Point(value, Location.Y)
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return Location.Y
            End Get
            Set(value As Integer)
                Location = New Point(Location.X, value)
            End Set
        End Property

        Public Overridable Property Width As Integer
            Get
                Return Size.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, Size.Height)
            End Set
        End Property

        Public Overridable Property Height As Integer
            Get
                Return Size.Height
            End Get
            Set(value As Integer)
                Size = New Size(Size.Width, value)
            End Set
        End Property

        Public Property Bounds As Rectangle
            Get
                Return New Rectangle(Location, Size)
            End Get
            Set(value As Rectangle)
                Location = value.Location
                Size = value.Size
            End Set
        End Property

        ''' <summary>The report this control belongs to.</summary>
        Public ReadOnly Property Report As XtraReportBase
            Get
                Dim c = Me
                While c IsNot Nothing
                    If TypeOf c Is XtraReportBase Then Return DirectCast(c, XtraReportBase)
                    c = c.Parent
                End While
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property RootReport As XtraReport
            Get
                Dim c = Me
                While c IsNot Nothing
                    If TypeOf c Is XtraReport Then Return DirectCast(c, XtraReport)
                    c = c.Parent
                End While
                Return Nothing
            End Get
        End Property

        Friend Function OnBeforePrint() As Boolean
            Dim e As New PrintEventArgs
            RaiseEvent BeforePrint(Me, e)
            Return Not e.Cancel
        End Function

        ''' <summary>Font used when none is set: the parent's, else Times New Roman 9.75.</summary>
        Friend Function EffectiveFont() As Font
            Dim c = Me
            While c IsNot Nothing
                If c.Font IsNot Nothing Then Return c.Font
                c = c.Parent
            End While
            Return DefaultReportFont
        End Function

        Friend Function EffectiveForeColor() As Color
            Dim c = Me
            While c IsNot Nothing
                If Not c.ForeColor.IsEmpty Then Return c.ForeColor
                c = c.Parent
            End While
            Return Color.Black
        End Function

        Friend Shared ReadOnly DefaultReportFont As New Font("Times New Roman", 9.75F)
    End Class

    Public Class XRLabel
        Inherits XRControl
        Public Property Summary As New XRSummary
        Public Property Multiline As Boolean
        Public Property Angle As Single

        ''' <summary>Raised with a summary's value and formatted text before it prints; a handler may give another text.</summary>
        Public Event SummaryCalculated As TextFormatEventHandler

        Friend Function OnSummaryCalculated(value As Object, format As String, text As String) As String
            Dim e As New TextFormatEventArgs(format, value) With {.Text = text}
            RaiseEvent SummaryCalculated(Me, e)
            Return e.Text
        End Function
    End Class

    Public Delegate Sub TextFormatEventHandler(sender As Object, e As TextFormatEventArgs)

    Public Class TextFormatEventArgs
        Inherits EventArgs
        Public Sub New(format As String, value As Object)
            Me.Format = format
            Me.Value = value
        End Sub
        Public ReadOnly Property Format As String
        Public ReadOnly Property Value As Object
        Public Property Text As String
    End Class

    Public Class XRTableCell
        Inherits XRLabel
        Public Property Weight As Double = 1
    End Class

    Public Class XRTableCellCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRTableCell)
        Private ReadOnly _owner As XRTableRow
        Friend Sub New(owner As XRTableRow)
            _owner = owner
        End Sub
        Public Sub AddRange(cells As XRTableCell())
            For Each c In cells
                Add(c)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As XRTableCell)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
        End Sub
    End Class

    Public Class XRTableRow
        Inherits XRControl
        Public Sub New()
            Cells = New XRTableCellCollection(Me)
        End Sub
        Public ReadOnly Property Cells As XRTableCellCollection
        Public Property Weight As Double = 1
    End Class

    Public Class XRTableRowCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRTableRow)
        Private ReadOnly _owner As XRTable
        Friend Sub New(owner As XRTable)
            _owner = owner
        End Sub
        Public Sub AddRange(rows As XRTableRow())
            For Each r In rows
                Add(r)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As XRTableRow)
            MyBase.InsertItem(index, item)
            item.Parent = _owner
        End Sub
    End Class

    ''' <summary>Rows of cells laid out by their weights inside the table's bounds.</summary>
    Public Class XRTable
        Inherits XRControl
        Implements ISupportInitialize
        Public Sub New()
            Rows = New XRTableRowCollection(Me)
        End Sub
        Public ReadOnly Property Rows As XRTableRowCollection
        ''' <summary>
        ''' Both are empty in this stub. In DevExpress, the table suspends its layout between
        ''' BeginInit and EndInit and rearranges its rows and cells at EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XRPanel
        Inherits XRControl
    End Class

    Public Class XRPictureBox
        Inherits XRControl
        Public Property Image As Image
        Public Property Sizing As ImageSizeMode = ImageSizeMode.Normal
        Public Property ImageUrl As String = ""
    End Class

    ''' <summary>Shows the page number, page count or the print date and time.</summary>
    Public Class XRPageInfo
        Inherits XRLabel
        Public Property PageInfo As PageInfo = PageInfo.NumberOfTotal
        Public Property Format As String = ""
        Public Property StartPageNumber As Integer = 1
    End Class

    Public Class XRCheckBox
        Inherits XRLabel
        Public Property Checked As Boolean
        ''' <summary>
        ''' Indeterminate is not kept in this stub: setting it clears Checked, and the getter gives
        ''' only Checked or Unchecked. DevExpress's XRCheckBox keeps an Indeterminate state.
        ''' </summary>
        Public Property CheckState As CheckState
            Get
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = value = CheckState.Checked
            End Set
        End Property
    End Class

    Public Class XRLine
        Inherits XRControl
        Public Property LineWidth As Integer = 1
        Public Property LineDirection As LineDirection = LineDirection.Horizontal
    End Class

    ''' <summary>A field the rows are grouped or sorted by.</summary>
    Public Class GroupField
        Public Sub New()
        End Sub

        Public Sub New(fieldName As String)
            Me.FieldName = fieldName
        End Sub

        Public Sub New(fieldName As String, sortOrder As XRColumnSortOrder)
            Me.FieldName = fieldName
            Me.SortOrder = sortOrder
        End Sub

        Public Property FieldName As String = ""
        Public Property SortOrder As XRColumnSortOrder = XRColumnSortOrder.Ascending
    End Class

    Public Class GroupFieldCollection
        Inherits System.Collections.ObjectModel.Collection(Of GroupField)
        Public Sub AddRange(fields As GroupField())
            For Each f In fields
                Add(f)
            Next
        End Sub
    End Class

End Namespace
