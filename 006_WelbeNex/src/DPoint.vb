''' <summary>
''' Holds an immutable 2D point whose whole-number coordinates are stored as Double. It adds helpers
''' for distance, equality, an "empty" marker at (-1,-1), and a centre found from three points. To
''' find that centre, it intersects the lines that Line.getPerp derives from segments p1-p2 and
''' p2-p3. Both GetCenter overloads follow this same path, one taking DPoint and one taking
''' System.Drawing.Point.
''' </summary>
Public Class DPoint

    Public ReadOnly x As Double
    Public ReadOnly y As Double

    ''' <summary>
    ''' Integer parameters mean x and y only ever hold whole values, so the CInt conversions
    ''' elsewhere lose nothing.
    ''' </summary>
    Public Sub New(ByVal x As Integer, ByVal y As Integer)
        Me.x = x
        Me.y = y
    End Sub

    Public Overloads Overrides Function ToString() As String
        Return StringDecoder.DecodeBase64Unicode("ewB4ADoA") & CStr(Me.x) & StringDecoder.DecodeBase64Unicode("LAA=") & CStr(Me.y) & StringDecoder.DecodeBase64Unicode("fQA=")
    End Function

    Public Function ToDrawingPoint() As System.Drawing.Point
        Return New System.Drawing.Point(CInt(Me.x), CInt(Me.y))
    End Function

    ''' <summary>
    ''' Gives the Euclidean distance rounded by CInt to the nearest integer, with ties going to
    ''' even: (0,0) to (3,4) gives 5, and (0,0) to (1,1) gives 1 from 1.414.
    ''' </summary>
    Public Function distanceTo(ByVal _pt As DPoint) As Integer
        Return CInt(Math.Sqrt(Math.Pow(_pt.x - Me.x, 2) + Math.Pow(_pt.y - Me.y, 2)))
    End Function

    Public Function IsSame(ByVal _pt As DPoint) As Boolean

        If _pt.x = Me.x AndAlso _pt.y = Me.y Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Both coordinates must be negative, so (-1, 5) does not count as empty.
    ''' </summary>
    Public ReadOnly Property IsEmpty() As Boolean
        Get
            If Me.x < 0 AndAlso Me.y < 0 Then
                Return True
            End If
            Return False
        End Get
    End Property
    Public Shared Function Empty() As DPoint
        Return New DPoint(-1, -1)
    End Function

    Public Shared Function GetCenter(ByVal _p1 As DPoint, ByVal _p2 As DPoint, ByVal _p3 As DPoint) As DPoint

        Dim _l1 As Line = New Line(_p1.x, _p1.y, _p2.x, _p2.y)
        Dim _l2 As Line = New Line(_p2.x, _p2.y, _p3.x, _p3.y)
        Dim _pPerpi1 As Line = _l1.getPerp()
        Dim _pPerpi2 As Line = _l2.getPerp()
        Dim _pInters As DPoint = _pPerpi1.getIntersect(_pPerpi2)
        If (_pInters Is Nothing) Then
            Return Nothing
        End If

        Return New DPoint(CInt(_pInters.x), CInt(_pInters.y))

    End Function

    Public Shared Function GetCenter(ByVal _p1 As System.Drawing.Point, ByVal _p2 As System.Drawing.Point, ByVal _p3 As System.Drawing.Point) As System.Drawing.Point

        Dim _l1 As Line = New Line(_p1.X, _p1.Y, _p2.X, _p2.Y)
        Dim _l2 As Line = New Line(_p2.X, _p2.Y, _p3.X, _p3.Y)
        Dim _pPerpi1 As Line = _l1.getPerp()
        Dim _pPerpi2 As Line = _l2.getPerp()
        Dim _pInters As DPoint = _pPerpi1.getIntersect(_pPerpi2)
        ' Nothing converts to the default Point here, so a failed intersection returns (0,0).
        If (_pInters Is Nothing) Then
            Return Nothing
        End If

        Return New System.Drawing.Point(CInt(_pInters.x), CInt(_pInters.y))

    End Function

    Public Shared Function distanceBetweenToPoints(ByVal _pt1 As System.Drawing.Point, ByVal _pt2 As System.Drawing.Point) As Integer
        Return CInt(Math.Sqrt(Math.Pow(_pt1.X - _pt2.X, 2) + Math.Pow(_pt1.Y - _pt2.Y, 2)))
    End Function

End Class
