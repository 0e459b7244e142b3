Imports WelbeNex

Public Class GeometryTests

    <Fact>
    Public Sub GetCenterFindsTheCentreOfThreePointsOnACircle()
        ' Points on the circle of centre (100, 50) and radius 30.
        Dim c As DPoint = DPoint.GetCenter(New DPoint(130, 50), New DPoint(100, 80), New DPoint(70, 50))
        ' The result is compared exactly, with no tolerance.
        Assert.Equal(100.0, c.x)
        Assert.Equal(50.0, c.y)
    End Sub

    <Fact>
    Public Sub IntersectOfParallelLinesIsNothing()
        Dim a As New Line(0, 0, 10, 10)
        ' Line a runs along y = x, and (0,5)-(10,15) runs along y = x + 5. They have the same
        ' slope, so getIntersect returns Nothing.
        Assert.Null(a.getIntersect(New Line(0, 5, 10, 15)))
        ' (0,10)-(10,0) runs along y = 10 - x. Setting x = 10 - x gives x = 5, so the crossing
        ' point is (5, 5).
        Dim p As DPoint = a.getIntersect(New Line(0, 10, 10, 0))
        Assert.Equal(5.0, p.x)
        Assert.Equal(5.0, p.y)
    End Sub

    <Fact>
    Public Sub PerimeterOfAFilledSquareIsItsBorder()
        ' A black 5 x 5 square at (5, 5) on a white 20 x 20 page: 16 border pixels, 9 inside.
        Dim page As New EImage(20, 20)
        For x As Integer = 5 To 9
            For y As Integer = 5 To 9
                page.SetColorGray(x, y, 0)
            Next
        Next
        Dim square As New ImageVectorObject(New EImageScan(page, 1, 128), 5, 5, True)
        Assert.Equal(25, square.Area)
        ' The inside pixels run from 6 to 8 on each axis, which is 3 x 3 = 9, so 25 - 9 = 16.
        Assert.Equal(16, square.PerimeterPOI.Count)
    End Sub

End Class
