' Replaces DevExpress for this program: grid columns, their options, sort infos and summary items,
' as 005_Obrator's files call them.
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.Utils

Namespace DevExpress.XtraGrid

    Public Enum ColumnGroupInterval
        [Default]
        Value
        [Date]
        DateMonth
        DateYear
        Alphabetical
    End Enum

    Public Enum ColumnSortMode
        [Default]
        Value
        DisplayText
        Custom
    End Enum

    ''' <summary>A footer (column) or group summary: SummaryType over FieldName, shown with DisplayFormat.</summary>
    Public Class GridSummaryItem
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
        Public Property Tag As Object

        ''' <summary>Formats a computed value with DisplayFormat ("{0:n2}", "Sum={0}" or a bare format).</summary>
        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            Dim f = If(DisplayFormat, "")
            If f = "" Then Return Convert.ToString(value)
            If f.Contains("{") Then Return String.Format(f, value)
            If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(f, Nothing)
            Return Convert.ToString(value)
        End Function
    End Class

    ''' <summary>A summary shown in each group row; ShowInGroupColumnFooter names the column it belongs to.</summary>
    Public Class GridGroupSummaryItem
        Inherits GridSummaryItem
        Public Property ShowInGroupColumnFooter As Columns.GridColumn

        Public Sub New()
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, showInGroupColumnFooter As Columns.GridColumn, displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.ShowInGroupColumnFooter = showInGroupColumnFooter
            Me.DisplayFormat = displayFormat
        End Sub

        Public Sub New(summaryType As SummaryItemType, fieldName As String, showInGroupColumnFooter As Columns.GridColumn, displayFormat As String, tag As Object)
            Me.New(summaryType, fieldName, showInGroupColumnFooter, displayFormat)
            Me.Tag = tag
        End Sub
    End Class

    Public Class GridGroupSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryItem)
        Public Sub AddRange(items As GridSummaryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    ''' <summary>Colours rows of a view; kept for the designers that set it.</summary>
    Public Class StyleFormatCondition
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class StyleFormatConditionCollection
        Inherits System.Collections.ObjectModel.Collection(Of StyleFormatCondition)
        Public Sub AddRange(items As StyleFormatCondition())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowFocus As Boolean = True
        Public Property FixedWidth As Boolean
        Public Property AllowSize As Boolean = True
        Public Property AllowMove As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowMerge As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property AllowIncrementalSearch As Boolean = True
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
    End Class

    ''' <summary>A column of a GridView: the field it shows, how, where and whether it sorts or groups.</summary>
    Public Class GridColumn
        Inherits Component

        Friend View As Views.Base.ColumnView
        Private _visibleIndex As Integer = -1
        Private _visible As Boolean
        Private _groupIndex As Integer = -1
        Private _sortOrder As ColumnSortOrder = ColumnSortOrder.None
        Private _caption As String

        Public Property Name As String = ""
        Private _fieldName As String = ""
        Private _width As Integer = 75
        Private _unboundType As UnboundColumnType = UnboundColumnType.Bound
        Private _columnEdit As DevExpress.XtraEditors.Repository.RepositoryItem

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "")
                If View IsNot Nothing Then View.DataChanged()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                Changed()
            End Set
        End Property

        Public Property UnboundType As UnboundColumnType
            Get
                Return _unboundType
            End Get
            Set(value As UnboundColumnType)
                _unboundType = value
                If View IsNot Nothing Then View.DataChanged()
            End Set
        End Property

        ''' <summary>The repository editor that shows and edits this column's cells.</summary>
        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As DevExpress.XtraEditors.Repository.RepositoryItem)
                _columnEdit = value
                Changed()
            End Set
        End Property
        Public Property MinWidth As Integer = 20
        Public Property MaxWidth As Integer
        Public Property GroupInterval As DevExpress.XtraGrid.ColumnGroupInterval = DevExpress.XtraGrid.ColumnGroupInterval.Default
        Public Property SortMode As DevExpress.XtraGrid.ColumnSortMode = DevExpress.XtraGrid.ColumnSortMode.Default
        Public Property ImageAlignment As StringAlignment = StringAlignment.Near
        Public Property ShowButtonMode As Views.Base.ShowButtonModeEnum
        Public Property Tag As Object
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property GroupFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property SummaryItem As New GridSummaryItem

        Public Property Caption As String
            Get
                If String.IsNullOrEmpty(_caption) Then Return FieldName
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                Changed()
            End Set
        End Property

        ''' <summary>Shows the column (at the end) or hides it.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If value = _visible Then Return
                If value Then
                    VisibleIndex = Integer.MaxValue
                Else
                    VisibleIndex = -1
                End If
            End Set
        End Property

        ''' <summary>Position among the shown columns; -1 hides the column. The view renumbers the others.</summary>
        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                If View IsNot Nothing Then
                    View.SetVisibleIndex(Me, value)
                Else
                    _visibleIndex = value
                    _visible = value >= 0
                End If
            End Set
        End Property

        Friend Sub SetVisibleIndexCore(value As Integer)
            _visibleIndex = value
            _visible = value >= 0
        End Sub

        ''' <summary>Level of grouping by this column; -1 when the view is not grouped by it.</summary>
        Public Property GroupIndex As Integer
            Get
                Return _groupIndex
            End Get
            Set(value As Integer)
                If View IsNot Nothing Then
                    View.SetGroupIndex(Me, value)
                Else
                    _groupIndex = value
                End If
            End Set
        End Property

        Friend Sub SetGroupIndexCore(value As Integer)
            _groupIndex = value
        End Sub

        Public Property SortOrder As ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As ColumnSortOrder)
                _sortOrder = value
                If View IsNot Nothing Then View.SortInfo.SetColumnOrder(Me, value)
            End Set
        End Property

        Friend Sub SetSortOrderCore(value As ColumnSortOrder)
            _sortOrder = value
        End Sub

        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                If View Is Nothing Then Return -1
                Return View.Columns.IndexOf(Me)
            End Get
        End Property

        Friend ReadOnly Property IsUnbound As Boolean
            Get
                Return UnboundType <> UnboundColumnType.Bound
            End Get
        End Property

        Private Sub Changed()
            If View IsNot Nothing Then View.LayoutChanged()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso View IsNot Nothing Then View.Columns.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Function ToString() As String
            Return Caption
        End Function
    End Class

    ''' <summary>The columns of a view, by position or by FieldName (then Name).</summary>
    Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _view As Views.Base.ColumnView

        Friend Sub New(view As Views.Base.ColumnView)
            _view = view
        End Sub

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                For Each c In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                For Each c In Me
                    If String.Equals(c.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        ''' <summary>Adds a new hidden column and returns it.</summary>
        Public Overloads Function Add() As GridColumn
            Dim c As New GridColumn
            Add(c)
            Return c
        End Function

        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName}
            Add(c)
            Return c
        End Function

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            MyBase.InsertItem(index, item)
            item.View = _view
            Dim vi = item.VisibleIndex
            If vi >= 0 Then
                item.SetVisibleIndexCore(-1)
                _view.SetVisibleIndex(item, vi)
            End If
            If item.GroupIndex >= 0 Then
                Dim gi = item.GroupIndex
                item.SetGroupIndexCore(-1)
                _view.SetGroupIndex(item, gi)
            End If
            _view.LayoutChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim c = Me(index)
            If c.VisibleIndex >= 0 Then _view.SetVisibleIndex(c, -1)
            If c.GroupIndex >= 0 Then _view.SetGroupIndex(c, -1)
            _view.SortInfo.SetColumnOrder(c, ColumnSortOrder.None)
            MyBase.RemoveItem(index)
            c.View = Nothing
            _view.LayoutChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            While Count > 0
                RemoveItem(Count - 1)
            End While
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder

        Public Sub New(column As GridColumn, sortOrder As ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
    End Class

    ''' <summary>The sort of a view: columns in order, each ascending or descending. Grouped columns sort first.</summary>
    Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)

        Private ReadOnly _view As Views.Base.ColumnView
        Private _busy As Boolean

        Friend Sub New(view As Views.Base.ColumnView)
            _view = view
        End Sub

        Public Sub AddRange(infos As GridColumnSortInfo())
            _view.BeginSort()
            Try
                For Each i In infos
                    Add(i)
                Next
            Finally
                _view.EndSort()
            End Try
        End Sub

        Public Sub ClearAndAddRange(infos As GridColumnSortInfo())
            ClearAndAddRange(infos, 0)
        End Sub

        ''' <summary>Replaces the sort; the first groupCount columns also group the view.</summary>
        Public Sub ClearAndAddRange(infos As GridColumnSortInfo(), groupCount As Integer)
            _view.BeginSort()
            Try
                Clear()
                For Each c In _view.Columns
                    If c.GroupIndex >= 0 Then c.GroupIndex = -1
                Next
                For i = 0 To infos.Length - 1
                    If infos(i).Column Is Nothing Then Continue For
                    Add(infos(i))
                    If i < groupCount Then infos(i).Column.GroupIndex = i
                Next
            Finally
                _view.EndSort()
            End Try
        End Sub

        Friend Sub SetColumnOrder(column As GridColumn, order As ColumnSortOrder)
            If _busy Then Return
            _busy = True
            Try
                For i = Count - 1 To 0 Step -1
                    If Me(i).Column Is column Then MyBase.RemoveItem(i)
                Next
                If order <> ColumnSortOrder.None Then MyBase.InsertItem(Count, New GridColumnSortInfo(column, order))
            Finally
                _busy = False
            End Try
            _view.DataChanged()
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSortInfo)
            If item.Column Is Nothing Then Return
            For i = Count - 1 To 0 Step -1
                If Me(i).Column Is item.Column Then
                    MyBase.RemoveItem(i)
                    If i < index Then index -= 1
                End If
            Next
            MyBase.InsertItem(Math.Min(index, Count), item)
            _busy = True
            item.Column.SetSortOrderCore(item.SortOrder)
            _busy = False
            _view.DataChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim c = Me(index).Column
            MyBase.RemoveItem(index)
            c.SetSortOrderCore(ColumnSortOrder.None)
            _view.DataChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.Column.SetSortOrderCore(ColumnSortOrder.None)
            Next
            MyBase.ClearItems()
            _view.DataChanged()
        End Sub
    End Class

End Namespace
