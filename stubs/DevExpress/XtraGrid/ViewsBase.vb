' Replaces DevExpress for this program: the base views of the grid and the arguments of their
' events, as 005_Obrator's files call them.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.Data

    Public Delegate Sub CustomSummaryEventHandler(sender As Object, e As CustomSummaryEventArgs)

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowButtonModeEnum
        [Default]
        ShowAlways
        ShowForFocusedRow
        ShowForFocusedCell
        ShowOnlyInEditor
    End Enum

    Public Enum GridRowCellState
        Dirty = 0
        Focused = 1
        Selected = 2
        FocusedCell = 4
        FocusedAndGridFocused = 8
        GridFocused = 16
        Even = 32
        Odd = 64
    End Enum

    ''' <summary>Base of the grid's views: a component bound to one GridControl.</summary>
    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl
        Public Property Name As String = ""
        Public Property Tag As Object

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If _grid Is value Then Return
                _grid = value
                If value IsNot Nothing AndAlso value.MainView Is Nothing Then value.MainView = Me
                DataChanged()
            End Set
        End Property

        Friend MustOverride Sub DataChanged()
        Friend MustOverride Sub LayoutChanged()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            InitLock(True)
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            InitLock(False)
            DataChanged()
        End Sub

        Friend MustOverride Sub InitLock(locked As Boolean)
    End Class

    Public Class CustomColumnDataEventArgs
        Inherits EventArgs
        Friend Sub New(column As GridColumn, rowHandle As Integer, row As Object, value As Object, isGet As Boolean, listSourceRowIndex As Integer)
            Me.Column = column
            Me.RowHandle = rowHandle
            Me.Row = row
            Me.Value = value
            Me.IsGetData = isGet
            Me.ListSourceRowIndex = listSourceRowIndex
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public Property Value As Object
        Public ReadOnly Property IsGetData As Boolean
        Public ReadOnly Property IsSetData As Boolean
            Get
                Return Not IsGetData
            End Get
        End Property
    End Class

    Public Class CustomRowCellEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn)
            Me.RowHandle = rowHandle
            Me.Column = column
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
    End Class

    Public Class CellValueChangedEventArgs
        Inherits CustomRowCellEventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            MyBase.New(rowHandle, column)
            Me.Value = value
        End Sub
        Public ReadOnly Property Value As Object
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Friend Sub New(rowHandle As Integer, column As GridColumn, value As Object, displayText As String)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
    End Class

    Public Class CustomColumnSortEventArgs
        Inherits EventArgs
        Friend Sub New(column As GridColumn, value1 As Object, value2 As Object, listSourceRowIndex1 As Integer, listSourceRowIndex2 As Integer, order As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.Value1 = value1
            Me.Value2 = value2
            Me.ListSourceRowIndex1 = listSourceRowIndex1
            Me.ListSourceRowIndex2 = listSourceRowIndex2
            Me.SortOrder = order
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value1 As Object
        Public ReadOnly Property Value2 As Object
        Public ReadOnly Property ListSourceRowIndex1 As Integer
        Public ReadOnly Property ListSourceRowIndex2 As Integer
        Public ReadOnly Property SortOrder As DevExpress.Data.ColumnSortOrder
        Public Property Result As Integer
        Public Property Handled As Boolean
    End Class

    Public Class CustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(cache As GraphicsCache, bounds As Rectangle, appearance As AppearanceObject)
            Me.Cache = cache
            Me.Bounds = bounds
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property Cache As GraphicsCache
        Public ReadOnly Property Graphics As Graphics
            Get
                Return Cache.Graphics
            End Get
        End Property
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Handled As Boolean
    End Class

    Public Class CustomDrawObjectEventArgs
        Inherits CustomDrawEventArgs
        Public Sub New(cache As GraphicsCache, painter As ObjectPainter, info As ObjectInfoArgs, appearance As AppearanceObject)
            MyBase.New(cache, info.Bounds, appearance)
            Me.Painter = painter
            Me.Info = info
        End Sub
        Public ReadOnly Property Painter As ObjectPainter
        Public ReadOnly Property Info As ObjectInfoArgs
    End Class

    Public Class RowObjectCustomDrawEventArgs
        Inherits CustomDrawObjectEventArgs
        Public Sub New(cache As GraphicsCache, rowHandle As Integer, painter As ObjectPainter, info As Grid.ViewInfo.GridGroupRowInfo, appearance As AppearanceObject)
            MyBase.New(cache, painter, info, appearance)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public Shadows ReadOnly Property Info As Grid.ViewInfo.GridGroupRowInfo
            Get
                Return DirectCast(MyBase.Info, Grid.ViewInfo.GridGroupRowInfo)
            End Get
        End Property
    End Class

    Public Class RowCellCustomDrawEventArgs
        Inherits CustomDrawEventArgs
        Public Sub New(cache As GraphicsCache, bounds As Rectangle, appearance As AppearanceObject, rowHandle As Integer, column As GridColumn, cellValue As Object, displayText As String)
            MyBase.New(cache, bounds, appearance)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property DisplayText As String
    End Class

    Public Class RowObjectEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
    End Class

    ''' <summary>Names the cell a tooltip belongs to.</summary>
    Public Class CellToolTipInfo
        Public Sub New(rowHandle As Integer, column As GridColumn, [object] As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Object = [object]
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property [Object] As Object
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim o = TryCast(obj, CellToolTipInfo)
            Return o IsNot Nothing AndAlso o.RowHandle = RowHandle AndAlso o.Column Is Column AndAlso Equals(o.Object, [Object])
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return RowHandle
        End Function
    End Class

    Public Delegate Sub CustomColumnDataEventHandler(sender As Object, e As CustomColumnDataEventArgs)
    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)
    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)
    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)
    Public Delegate Sub CustomColumnSortEventHandler(sender As Object, e As CustomColumnSortEventArgs)
    Public Delegate Sub RowCellCustomDrawEventHandler(sender As Object, e As RowCellCustomDrawEventArgs)
    Public Delegate Sub RowObjectCustomDrawEventHandler(sender As Object, e As RowObjectCustomDrawEventArgs)
    Public Delegate Sub CustomDrawEventHandler(sender As Object, e As CustomDrawEventArgs)
    Public Delegate Sub RowObjectEventHandler(sender As Object, e As RowObjectEventArgs)

End Namespace
