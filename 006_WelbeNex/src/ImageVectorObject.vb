Imports System.Math
Public Class ImageVectorObject
    Private Image As EImageScan = Nothing
    Private AllValues As Boolean = False     'if false : the perimeter and the axes are not computed

    Private validate As Boolean = False

    Private _Area As Integer = 0
    ''' <summary>
    ''' Start values ensure the first visited point replaces them. With an empty object they are
    ''' returned unchanged.
    ''' </summary>
    Private _MinimX As Integer = 9999999
    Private _MinimY As Integer = 9999999
    Private _MaximX As Integer = -1
    Private _MaximY As Integer = -1
    Private _CenterOfMass As DPoint = Nothing
    Private _farestCorner As New DPoint(0, 0)
    Private _nearestCorner As New DPoint(9999999, 9999999)

    Private _Perimeter As New List(Of DPoint)       'A Collection of DPoints

    Private PA As Line = Nothing        'the principal axis
    Private _LongPA As Line = Nothing        'the longest axis


    '-------------------------------------------------------------------------------------------------------------
    ' constructor
    '
    ' StartPoint: No matter what StartPoint is, this constructor will find the whole object it belongs to
    ' AllValue: if true, the perimeter points are saved in Perimeter and the axes are computed
    '-------------------------------------------------------------------------------------------------------------
    Sub New(ByVal _Image As EImageScan, ByVal _StartX As Integer, ByVal _StartY As Integer, ByVal _AllValues As Boolean)
        Me.Image = _Image
        Me.AllValues = _AllValues

        FillImage(New DPoint(_StartX, _StartY))
    End Sub
    '-------------------------------------------------------------------------------------------------------------
    ' walk through the object from the start point and compute its area, rectangle, corners and center of mass
    '-------------------------------------------------------------------------------------------------------------
    Private Sub FillImage(ByVal a As DPoint)
        ' Visit marks stay in the shared image, so a later object started inside this one collects
        ' at most its start pixel.
        Dim LIP As New BoundaryTracer(Me.Image, a)
        Dim p As DPoint = Nothing
        Dim SAX As Double = 0
        Dim SAY As Double = 0
        Dim maxDist As Double = 0
        Dim minDist As Double = 999999999

        p = LIP.NextPoint()
        While (p IsNot Nothing)
            _Area += 1
            SAX += CInt(p.x)
            SAY += CInt(p.y)

            'rectangle
            If (p.x < _MinimX) Then _MinimX = CInt(p.x)
            If (p.y < _MinimY) Then _MinimY = CInt(p.y)
            If (p.x > _MaximX) Then _MaximX = CInt(p.x)
            If (p.y > _MaximY) Then _MaximY = CInt(p.y)

            'nearest and most distant point from the origin
            Dim dist As Double = Sqrt(Pow(p.x, 2) + Pow(p.y, 2))
            ' Strict comparisons keep the first point in walk order when two points are equally
            ' distant.
            If (dist < minDist) Then
                minDist = dist
                _nearestCorner = p
            End If
            If (dist > maxDist) Then
                maxDist = dist
                _farestCorner = p
            End If

            'finding the perimeterPOI
            If (AllValues AndAlso IsWeakArea(p)) Then
                _Perimeter.Add(p)
            End If

            p = LIP.NextPoint()
        End While

        ' Four pixels or fewer is treated as noise. CenterOfMass then stays Nothing, so axes are
        ' only computed for a valid object.
        If (_Area > 4) Then
            Me.validate = True
            ' CInt rounds half to even, e.g. x values 1..6 sum to 21, 21/6 = 3.5 gives 4, while
            ' 2.5 would give 2.
            _CenterOfMass = New DPoint(CInt(SAX / _Area), CInt(SAY / _Area))

            If (AllValues) Then _ComputePerimeter()
        End If
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    ' verify if the point lies on the border of the object
    ' returns True : if the point touches the image border or a neighbour that is missing or not black
    ' returns False : otherwise
    '-------------------------------------------------------------------------------------------------------------
    Private Function IsWeakArea(ByVal oo As DPoint) As Boolean
        ' Pixels on the image edge count as perimeter without looking up their neighbours.
        If (oo.x = 0 OrElse oo.y = 0 OrElse oo.x = Image.Width - 1 OrElse oo.y = Image.Height - 1) Then Return True

        ' Only the odd direction codes 1, 3, 5 and 7 of GetAdjacentPoint are tested.
        Dim rick As Integer = 1
        While (rick <= 7)
            Dim NewPoint As DPoint = Image.GetAdjacentPoint(oo, rick)
            If (NewPoint Is Nothing) Then Return True
            If (Not Image.IsBlackPixel(CInt(NewPoint.x), CInt(NewPoint.y))) Then Return True
            rick += 2
        End While

        Return False
    End Function

    '-------------------------------------------------------------------------------------------------------------
    ' compute the principal axis (PA) that fits the perimeter best, and the longest axis along it (LongPA)
    '-------------------------------------------------------------------------------------------------------------
    Private Sub _ComputePerimeter()
        Dim i As Integer
        Dim avg As Double, best As Double, minLength As Double, maxDist As Double, dist As Double
        Dim endPoint As DPoint
        Dim testLine As Line
        Dim startPoint As DPoint = Nothing
        Dim pt As DPoint
        Dim axis As Line
        ' -1 marks "no candidate yet", since a sum of distances is never negative.
        best = -1

        '-----------
        'first end: the point above the center of mass whose line fits the perimeter best
        '-----------
        For i = 0 To Me._Perimeter.Count - 1
            pt = Me._Perimeter(i)
            ' The 0.5 margin lets points on the centre's own row belong to both the upper and the
            ' lower half.
            If (pt.y <= Me._CenterOfMass.y + 0.5) Then
                testLine = New Line(Me._CenterOfMass.x, Me._CenterOfMass.y, pt.x, pt.y)
                avg = AverageDistanceFromLine(testLine)
                If (avg < best OrElse best = -1) Then
                    best = avg
                    startPoint = pt
                End If
            End If
        Next

        axis = New Line(Me._CenterOfMass.x, Me._CenterOfMass.y, startPoint.x, startPoint.y)
        minLength = startPoint.distanceTo(Me._CenterOfMass)
        ' If no lower point qualifies, the axis ends at the centre of mass.
        endPoint = Me._CenterOfMass
        best = -1

        '-----------
        'second end: the point below the center of mass whose line from the first end fits the perimeter best
        '-----------
        For i = 0 To Me._Perimeter.Count - 1
            pt = Me._Perimeter(i)
            If (pt.y >= Me._CenterOfMass.y - 0.5) Then
                ' The candidate must be farther from the first end than the centre is, which keeps
                ' the second end beyond the centre.
                If (startPoint.distanceTo(pt) > minLength) Then
                    testLine = New Line(startPoint.x, startPoint.y, pt.x, pt.y)
                    avg = AverageDistanceFromLine(testLine)
                    If (avg < best OrElse best = -1) Then
                        best = avg
                        endPoint = pt
                    End If
                End If
            End If
        Next

        Me.PA = New Line(startPoint.x, startPoint.y, endPoint.x, endPoint.y)
        axis = Me.PA

        '-----------
        'stretch the axis to the farthest perimeter points lying on it
        '-----------
        maxDist = 0
        For i = 0 To Me._Perimeter.Count - 1
            pt = Me._Perimeter(i)
            If (pt.y >= Me._CenterOfMass.y - 0.5) Then
                dist = startPoint.distanceTo(pt)
                If (dist > minLength) Then
                    If (axis.getDistance(pt) <= 1 AndAlso dist > maxDist) Then
                        endPoint = pt
                        maxDist = dist
                    End If
                End If
            End If
        Next

        maxDist = 0
        For i = 0 To Me._Perimeter.Count - 1
            pt = Me._Perimeter(i)
            If (pt.y <= Me._CenterOfMass.y + 0.5) Then
                dist = endPoint.distanceTo(pt)
                If (dist > minLength) Then
                    If (axis.getDistance(pt) <= 1 AndAlso dist > maxDist) Then
                        startPoint = pt
                        maxDist = dist
                    End If
                End If
            End If
        Next

        Me._LongPA = New Line(startPoint.x, startPoint.y, endPoint.x, endPoint.y)
    End Sub

    '-------------------------------------------------------------------------------------------------------------
    ' compute the sum of the distances from the perimeter to the line
    '-------------------------------------------------------------------------------------------------------------
    Private Function AverageDistanceFromLine(ByVal l As Line) As Double
        Dim Total As Double = 0
        For i As Integer = 0 To Me._Perimeter.Count - 1
            Total += l.getDistance(Me._Perimeter(i))
        Next
        Return Total
    End Function


    '------------------------------------------------------------------------------------------------------------------------------
    ' if the objects are relatively aligned (separated by less than 0.4 of the length of the line), return True
    '------------------------------------------------------------------------------------------------------------------------------
    Public Function isAligned(ByVal objectO As ImageVectorObject) As Boolean
        If (Me.AllValues = False) Then Throw New Exception(StringDecoder.DecodeBase64Unicode("TgBvAHQAIABjAGEAbABjAHUAbABhAHQAZQAgACcAQQBsAGwAIABWAGEAbAB1AGUAcwAnAA=="))

        Dim dist As Double = Me.PA.getPerp().getDistance(objectO.CenterOfMass)
        ' E.g. a long axis spanning 50 pixels allows the other centre to lie up to, but not at, 20
        ' pixels from the line built by PA.getPerp().
        Dim AllowedDistance As Double = 0.4 * Abs(Me._LongPA._span)
        Return dist < AllowedDistance
    End Function


#Region "properties"
    Public ReadOnly Property IsValidate As Boolean
        Get
            Return Me.validate
        End Get
    End Property

    Public ReadOnly Property Area As Integer
        Get
            Return Me._Area
        End Get
    End Property
    Public ReadOnly Property CenterOfMass As DPoint
        Get
            Return Me._CenterOfMass
        End Get
    End Property
    Public ReadOnly Property farestCorner As DPoint
        Get
            Return Me._farestCorner
        End Get
    End Property
    Public ReadOnly Property nearestCorner As DPoint
        Get
            Return Me._nearestCorner
        End Get
    End Property

    Public ReadOnly Property LongPA As Line
        Get
            ' The axis properties throw when the object was built without AllValues.
            If (Me.AllValues = False) Then Throw New Exception(StringDecoder.DecodeBase64Unicode("TgBvAHQAIABjAGEAbABjAHUAbABhAHQAZQAgACcAQQBsAGwAIABWAGEAbAB1AGUAcwAnAA=="))

            Return Me._LongPA
        End Get
    End Property
    Public ReadOnly Property Length As Double
        Get
            If (Me.AllValues = False) Then Throw New Exception(StringDecoder.DecodeBase64Unicode("TgBvAHQAIABjAGEAbABjAHUAbABhAHQAZQAgACcAQQBsAGwAIABWAGEAbAB1AGUAcwAnAA=="))

            Return Me._LongPA._span
        End Get
    End Property
    Public ReadOnly Property getPA As Line
        Get
            If (Me.AllValues = False) Then Throw New Exception(StringDecoder.DecodeBase64Unicode("TgBvAHQAIABjAGEAbABjAHUAbABhAHQAZQAgACcAQQBsAGwAIABWAGEAbAB1AGUAcwAnAA=="))

            Return Me.PA
        End Get
    End Property
    Public ReadOnly Property PerimeterPOI As List(Of DPoint)
        Get
            ' Hands out the internal list itself, so changes by the caller alter this object's
            ' perimeter.
            If (Me.AllValues = False) Then Throw New Exception(StringDecoder.DecodeBase64Unicode("TgBvAHQAIABjAGEAbABjAHUAbABhAHQAZQAgACcAQQBsAGwAIABWAGEAbAB1AGUAcwAnAA=="))

            Return Me._Perimeter
        End Get
    End Property
    Public ReadOnly Property MinimX As Integer
        Get
            Return Me._MinimX
        End Get
    End Property
    Public ReadOnly Property MinimY As Integer
        Get
            Return Me._MinimY
        End Get
    End Property
    Public ReadOnly Property MaximX As Integer
        Get
            Return Me._MaximX
        End Get
    End Property
    Public ReadOnly Property MaximY As Integer
        Get
            Return Me._MaximY
        End Get
    End Property
#End Region

#Region "BoundaryTracer"
    '-------------------------------------------------------------------------------------------------------------
    ' Simple way to get connected components in an image. It saves a lot of computing time compared
    ' to analysing the whole image.
    '-------------------------------------------------------------------------------------------------------------
    Private Class BoundaryTracer
        Private _Image As EImageScan = Nothing
        Private toCheck As New List(Of DPoint)

        Sub New(ByVal _ImageScan As EImageScan, ByVal _StartPoint As DPoint)
            Me._Image = _ImageScan
            AddNewPoint(_StartPoint)
        End Sub

        ''' <summary>
        ''' Breadth-first walk: points leave from the front of toCheck, and all eight neighbours of
        ''' a point are marked visited before that point is returned. When the queue is empty,
        ''' Nothing ends the walk.
        ''' </summary>
        Public Function NextPoint() As DPoint              'give the next point to be checked
            Dim Loop1 As DPoint = Nothing

            While (toCheck.Count <> 0)

                Loop1 = toCheck(0)
                toCheck.RemoveAt(0)

                Dim bob As Integer = 1
                While (bob <= 8)
                    Dim Loop2 As DPoint = _Image.GetAdjacentPoint(Loop1, bob)
                    If (Loop2 IsNot Nothing) Then
                        If (Not _Image.IsVisited(CInt(Loop2.x), CInt(Loop2.y))) Then AddNewPoint(Loop2)
                    End If
                    bob += 1
                End While

                Return Loop1
            End While


            Return Nothing
        End Function

        '-------------------------------------------------------------------------------------------------------------
        ' tell the system that the item is visited and add it to the analysis if it is black
        '-------------------------------------------------------------------------------------------------------------
        Private Sub AddNewPoint(ByVal a As DPoint)
            ' A pixel is marked visited as soon as it is first seen, black or not, so no pixel is
            ' queued twice and non-black pixels are never looked at again.
            _Image.MarkVisited(CInt(a.x), CInt(a.y))
            If (_Image.IsBlackPixel(CInt(a.x), CInt(a.y))) Then toCheck.Add(a)     'to analyse
        End Sub
    End Class
#End Region
End Class
