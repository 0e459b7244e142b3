' Replaces DevExpress for this program: the row model of a grid view (data rows, filter, sort,
' groups, summaries, unbound columns, focus), as 005_Obrator's files call it.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>
    ''' A view of rows and columns. Data row hs are 0..DataRowCount-1 in the shown order (after
    ''' filter and sort); group rows have negative hs -1, -2, ...
    ''' </summary>
    Partial Public MustInherit Class ColumnView
        Inherits BaseView

        Friend Class GroupNode
            Public Handle As Integer
            Public Level As Integer
            Public Column As GridColumn
            Public Value As Object
            Public Parent As GroupNode
            Public Expanded As Boolean
            Public ReadOnly Children As New List(Of Integer)
            Public ReadOnly DataRows As New List(Of Integer)
        End Class

        Private ReadOnly _columns As GridColumnCollection
        Private ReadOnly _sortInfo As GridColumnSortInfoCollection
        Private ReadOnly _groupSummary As New GridGroupSummaryItemCollection
        Private _list As IList
        Private _props As PropertyDescriptorCollection
        Private ReadOnly _rows As New List(Of Integer)          ' handle -> index in _list
        Private ReadOnly _groups As New List(Of GroupNode)      ' -(handle+1) -> group
        Private ReadOnly _topLevel As New List(Of Integer)
        Private ReadOnly _visible As New List(Of Integer)       ' shown rows, by position
        Private _filter As String = ""
        Private _updates As Integer
        Private _sortLock As Integer
        Private _dirty As Boolean
        Private _focused As Integer = DevExpress.XtraGrid.GridControl.InvalidRowHandle
        Private _autoExpand As Boolean

        Public Sub New()
            _columns = New GridColumnCollection(Me)
            _sortInfo = New GridColumnSortInfoCollection(Me)
        End Sub

#Region "Events"
        Public Event CustomUnboundColumnData As CustomColumnDataEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CellValueChanging As CellValueChangedEventHandler
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event CustomColumnSort As CustomColumnSortEventHandler
        Public Event CustomDrawCell As RowCellCustomDrawEventHandler
        Public Event CustomDrawGroupRow As RowObjectCustomDrawEventHandler
        Public Event CustomDrawGroupPanel As CustomDrawEventHandler
        Public Event CustomDrawColumnHeader As ColumnHeaderCustomDrawEventHandler
        Public Event CustomSummaryCalculate As CustomSummaryEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event CalcPreviewText As CalcPreviewTextEventHandler
        Public Event InitNewRow As InitNewRowEventHandler
        Public Event RowUpdated As RowObjectEventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler

        Friend ReadOnly Property HasCustomDrawCell As Boolean
            Get
                Return CustomDrawCellEvent IsNot Nothing
            End Get
        End Property
        Friend ReadOnly Property HasCustomDrawGroupRow As Boolean
            Get
                Return CustomDrawGroupRowEvent IsNot Nothing
            End Get
        End Property
        Friend ReadOnly Property HasCustomDrawColumnHeader As Boolean
            Get
                Return CustomDrawColumnHeaderEvent IsNot Nothing
            End Get
        End Property
        Friend Sub OnCustomDrawCell(e As RowCellCustomDrawEventArgs)
            RaiseEvent CustomDrawCell(Me, e)
        End Sub
        Friend Sub OnCustomDrawGroupRow(e As RowObjectCustomDrawEventArgs)
            RaiseEvent CustomDrawGroupRow(Me, e)
        End Sub
        Friend Sub OnCustomDrawColumnHeader(e As ColumnHeaderCustomDrawEventArgs)
            RaiseEvent CustomDrawColumnHeader(Me, e)
        End Sub
        Friend Sub OnRowCellStyle(e As RowCellStyleEventArgs)
            RaiseEvent RowCellStyle(Me, e)
        End Sub
        Friend Function OnCalcPreviewText(handle As Integer) As String
            Dim e As New CalcPreviewTextEventArgs(handle, GetRow(handle), "")
            RaiseEvent CalcPreviewText(Me, e)
            Return e.PreviewText
        End Function
        Friend Sub OnClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
        Friend Sub OnDoubleClick()
            RaiseEvent DoubleClick(Me, EventArgs.Empty)
        End Sub
        Friend Sub OnKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub
        Friend Sub OnKeyUp(e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub
        Friend Sub OnKeyPress(e As KeyPressEventArgs)
            RaiseEvent KeyPress(Me, e)
        End Sub
        Friend Sub OnInitNewRow(handle As Integer)
            RaiseEvent InitNewRow(Me, New InitNewRowEventArgs(handle))
        End Sub
        Friend Sub OnRowUpdated(handle As Integer)
            RaiseEvent RowUpdated(Me, New RowObjectEventArgs(handle, GetRow(handle)))
        End Sub
        Friend Sub OnCellValueChanging(handle As Integer, column As GridColumn, value As Object)
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(handle, column, value))
        End Sub
#End Region

#Region "Columns, sort, filter"
        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property SortInfo As GridColumnSortInfoCollection
            Get
                Return _sortInfo
            End Get
        End Property

        Public ReadOnly Property GroupSummary As GridGroupSummaryItemCollection
            Get
                Return _groupSummary
            End Get
        End Property

        ''' <summary>The shown columns ordered by VisibleIndex.</summary>
        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Dim l = _columns.Where(Function(c) c.VisibleIndex >= 0).ToList()
                l.Sort(Function(a, b) a.VisibleIndex.CompareTo(b.VisibleIndex))
                Return l
            End Get
        End Property

        ''' <summary>The grouping columns ordered by GroupIndex.</summary>
        Public ReadOnly Property GroupedColumns As List(Of GridColumn)
            Get
                Dim l = _columns.Where(Function(c) c.GroupIndex >= 0).ToList()
                l.Sort(Function(a, b) a.GroupIndex.CompareTo(b.GroupIndex))
                Return l
            End Get
        End Property

        Public Property GroupCount As Integer
            Get
                Return GroupedColumns.Count
            End Get
            Set(value As Integer)
                BeginSort()
                Try
                    For i = 0 To _sortInfo.Count - 1
                        _sortInfo(i).Column.GroupIndex = If(i < value, i, -1)
                    Next
                Finally
                    EndSort()
                End Try
            End Set
        End Property

        Friend Sub SetVisibleIndex(column As GridColumn, value As Integer)
            Dim shown = VisibleColumns
            shown.Remove(column)
            If value >= 0 Then shown.Insert(Math.Min(value, shown.Count), column)
            column.SetVisibleIndexCore(-1)
            For i = 0 To shown.Count - 1
                shown(i).SetVisibleIndexCore(i)
            Next
            LayoutChanged()
        End Sub

        Friend Sub SetGroupIndex(column As GridColumn, value As Integer)
            Dim grouped = GroupedColumns
            grouped.Remove(column)
            If value >= 0 Then
                grouped.Insert(Math.Min(value, grouped.Count), column)
                If column.SortOrder = ColumnSortOrder.None Then column.SetSortOrderCore(ColumnSortOrder.Ascending)
            End If
            column.SetGroupIndexCore(-1)
            For i = 0 To grouped.Count - 1
                grouped(i).SetGroupIndexCore(i)
            Next
            DataChanged()
        End Sub

        Public Sub ClearGrouping()
            BeginSort()
            Try
                For Each c In GroupedColumns
                    c.GroupIndex = -1
                Next
            Finally
                EndSort()
            End Try
        End Sub

        Public Sub ClearSorting()
            _sortInfo.Clear()
        End Sub

        ''' <summary>A filter such as "[Days] &lt;= 7" or "[Name] = 'x' AND [On] = true"; empty shows every row.</summary>
        Public Property ActiveFilterString As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = If(value, "")
                DataChanged()
            End Set
        End Property

        Public Sub BeginSort()
            _sortLock += 1
        End Sub

        Public Sub EndSort()
            If _sortLock > 0 Then _sortLock -= 1
            If _sortLock = 0 Then DataChanged()
        End Sub

        Public Sub BeginUpdate()
            _updates += 1
        End Sub

        Friend Overrides Sub InitLock(locked As Boolean)
            If locked Then
                _updates += 1
            ElseIf _updates > 0 Then
                _updates -= 1
            End If
        End Sub

        Public Sub EndUpdate()
            If _updates > 0 Then _updates -= 1
            If _updates = 0 Then
                If _dirty Then DataChanged() Else LayoutChanged()
            End If
        End Sub

        Public Sub BeginDataUpdate()
            BeginUpdate()
        End Sub

        Public Sub EndDataUpdate()
            _dirty = True
            EndUpdate()
        End Sub
#End Region

#Region "Model"
        Public ReadOnly Property DataSource As Object
            Get
                Return _list
            End Get
        End Property

        Friend Overrides Sub DataChanged()
            If _updates > 0 OrElse _sortLock > 0 Then
                _dirty = True
                Return
            End If
            _dirty = False
            Dim prevRow As Object = Nothing
            If _focused >= 0 AndAlso _focused < _rows.Count AndAlso _list IsNot Nothing AndAlso _rows(_focused) < _list.Count Then prevRow = _list(_rows(_focused))
            Build()
            If Not IsValidRowHandle(_focused) Then _focused = InvalidRowHandle
            If GridControl IsNot Nothing Then GridControl.SyncFromView(Me, True)
            If prevRow IsNot Nothing Then
                Dim h = -1
                For i = 0 To _rows.Count - 1
                    If Object.Equals(_list(_rows(i)), prevRow) Then h = i : Exit For
                Next
                If h >= 0 Then SetFocusedCore(h, False)
            End If
        End Sub

        Friend Overrides Sub LayoutChanged()
            If _updates > 0 Then Return
            If GridControl IsNot Nothing Then GridControl.SyncFromView(Me, False)
        End Sub

        Private Sub Build()
            _rows.Clear()
            _groups.Clear()
            _topLevel.Clear()
            _visible.Clear()
            _list = Nothing
            _props = Nothing
            If GridControl Is Nothing OrElse GridControl.DataSource Is Nothing Then Return
            Dim src = GridControl.DataSource
            If TypeOf src Is Type Then Return
            _list = TryCast(ListBindingHelper.GetList(src, GridControl.DataMember), IList)
            If _list Is Nothing Then
                Dim en = TryCast(ListBindingHelper.GetList(src, GridControl.DataMember), IEnumerable)
                If en Is Nothing Then Return
                _list = New ArrayList()
                For Each o In en
                    _list.Add(o)
                Next
            End If
            _props = ListBindingHelper.GetListItemProperties(_list)
            If _columns.Count = 0 Then PopulateColumns()

            ' Unbound values and sort keys are read in list order (handle = list index) first.
            Dim n = _list.Count
            For i = 0 To n - 1
                _rows.Add(i)
            Next
            Dim keyCols As New List(Of GridColumn)
            Dim orders As New List(Of ColumnSortOrder)
            For Each c In GroupedColumns
                keyCols.Add(c)
                orders.Add(If(c.SortOrder = ColumnSortOrder.None, ColumnSortOrder.Ascending, c.SortOrder))
            Next
            For Each si In _sortInfo
                If Not keyCols.Contains(si.Column) AndAlso _columns.Contains(si.Column) Then
                    keyCols.Add(si.Column)
                    orders.Add(si.SortOrder)
                End If
            Next
            Dim filter = FilterCriteria.Parse(_filter)
            Dim values(n - 1)() As Object
            Dim keep As New List(Of Integer)
            For i = 0 To n - 1
                If filter IsNot Nothing AndAlso Not filter.Matches(Function(f) GetValueCore(i, FindColumnOrField(f), i)) Then Continue For
                Dim v(keyCols.Count - 1) As Object
                For k = 0 To keyCols.Count - 1
                    v(k) = GetValueCore(i, keyCols(k), i)
                    If keyCols(k).GroupIndex >= 0 Then v(k) = GroupKey(keyCols(k), v(k))
                Next
                values(i) = v
                keep.Add(i)
            Next
            If keyCols.Count > 0 Then
                Dim cmp As Comparison(Of Integer) =
                    Function(a, b)
                        For k = 0 To keyCols.Count - 1
                            Dim r = CompareValues(keyCols(k), values(a)(k), values(b)(k), a, b, orders(k))
                            If r <> 0 Then Return If(orders(k) = ColumnSortOrder.Descending, -r, r)
                        Next
                        Return a.CompareTo(b)
                    End Function
                keep.Sort(cmp)
            End If
            _rows.Clear()
            _rows.AddRange(keep)

            ' Groups: consecutive rows with equal keys of the grouping columns.
            Dim gcols = GroupedColumns
            If gcols.Count > 0 Then
                BuildGroups(Nothing, 0, _rows.Count - 1, 0, gcols, values)
            End If
            RebuildVisible()
        End Sub

        Private Sub BuildGroups(parent As GroupNode, first As Integer, last As Integer, level As Integer, gcols As List(Of GridColumn), values As Object()())
            Dim target = If(parent Is Nothing, _topLevel, parent.Children)
            Dim i = first
            While i <= last
                Dim key = values(_rows(i))(level)
                Dim j = i
                While j + 1 <= last AndAlso Object.Equals(values(_rows(j + 1))(level), key)
                    j += 1
                End While
                Dim g As New GroupNode With {.Level = level, .Column = gcols(level), .Value = key, .Parent = parent, .Expanded = _autoExpand OrElse AutoExpandAllGroups}
                _groups.Add(g)
                g.Handle = -_groups.Count
                For r = i To j
                    g.DataRows.Add(r)
                Next
                target.Add(g.Handle)
                If level + 1 < gcols.Count Then
                    BuildGroups(g, i, j, level + 1, gcols, values)
                Else
                    g.Children.AddRange(g.DataRows)
                End If
                i = j + 1
            End While
        End Sub

        Friend Overridable ReadOnly Property AutoExpandAllGroups As Boolean
            Get
                Return False
            End Get
        End Property

        Private Sub RebuildVisible()
            _visible.Clear()
            If _groups.Count = 0 Then
                For i = 0 To _rows.Count - 1
                    _visible.Add(i)
                Next
                Return
            End If
            AddVisible(_topLevel)
        End Sub

        Private Sub AddVisible(hs As List(Of Integer))
            For Each h In hs
                _visible.Add(h)
                If h < 0 Then
                    Dim g = _groups(-h - 1)
                    If g.Expanded Then AddVisible(g.Children)
                End If
            Next
        End Sub

        ''' <summary>Every row in shown order as if all groups were expanded (what printing lists).</summary>
        Friend Function AllRowsExpanded() As List(Of Integer)
            Dim l As New List(Of Integer)
            If _groups.Count = 0 Then
                For i = 0 To _rows.Count - 1
                    l.Add(i)
                Next
            Else
                AddAll(_topLevel, l)
            End If
            Return l
        End Function

        Private Sub AddAll(hs As List(Of Integer), l As List(Of Integer))
            For Each h In hs
                l.Add(h)
                If h < 0 Then AddAll(_groups(-h - 1).Children, l)
            Next
        End Sub

        Private Sub PopulateColumns()
            BeginUpdate()
            Try
                For Each p As PropertyDescriptor In _props
                    If GetType(IList).IsAssignableFrom(p.PropertyType) AndAlso p.PropertyType IsNot GetType(String) Then Continue For
                    Dim c As New GridColumn With {.FieldName = p.Name, .Name = "col" & p.Name}
                    _columns.Add(c)
                    c.VisibleIndex = _columns.Count - 1
                Next
            Finally
                _updates -= 1
            End Try
        End Sub

        Private Function GroupKey(col As GridColumn, v As Object) As Object
            If TypeOf v Is Date Then
                Dim d = CDate(v)
                Select Case col.GroupInterval
                    Case ColumnGroupInterval.DateMonth : Return New Date(d.Year, d.Month, 1)
                    Case ColumnGroupInterval.DateYear : Return New Date(d.Year, 1, 1)
                    Case ColumnGroupInterval.Value : Return d
                    Case Else : Return d.Date
                End Select
            End If
            If col.GroupInterval = ColumnGroupInterval.Alphabetical AndAlso v IsNot Nothing Then
                Dim s = v.ToString()
                Return If(s.Length > 0, s.Substring(0, 1).ToUpperInvariant(), "")
            End If
            If v Is DBNull.Value Then Return Nothing
            Return v
        End Function

        Private Function CompareValues(col As GridColumn, a As Object, b As Object, ia As Integer, ib As Integer, order As ColumnSortOrder) As Integer
            If col.SortMode = ColumnSortMode.Custom Then
                Dim e As New CustomColumnSortEventArgs(col, a, b, ia, ib, order)
                RaiseEvent CustomColumnSort(Me, e)
                If e.Handled Then Return e.Result
            End If
            If col.SortMode = ColumnSortMode.DisplayText Then
                Return String.Compare(FormatValue(col, a), FormatValue(col, b), StringComparison.CurrentCulture)
            End If
            Return CompareObjects(a, b)
        End Function

        Friend Shared Function CompareObjects(a As Object, b As Object) As Integer
            Dim na = a Is Nothing OrElse a Is DBNull.Value
            Dim nb = b Is Nothing OrElse b Is DBNull.Value
            If na AndAlso nb Then Return 0
            If na Then Return -1
            If nb Then Return 1
            If TypeOf a Is String OrElse TypeOf b Is String Then Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            If IsNumber(a) AndAlso IsNumber(b) Then Return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
            If TypeOf a Is IComparable Then
                Try
                    Return DirectCast(a, IComparable).CompareTo(b)
                Catch ex As ArgumentException
                End Try
            End If
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
        End Function

        Friend Shared Function IsNumber(v As Object) As Boolean
            Return TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Byte OrElse TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is UInteger OrElse TypeOf v Is ULong OrElse TypeOf v Is UShort OrElse TypeOf v Is SByte
        End Function

        Private Function FindColumnOrField(name As String) As GridColumn
            Dim c = _columns(name)
            If c Is Nothing Then c = New GridColumn With {.FieldName = name}
            Return c
        End Function
#End Region

#Region "Values"
        Public Const InvalidRowHandle As Integer = DevExpress.XtraGrid.GridControl.InvalidRowHandle

        ''' <summary>Value of a field in the list's row listIndex: unbound columns ask CustomUnboundColumnData.</summary>
        Private Function GetValueCore(listIndex As Integer, col As GridColumn, Optional handle As Integer = -1) As Object
            If col Is Nothing Then Return Nothing
            Dim row = _list(listIndex)
            If col.IsUnbound Then
                If handle < 0 Then handle = _rows.IndexOf(listIndex)
                Dim e As New CustomColumnDataEventArgs(col, handle, row, Nothing, True, listIndex)
                RaiseEvent CustomUnboundColumnData(Me, e)
                Return e.Value
            End If
            Return GetFieldValue(row, col.FieldName)
        End Function

        Friend Function GetFieldValue(row As Object, fieldName As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            Dim obj = row
            Dim parts = fieldName.Split("."c)
            For i = 0 To parts.Length - 1
                If obj Is Nothing OrElse obj Is DBNull.Value Then Return Nothing
                Dim p As PropertyDescriptor = Nothing
                If i = 0 AndAlso _props IsNot Nothing Then p = _props.Find(parts(i), True)
                If p Is Nothing Then p = TypeDescriptor.GetProperties(obj).Find(parts(i), True)
                If p Is Nothing Then Return Nothing
                obj = p.GetValue(obj)
            Next
            Return obj
        End Function

        ''' <summary>True when the form supplies unbound values itself.</summary>
        Friend ReadOnly Property HasUnboundData As Boolean
            Get
                Return CustomUnboundColumnDataEvent IsNot Nothing
            End Get
        End Property

        Friend Function GetFieldType(fieldName As String) As Type
            If _props Is Nothing OrElse String.IsNullOrEmpty(fieldName) OrElse fieldName.Contains(".") Then Return Nothing
            Dim p = _props.Find(fieldName, True)
            Return If(p Is Nothing, Nothing, p.PropertyType)
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            If rowHandle < 0 Then
                Dim g = GetGroup(rowHandle)
                If g IsNot Nothing AndAlso g.Column Is column Then Return g.Value
                Return Nothing
            End If
            If rowHandle >= _rows.Count Then Return Nothing
            Return GetValueCore(_rows(rowHandle), column, rowHandle)
        End Function

        ''' <summary>The value of the row's field: through the column bound to it, else from the row itself.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim c = _columns.ColumnByFieldName(fieldName)
            If c IsNot Nothing Then Return GetRowCellValue(rowHandle, c)
            If rowHandle < 0 OrElse rowHandle >= _rows.Count Then Return Nothing
            Return GetFieldValue(_list(_rows(rowHandle)), fieldName)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Return GetDisplayText(rowHandle, column, GetRowCellValue(rowHandle, column))
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Return GetRowCellDisplayText(rowHandle, _columns(fieldName))
        End Function

        ''' <summary>Writes a cell: a bound field through its property, an unbound one through CustomUnboundColumnData.</summary>
        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If column Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= _rows.Count Then Return
            Dim listIndex = _rows(rowHandle)
            Dim row = _list(listIndex)
            If column.IsUnbound Then
                RaiseEvent CustomUnboundColumnData(Me, New CustomColumnDataEventArgs(column, rowHandle, row, value, False, listIndex))
            Else
                SetFieldValue(row, column.FieldName, value)
            End If
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
            RefreshRow(rowHandle)
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            SetRowCellValue(rowHandle, _columns(fieldName), value)
        End Sub

        Private Sub SetFieldValue(row As Object, fieldName As String, value As Object)
            Dim parts = fieldName.Split("."c)
            Dim obj = row
            For i = 0 To parts.Length - 2
                obj = GetFieldValue(obj, parts(i))
                If obj Is Nothing Then Return
            Next
            Dim p As PropertyDescriptor = Nothing
            If parts.Length = 1 AndAlso _props IsNot Nothing Then p = _props.Find(parts(0), True)
            If p Is Nothing Then p = TypeDescriptor.GetProperties(obj).Find(parts(parts.Length - 1), True)
            If p Is Nothing OrElse p.IsReadOnly Then Return
            p.SetValue(obj, ConvertTo(value, p.PropertyType))
            Dim drv = TryCast(obj, DataRowView)
            If drv IsNot Nothing AndAlso drv.IsEdit Then drv.EndEdit()
        End Sub

        Friend Shared Function ConvertTo(value As Object, t As Type) As Object
            If value Is Nothing OrElse value Is DBNull.Value Then
                If t.IsValueType AndAlso Nullable.GetUnderlyingType(t) Is Nothing Then
                    If t Is GetType(Object) Then Return Nothing
                    Return DBNull.Value
                End If
                Return Nothing
            End If
            Dim u = If(Nullable.GetUnderlyingType(t), t)
            If u.IsInstanceOfType(value) Then Return value
            If u.IsEnum Then Return [Enum].ToObject(u, value)
            Try
                Return Convert.ChangeType(value, u)
            Catch ex As Exception
                Return value
            End Try
        End Function

        ''' <summary>The text a cell shows: DisplayFormat, the column editor's items, then CustomColumnDisplayText.</summary>
        Friend Function GetDisplayText(rowHandle As Integer, col As GridColumn, value As Object) As String
            Dim text = FormatValue(col, value)
            Dim e As New CustomColumnDisplayTextEventArgs(rowHandle, col, value, text)
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Friend Shared Function FormatValue(col As GridColumn, value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            Dim fromEditor = RepositoryText(col.ColumnEdit, value)
            If fromEditor IsNot Nothing Then Return fromEditor
            Return FormatWith(col.DisplayFormat, value)
        End Function

        Friend Shared Function FormatWith(fi As FormatInfo, value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            Dim f = If(fi Is Nothing, "", If(fi.FormatString, ""))
            If f <> "" AndAlso fi.FormatType <> FormatType.None Then
                Try
                    If f.Contains("{") Then Return String.Format(f, value)
                    If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(f, Nothing)
                Catch ex As FormatException
                End Try
            End If
            If TypeOf value Is Date Then
                Dim d = CDate(value)
                If d.TimeOfDay = TimeSpan.Zero Then Return d.ToShortDateString()
            End If
            Return Convert.ToString(value)
        End Function

        ''' <summary>Text of a value through a column editor that lists items (image combo, lookup, time); Nothing for the others.</summary>
        Friend Shared Function RepositoryText(item As DevExpress.XtraEditors.Repository.RepositoryItem, value As Object) As String
            If TypeOf item Is DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox OrElse TypeOf item Is DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit OrElse
               TypeOf item Is DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit Then Return item.GetDisplayText(value)
            Return Nothing
        End Function

        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle < 0 OrElse _list Is Nothing OrElse rowHandle >= _rows.Count Then Return Nothing
            Return _list(_rows(rowHandle))
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim drv = TryCast(GetRow(rowHandle), DataRowView)
            Return If(drv Is Nothing, Nothing, drv.Row)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetDataSourceRowIndex(rowHandle As Integer) As Integer
            If rowHandle < 0 OrElse rowHandle >= _rows.Count Then Return -1
            Return _rows(rowHandle)
        End Function

        Public Function GetRowHandle(dataSourceIndex As Integer) As Integer
            Dim h = _rows.IndexOf(dataSourceIndex)
            Return If(h < 0, InvalidRowHandle, h)
        End Function

        ''' <summary>Rows shown (group rows and the data rows of expanded groups), and the new item row when it shows.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return _visible.Count + If(GridControl IsNot Nothing AndAlso GridControl.MainView Is Me AndAlso GridControl.HasNewItemRow, 1, 0)
            End Get
        End Property

        ''' <summary>Data rows that pass the filter.</summary>
        Public ReadOnly Property DataRowCount As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Public Function GetVisibleRowHandle(visibleIndex As Integer) As Integer
            If visibleIndex < 0 OrElse visibleIndex >= _visible.Count Then Return InvalidRowHandle
            Return _visible(visibleIndex)
        End Function

        Public Function GetVisibleIndex(rowHandle As Integer) As Integer
            Return _visible.IndexOf(rowHandle)
        End Function

        Public Function IsDataRow(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < _rows.Count
        End Function

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return IsDataRow(rowHandle) OrElse GetGroup(rowHandle) IsNot Nothing
        End Function
#End Region

#Region "Groups"
        Friend Function GetGroup(handle As Integer) As GroupNode
            If handle >= 0 OrElse handle = InvalidRowHandle Then Return Nothing
            Dim i = -handle - 1
            If i >= _groups.Count Then Return Nothing
            Return _groups(i)
        End Function

        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            Return GetGroup(rowHandle) IsNot Nothing
        End Function

        Public Function GetChildRowCount(rowHandle As Integer) As Integer
            Dim g = GetGroup(rowHandle)
            Return If(g Is Nothing, 0, g.Children.Count)
        End Function

        Public Function GetChildRowHandle(rowHandle As Integer, childIndex As Integer) As Integer
            Dim g = GetGroup(rowHandle)
            If g Is Nothing OrElse childIndex < 0 OrElse childIndex >= g.Children.Count Then Return InvalidRowHandle
            Return g.Children(childIndex)
        End Function

        Public Function GetRowLevel(rowHandle As Integer) As Integer
            Dim g = GetGroup(rowHandle)
            If g IsNot Nothing Then Return g.Level
            Return GroupedColumns.Count
        End Function

        Public Function GetGroupRowValue(rowHandle As Integer) As Object
            Dim g = GetGroup(rowHandle)
            Return If(g Is Nothing, Nothing, g.Value)
        End Function

        Public Function GetRowExpanded(rowHandle As Integer) As Boolean
            Dim g = GetGroup(rowHandle)
            Return g IsNot Nothing AndAlso g.Expanded
        End Function

        Public Sub SetRowExpanded(rowHandle As Integer, expanded As Boolean)
            Dim g = GetGroup(rowHandle)
            If g Is Nothing OrElse g.Expanded = expanded Then Return
            g.Expanded = expanded
            VisibleRowsChanged()
        End Sub

        Public Sub ExpandAllGroups()
            _autoExpand = True
            For Each g In _groups
                g.Expanded = True
            Next
            VisibleRowsChanged()
        End Sub

        Public Sub CollapseAllGroups()
            _autoExpand = False
            For Each g In _groups
                g.Expanded = False
            Next
            VisibleRowsChanged()
        End Sub

        Private Sub VisibleRowsChanged()
            RebuildVisible()
            If GridControl IsNot Nothing Then GridControl.SyncFromView(Me, True)
        End Sub

        ''' <summary>"Caption: value (summaries)", the text of a group row.</summary>
        Friend Function GetGroupRowText(rowHandle As Integer) As String
            Dim g = GetGroup(rowHandle)
            If g Is Nothing Then Return ""
            Dim valueText As String
            If g.Value IsNot Nothing AndAlso TypeOf g.Value Is Date AndAlso g.Column.GroupInterval = ColumnGroupInterval.DateMonth Then
                valueText = CDate(g.Value).ToString("MMMM yyyy")
            ElseIf g.Column.GroupFormat IsNot Nothing AndAlso Not String.IsNullOrEmpty(g.Column.GroupFormat.FormatString) Then
                valueText = FormatWith(g.Column.GroupFormat, g.Value)
            Else
                valueText = FormatValue(g.Column, g.Value)
            End If
            Dim text = g.Column.Caption & ": " & valueText
            Dim sums As New List(Of String)
            For Each item In _groupSummary
                If item.SummaryType = SummaryItemType.None OrElse InGroupFooter(item) Then Continue For
                Dim v = CalcSummary(item, g.DataRows, True, rowHandle)
                Dim s = item.GetDisplayText(v)
                If s <> "" Then sums.Add(s)
            Next
            If sums.Count > 0 Then text &= " (" & String.Join(", ", sums) & ")"
            Return text
        End Function

        ''' <summary>A group summary given a column (ShowInGroupColumnFooter) shows under it in the group footer, not in the group row.</summary>
        Private Shared Function InGroupFooter(item As GridSummaryItem) As Boolean
            Dim gi = TryCast(item, GridGroupSummaryItem)
            Return gi IsNot Nothing AndAlso gi.ShowInGroupColumnFooter IsNot Nothing
        End Function

        ''' <summary>
        ''' The groups whose footer follows this shown row, innermost first: the expanded groups (all
        ''' groups when printing) this row ends. None when no group summary shows in a footer.
        ''' </summary>
        Friend Function GetGroupFootersAfter(rowHandle As Integer, allExpanded As Boolean) As List(Of Integer)
            Dim l As New List(Of Integer)
            If Not _groupSummary.Any(AddressOf InGroupFooter) Then Return l
            Dim g = GetGroup(rowHandle)
            If g IsNot Nothing AndAlso (allExpanded OrElse g.Expanded) Then Return l
            Dim node = If(g IsNot Nothing, g.Parent, _groups.FirstOrDefault(Function(x) x.Level = GroupedColumns.Count - 1 AndAlso x.Children.Contains(rowHandle)))
            Dim child = rowHandle
            While node IsNot Nothing AndAlso (allExpanded OrElse node.Expanded) AndAlso node.Children(node.Children.Count - 1) = child
                l.Add(node.Handle)
                child = node.Handle
                node = node.Parent
            End While
            Return l
        End Function

        ''' <summary>The text of a group's footer under a column: the group summaries shown there.</summary>
        Friend Function GetGroupFooterText(groupHandle As Integer, col As GridColumn) As String
            Dim g = GetGroup(groupHandle)
            If g Is Nothing Then Return ""
            Dim texts As New List(Of String)
            For Each item In _groupSummary
                If item.SummaryType = SummaryItemType.None OrElse Not InGroupFooter(item) OrElse DirectCast(item, GridGroupSummaryItem).ShowInGroupColumnFooter IsNot col Then Continue For
                Dim s = item.GetDisplayText(CalcSummary(item, g.DataRows, True, groupHandle))
                If s <> "" Then texts.Add(s)
            Next
            Return String.Join(" ", texts)
        End Function

        ''' <summary>A summary over the given data rows (all rows for a footer); Custom asks CustomSummaryCalculate.</summary>
        Friend Function CalcSummary(item As GridSummaryItem, hs As IList(Of Integer), isGroup As Boolean, groupHandle As Integer) As Object
            Dim col = _columns(item.FieldName)
            Dim value As Func(Of Integer, Object) =
                Function(h)
                    If col IsNot Nothing Then Return GetRowCellValue(h, col)
                    Return GetFieldValue(GetRow(h), item.FieldName)
                End Function
            Select Case item.SummaryType
                Case SummaryItemType.Count
                    Return hs.Count
                Case SummaryItemType.Custom
                    Dim e As New CustomSummaryEventArgs(InvalidRowHandle, item, Nothing, CustomSummaryProcess.Start, Nothing)
                    RaiseEvent CustomSummaryCalculate(Me, e)
                    Dim total = e.TotalValue
                    For Each h In hs
                        e = New CustomSummaryEventArgs(h, item, value(h), CustomSummaryProcess.Calculate, total)
                        RaiseEvent CustomSummaryCalculate(Me, e)
                        total = e.TotalValue
                    Next
                    e = New CustomSummaryEventArgs(InvalidRowHandle, item, Nothing, CustomSummaryProcess.Finalize, total)
                    RaiseEvent CustomSummaryCalculate(Me, e)
                    Return e.TotalValue
                Case SummaryItemType.Sum, SummaryItemType.Average
                    Dim sum As Decimal = 0
                    Dim n = 0
                    For Each h In hs
                        Dim v = value(h)
                        If v Is Nothing OrElse v Is DBNull.Value Then Continue For
                        If TypeOf v Is TimeSpan Then v = DirectCast(v, TimeSpan).TotalMinutes
                        Dim d As Decimal
                        If Not Decimal.TryParse(Convert.ToString(v), d) Then Return Nothing ' text such as "4:05" is not summed
                        sum += d : n += 1
                    Next
                    If item.SummaryType = SummaryItemType.Average Then Return If(n = 0, CObj(Nothing), sum / n)
                    Return sum
                Case SummaryItemType.Min, SummaryItemType.Max
                    Dim best As Object = Nothing
                    For Each h In hs
                        Dim v = value(h)
                        If v Is Nothing OrElse v Is DBNull.Value Then Continue For
                        If best Is Nothing Then
                            best = v
                        Else
                            Dim r = CompareObjects(v, best)
                            If (item.SummaryType = SummaryItemType.Min AndAlso r < 0) OrElse (item.SummaryType = SummaryItemType.Max AndAlso r > 0) Then best = v
                        End If
                    Next
                    Return best
            End Select
            Return Nothing
        End Function

        ''' <summary>The footer text of a column (its SummaryItem over every data row).</summary>
        Friend Function GetFooterText(col As GridColumn) As String
            Dim item = col.SummaryItem
            If item.SummaryType = SummaryItemType.None Then Return ""
            If String.IsNullOrEmpty(item.FieldName) Then item.FieldName = col.FieldName
            Dim all As New List(Of Integer)
            For i = 0 To _rows.Count - 1
                all.Add(i)
            Next
            Return item.GetDisplayText(CalcSummary(item, all, False, InvalidRowHandle))
        End Function
#End Region

#Region "Focus"
        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                SetFocusedCore(value, True)
            End Set
        End Property

        Friend Sub SetFocusedCore(value As Integer, moveGrid As Boolean)
            If Not IsValidRowHandle(value) Then value = If(_rows.Count > 0 AndAlso value >= _rows.Count, _rows.Count - 1, InvalidRowHandle)
            If value = _focused Then
                If moveGrid AndAlso GridControl IsNot Nothing Then GridControl.ShowFocusedRow(Me)
                Return
            End If
            Dim prev = _focused
            _focused = value
            If value >= 0 Then
                ' A data row inside collapsed groups is shown by expanding them.
                Dim changed = False
                For Each g In _groups
                    If Not g.Expanded AndAlso g.DataRows.Contains(value) Then g.Expanded = True : changed = True
                Next
                If changed Then VisibleRowsChanged()
            End If
            If moveGrid AndAlso GridControl IsNot Nothing Then GridControl.ShowFocusedRow(Me)
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, value))
        End Sub

        Public Property FocusedColumn As GridColumn
            Get
                If GridControl Is Nothing Then Return Nothing
                Return GridControl.GetFocusedColumn(Me)
            End Get
            Set(value As GridColumn)
                If GridControl IsNot Nothing Then GridControl.SetFocusedColumn(Me, value)
            End Set
        End Property

        Public ReadOnly Property FocusedValue As Object
            Get
                Return GetRowCellValue(FocusedRowHandle, FocusedColumn)
            End Get
        End Property

        Public Function IsFocusedView() As Boolean
            Return GridControl IsNot Nothing AndAlso GridControl.FocusedView Is Me
        End Function

        Public Sub MoveFirst()
            FocusedRowHandle = GetVisibleRowHandle(0)
        End Sub

        Public Sub MoveLast()
            FocusedRowHandle = GetVisibleRowHandle(_visible.Count - 1)
        End Sub

        ''' <summary>Rows selected in the grid (the focused one when nothing else is).</summary>
        Public Function GetSelectedRows() As Integer()
            If GridControl Is Nothing Then Return New Integer() {}
            Return GridControl.GetSelectedHandles(Me)
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Sub SelectRow(rowHandle As Integer)
            If GridControl IsNot Nothing Then GridControl.SelectHandle(Me, rowHandle, True)
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            If GridControl IsNot Nothing Then GridControl.SelectHandle(Me, rowHandle, False)
        End Sub

        Public Sub SelectAll()
            If GridControl IsNot Nothing Then GridControl.SelectAllRows(Me)
        End Sub

        Public Sub ClearSelection()
            If GridControl IsNot Nothing Then GridControl.ClearRowSelection(Me)
        End Sub
#End Region

#Region "Refresh and edit"
        ''' <summary>Reads the data source again (rows added, removed or changed).</summary>
        Public Sub RefreshData()
            DataChanged()
        End Sub

        Public Sub RefreshRow(rowHandle As Integer)
            If GridControl IsNot Nothing Then GridControl.InvalidateHandle(Me, rowHandle)
        End Sub

        Public Sub Invalidate()
            If GridControl IsNot Nothing Then GridControl.InvalidateView(Me)
        End Sub

        Public Sub LayoutChangedPublic()
            LayoutChanged()
        End Sub

        ''' <summary>Writes the value being edited in the cell editor into the row.</summary>
        Public Function PostEditor() As Boolean
            If GridControl IsNot Nothing Then GridControl.CommitCellEdit(Me)
            ' This stub always returns True. In DevExpress, PostEditor returns False when the
            ' editor's value fails validation and is not written to the row.
            Return True
        End Function

        Public Sub CloseEditor()
            PostEditor()
        End Sub

        Public Function UpdateCurrentRow() As Boolean
            ' This stub only posts the cell editor and always returns True. DevExpress's
            ' UpdateCurrentRow also ends the row's edit and validates the row, and it returns
            ' False when the row cannot be saved.
            PostEditor()
            Return True
        End Function

        Public Sub ShowEditor()
            If GridControl IsNot Nothing Then GridControl.BeginCellEdit(Me)
        End Sub

        Public Sub DeleteRow(rowHandle As Integer)
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Return
            _list.Remove(row)
            DataChanged()
        End Sub

        Public Sub AddNewRow()
            If _list Is Nothing Then Return
            Dim bl = TryCast(_list, IBindingList)
            If bl IsNot Nothing AndAlso bl.AllowNew Then
                Dim o = bl.AddNew()
                ' The new item's edit ends at once, so it is already a committed row when
                ' DataChanged rebuilds the handles. In DevExpress, a row added by AddNewRow stays
                ' pending until it is posted.
                TryCast(o, IEditableObject)?.EndEdit()
            Else
                Dim t = ListBindingHelper.GetListItemType(_list)
                If t Is Nothing OrElse t Is GetType(Object) Then Return
                _list.Add(Activator.CreateInstance(t))
            End If
            Dim newIndex = _list.Count - 1
            DataChanged()
            Dim h = _rows.IndexOf(newIndex)
            If h >= 0 Then
                ' The stub focuses the new row by its ordinary data row handle and passes that
                ' handle to InitNewRow. DevExpress uses GridControl.NewItemRowHandle for both
                ' while the new row is being initialized.
                SetFocusedCore(h, True)
                OnInitNewRow(h)
            End If
        End Sub
#End Region

    End Class

End Namespace
