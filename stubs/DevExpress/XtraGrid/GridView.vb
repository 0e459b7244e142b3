' Replaces DevExpress for this program: the grid view with its options, appearances and the
' arguments of its own events, as 005_Obrator's files call them.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
    End Enum

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
    End Enum

    Public Enum GroupFooterShowMode
        Hidden
        VisibleIfExpanded
        VisibleAlways
    End Enum

    Public Class GridOptionsView
        Private ReadOnly _view As GridView
        Private _allowCellMerge As Boolean

        Friend Sub New(view As GridView)
            _view = view
        End Sub

        ''' <summary>Equal neighbouring cells of a column shown as one; the rows are painted again when it changes.</summary>
        Public Property AllowCellMerge As Boolean
            Get
                Return _allowCellMerge
            End Get
            Set(value As Boolean)
                _allowCellMerge = value
                _view?.Invalidate()
            End Set
        End Property

        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowVertLines As Boolean = True
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowDetailButtons As Boolean = True
        Public Property AutoCalcPreviewLineCount As Boolean
        Public Property ShowFooter As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowAutoFilterRow As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition = NewItemRowPosition.None
        Public Property ShowPreview As Boolean
        Public Property ShowPreviewLines As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowGroupExpandCollapseButtons As Boolean = True
        Public Property RowAutoHeight As Boolean
        Public Property HideSelection As Boolean
        Public Property ItemBorderColor As Color
        Public Property GroupFooterShowMode As GroupFooterShowMode = GroupFooterShowMode.VisibleIfExpanded
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property AutoExpandAllGroups As Boolean
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property UseIndicatorForSelection As Boolean = True
        Public Property MultiSelect As Boolean
        Public Property MultiSelectMode As GridMultiSelectMode = GridMultiSelectMode.RowSelect
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowGroup As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
    End Class

    Public Class GridOptionsDetail
        Public Property EnableMasterViewMode As Boolean = True
        Public Property AllowZoomDetail As Boolean = True
        Public Property ShowDetailTabs As Boolean = True
    End Class

    Public Class GridOptionsNavigation
        Public Property UseTabKey As Boolean = True
        Public Property AutoFocusNewRow As Boolean
    End Class

    Public Class GridOptionsPrint
        Public Property PrintVertLines As Boolean = True
        Public Property PrintHorzLines As Boolean = True
        Public Property UsePrintStyles As Boolean = True
        Public Property PrintFilterInfo As Boolean
        Public Property PrintPreview As Boolean
        Public Property PrintFooter As Boolean = True
        Public Property PrintHeader As Boolean = True
        Public Property PrintGroupFooter As Boolean = True
    End Class

    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
    End Class

    ''' <summary>The colours a view paints its parts with; only those set (Options.UseX or a colour) count.</summary>
    Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property Preview As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
        Public ReadOnly Property FilterPanel As New AppearanceObject
        Public ReadOnly Property GroupPanel As New AppearanceObject
        Public ReadOnly Property GroupRow As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property GroupFooter As New AppearanceObject
    End Class

    ''' <summary>The grid's table view: rows and columns with groups, footer, preview and its options.</summary>
    Public Class GridView
        Inherits ColumnView

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            Me.GridControl = grid
        End Sub

        Public ReadOnly Property OptionsView As New GridOptionsView(Me)
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property AppearancePrint As New GridViewAppearances
        Public ReadOnly Property FormatConditions As New StyleFormatConditionCollection
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus
        Public Property GroupFooterShowMode As GroupFooterShowMode = GroupFooterShowMode.VisibleIfExpanded
        Public Property PreviewFieldName As String = ""
        Public Property PreviewIndent As Integer
        Public Property CustomizationFormBounds As Rectangle
        Public Property ViewCaption As String = ""

        Friend Overrides ReadOnly Property AutoExpandAllGroups As Boolean
            Get
                Return OptionsBehavior.AutoExpandAllGroups
            End Get
        End Property

        ''' <summary>The preview line of a row: PreviewFieldName's value, or what CalcPreviewText gives.</summary>
        Friend Function GetPreviewText(rowHandle As Integer) As String
            Dim text = ""
            If PreviewFieldName <> "" Then text = Convert.ToString(GetRowCellValue(rowHandle, PreviewFieldName))
            Dim fromEvent = OnCalcPreviewText(rowHandle)
            If Not String.IsNullOrEmpty(fromEvent) Then text = fromEvent
            Return text
        End Function

        ''' <summary>What is under a point given in the grid control's coordinates.</summary>
        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            If GridControl Is Nothing Then Return New GridHitInfo
            Return GridControl.HitTest(Me, pt)
        End Function

        Public Function CalcHitInfo(x As Integer, y As Integer) As GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function
    End Class

    Public Class RowCellStyleEventArgs
        Inherits CustomRowCellEventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, state As GridRowCellState, appearance As AppearanceObject)
            MyBase.New(rowHandle, column)
            Me.State = state
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property State As GridRowCellState
        Public ReadOnly Property Appearance As AppearanceObject
        ''' <summary>
        ''' The constructor leaves CellValue empty, so it stays Nothing unless a caller sets it. In
        ''' DevExpress this argument gives the value of the cell being styled.
        ''' </summary>
        Public Property CellValue As Object
    End Class

    Public Class CalcPreviewTextEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, row As Object, previewText As String)
            Me.RowHandle = rowHandle
            Me.Row = row
            Me.PreviewText = previewText
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
        Public Property PreviewText As String
    End Class

    Public Class ColumnHeaderCustomDrawEventArgs
        Inherits CustomDrawObjectEventArgs
        Public Sub New(cache As GraphicsCache, painter As ObjectPainter, info As HeaderObjectInfoArgs, column As GridColumn, appearance As AppearanceObject)
            MyBase.New(cache, painter, info, appearance)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridColumn
    End Class

    Public Class InitNewRowEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)
    Public Delegate Sub CalcPreviewTextEventHandler(sender As Object, e As CalcPreviewTextEventArgs)
    Public Delegate Sub ColumnHeaderCustomDrawEventHandler(sender As Object, e As ColumnHeaderCustomDrawEventArgs)
    Public Delegate Sub InitNewRowEventHandler(sender As Object, e As InitNewRowEventArgs)

End Namespace
