' Replaces DevExpress for this program: the grid control, which shows its main view's rows
' through a Windows Forms DataGridView, as 005_Obrator's files call it.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid

    ''' <summary>A level of a master-detail grid: the relation it shows and the view it shows it with.</summary>
    Public Class GridLevelNode
        Public Property RelationName As String = ""
        Public Property LevelTemplate As BaseView
        Public ReadOnly Property Nodes As New GridLevelNodeCollection
    End Class

    Public Class GridLevelNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridLevelNode)
        Public Sub AddRange(nodes As GridLevelNode())
            For Each n In nodes
                Add(n)
            Next
        End Sub
    End Class

    Public Class ViewRepositoryCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseView)
        Public Sub AddRange(views As BaseView())
            For Each v In views
                If Not Contains(v) Then Add(v)
            Next
        End Sub
    End Class

    Public Class NavigatorButton
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Hint As String = ""
    End Class

    Public Class NavigatorButtons
        Public ReadOnly Property First As New NavigatorButton
        Public ReadOnly Property Prev As New NavigatorButton
        Public ReadOnly Property [Next] As New NavigatorButton
        Public ReadOnly Property Last As New NavigatorButton
        Public ReadOnly Property PrevPage As New NavigatorButton
        Public ReadOnly Property NextPage As New NavigatorButton
        Public ReadOnly Property Append As New NavigatorButton
        Public ReadOnly Property Remove As New NavigatorButton
        Public ReadOnly Property Edit As New NavigatorButton
        Public ReadOnly Property EndEdit As New NavigatorButton
        Public ReadOnly Property CancelEdit As New NavigatorButton
    End Class

    ''' <summary>The record navigator a grid can show under its rows (first, previous, next, last).</summary>
    Public Class ControlNavigator
        Public Property Name As String = ""
        Public Property Anchor As AnchorStyles
        Public Property BackgroundImage As Image
        Public Property BackgroundImageLayout As ImageLayout
        Public Property ImeMode As ImeMode
        Public Property AccessibleDescription As String
        Public Property AccessibleName As String
        Public Property ToolTip As String
        Public Property ToolTipTitle As String
        Public Property ToolTipIconType As ToolTipIconType
        Public Property TextLocation As DevExpress.XtraEditors.NavigatorButtonsTextLocation
        Public Property AllowHtmlTextInToolTip As DefaultBoolean = DefaultBoolean.Default
        Public ReadOnly Property Buttons As New NavigatorButtons
    End Class

    ''' <summary>
    ''' Shows the rows of its MainView (a GridView) in a DataGridView: group rows, footer summaries,
    ''' custom drawing and the view's events.
    ''' </summary>
    Public Class GridControl
        Inherits DevExpress.XtraEditors.Container.EditorContainer

        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1
        Public Const AutoFilterRowHandle As Integer = Integer.MinValue + 2

        Private WithEvents _dgv As New DataGridView
        Private ReadOnly _footer As New Panel
        Private ReadOnly _navigator As New FlowLayoutPanel
        Private _mainView As BaseView
        Private _dataSource As Object
        Private _dataMember As String = ""
        Private _updates As Integer
        Private _syncing As Boolean
        Private ReadOnly _gridColumns As New List(Of GridColumn)
        Private _useNavigator As Boolean
        Private ReadOnly _groupPanel As New Panel
        Private ReadOnly _rowFooters As New List(Of List(Of Integer))   ' by table row: the groups whose footer it shows under its cells
        Private _dragColumn As GridColumn

        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection
        Public ReadOnly Property LevelTree As New GridLevelNode
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public Property ToolTipController As ToolTipController

        Public Sub New()
            _dgv.Dock = DockStyle.Fill
            _dgv.VirtualMode = True
            ' A table rebinds, back to its first cell, when its binding context changes: it keeps one of its own.
            _dgv.BindingContext = New BindingContext
            _dgv.AllowUserToAddRows = False
            _dgv.AllowUserToDeleteRows = False
            _dgv.AllowUserToResizeRows = False
            _dgv.AutoGenerateColumns = False
            _dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            _dgv.MultiSelect = False
            _dgv.BackgroundColor = SystemColors.Window
            _dgv.RowHeadersWidth = 24
            _dgv.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            _dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            _footer.Dock = DockStyle.Bottom
            _footer.Height = 20
            _footer.Visible = False
            AddHandler _footer.Paint, AddressOf PaintFooter
            _navigator.Dock = DockStyle.Bottom
            _navigator.Height = 28
            _navigator.Visible = False
            ' The shown navigator always has these four buttons. The Visible, Enabled and Hint
            ' settings of EmbeddedNavigator.Buttons are not read in this stub, and it has no
            ' append, remove or edit buttons, unlike the DevExpress navigator, which shows and
            ' hides its buttons by those settings.
            For Each b In New String() {"|<", "<", ">", ">|"}
                Dim btn As New Button With {.Text = b, .Width = 30, .Height = 22, .Tag = b}
                AddHandler btn.Click, AddressOf NavigatorClick
                _navigator.Controls.Add(btn)
            Next
            _groupPanel.Dock = DockStyle.Top
            _groupPanel.Height = 30
            _groupPanel.Visible = False
            AddHandler _groupPanel.Paint, AddressOf PaintGroupPanel
            AddHandler _groupPanel.MouseDown, AddressOf GroupPanelMouseDown
            AddHandler _groupPanel.MouseUp, AddressOf GroupPanelMouseUp
            Controls.Add(_dgv)
            Controls.Add(_groupPanel)
            Controls.Add(_footer)
            Controls.Add(_navigator)
            Size = New Size(400, 200)
        End Sub

#Region "Public members"
        ''' <summary>The data shown: a DataTable, DataView, DataSet (with DataMember), IList or BindingSource.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If _dataSource IsNot Nothing Then UnhookSource(_dataSource)
                _dataSource = value
                If value IsNot Nothing Then HookSource(value)
                RefreshDataSource()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                _dataMember = If(value, "")
                RefreshDataSource()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If _mainView Is value Then Return
                _mainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    If value.GridControl IsNot Me Then value.GridControl = Me
                End If
                RefreshDataSource()
            End Set
        End Property

        ''' <summary>
        ''' In this stub the focused view is always the main view, because no detail view is ever
        ''' shown. In DevExpress it is whichever view, main or detail, holds the focus.
        ''' </summary>
        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        Public ReadOnly Property Views As ViewRepositoryCollection
            Get
                Return ViewCollection
            End Get
        End Property

        Public Property UseEmbeddedNavigator As Boolean
            Get
                Return _useNavigator
            End Get
            Set(value As Boolean)
                _useNavigator = value
                _navigator.Visible = value
            End Set
        End Property

        ''' <summary>Reads the rows of the data source again.</summary>
        Public Sub RefreshDataSource()
            If _updates > 0 Then Return
            If _mainView IsNot Nothing Then _mainView.DataChanged()
        End Sub

        Public Sub BeginUpdate()
            _updates += 1
        End Sub

        Public Sub EndUpdate()
            If _updates > 0 Then _updates -= 1
            If _updates = 0 Then RefreshDataSource()
        End Sub

        Public Sub ForceInitialize()
            RefreshDataSource()
        End Sub

        ''' <summary>
        ''' Any point inside the control gives the main view here, while DevExpress gives the view,
        ''' main or detail, drawn under the point.
        ''' </summary>
        Public Function GetViewAt(pt As Point) As BaseView
            If Not ClientRectangle.Contains(pt) Then Return Nothing
            Return _mainView
        End Function

        Public Overrides Sub BeginInit()
            _updates += 1
        End Sub

        Public Overrides Sub EndInit()
            EndUpdate()
        End Sub

        ''' <summary>The inner table that shows the rows.</summary>
        Friend ReadOnly Property Table As DataGridView
            Get
                Return _dgv
            End Get
        End Property
#End Region

#Region "Data source change notification"
        ''' <summary>
        ''' The change handler is hooked to the list that DataMember names when DataSource is set.
        ''' Setting DataMember later refreshes the rows but leaves the handler on the earlier list,
        ''' unlike DevExpress, which rebinds to the new member, so set DataMember first.
        ''' </summary>
        Private Sub HookSource(src As Object)
            Dim bl = TryCast(ListBindingHelper.GetList(src, _dataMember), IBindingList)
            If bl IsNot Nothing AndAlso bl.SupportsChangeNotification Then AddHandler bl.ListChanged, AddressOf SourceListChanged
        End Sub

        Private Sub UnhookSource(src As Object)
            Dim bl = TryCast(ListBindingHelper.GetList(src, _dataMember), IBindingList)
            If bl IsNot Nothing Then RemoveHandler bl.ListChanged, AddressOf SourceListChanged
        End Sub

        Private Sub SourceListChanged(sender As Object, e As ListChangedEventArgs)
            If _syncing Then Return
            If e.ListChangedType = ListChangedType.ItemChanged Then
                _dgv.Invalidate()
                _footer.Invalidate()
            Else
                RefreshDataSource()
            End If
        End Sub
#End Region

#Region "Sync with the view"
        Private ReadOnly Property View As ColumnView
            Get
                Return TryCast(_mainView, ColumnView)
            End Get
        End Property

        Private ReadOnly Property GView As GridView
            Get
                Return TryCast(_mainView, GridView)
            End Get
        End Property

        ''' <summary>Rebuilds the columns and (when dataToo) the row count of the table from the view.</summary>
        Friend Sub SyncFromView(v As ColumnView, dataToo As Boolean)
            If v IsNot _mainView OrElse _syncing OrElse _updates > 0 Then Return
            _syncing = True
            Try
                Dim cols = v.VisibleColumns
                Dim same = cols.Count = _gridColumns.Count AndAlso cols.Count = _dgv.Columns.Count
                If same Then
                    For i = 0 To cols.Count - 1
                        If cols(i) IsNot _gridColumns(i) OrElse Not SameKind(cols(i), _dgv.Columns(i)) Then same = False : Exit For
                    Next
                End If
                If Not same Then
                    _dgv.RowCount = 0
                    _dgv.Columns.Clear()
                    _gridColumns.Clear()
                    For Each c In cols
                        _dgv.Columns.Add(MakeColumn(c))
                        _gridColumns.Add(c)
                    Next
                    dataToo = True
                End If
                ApplyOptions()
                If dataToo Then
                    Dim focused = v.FocusedRowHandle
                    If _dgv.IsCurrentCellInEditMode Then _dgv.CancelEdit()
                    _dgv.RowCount = 0
                    If _dgv.Columns.Count > 0 Then _dgv.RowCount = v.RowCount
                    Dim gvp = TryCast(v, GridView)
                    Dim preview = gvp IsNot Nothing AndAlso gvp.OptionsView.ShowPreview
                    Dim lineH = _dgv.Font.Height
                    _rowFooters.Clear()
                    For i = 0 To _dgv.Rows.Count - 1
                        Dim h = v.GetVisibleRowHandle(i)
                        _rowFooters.Add(v.GetGroupFootersAfter(h, False))
                        If _rowFooters(i).Count > 0 Then
                            ' The footers take the row's divider, under its cells.
                            _dgv.Rows(i).DividerHeight = _rowFooters(i).Count * FooterLineHeight
                            _dgv.Rows(i).Height = _dgv.RowTemplate.Height + _dgv.Rows(i).DividerHeight
                        End If
                        If v.IsGroupRow(h) Then
                            _dgv.Rows(i).ReadOnly = True
                        ElseIf preview Then
                            ' The preview text takes as many lines under the cells as it has.
                            Dim text = gvp.GetPreviewText(h)
                            Dim lines = If(String.IsNullOrEmpty(text), 0, text.TrimEnd(ChrW(13), ChrW(10)).Split(ChrW(10)).Length)
                            If Not gvp.OptionsView.AutoCalcPreviewLineCount Then lines = Math.Min(lines, 1)
                            _dgv.Rows(i).Height += lines * lineH + If(lines > 0, 4, 0)
                        End If
                    Next
                    If v.RowCount > 0 AndAlso v.FocusedRowHandle = InvalidRowHandle Then
                        v.SetFocusedCore(v.GetVisibleRowHandle(0), False)
                    End If
                    ShowFocusedRowCore(v)
                End If
                _dgv.Invalidate()
                _footer.Invalidate()
                _groupPanel.Invalidate()
            Finally
                _syncing = False
            End Try
        End Sub

        ''' <summary>The groups whose footer a table row shows under its cells.</summary>
        Private Function FootersOf(rowIndex As Integer) As List(Of Integer)
            If rowIndex < 0 OrElse rowIndex >= _rowFooters.Count Then Return New List(Of Integer)
            Return _rowFooters(rowIndex)
        End Function

        Private ReadOnly Property FooterLineHeight As Integer
            Get
                Return _dgv.Font.Height + 8
            End Get
        End Property

        Private Function Kind(c As GridColumn) As String
            Dim ri = c.ColumnEdit
            Dim riName = If(ri Is Nothing, "", ri.GetType().Name)
            If riName.Contains("CheckEdit") Then Return "check"
            Dim ic = TryCast(ri, DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)
            If ic IsNot Nothing AndAlso ic.SmallImages IsNot Nothing Then Return "image"
            If TypeOf ri Is DevExpress.XtraEditors.Repository.RepositoryItemComboBox Then Return "combo"
            ' Button editors show as buttons only with ShowButtonMode.ShowAlways, and popup
            ' editors (date, lookup and the like) are edited as plain text with no dropdown.
            ' DevExpress instead shows their buttons on focus or hover and opens their popups.
            If TypeOf ri Is DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit AndAlso Not TypeOf ri Is DevExpress.XtraEditors.Repository.RepositoryItemPopupBase AndAlso c.ShowButtonMode = ShowButtonModeEnum.ShowAlways Then Return "button"
            If ri Is Nothing Then
                If c.UnboundType = DevExpress.Data.UnboundColumnType.Boolean Then Return "check"
                If Not c.IsUnbound AndAlso View IsNot Nothing Then
                    Dim t = FieldType(c)
                    If t Is GetType(Boolean) OrElse t Is GetType(Boolean?) Then Return "check"
                    If t IsNot Nothing AndAlso GetType(Image).IsAssignableFrom(t) Then Return "picture"
                End If
            End If
            Return "text"
        End Function

        Private Function FieldType(c As GridColumn) As Type
            If View Is Nothing Then Return Nothing
            Return View.GetFieldType(c.FieldName)
        End Function

        ''' <summary>The values a list editor offers, each with the text it shows.</summary>
        Private Shared Function ComboItems(ri As DevExpress.XtraEditors.Repository.RepositoryItem) As List(Of KeyValuePair(Of Object, String))
            Dim l As New List(Of KeyValuePair(Of Object, String))
            Dim lookup = TryCast(ri, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit)
            Dim image = TryCast(ri, DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox)
            If lookup IsNot Nothing Then
                Dim rows = lookup.GetRows()
                If rows IsNot Nothing Then
                    For Each row In rows
                        l.Add(New KeyValuePair(Of Object, String)(DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit.GetField(row, lookup.ValueMember), Convert.ToString(DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit.GetField(row, lookup.DisplayMember))))
                    Next
                End If
            ElseIf image IsNot Nothing Then
                For Each it As DevExpress.XtraEditors.Controls.ImageComboBoxItem In image.Items
                    l.Add(New KeyValuePair(Of Object, String)(it.Value, it.Description))
                Next
            Else
                For Each it In DirectCast(ri, DevExpress.XtraEditors.Repository.RepositoryItemComboBox).Items
                    Dim ci = TryCast(it, DevExpress.XtraEditors.Controls.ComboBoxItem)
                    Dim v = If(ci Is Nothing, it, ci.Value)
                    l.Add(New KeyValuePair(Of Object, String)(v, Convert.ToString(v)))
                Next
            End If
            Return l
        End Function

        Private Function SameKind(c As GridColumn, dc As DataGridViewColumn) As Boolean
            Return Object.Equals(dc.Tag, Kind(c))
        End Function

        Private Function MakeColumn(c As GridColumn) As DataGridViewColumn
            Dim k = Kind(c)
            Dim dc As DataGridViewColumn
            Select Case k
                Case "check" : dc = New DataGridViewCheckBoxColumn With {.ThreeState = False}
                Case "image", "picture" : dc = New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
                Case "button" : dc = New DataGridViewButtonColumn
                Case Else : dc = New DataGridViewTextBoxColumn
            End Select
            dc.Tag = k
            dc.Name = If(c.Name <> "", c.Name, c.FieldName)
            dc.SortMode = DataGridViewColumnSortMode.Programmatic
            Return dc
        End Function

        Private Sub ApplyOptions()
            Dim gv = GView
            If gv Is Nothing Then Return
            _dgv.RowHeadersVisible = gv.OptionsView.ShowIndicator
            _dgv.ColumnHeadersVisible = gv.OptionsView.ShowColumnHeaders
            If gv.OptionsView.ShowVertLines AndAlso gv.OptionsView.ShowHorzLines Then
                _dgv.CellBorderStyle = DataGridViewCellBorderStyle.Single
            ElseIf gv.OptionsView.ShowVertLines Then
                _dgv.CellBorderStyle = DataGridViewCellBorderStyle.SingleVertical
            ElseIf gv.OptionsView.ShowHorzLines Then
                _dgv.CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
            Else
                _dgv.CellBorderStyle = DataGridViewCellBorderStyle.None
            End If
            _dgv.MultiSelect = gv.OptionsSelection.MultiSelect
            ' Every mode other than CellSelect becomes full-row selection here, so DevExpress's
            ' check-box row selection shows no check column in this stub.
            _dgv.SelectionMode = If(gv.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect, DataGridViewSelectionMode.CellSelect, DataGridViewSelectionMode.FullRowSelect)
            _dgv.ReadOnly = Not gv.OptionsBehavior.Editable OrElse gv.OptionsBehavior.ReadOnly
            _dgv.AllowUserToResizeColumns = gv.OptionsCustomization.AllowColumnResizing
            ' Users cannot drag headers to reorder columns in this stub, while DevExpress allows
            ' it by default through OptionsCustomization.AllowColumnMoving.
            _dgv.AllowUserToOrderColumns = False
            _dgv.AutoSizeColumnsMode = If(gv.OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            ' Columns fitted to the width scroll only up and down: with a horizontal bar, Mono's rounded fill widths
            ' can pass the width by a pixel, and the two bars then show and hide in turn on every paint.
            Dim bars = If(gv.OptionsView.ColumnAutoWidth, ScrollBars.Vertical, ScrollBars.Both)
            If _dgv.ScrollBars <> bars Then _dgv.ScrollBars = bars
            _footer.Visible = gv.OptionsView.ShowFooter
            _groupPanel.Visible = gv.OptionsView.ShowGroupPanel
            If Not gv.Appearance.Empty.BackColor.IsEmpty Then _dgv.BackgroundColor = gv.Appearance.Empty.BackColor
            For i = 0 To _gridColumns.Count - 1
                Dim c = _gridColumns(i)
                Dim dc = _dgv.Columns(i)
                dc.HeaderText = If(c.OptionsColumn.ShowCaption, c.Caption, "")
                If gv.OptionsView.ColumnAutoWidth Then
                    dc.FillWeight = Math.Max(1, c.Width)
                    dc.MinimumWidth = Math.Max(2, Math.Min(c.MinWidth, 500))
                Else
                    dc.Width = Math.Max(c.Width, 5)
                End If
                If c.OptionsColumn.FixedWidth OrElse Not c.OptionsColumn.AllowSize Then
                    dc.Resizable = DataGridViewTriState.False
                    If gv.OptionsView.ColumnAutoWidth Then dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.None : dc.Width = Math.Max(c.Width, dc.MinimumWidth)
                End If
                dc.ReadOnly = c.OptionsColumn.ReadOnly OrElse Not c.OptionsColumn.AllowEdit
                Dim al = c.AppearanceCell.TextOptions.HAlignment
                dc.DefaultCellStyle.Alignment = If(al = HorzAlignment.Far, DataGridViewContentAlignment.MiddleRight, If(al = HorzAlignment.Center, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleLeft))
                dc.HeaderCell.SortGlyphDirection = If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, SortOrder.Ascending, If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, SortOrder.Descending, SortOrder.None))
            Next
        End Sub

        ''' <summary>An editable view with NewItemRowPosition shows an empty row under the others that adds a row when edited.</summary>
        Friend ReadOnly Property HasNewItemRow As Boolean
            Get
                Dim gv = GView
                Return gv IsNot Nothing AndAlso gv.OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso gv.OptionsBehavior.Editable AndAlso _dataSource IsNot Nothing
            End Get
        End Property

        Private Function IsNewItemRow(rowIndex As Integer) As Boolean
            Return HasNewItemRow AndAlso rowIndex = GView.RowCount - 1
        End Function

        Friend Sub ShowFocusedRow(v As ColumnView)
            If v IsNot _mainView OrElse _syncing Then Return
            _syncing = True
            Try
                ShowFocusedRowCore(v)
            Finally
                _syncing = False
            End Try
        End Sub

        Private Sub ShowFocusedRowCore(v As ColumnView)
            Dim idx = v.GetVisibleIndex(v.FocusedRowHandle)
            If idx < 0 OrElse idx >= _dgv.RowCount OrElse _dgv.Columns.Count = 0 Then Return
            Dim col = If(_dgv.CurrentCell IsNot Nothing, _dgv.CurrentCell.ColumnIndex, FirstVisibleColumn())
            If col < 0 Then Return
            Try
                _dgv.CurrentCell = _dgv.Rows(idx).Cells(col)
                If Not _dgv.MultiSelect Then _dgv.Rows(idx).Selected = True
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Private Function FirstVisibleColumn() As Integer
            For i = 0 To _dgv.Columns.Count - 1
                If _dgv.Columns(i).Visible Then Return i
            Next
            Return -1
        End Function

        Friend Function GetFocusedColumn(v As ColumnView) As GridColumn
            If v IsNot _mainView OrElse _dgv.CurrentCell Is Nothing Then Return Nothing
            Dim i = _dgv.CurrentCell.ColumnIndex
            Return If(i >= 0 AndAlso i < _gridColumns.Count, _gridColumns(i), Nothing)
        End Function

        Friend Sub SetFocusedColumn(v As ColumnView, c As GridColumn)
            Dim i = _gridColumns.IndexOf(c)
            If i < 0 OrElse _dgv.RowCount = 0 Then Return
            Dim r = If(_dgv.CurrentCell IsNot Nothing, _dgv.CurrentCell.RowIndex, Math.Max(0, v.GetVisibleIndex(v.FocusedRowHandle)))
            Try
                _dgv.CurrentCell = _dgv.Rows(r).Cells(i)
            Catch ex As InvalidOperationException
            End Try
        End Sub

        Friend Function GetSelectedHandles(v As ColumnView) As Integer()
            Dim l As New SortedSet(Of Integer)
            For Each r As DataGridViewRow In _dgv.SelectedRows
                Dim h = v.GetVisibleRowHandle(r.Index)
                If v.IsDataRow(h) Then l.Add(h)
            Next
            For Each c As DataGridViewCell In _dgv.SelectedCells
                Dim h = v.GetVisibleRowHandle(c.RowIndex)
                If v.IsDataRow(h) Then l.Add(h)
            Next
            If l.Count = 0 AndAlso v.IsDataRow(v.FocusedRowHandle) Then l.Add(v.FocusedRowHandle)
            Return l.ToArray()
        End Function

        Friend Sub SelectHandle(v As ColumnView, h As Integer, selected As Boolean)
            Dim i = v.GetVisibleIndex(h)
            If i >= 0 AndAlso i < _dgv.RowCount Then _dgv.Rows(i).Selected = selected
        End Sub

        Friend Sub SelectAllRows(v As ColumnView)
            _dgv.SelectAll()
        End Sub

        Friend Sub ClearRowSelection(v As ColumnView)
            _dgv.ClearSelection()
        End Sub

        Friend Sub InvalidateHandle(v As ColumnView, h As Integer)
            Dim i = v.GetVisibleIndex(h)
            If i >= 0 AndAlso i < _dgv.RowCount Then _dgv.InvalidateRow(i)
            _footer.Invalidate()
        End Sub

        Friend Sub InvalidateView(v As ColumnView)
            _dgv.Invalidate()
            _footer.Invalidate()
        End Sub

        Friend Sub CommitCellEdit(v As ColumnView)
            If _dgv.IsCurrentCellDirty Then _dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
            If _dgv.IsCurrentCellInEditMode Then _dgv.EndEdit()
        End Sub

        Friend Sub BeginCellEdit(v As ColumnView)
            _dgv.BeginEdit(True)
        End Sub

        ''' <summary>Row handle and column under a point of this control.</summary>
        Friend Function HitTest(v As ColumnView, pt As Point) As GridHitInfo
            Dim info As New GridHitInfo
            Dim p = New Point(pt.X - _dgv.Left, pt.Y - _dgv.Top)
            Dim ht = _dgv.HitTest(p.X, p.Y)
            If ht.ColumnIndex >= 0 AndAlso ht.ColumnIndex < _gridColumns.Count Then info.Column = _gridColumns(ht.ColumnIndex)
            Select Case ht.Type
                Case DataGridViewHitTestType.ColumnHeader
                    info.HitTest = GridHitTest.Column
                Case DataGridViewHitTestType.Cell, DataGridViewHitTestType.RowHeader
                    info.RowHandle = v.GetVisibleRowHandle(ht.RowIndex)
                    If v.IsGroupRow(info.RowHandle) Then
                        Dim r = _dgv.GetRowDisplayRectangle(ht.RowIndex, False)
                        Dim btn = GroupButtonBounds(v, info.RowHandle, r)
                        info.HitTest = If(btn.Contains(p), GridHitTest.RowGroupButton, GridHitTest.Row)
                        info.Column = Nothing
                    Else
                        info.HitTest = If(ht.Type = DataGridViewHitTestType.Cell, GridHitTest.RowCell, GridHitTest.Row)
                    End If
                Case Else
                    If _footer.Visible AndAlso _footer.Bounds.Contains(pt) Then info.HitTest = GridHitTest.Footer Else info.HitTest = GridHitTest.EmptyRow
            End Select
            Return info
        End Function

        Private Function GroupButtonBounds(v As ColumnView, h As Integer, rowRect As Rectangle) As Rectangle
            Dim x = rowRect.X + If(_dgv.RowHeadersVisible, _dgv.RowHeadersWidth, 0) + 4 + v.GetRowLevel(h) * 16
            Return New Rectangle(x, rowRect.Y + (rowRect.Height - 11) \ 2, 11, 11)
        End Function
#End Region

#Region "Cells"
        Private Function HandleOf(rowIndex As Integer) As Integer
            Dim v = View
            If v Is Nothing Then Return InvalidRowHandle
            Return v.GetVisibleRowHandle(rowIndex)
        End Function

        Private Sub _dgv_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles _dgv.CellValueNeeded
            Dim v = View
            If v Is Nothing OrElse e.ColumnIndex >= _gridColumns.Count Then Return
            Dim h = HandleOf(e.RowIndex)
            Dim c = _gridColumns(e.ColumnIndex)
            If v.IsGroupRow(h) Then
                e.Value = If(Object.Equals(_dgv.Columns(e.ColumnIndex).Tag, "check"), CObj(False), Nothing)
                Return
            End If
            Dim value = v.GetRowCellValue(h, c)
            Select Case CStr(_dgv.Columns(e.ColumnIndex).Tag)
                Case "check"
                    Dim b As Boolean
                    If value IsNot Nothing AndAlso value IsNot DBNull.Value Then Boolean.TryParse(value.ToString(), b)
                    e.Value = b
                Case "image"
                    e.Value = DirectCast(c.ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox).GetImage(value)
                Case "picture"
                    e.Value = TryCast(value, Image)
                Case Else
                    e.Value = v.GetDisplayText(h, c, value)
            End Select
        End Sub

        Private Sub _dgv_CellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs) Handles _dgv.CellValuePushed
            Dim v = View
            If v Is Nothing OrElse e.ColumnIndex >= _gridColumns.Count Then Return
            Dim h = HandleOf(e.RowIndex)
            If Not v.IsDataRow(h) Then Return
            Dim c = _gridColumns(e.ColumnIndex)
            Dim value = e.Value
            If TypeOf value Is String AndAlso Not c.IsUnbound Then
                Dim t = FieldType(c)
                If t IsNot Nothing AndAlso t IsNot GetType(String) AndAlso CStr(value) = "" Then value = Nothing
            End If
            ' A time editor changes the time of day and keeps the date the cell had.
            Dim old = v.GetRowCellValue(h, c)
            If TypeOf c.ColumnEdit Is DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit AndAlso TypeOf old Is Date AndAlso TypeOf value Is String Then
                Dim t As Date
                If Date.TryParse(CStr(value), t) Then value = CDate(old).Date.Add(t.TimeOfDay)
            End If
            _syncing = True
            Try
                v.SetRowCellValue(h, c, value)
            Finally
                _syncing = False
            End Try
            If c.ColumnEdit IsNot Nothing Then c.ColumnEdit.RaiseEditValueChanged(c.ColumnEdit, EventArgs.Empty)
            v.OnRowUpdated(h)
            _footer.Invalidate()
        End Sub

        Private Sub _dgv_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles _dgv.CurrentCellDirtyStateChanged
            If Not _dgv.IsCurrentCellDirty OrElse _dgv.CurrentCell Is Nothing Then Return
            Dim i = _dgv.CurrentCell.ColumnIndex
            If i >= _gridColumns.Count OrElse View Is Nothing Then Return
            View.OnCellValueChanging(HandleOf(_dgv.CurrentCell.RowIndex), _gridColumns(i), _dgv.CurrentCell.EditedFormattedValue)
            If Not Object.Equals(_dgv.Columns(i).Tag, "text") Then _dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        ''' <summary>Cells edit only where the view and the column allow it (options may change after the table was built).</summary>
        Private Sub _dgv_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _dgv.CellBeginEdit
            Dim gv = GView
            If gv Is Nothing OrElse e.ColumnIndex >= _gridColumns.Count Then Return
            Dim c = _gridColumns(e.ColumnIndex)
            If IsNewItemRow(e.RowIndex) Then
                ' Editing the new item row adds a row to the data (InitNewRow fills it) and edits that row.
                e.Cancel = True
                Dim col = e.ColumnIndex
                BeginInvoke(New Action(Sub()
                                           gv.AddNewRow()
                                           Dim idx = gv.GetVisibleIndex(gv.FocusedRowHandle)
                                           If idx >= 0 AndAlso idx < _dgv.RowCount Then
                                               _dgv.CurrentCell = _dgv.Rows(idx).Cells(col)
                                               _dgv.BeginEdit(True)
                                           End If
                                       End Sub))
                Return
            End If
            If Not gv.IsDataRow(HandleOf(e.RowIndex)) OrElse Not gv.OptionsBehavior.Editable OrElse gv.OptionsBehavior.ReadOnly OrElse c.OptionsColumn.ReadOnly OrElse Not c.OptionsColumn.AllowEdit Then
                e.Cancel = True
            ElseIf Object.Equals(_dgv.Columns(e.ColumnIndex).Tag, "combo") Then
                e.Cancel = True
                ShowComboEditor(e.RowIndex, e.ColumnIndex)
            End If
        End Sub

        Private Sub _dgv_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgv.CellClick
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= _gridColumns.Count Then Return
            If Object.Equals(_dgv.Columns(e.ColumnIndex).Tag, "combo") Then _dgv.BeginEdit(False)
        End Sub

        ''' <summary>A list editor (image combo, lookup, combo) opened over the cell; the chosen item's value goes into the row.</summary>
        Private Sub ShowComboEditor(rowIndex As Integer, colIndex As Integer)
            Dim v = View
            Dim h = HandleOf(rowIndex)
            Dim c = _gridColumns(colIndex)
            Dim items = ComboItems(c.ColumnEdit)
            Dim current = v.GetRowCellValue(h, c)
            ' The list allows only its items (DropDownList). A typed value cannot be entered here,
            ' while a DevExpress combo box accepts typed text by default.
            Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DisplayMember = "Value", .Bounds = _dgv.GetCellDisplayRectangle(colIndex, rowIndex, False)}
            For Each kv In items
                cb.Items.Add(kv)
                If Object.Equals(kv.Key, current) OrElse (kv.Key IsNot Nothing AndAlso current IsNot Nothing AndAlso kv.Key.ToString() = current.ToString()) Then cb.SelectedIndex = cb.Items.Count - 1
            Next
            Dim done = False
            Dim close = Sub(commit As Boolean)
                            If done Then Return
                            done = True
                            If commit AndAlso cb.SelectedItem IsNot Nothing Then
                                v.SetRowCellValue(h, c, DirectCast(cb.SelectedItem, KeyValuePair(Of Object, String)).Key)
                                If c.ColumnEdit IsNot Nothing Then c.ColumnEdit.RaiseEditValueChanged(c.ColumnEdit, EventArgs.Empty)
                                v.OnRowUpdated(h)
                            End If
                            BeginInvoke(New Action(Sub()
                                                       _dgv.Controls.Remove(cb)
                                                       cb.Dispose()
                                                       _dgv.Focus()
                                                   End Sub))
                        End Sub
            AddHandler cb.SelectionChangeCommitted, Sub() close(True)
            AddHandler cb.Leave, Sub() close(False)
            AddHandler cb.KeyDown, Sub(s, ke)
                                       If ke.KeyCode = Keys.Escape Then close(False)
                                       If ke.KeyCode = Keys.Enter Then close(True)
                                   End Sub
            _dgv.Controls.Add(cb)
            cb.Focus()
            cb.DroppedDown = True
        End Sub

        Private Sub _dgv_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles _dgv.DataError
            ' Conversion errors from the table are dropped without any message here, while
            ' DevExpress shows an invalid-value error and keeps the editor open by default.
            e.ThrowException = False
        End Sub

        ''' <summary>The colours of a cell: column appearance, even rows, then RowCellStyle.</summary>
        Private Sub _dgv_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles _dgv.CellFormatting
            Dim gv = GView
            If gv Is Nothing OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= _gridColumns.Count OrElse e.RowIndex < 0 Then Return
            Dim h = HandleOf(e.RowIndex)
            If gv.IsGroupRow(h) Then Return
            Dim c = _gridColumns(e.ColumnIndex)
            Dim ap = CellAppearance(gv, h, c)
            If Not ap.BackColor.IsEmpty Then e.CellStyle.BackColor = ap.BackColor
            If Not ap.ForeColor.IsEmpty Then e.CellStyle.ForeColor = ap.ForeColor : e.CellStyle.SelectionForeColor = ap.ForeColor
            If ap.Font IsNot Nothing AndAlso ap.Options.UseFont Then e.CellStyle.Font = ap.Font
            If gv.OptionsView.ShowPreview Then
                e.CellStyle.Alignment = If(e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.TopRight, If(e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.TopLeft))
            End If
            If Not gv.Appearance.FocusedRow.BackColor.IsEmpty Then e.CellStyle.SelectionBackColor = gv.Appearance.FocusedRow.BackColor
            If Not gv.Appearance.FocusedRow.ForeColor.IsEmpty Then e.CellStyle.SelectionForeColor = gv.Appearance.FocusedRow.ForeColor
            If Not gv.OptionsSelection.EnableAppearanceFocusedRow AndAlso Not gv.OptionsSelection.MultiSelect Then
                e.CellStyle.SelectionBackColor = e.CellStyle.BackColor
                e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
            End If
        End Sub

        Friend Function CellAppearance(gv As GridView, h As Integer, c As GridColumn) As AppearanceObject
            Dim ap As New AppearanceObject
            Dim row = gv.Appearance.Row
            If Not row.BackColor.IsEmpty Then ap.BackColor = row.BackColor
            If Not row.ForeColor.IsEmpty Then ap.ForeColor = row.ForeColor
            ' Even rows are taken by row-handle parity (handles 0, 2, 4, ...) and EvenRow colours
            ' whenever they are set. DevExpress applies Appearance.EvenRow only when
            ' OptionsView.EnableAppearanceEvenRow is on.
            If h Mod 2 = 0 AndAlso Not gv.Appearance.EvenRow.BackColor.IsEmpty Then ap.BackColor = gv.Appearance.EvenRow.BackColor
            Dim ac = c.AppearanceCell
            If Not ac.BackColor.IsEmpty Then ap.BackColor = ac.BackColor
            If Not ac.ForeColor.IsEmpty Then ap.ForeColor = ac.ForeColor
            If ac.Font IsNot Nothing AndAlso ac.Options.UseFont Then ap.Font = ac.Font : ap.Options.UseFont = True
            Dim state = If(h = gv.FocusedRowHandle, GridRowCellState.Focused Or GridRowCellState.Selected, GridRowCellState.Dirty)
            Dim e As New RowCellStyleEventArgs(h, c, state, ap)
            e.CellValue = gv.GetRowCellValue(h, c)
            gv.OnRowCellStyle(e)
            Return ap
        End Function

        Private Sub _dgv_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles _dgv.CellPainting
            Dim v = View
            If v Is Nothing Then Return
            If e.RowIndex = -1 AndAlso e.ColumnIndex >= 0 AndAlso e.ColumnIndex < _gridColumns.Count Then
                PaintHeader(v, e)
                Return
            End If
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= _gridColumns.Count Then Return
            Dim h = HandleOf(e.RowIndex)
            If v.IsGroupRow(h) Then
                PaintGroupCell(v, h, e)
                Return
            End If
            Dim up = MergesWith(e.RowIndex, e.ColumnIndex, -1)
            Dim down = MergesWith(e.RowIndex, e.ColumnIndex, 1)
            If v.HasCustomDrawCell Then
                PaintCustomCell(v, h, e, up)
            ElseIf up Then
                ' A cell equal to the one above is part of that merged cell: no text, no line between.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
                e.Handled = True
            ElseIf down Then
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                e.Handled = True
            End If
            If down Then
                Dim back = If((e.State And DataGridViewElementStates.Selected) <> 0, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor)
                Using p As New Pen(back)
                    e.Graphics.DrawLine(p, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 2, e.CellBounds.Bottom - 1)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' With AllowCellMerge, a data cell merges with the next one up (-1) or down (1) when that row is a
        ''' data row showing the same text in this column; the topmost shown row keeps its text.
        ''' </summary>
        Private Function MergesWith(rowIndex As Integer, colIndex As Integer, dir As Integer) As Boolean
            Dim gv = GView
            If gv Is Nothing OrElse Not gv.OptionsView.AllowCellMerge Then Return False
            Dim c = _gridColumns(colIndex)
            If c.OptionsColumn.AllowMerge = DefaultBoolean.False OrElse Not Object.Equals(_dgv.Columns(colIndex).Tag, "text") Then Return False
            Dim other = rowIndex + dir
            If other < 0 OrElse other >= gv.RowCount OrElse IsNewItemRow(other) OrElse IsNewItemRow(rowIndex) Then Return False
            If dir < 0 AndAlso rowIndex = _dgv.FirstDisplayedScrollingRowIndex Then Return False
            If dir < 0 AndAlso FootersOf(other).Count > 0 OrElse dir > 0 AndAlso FootersOf(rowIndex).Count > 0 Then Return False
            Dim h = HandleOf(rowIndex)
            Dim oh = HandleOf(other)
            If Not gv.IsDataRow(h) OrElse Not gv.IsDataRow(oh) Then Return False
            Return gv.GetDisplayText(h, c, gv.GetRowCellValue(h, c)) = gv.GetDisplayText(oh, c, gv.GetRowCellValue(oh, c))
        End Function

        Private Sub PaintHeader(v As ColumnView, e As DataGridViewCellPaintingEventArgs)
            If Not v.HasCustomDrawColumnHeader Then Return
            Dim c = _gridColumns(e.ColumnIndex)
            Using cache As New GraphicsCache(e.Graphics)
                Dim info As New HeaderObjectInfoArgs With {.Bounds = e.CellBounds, .Cache = cache}
                info.InnerElements.Add(CStr(If(e.FormattedValue, "")))
                Dim args As New ColumnHeaderCustomDrawEventArgs(cache, New ObjectPainter, info, c, c.AppearanceHeader)
                v.OnCustomDrawColumnHeader(args)
                If args.Handled Then e.Handled = True
            End Using
        End Sub

        Private Sub PaintGroupCell(v As ColumnView, h As Integer, e As DataGridViewCellPaintingEventArgs)
            Dim rowRect = _dgv.GetRowDisplayRectangle(e.RowIndex, False)
            rowRect.Height -= FootersOf(e.RowIndex).Count * FooterLineHeight
            If _dgv.RowHeadersVisible Then rowRect = New Rectangle(rowRect.X + _dgv.RowHeadersWidth, rowRect.Y, rowRect.Width - _dgv.RowHeadersWidth, rowRect.Height)
            Dim g = e.Graphics
            Dim state = g.Save()
            g.SetClip(e.CellBounds)
            Dim gv = GView
            Dim ap As New AppearanceObject
            ap.BackColor = If(gv IsNot Nothing AndAlso Not gv.Appearance.GroupRow.BackColor.IsEmpty, gv.Appearance.GroupRow.BackColor, Color.FromArgb(230, 234, 240))
            ap.ForeColor = If(gv IsNot Nothing AndAlso Not gv.Appearance.GroupRow.ForeColor.IsEmpty, gv.Appearance.GroupRow.ForeColor, Color.Black)
            ap.Font = _dgv.Font
            Dim selected = _dgv.Rows(e.RowIndex).Selected
            Using cache As New GraphicsCache(g)
                Dim info As New GridGroupRowInfo With {.Bounds = rowRect, .Cache = cache, .RowHandle = h, .Expanded = v.GetRowExpanded(h), .Selected = selected,
                    .GroupText = v.GetGroupRowText(h), .ButtonBounds = GroupButtonBounds(v, h, _dgv.GetRowDisplayRectangle(e.RowIndex, False))}
                info.Appearance.ForeColor = ap.ForeColor
                info.Appearance.Font = ap.Font
                If selected Then ap.BackColor = SystemColors.Highlight
                Dim args As New RowObjectCustomDrawEventArgs(cache, h, New GridGroupRowPainter, info, ap)
                If v.HasCustomDrawGroupRow Then v.OnCustomDrawGroupRow(args)
                If Not args.Handled Then
                    Using br As New SolidBrush(ap.BackColor)
                        g.FillRectangle(br, rowRect)
                    End Using
                    args.Painter.DrawObject(info)
                End If
            End Using
            g.DrawLine(Pens.Silver, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right, e.CellBounds.Bottom - 1)
            g.Restore(state)
            e.Handled = True
        End Sub

        Private Sub PaintCustomCell(v As ColumnView, h As Integer, e As DataGridViewCellPaintingEventArgs, merged As Boolean)
            Dim c = _gridColumns(e.ColumnIndex)
            Dim ap As New AppearanceObject With {.BackColor = e.CellStyle.BackColor, .ForeColor = e.CellStyle.ForeColor}
            Dim selected = (e.State And DataGridViewElementStates.Selected) <> 0
            ' Under Mono PaintBackground(..., True) paints no selection colour: a focused row's text, drawn in the selection's white, vanished.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border Or If(selected, DataGridViewPaintParts.SelectionBackground, DataGridViewPaintParts.None))
            Using cache As New GraphicsCache(e.Graphics)
                Dim args As New RowCellCustomDrawEventArgs(cache, e.CellBounds, ap, h, c, v.GetRowCellValue(h, c), CStr(If(TypeOf e.FormattedValue Is String, e.FormattedValue, "")))
                v.OnCustomDrawCell(args)
                If Not args.Handled Then
                    If Not selected Then
                        e.CellStyle.BackColor = ap.BackColor
                        e.CellStyle.ForeColor = ap.ForeColor
                        e.PaintBackground(e.ClipBounds, False)
                    End If
                    If Not merged Then e.PaintContent(e.ClipBounds)
                End If
            End Using
            e.Handled = True
        End Sub

        ''' <summary>Writes a row's preview text under its cells.</summary>
        Private Sub _dgv_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles _dgv.RowPostPaint
            Dim gv = GView
            If gv Is Nothing Then Return
            Dim footers = FootersOf(e.RowIndex)
            If footers.Count > 0 Then PaintGroupFooters(gv, footers, e)
            If Not gv.OptionsView.ShowPreview Then Return
            Dim h = HandleOf(e.RowIndex)
            If Not gv.IsDataRow(h) Then Return
            Dim extra = e.RowBounds.Height - _dgv.RowTemplate.Height - footers.Count * FooterLineHeight
            If extra <= 0 Then Return
            Dim x = e.RowBounds.X + If(_dgv.RowHeadersVisible, _dgv.RowHeadersWidth, 0) + gv.PreviewIndent + 4
            Dim r As New Rectangle(x, e.RowBounds.Y + _dgv.RowTemplate.Height - 2, e.RowBounds.Right - x, extra)
            Dim fore = If(gv.Appearance.Preview.ForeColor.IsEmpty, Color.RoyalBlue, gv.Appearance.Preview.ForeColor)
            TextRenderer.DrawText(e.Graphics, gv.GetPreviewText(h), _dgv.Font, r, fore, TextFormatFlags.Left Or TextFormatFlags.Top Or TextFormatFlags.WordBreak)
        End Sub

        ''' <summary>The footers of the groups a row ends, under its cells: each group summary under its column.</summary>
        Private Sub PaintGroupFooters(gv As GridView, footers As List(Of Integer), e As DataGridViewRowPostPaintEventArgs)
            Dim lineH = FooterLineHeight
            Dim y = e.RowBounds.Bottom - footers.Count * lineH
            Dim back = If(gv.Appearance.GroupFooter.BackColor.IsEmpty, Color.FromArgb(228, 232, 238), gv.Appearance.GroupFooter.BackColor)
            Dim fore = If(gv.Appearance.GroupFooter.ForeColor.IsEmpty, SystemColors.ControlText, gv.Appearance.GroupFooter.ForeColor)
            For Each gh In footers
                Dim band As New Rectangle(e.RowBounds.X, y, e.RowBounds.Width, lineH)
                Using br As New SolidBrush(back)
                    e.Graphics.FillRectangle(br, band)
                End Using
                For i = 0 To _gridColumns.Count - 1
                    Dim r = _dgv.GetColumnDisplayRectangle(i, False)
                    If r.Width <= 0 Then Continue For
                    Dim text = gv.GetGroupFooterText(gh, _gridColumns(i))
                    If text = "" Then Continue For
                    Dim cell As New Rectangle(r.X + 1, y + 2, r.Width - 3, lineH - 5)
                    e.Graphics.FillRectangle(SystemBrushes.Window, cell)
                    e.Graphics.DrawRectangle(SystemPens.ControlDark, cell)
                    TextRenderer.DrawText(e.Graphics, text, _dgv.Font, cell, fore, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                Next
                e.Graphics.DrawLine(Pens.Silver, band.Left, band.Bottom - 1, band.Right, band.Bottom - 1)
                y += lineH
            Next
        End Sub

        Private Sub PaintFooter(sender As Object, e As PaintEventArgs)
            Dim v = View
            If v Is Nothing Then Return
            e.Graphics.Clear(SystemColors.Control)
            For i = 0 To _gridColumns.Count - 1
                Dim r = _dgv.GetColumnDisplayRectangle(i, False)
                If r.Width <= 0 Then Continue For
                Dim text = v.GetFooterText(_gridColumns(i))
                If text = "" Then Continue For
                Dim cell = New Rectangle(r.X, 1, r.Width - 1, _footer.Height - 3)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, cell)
                TextRenderer.DrawText(e.Graphics, text, _dgv.Font, cell, SystemColors.ControlText, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub
#End Region

#Region "Interaction"
        Private Sub _dgv_CurrentCellChanged(sender As Object, e As EventArgs) Handles _dgv.CurrentCellChanged
            ' While its window is made the table moves to its first cell on its own: the view keeps its row (OnCreateControl shows it).
            If _syncing OrElse View Is Nothing OrElse _dgv.CurrentCell Is Nothing OrElse Not _dgv.Created Then Return
            _syncing = True
            Try
                View.SetFocusedCore(HandleOf(_dgv.CurrentCell.RowIndex), False)
            Finally
                _syncing = False
            End Try
        End Sub

        Private Sub _dgv_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv.ColumnHeaderMouseClick
            Dim gv = GView
            If gv Is Nothing OrElse e.Button <> MouseButtons.Left OrElse e.ColumnIndex >= _gridColumns.Count Then Return
            Dim c = _gridColumns(e.ColumnIndex)
            If c.OptionsColumn.AllowSort = DefaultBoolean.False OrElse (c.OptionsColumn.AllowSort = DefaultBoolean.Default AndAlso Not gv.OptionsCustomization.AllowSort) Then Return
            Dim order = If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, DevExpress.Data.ColumnSortOrder.Descending, DevExpress.Data.ColumnSortOrder.Ascending)
            gv.BeginSort()
            Try
                ' Shift keeps the other sorted columns, as in DevExpress. Unlike DevExpress,
                ' Ctrl+click does not clear a column's sort here, because every click cycles only
                ' between ascending and descending.
                If (ModifierKeys And Keys.Shift) = 0 Then
                    For Each si In gv.SortInfo.ToList()
                        If si.Column IsNot c AndAlso si.Column.GroupIndex < 0 Then si.Column.SortOrder = DevExpress.Data.ColumnSortOrder.None
                    Next
                End If
                c.SortOrder = order
            Finally
                gv.EndSort()
            End Try
        End Sub

        Private Sub _dgv_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv.CellMouseClick
            Dim v = View
            If v Is Nothing OrElse e.RowIndex < 0 Then Return
            Dim h = HandleOf(e.RowIndex)
            If v.IsGroupRow(h) Then
                Dim r = _dgv.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
                Dim p = New Point(r.X + e.X, r.Y + e.Y)
                If GroupButtonBounds(v, h, _dgv.GetRowDisplayRectangle(e.RowIndex, False)).Contains(p) Then
                    BeginInvoke(New Action(Sub() v.SetRowExpanded(h, Not v.GetRowExpanded(h))))
                End If
            ElseIf e.ColumnIndex >= 0 AndAlso e.ColumnIndex < _gridColumns.Count AndAlso Object.Equals(_dgv.Columns(e.ColumnIndex).Tag, "button") Then
                Dim ri = DirectCast(_gridColumns(e.ColumnIndex).ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit)
                ri.RaiseClick(ri, EventArgs.Empty)
                ' A click anywhere in the cell raises ButtonClick for the first button only, while
                ' DevExpress raises it for the button actually pressed.
                If ri.Buttons.Count > 0 Then ri.RaiseButtonClick(ri, New DevExpress.XtraEditors.Controls.ButtonPressedEventArgs(ri.Buttons(0)))
            End If
        End Sub

        Private Sub _dgv_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv.CellMouseDoubleClick
            Dim v = View
            If v Is Nothing OrElse e.RowIndex < 0 Then Return
            Dim h = HandleOf(e.RowIndex)
            If v.IsGroupRow(h) Then BeginInvoke(New Action(Sub() v.SetRowExpanded(h, Not v.GetRowExpanded(h))))
        End Sub

        Private Sub _dgv_Click(sender As Object, e As EventArgs) Handles _dgv.Click
            View?.OnClick()
            OnClick(e)
        End Sub

        Private Sub _dgv_DoubleClick(sender As Object, e As EventArgs) Handles _dgv.DoubleClick
            View?.OnDoubleClick()
            OnDoubleClick(e)
        End Sub

        Private Sub _dgv_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgv.KeyDown
            View?.OnKeyDown(e)
            If Not e.Handled Then OnKeyDown(e)
        End Sub

        Private Sub _dgv_KeyUp(sender As Object, e As KeyEventArgs) Handles _dgv.KeyUp
            View?.OnKeyUp(e)
            If Not e.Handled Then OnKeyUp(e)
        End Sub

        Private Sub _dgv_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _dgv.KeyPress
            View?.OnKeyPress(e)
            If Not e.Handled Then OnKeyPress(e)
        End Sub

        Private Sub _dgv_MouseDown(sender As Object, e As MouseEventArgs) Handles _dgv.MouseDown
            ApplyOptions()
            Dim ht = _dgv.HitTest(e.X, e.Y)
            _dragColumn = If(e.Button = MouseButtons.Left AndAlso ht.Type = DataGridViewHitTestType.ColumnHeader AndAlso ht.ColumnIndex >= 0 AndAlso ht.ColumnIndex < _gridColumns.Count, _gridColumns(ht.ColumnIndex), Nothing)
            OnMouseDown(New MouseEventArgs(e.Button, e.Clicks, e.X + _dgv.Left, e.Y + _dgv.Top, e.Delta))
        End Sub

        Private Sub _dgv_MouseUp(sender As Object, e As MouseEventArgs) Handles _dgv.MouseUp
            ' A column header let go over the group panel groups the rows by that column.
            Dim c = _dragColumn
            _dragColumn = Nothing
            Dim gv = GView
            If c IsNot Nothing AndAlso gv IsNot Nothing AndAlso _groupPanel.Visible AndAlso _groupPanel.Bounds.Contains(e.X + _dgv.Left, e.Y + _dgv.Top) AndAlso c.GroupIndex < 0 AndAlso
                gv.OptionsCustomization.AllowGroup AndAlso c.OptionsColumn.AllowGroup <> DefaultBoolean.False Then
                ' A dropped column always becomes the last grouping level here, whatever its drop
                ' position. DevExpress inserts it where it is dropped among the existing group
                ' boxes, and lets the boxes be reordered, which this stub does not.
                c.GroupIndex = gv.GroupedColumns.Count
            End If
            OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, e.X + _dgv.Left, e.Y + _dgv.Top, e.Delta))
        End Sub

        Private Sub _dgv_MouseMove(sender As Object, e As MouseEventArgs) Handles _dgv.MouseMove
            OnMouseMove(New MouseEventArgs(e.Button, e.Clicks, e.X + _dgv.Left, e.Y + _dgv.Top, e.Delta))
        End Sub

        Private Sub _dgv_Scroll(sender As Object, e As ScrollEventArgs) Handles _dgv.Scroll
            _footer.Invalidate()
            If GView IsNot Nothing AndAlso GView.OptionsView.AllowCellMerge Then _dgv.Invalidate()
        End Sub

        Private Sub _dgv_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles _dgv.ColumnWidthChanged
            _footer.Invalidate()
            If Not _syncing AndAlso e.Column.Index < _gridColumns.Count AndAlso _dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None Then _gridColumns(e.Column.Index).Width = e.Column.Width
        End Sub

        ''' <summary>The boxes of the grouping columns in the group panel, in grouping order.</summary>
        Private Function GroupBoxes() As List(Of KeyValuePair(Of GridColumn, Rectangle))
            Dim l As New List(Of KeyValuePair(Of GridColumn, Rectangle))
            If View Is Nothing Then Return l
            Dim x = 6
            For Each c In View.GroupedColumns
                Dim w = TextRenderer.MeasureText(c.Caption, _dgv.Font).Width + 16
                l.Add(New KeyValuePair(Of GridColumn, Rectangle)(c, New Rectangle(x, 5, w, _groupPanel.Height - 10)))
                x += w + 8
            Next
            Return l
        End Function

        ''' <summary>The group panel: the grouping columns as boxes, or a hint to drag a header there.</summary>
        Private Sub PaintGroupPanel(sender As Object, e As PaintEventArgs)
            Dim gv = GView
            If gv Is Nothing Then Return
            e.Graphics.Clear(If(gv.Appearance.GroupPanel.BackColor.IsEmpty, Color.FromArgb(208, 216, 228), gv.Appearance.GroupPanel.BackColor))
            Dim fore = If(gv.Appearance.GroupPanel.ForeColor.IsEmpty, SystemColors.GrayText, gv.Appearance.GroupPanel.ForeColor)
            Dim boxes = GroupBoxes()
            If boxes.Count = 0 Then
                TextRenderer.DrawText(e.Graphics, "Drag a column header here to group by that column", _dgv.Font, New Rectangle(6, 0, _groupPanel.Width - 12, _groupPanel.Height), fore, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
                Return
            End If
            For Each b In boxes
                e.Graphics.FillRectangle(SystemBrushes.Control, b.Value)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, b.Value)
                TextRenderer.DrawText(e.Graphics, b.Key.Caption, _dgv.Font, b.Value, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Private Sub GroupPanelMouseDown(sender As Object, e As MouseEventArgs)
            _dragColumn = Nothing
            If e.Button <> MouseButtons.Left Then Return
            For Each b In GroupBoxes()
                If b.Value.Contains(e.Location) Then _dragColumn = b.Key
            Next
        End Sub

        ''' <summary>A grouping column's box let go over the rows ungroups them by it.</summary>
        Private Sub GroupPanelMouseUp(sender As Object, e As MouseEventArgs)
            Dim c = _dragColumn
            _dragColumn = Nothing
            If c IsNot Nothing AndAlso _dgv.Bounds.Contains(e.X + _groupPanel.Left, e.Y + _groupPanel.Top) Then c.GroupIndex = -1
        End Sub

        Private Sub NavigatorClick(sender As Object, e As EventArgs)
            Dim v = View
            If v Is Nothing OrElse v.RowCount = 0 Then Return
            Dim i = Math.Max(0, v.GetVisibleIndex(v.FocusedRowHandle))
            Select Case CStr(DirectCast(sender, Button).Tag)
                Case "|<" : i = 0
                Case "<" : i = Math.Max(0, i - 1)
                Case ">" : i = Math.Min(v.RowCount - 1, i + 1)
                Case ">|" : i = v.RowCount - 1
            End Select
            v.FocusedRowHandle = v.GetVisibleRowHandle(i)
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            RefreshDataSource()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If View IsNot Nothing Then ShowFocusedRow(View)
        End Sub
#End Region

    End Class

End Namespace
