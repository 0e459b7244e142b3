Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports F = Obrator.Tests.ProgramHarness

''' <summary>
''' What the grids show beyond their rows, on the forms that ask for it: merged cells and group
''' footers (mantDiscos), grouping by a header dragged to the group panel (mantConductoresMaster).
''' </summary>
Public Class GridJobsTests

    Public Sub New()
        AnalysisData.Ensure()
    End Sub

    ''' <summary>The table the grid shows its rows in.</summary>
    Private Shared Function Table(ByVal grid As GridControl) As DataGridView
        Return F.Field(Of DataGridView)(grid, "_dgv")
    End Function

    ''' <summary>How many colours a shown cell is painted with (one: no text in it).</summary>
    Friend Shared Function Colours(ByVal table As DataGridView, ByVal col As Integer, ByVal row As Integer) As Integer
        Dim r As Rectangle = table.GetCellDisplayRectangle(col, row, False)
        Using bmp As New Bitmap(table.Width, table.Height)
            table.DrawToBitmap(bmp, New Rectangle(0, 0, table.Width, table.Height))
            Dim seen As New HashSet(Of Integer)
            For x As Integer = r.Left + 2 To r.Right - 3
                For y As Integer = r.Top + 2 To r.Bottom - 3
                    seen.Add(bmp.GetPixel(x, y).ToArgb())
                Next
            Next
            Return seen.Count
        End Using
    End Function

    <Fact>
    Public Sub MantDiscosMergesEqualCellsAndShowsAndPrintsTheGroupFooters()
        Using frm As Obrator.mantDiscos = Open(New Obrator.mantDiscos)
            F.Field(Of DevExpress.XtraEditors.BaseEdit)(frm, "iConductor").EditValue = IdXof
            F.Field(Of DevExpress.XtraEditors.BaseEdit)(frm, "iDataInicial").EditValue = First
            F.Field(Of DevExpress.XtraEditors.BaseEdit)(frm, "iDataFinal").EditValue = Last
            F.Raise(frm, "btnOk_Click")
            Dim grid As GridControl = F.Field(Of GridControl)(frm, "gridDies")
            Dim view As GridView = F.Field(Of GridView)(frm, "GridViewDies")
            Dim rows As DataGridView = Table(grid)
            Dim week As Integer = rows.Columns("Semana").Index
            Assert.True(view.DataRowCount >= 2)

            ' Merged: the week shows once, in the first of its rows.
            F.Field(Of DevExpress.XtraEditors.CheckEdit)(frm, "ckMergeCells").Checked = True
            F.Pump(100)
            Assert.True(Colours(rows, week, 0) > 1)
            Assert.Equal(1, Colours(rows, week, 1))
            F.Field(Of DevExpress.XtraEditors.CheckEdit)(frm, "ckMergeCells").Checked = False
            F.Pump(100)
            Assert.True(Colours(rows, week, 1) > 1)

            ' Grouped by driver: his kilometres summed under their column, in the footer of his group.
            F.Field(Of DevExpress.XtraEditors.RadioGroup)(frm, "RadioGroup").SelectedIndex = 3
            F.Pump(100)
            Dim group As Integer = view.GetVisibleRowHandle(0)
            Assert.True(view.IsGroupRow(group))
            view.SetRowExpanded(group, True)
            F.Pump(100)
            Dim km As String = CStr(TachoFiles.Days * TachoFiles.KmDay)
            Dim lastRow As Integer = view.RowCount - 1
            Assert.True(rows.Rows(lastRow).Height > rows.RowTemplate.Height)
            ' Printed too: the group's footer line holds its sum alone (the grid's footer follows with every total).
            Dim shown As String = Previews.Take(Sub() F.Raise(frm, "btnPrint_Click")).Single().Rows
            Assert.Contains(";" & km & ";;", shown)
        End Using
    End Sub

    ''' <summary>Sends a mouse button event to a control as the window system would.</summary>
    Private Shared Sub Mouse(ByVal c As Control, ByVal handler As String, ByVal at As Point)
        Dim m As Reflection.MethodInfo = GetType(Control).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        m.Invoke(c, New Object() {New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0)})
    End Sub

    <Fact>
    Public Sub MantConductoresMasterGroupsByAHeaderDraggedToTheGroupPanel()
        Using frm As Obrator.mantConductoresMaster = Open(New Obrator.mantConductoresMaster)
            Dim grid As GridControl = F.Field(Of GridControl)(frm, "grid")
            Dim view As GridView = F.Field(Of GridView)(frm, "gridView")
            Dim rows As DataGridView = Table(grid)
            Dim panel As Control = F.Field(Of Control)(grid, "_groupPanel")
            Assert.True(panel.Visible)
            Assert.Empty(view.GroupedColumns)
            Dim header As Rectangle = rows.GetCellDisplayRectangle(rows.Columns("columnSurname").Index, -1, False)
            Dim start As New Point(header.X + header.Width \ 2, header.Y + header.Height \ 2)
            ' A header let go over itself stays where it is; over the group panel it groups the rows.
            Mouse(rows, "OnMouseDown", start)
            Mouse(rows, "OnMouseUp", start)
            Assert.Empty(view.GroupedColumns)
            Mouse(rows, "OnMouseDown", start)
            Mouse(rows, "OnMouseUp", New Point(start.X + 30, panel.Top - rows.Top + panel.Height \ 2))
            F.Pump(100)
            Assert.Equal({"Surname"}, view.GroupedColumns.Select(Function(c) c.FieldName))
            Dim groups As New List(Of String)
            For i As Integer = 0 To view.RowCount - 1
                If view.IsGroupRow(view.GetVisibleRowHandle(i)) Then groups.Add(CStr(view.GetGroupRowValue(view.GetVisibleRowHandle(i))))
            Next
            Assert.Contains(Surname, groups)
            ' Its box dragged from the panel back over the rows ungroups them.
            Mouse(panel, "OnMouseDown", New Point(12, panel.Height \ 2))
            Mouse(panel, "OnMouseUp", New Point(12, rows.Top - panel.Top + 40))
            Assert.Empty(view.GroupedColumns)
            Assert.False(view.IsGroupRow(view.GetVisibleRowHandle(0)))
        End Using
    End Sub

End Class
