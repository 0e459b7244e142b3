Imports WelbeNex

Public Class GeometryTests

    <Fact>
    Public Sub GetCenterFindsTheCentreOfThreePointsOnACircle()
        ' Points on the circle of centre (100, 50) and radius 30.
        Dim c As DPoint = DPoint.GetCenter(New DPoint(130, 50), New DPoint(100, 80), New DPoint(70, 50))
        Assert.Equal(100.0, c.x)
        Assert.Equal(50.0, c.y)
    End Sub

    <Fact>
    Public Sub IntersectOfParallelLinesIsNothing()
        Dim a As New Line(0, 0, 10, 10)
        Assert.Null(a.getIntersect(New Line(0, 5, 10, 15)))
        Dim p As DPoint = a.getIntersect(New Line(0, 10, 10, 0))
        Assert.Equal(5.0, p.x)
        Assert.Equal(5.0, p.y)
    End Sub

End Class
