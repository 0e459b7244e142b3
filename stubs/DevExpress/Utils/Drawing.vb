' Replaces DevExpress (DevExpress.Utils.Drawing) for this program: the drawing context and header
' painter its grid check-mark column draws through, on GDI+, and the font enums its files reach here.
Namespace DevExpress.Utils.Drawing

    ''' <summary>
    ''' Font styles by the values of System.Drawing.FontStyle: files importing DevExpress.Utils reach
    ''' this namespace when they write Drawing.FontStyle.
    ''' </summary>
    <Flags()>
    Public Enum FontStyle
        Regular = 0
        Bold = 1
        Italic = 2
        Underline = 4
        Strikeout = 8
    End Enum

    ''' <summary>Units by the values of System.Drawing.GraphicsUnit (see FontStyle).</summary>
    Public Enum GraphicsUnit
        World = 0
        Display = 1
        Pixel = 2
        Point = 3
        Inch = 4
        Document = 5
        Millimeter = 6
    End Enum

    ''' <summary>A Graphics with the bounds being painted.</summary>
    Public Class GraphicsCache
        Implements IDisposable

        Public Sub New(ByVal g As Graphics)
            Graphics = g
        End Sub

        Public Sub New(ByVal g As Graphics, ByVal bounds As Rectangle)
            Graphics = g
            Me.Bounds = bounds
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public Property Bounds As Rectangle

        Public Sub FillRectangle(ByVal brush As Brush, ByVal r As Rectangle)
            Graphics.FillRectangle(brush, r)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ObjectInfoArgs
        Public Property Bounds As Rectangle
        Public Property Cache As GraphicsCache
        Public Property Appearance As New AppearanceObject

        Public ReadOnly Property Graphics As Graphics
            Get
                Return If(Cache Is Nothing, Nothing, Cache.Graphics)
            End Get
        End Property
    End Class

    ''' <summary>A column header: background plus its inner elements (caption, sort glyph) as texts.</summary>
    Public Class HeaderObjectInfoArgs
        Inherits ObjectInfoArgs
        Public ReadOnly Property InnerElements As New List(Of String)
    End Class

    ''' <summary>Draws an ObjectInfoArgs: its background and border, then each inner element's text.</summary>
    Public Class ObjectPainter
        Public Overridable Sub DrawObject(ByVal info As ObjectInfoArgs)
            Dim g As Graphics = info.Graphics
            If g Is Nothing Then Return
            Dim r As Rectangle = info.Bounds
            Using b As Brush = If(info.Appearance.Options.UseBackColor, info.Appearance.GetBackBrush(r), New SolidBrush(SystemColors.Control))
                g.FillRectangle(b, r)
            End Using
            ControlPaint.DrawBorder3D(g, r, Border3DStyle.Etched)
            Dim header As HeaderObjectInfoArgs = TryCast(info, HeaderObjectInfoArgs)
            If header Is Nothing Then Return
            Dim fore As Color = If(info.Appearance.Options.UseForeColor, info.Appearance.ForeColor, SystemColors.ControlText)
            Dim font As Font = If(info.Appearance.Font, SystemFonts.DefaultFont)
            Dim x As Integer = r.X + 3
            For Each text As String In header.InnerElements
                TextRenderer.DrawText(g, text, font, New Rectangle(x, r.Y, r.Right - x, r.Height), fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                x += TextRenderer.MeasureText(text, font).Width + 3
            Next
        End Sub
    End Class

End Namespace
