' Replaces DevExpress for this program: what the grid's hit test and group-row drawing hand to
' 005_Obrator's files (hit info, group row info and its painter).
Imports DevExpress.Utils.Drawing

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    Public Enum GridHitTest
        None
        Row
        RowCell
        RowGroupButton
        Column
        GroupPanel
        Footer
        EmptyRow
    End Enum

    ''' <summary>What lies under a point of a grid: row handle, column and the kind of place.</summary>
    Public Class GridHitInfo
        Public Property RowHandle As Integer = Integer.MinValue
        Public Property Column As Columns.GridColumn
        Public Property HitTest As GridHitTest = GridHitTest.None

        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.Row OrElse HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowGroupButton
            End Get
        End Property

        Public ReadOnly Property InRowCell As Boolean
            Get
                Return HitTest = GridHitTest.RowCell
            End Get
        End Property

        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property
    End Class

    ''' <summary>Fills shapes for an info object.</summary>
    Public Class ObjectPaint
        Public Sub FillRectangle(g As Graphics, brush As Brush, r As Rectangle)
            g.FillRectangle(brush, r)
        End Sub
    End Class

    ''' <summary>A group row as drawn: its text, expand state and the bounds of its expand button.</summary>
    Public Class GridGroupRowInfo
        Inherits ObjectInfoArgs
        Public Property GroupText As String = ""
        Public Property ButtonBounds As Rectangle
        Public Property RowHandle As Integer
        Public Property Expanded As Boolean
        Public Property Selected As Boolean
        Public ReadOnly Property Paint As New ObjectPaint
    End Class

    ''' <summary>Draws a group row: its expand button and its bold text.</summary>
    Public Class GridGroupRowPainter
        Inherits ObjectPainter

        Public Overrides Sub DrawObject(info As ObjectInfoArgs)
            Dim gi = TryCast(info, GridGroupRowInfo)
            If gi Is Nothing Then
                MyBase.DrawObject(info)
                Return
            End If
            Dim g = gi.Graphics
            Dim b = gi.ButtonBounds
            g.DrawRectangle(Pens.Gray, b)
            g.DrawLine(Pens.Black, b.X + 2, b.Y + b.Height \ 2, b.Right - 2, b.Y + b.Height \ 2)
            If Not gi.Expanded Then g.DrawLine(Pens.Black, b.X + b.Width \ 2, b.Y + 2, b.X + b.Width \ 2, b.Bottom - 2)
            Dim font = If(gi.Appearance.Font, SystemFonts.DefaultFont)
            Dim fore = If(gi.Selected, SystemColors.HighlightText, If(gi.Appearance.ForeColor.IsEmpty, Color.Black, gi.Appearance.ForeColor))
            Using bf As New Font(font, FontStyle.Bold), br As New SolidBrush(fore), sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.NoWrap}
                Dim tr = New RectangleF(b.Right + 6, gi.Bounds.Y, gi.Bounds.Right - b.Right - 6, gi.Bounds.Height)
                g.DrawString(gi.GroupText, bf, br, tr, sf)
            End Using
        End Sub
    End Class

End Namespace
