' Adds a checkbox column to a DevExpress GridView and keeps the checked rows as row objects in an
' ArrayList. Setting View detaches from the old view and attaches to the new one. Attaching
' registers a CheckEdit repository item, an unbound Boolean column and four view event handlers.
' The column's value is computed from the selection and written back into it. Custom drawing puts
' a three-state checkbox in the column header and in each group row. Clicking the header toggles
' all rows, and clicking a group row toggles every row below it.
Imports System.Collections
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Container
Imports DevExpress.Data
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils
Public Class GridCheckMarksSelection
    Protected ViewValue As GridView
    ''' <summary>
    ''' Holds row objects returned by GetRow, not row handles, so membership survives sorting and
    ''' regrouping. It is compared with IndexOf and Remove.
    ''' </summary>
    Protected selection As ArrayList

    Private column As GridColumn
    Private edit As RepositoryItemCheckEdit
    ''' <summary>
    ''' Raised only by SelectAll, once per data row index; SelectRow and SelectGroup do not raise
    ''' it.
    ''' </summary>
    Public Event RowSelected(ByVal RowHandle As Integer)
    Public ReadOnly Property SelectedItems() As ArrayList
        Get
            Return selection
        End Get
    End Property

    Public Sub New()
        Me.selection = New ArrayList()
    End Sub

    ''' <summary>
    ''' Me.New creates the selection list before the View setter attaches, because Attach clears
    ''' that list.
    ''' </summary>
    Public Sub New(ByVal view As GridView)
        Me.New()
        Me.View = view
    End Sub

    ''' <summary>
    ''' A Nothing view leaves the object detached. VisibleIndex Int32.MaxValue puts the column after
    ''' all visible columns. Because the column is unbound, its values come only from
    ''' view_CustomUnboundColumnData.
    ''' </summary>
    Protected Overridable Sub Attach(ByVal view As GridView)
        If view Is Nothing Then
            Return
        End If
        Me.selection.Clear()
        Me.ViewValue = view
        Me.edit = CType(CType(view.GridControl, DevExpress.XtraEditors.Container.EditorContainer).RepositoryItems.Add("CheckEdit"), RepositoryItemCheckEdit)
        ' PostEditor on every toggle commits the checkbox at once, so the setter branch of the
        ' unbound handler runs without leaving the cell.
        AddHandler Me.edit.EditValueChanged, AddressOf Me.Edit_EditValueChanged
        Me.column = view.Columns.Add()
        Me.column.Width = 40
        Me.column.OptionsColumn.AllowSort = DefaultBoolean.False
        Me.column.VisibleIndex = Int32.MaxValue
        Me.column.FieldName = "CheckMarkSelection"
        Me.column.Caption = "Mark"
        Me.column.OptionsColumn.ShowCaption = False
        Me.column.UnboundType = UnboundColumnType.Boolean
        Me.column.ColumnEdit = Me.edit
        AddHandler view.Click, AddressOf Me.View_Click
        AddHandler view.CustomDrawColumnHeader, AddressOf Me.View_CustomDrawColumnHeader
        AddHandler view.CustomDrawGroupRow, AddressOf Me.View_CustomDrawGroupRow
        AddHandler view.CustomUnboundColumnData, AddressOf Me.view_CustomUnboundColumnData

    End Sub

    ''' <summary>
    ''' The RemoveHandler lines must mirror the AddHandler lines in Attach; a handler left on the
    ''' old view would keep calling into this object. The selection is not cleared here, but Attach
    ''' clears it.
    ''' </summary>
    Protected Overridable Sub Detach()
        If Me.View Is Nothing Then
            Return
        End If
        If Not Me.column Is Nothing Then
            Me.column.Dispose()
        End If
        If Not Me.edit Is Nothing Then
            CType(Me.View.GridControl, DevExpress.XtraEditors.Container.EditorContainer).RepositoryItems.Remove(Me.edit)
            Me.edit.Dispose()
        End If
        RemoveHandler Me.ViewValue.Click, AddressOf Me.View_Click
        RemoveHandler Me.ViewValue.CustomDrawColumnHeader, AddressOf Me.View_CustomDrawColumnHeader
        RemoveHandler Me.ViewValue.CustomDrawGroupRow, AddressOf Me.View_CustomDrawGroupRow
        RemoveHandler Me.ViewValue.CustomUnboundColumnData, AddressOf Me.view_CustomUnboundColumnData

        Me.ViewValue = Nothing
    End Sub

    ''' <summary>
    ''' Builds a temporary view info and painter from the repository item and paints one checkbox
    ''' into r. Grayed takes precedence over Checked and draws the item's ValueGrayed, which is the
    ''' indeterminate mark.
    ''' </summary>
    Protected Sub DrawCheckBox(ByVal g As Graphics, ByVal r As Rectangle, ByVal Checked As Boolean, ByVal Grayed As Boolean)
        Dim info As CheckEditViewInfo = CType(Me.edit.CreateViewInfo(), CheckEditViewInfo)
        Dim painter As CheckEditPainter = CType(Me.edit.CreatePainter(), CheckEditPainter)
        If Grayed Then
            info.EditValue = Me.edit.ValueGrayed
        Else
            info.EditValue = Checked
        End If
        info.Bounds = r
        info.CalcViewInfo(g)
        Dim args As ControlGraphicsInfoArgs = New ControlGraphicsInfoArgs(info, New GraphicsCache(g), r)
        painter.Draw(args)
        args.Cache.Dispose()
    End Sub

#Region "Events"
    ''' <summary>
    ''' The mouse position is converted to grid client coordinates for the hit test. On the header,
    ''' a full selection is cleared and anything less becomes a full selection, so a partial
    ''' selection is completed first. The RowGroupButton test leaves the expand and collapse button
    ''' with its normal behavior.
    ''' </summary>
    Private Sub View_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim pt As Point = Me.View.GridControl.PointToClient(Control.MousePosition)
        Dim info As GridHitInfo = Me.View.CalcHitInfo(pt)
        If info.InColumn And info.Column Is Me.column Then
            If Me.SelectedCount = Me.View.DataRowCount Then
                Me.ClearSelection()
            Else
                Me.SelectAll()
            End If
        End If
        If info.InRow And Me.View.IsGroupRow(info.RowHandle) And info.HitTest <> GridHitTest.RowGroupButton Then
            Dim selected As Boolean = Me.IsGroupRowSelected(info.RowHandle)
            Me.SelectGroup(info.RowHandle, Not selected)
        End If
    End Sub

    Private Sub View_CustomDrawColumnHeader(ByVal sender As Object, ByVal e As ColumnHeaderCustomDrawEventArgs)
        If e.Column Is Me.column Then
            CType(e.Info, HeaderObjectInfoArgs).InnerElements.Clear()
            e.Painter.DrawObject(e.Info)
            ' Compares the selection count with DataRowCount. For example, with 10 rows, 3
            ' selected draws grayed, 10 draws checked and 0 draws empty. Clearing InnerElements
            ' removes the caption and sort glyph before the background is painted.
            Dim grayed As Boolean = Me.SelectedCount > 0 And Me.SelectedCount < Me.View.DataRowCount
            Me.DrawCheckBox(e.Graphics, e.Bounds, Me.SelectedCount = Me.View.DataRowCount, grayed)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The leading spaces make room in the group text for the checkbox. The checkbox sits two
    ''' button widths to the right of the expand button. A status of 1 draws it checked and -1 draws
    ''' it grayed.
    ''' </summary>
    Private Sub View_CustomDrawGroupRow(ByVal sender As Object, ByVal e As RowObjectCustomDrawEventArgs)
        Dim info As GridGroupRowInfo = CType(e.Info, GridGroupRowInfo)
        info.GroupText = "         " & info.GroupText.TrimStart()
        e.Info.Paint.FillRectangle(e.Graphics, e.Appearance.GetBackBrush(e.Cache), e.Bounds)
        e.Painter.DrawObject(e.Info)
        Dim r As Rectangle = info.ButtonBounds
        r.Offset(r.Width * 2, 0)
        Dim status As Integer = Me.GroupRowSelectionStatus(e.RowHandle)
        Me.DrawCheckBox(e.Graphics, r, status > 0, status < 0)
        e.Handled = True
    End Sub

#End Region

#Region "Public interface"
    Public Property View() As GridView
        Get
            Return Me.ViewValue
        End Get
        Set(ByVal value As GridView)
            ' Assigning the same view does nothing. Assigning Nothing only detaches, because
            ' Attach returns early for Nothing.
            If Me.ViewValue Is value Then Return
            Me.Detach()
            Me.Attach(value)
        End Set
    End Property

    Public ReadOnly Property CheckMarkColumn() As GridColumn
        Get
            Return Me.column
        End Get
    End Property

    Public ReadOnly Property SelectedCount() As Integer
        Get
            Return Me.selection.Count
        End Get
    End Property

    ''' <summary>
    ''' The index follows the order in which rows were added to the selection.
    ''' </summary>
    Public Function GetSelectedRow(ByVal index As Integer) As Object
        Return Me.selection(index)
    End Function

    Public Function GetSelectedIndex(ByVal row As Object) As Integer
        Return Me.selection.IndexOf(row)
    End Function

    Public Sub ClearSelection()
        Me.selection.Clear()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The empty BeginUpdate/EndUpdate pair makes the view repaint and re-request the unbound
    ''' values.
    ''' </summary>
    Private Sub Invalidate()
        Me.View.BeginUpdate()
        Me.View.EndUpdate()
    End Sub

    ''' <summary>
    ''' Rebuilds the selection from the visible data rows, index 0 to DataRowCount-1, and repaints
    ''' once at the end rather than once per row.
    ''' </summary>
    Public Sub SelectAll()
        Me.selection.Clear()
        Dim i As Integer
        For i = 0 To Me.View.DataRowCount - 1
            Me.selection.Add(Me.View.GetRow(i))
            RaiseEvent RowSelected(i)

        Next

        Me.Invalidate()
    End Sub

    Public Sub SelectGroup(ByVal rowHandle As Integer, ByVal selectThisrow As Boolean)
        ' When selecting, an already fully selected group is skipped. Deselecting always walks the
        ' children.
        If Me.IsGroupRowSelected(rowHandle) And selectThisrow Then Return 'Tots seleccionats

        Dim i As Integer
        For i = 0 To Me.View.GetChildRowCount(rowHandle) - 1
            Dim childHandle As Integer = Me.View.GetChildRowHandle(rowHandle, i)
            If Me.View.IsGroupRow(childHandle) Then
                Me.SelectGroup(childHandle, selectThisrow)
            Else
                ' Leaf rows go through the non-repainting overload; one Invalidate follows each
                ' group level.
                Me.SelectRow(childHandle, selectThisrow, False)
            End If
        Next
        Me.Invalidate()
    End Sub

    Public Sub SelectRow(ByVal rowHandle As Integer, ByVal selectThisRow As Boolean)
        Me.SelectRow(rowHandle, selectThisRow, True)
    End Sub

    ''' <summary>
    ''' Returning when the state already matches keeps the ArrayList free of duplicates and makes
    ''' repeated calls harmless. Batch callers pass invalidate False to defer the repaint.
    ''' </summary>
    Private Sub SelectRow(ByVal rowHandle As Integer, ByVal selectThisRow As Boolean, ByVal invalidate As Boolean)
        If Me.IsRowSelected(rowHandle) = selectThisRow Then
            Return
        End If
        Dim row As Object = Me.View.GetRow(rowHandle)
        If selectThisRow Then
            Me.selection.Add(row)
        Else
            Me.selection.Remove(row)
        End If
        If invalidate Then
            Me.Invalidate()
        End If
    End Sub

    '-1 : Només alguns fills de grup estan seleccionats
    ' 0 : Cap fill de grup està seleccionat
    ' 1 : Tots els fills de grup estan seleccionats
    Public Function GroupRowSelectionStatus(ByVal rowHandle As Integer) As Integer
        Dim res As Integer = 0
        Dim i As Integer
        For i = 0 To Me.View.GetChildRowCount(rowHandle) - 1
            Dim childHandle As Integer = Me.View.GetChildRowHandle(rowHandle, i)
            If Me.View.IsGroupRow(childHandle) Then
                Dim result As Integer = Me.GroupRowSelectionStatus(childHandle)
                If result < 0 Then
                    Return result
                End If
                If result > 0 Then
                    res += 1
                End If
            Else
                If Me.IsRowSelected(childHandle) Then
                    res += 1
                End If
            End If
        Next
        If res = 0 Then
            Return 0
        End If
        If res = Me.View.GetChildRowCount(rowHandle) Then
            Return 1
        End If
        Return -1
    End Function

    ''' <summary>
    ''' True only when every descendant data row is selected. A group with no children returns True,
    ''' because the loop never runs.
    ''' </summary>
    Public Function IsGroupRowSelected(ByVal rowHandle As Integer) As Boolean
        Dim i As Integer
        For i = 0 To Me.View.GetChildRowCount(rowHandle) - 1
            Dim childHandle As Integer = Me.View.GetChildRowHandle(rowHandle, i)
            If Me.View.IsGroupRow(childHandle) Then
                If Not Me.IsGroupRowSelected(childHandle) Then
                    Return False
                End If
            Else
                If Not Me.IsRowSelected(childHandle) Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Group handles delegate to the group check. Data rows are looked up by their row object in
    ''' the selection.
    ''' </summary>
    Public Function IsRowSelected(ByVal rowHandle As Integer) As Boolean
        If Me.View.IsGroupRow(rowHandle) Then
            Return Me.IsGroupRowSelected(rowHandle)
        End If
        Dim row As Object = Me.View.GetRow(rowHandle)
        Return Me.GetSelectedIndex(row) <> -1
    End Function

    Private Sub view_CustomUnboundColumnData(ByVal sender As Object, ByVal e As CustomColumnDataEventArgs)
        If e.Column Is Me.CheckMarkColumn Then
            ' The getter reflects the selection. The setter branch comes from the posted editor
            ' value and goes through the repainting SelectRow overload.
            If e.IsGetData Then
                e.Value = Me.IsRowSelected(e.RowHandle)
            Else
                Me.SelectRow(e.RowHandle, CType(e.Value, Boolean))
            End If
        End If
    End Sub

    Private Sub Edit_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.View.PostEditor()
    End Sub

    Public Sub UnSelectRow(ByVal RowHandle As Integer)
        SelectRow(RowHandle, False)
    End Sub


#End Region

    Public ReadOnly Property InnerColumn() As GridColumn
        Get
            Return column
        End Get
    End Property
End Class
