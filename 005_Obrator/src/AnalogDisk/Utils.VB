Option Compare Text

Imports WelbeNex

Namespace AnalogDisk
Public MustInherit Class Utils


    Public Shared Function DoCreateImageBW(ByVal _Bitmap As Bitmap) As EImage

        If _Bitmap Is Nothing OrElse _Bitmap.Width < 10 Then Return Nothing

        Return New EImage(_Bitmap)

    End Function

    Public Shared Function DoSearchCenterAndRadi(ByVal _ImageC As EImage, ByVal _Threshold As Byte,
      ByRef pCenter As Point, ByRef pDistanceExternalRadi As Integer) As Boolean

        Dim oImageBW As EImageScan = New EImageScan(_ImageC, 1, _Threshold)

        If Not pDoSearchCenterAndRadi(oImageBW, pCenter, pDistanceExternalRadi) _
        Then
            pCenter = Point.Empty
            pDistanceExternalRadi = Nothing
            Return False
        End If

        Return True

    End Function

    Private Shared Function pDoSearchCenterAndRadi(ByVal _ImageBW As EImageScan,
      ByRef pCenter As Point, ByRef pDistanceExternalRadi As Integer) As Boolean

        If _ImageBW Is Nothing Then Return False

        Dim iaux As Integer
        Dim daux As Double
        Dim Candidate3 As DPoint
        Dim i, J, k As Integer
        Dim listPoint As List(Of DPoint)

        'Aplicar cálculo de centro con 3 puntos
        listPoint = pGetPerimeterCirclePoints(_ImageBW)
        If listPoint Is Nothing Then Return False

        Dim oPC As PointCollection = New PointCollection

        For i = 0 To listPoint.Count - 3

            For J = i + 1 To listPoint.Count - 2

                For k = J + 1 To listPoint.Count - 1
                    Candidate3 = pGetCenter(listPoint(i), listPoint(J), listPoint(k))
                    If Not Candidate3 Is Nothing Then oPC.AddAndCount(Candidate3)
                Next

            Next

        Next

        If oPC.Count = 0 Then Return False

        Candidate3 = oPC.GetBestCandidateRadi

        Dim oPC2 As PointCollection = New PointCollection

        For i = 0 To listPoint.Count - 1
            iaux = Candidate3.distanceTo(listPoint(i))
            oPC2.AddAndCount(New DPoint(iaux, 0))
        Next

        pCenter = Candidate3.ToDrawingPoint
        pDistanceExternalRadi = oPC2.GetBestCandidateRadi.x


        'Verificar que está hacia el centro
        daux = ((_ImageBW.Width * 10) / 100) + 2
        If Candidate3.x - pDistanceExternalRadi < -daux OrElse _
           Candidate3.x + pDistanceExternalRadi > (_ImageBW.Width + daux) Then Return False

        'Verificar que está hacia el centro
        daux = ((_ImageBW.Height * 10) / 100) + 2
        If Candidate3.y - pDistanceExternalRadi < -daux OrElse _
           Candidate3.y + pDistanceExternalRadi > (_ImageBW.Height + daux) _
        Then Return False

        Return True

    End Function

    Private Shared Function pGetPerimeterCirclePoints(ByVal _ImageBW As EImageScan) As List(Of DPoint)

        Dim p1, p2, pB As DPoint
        Dim ptx As DPoint
        Dim PointChoosed1 As DPoint
        Dim init_y_point As DPoint
        Dim incr_y As Double
        Dim Result As List(Of DPoint)
        Dim yc, percent As Integer

        p1 = pGetLimitX(_ImageBW, 0, _ImageBW.Width - 1, 1)
        If p1.IsEmpty Then Return Nothing
        init_y_point = pGetLimitY(_ImageBW, 0, _ImageBW.Height - 1, 1)
        pB = pGetLimitY(_ImageBW, _ImageBW.Height - 1, 0, -1)
        p2 = pGetLimitX(_ImageBW, _ImageBW.Width - 1, 0, -1)

        Result = New List(Of DPoint)
        Result.Add(p1)
        Result.Add(init_y_point)
        Result.Add(p2)
        Result.Add(pB)

        incr_y = (pB.y - init_y_point.y)

        For percent = 5 To 90 Step 10

            'Búsqueda del punto ideal
            yc = init_y_point.y + (incr_y * percent) / 100

            ' obtain new candidates
            PointChoosed1 = pGetFirstLimitX(_ImageBW, yc, p1.x, p2.x, 1)

            ' obtain new candidates
            ptx = pGetFirstLimitX(_ImageBW, yc, p2.x, p1.x, -1)

            ' determine wth point
            If (ptx.x - PointChoosed1.x > 20) Then
                Result.Add(PointChoosed1)
                Result.Add(ptx)
            End If

        Next

        Return Result

    End Function

    Private Shared Function pGetFirstLimitX(ByVal _ImageBW As EImageScan,
      ByVal _yc As Integer, ByVal _x0 As Integer, ByVal _x9 As Integer,
      ByVal _Step As Integer) As DPoint


        Dim yPos As Integer
        Dim xc, Contador As Integer

        For xc = _x0 To _x9 Step _Step

            yPos = _yc
            If _ImageBW.IsBlackPixel(xc, yPos) Then

                For Contador = xc + _Step To _x9 Step _Step

                    If Not _ImageBW.IsBlackPixel(Contador, yPos) _
                    Then Return New DPoint(Contador - _Step, yPos)

                Next

                Return New DPoint(xc, yPos)
            End If

            For yPos = _yc - 5 To _yc + 5

                If _ImageBW.IsBlackPixel(xc, yPos) Then

                    For Contador = xc + _Step To _x9 Step _Step

                        If Not _ImageBW.IsBlackPixel(Contador, yPos) _
                        Then Return New DPoint(Contador - _Step, yPos)

                    Next

                    Return New DPoint(xc, yPos)
                End If

            Next

        Next

        Return New DPoint(_x9, _yc)

    End Function

    Private Shared Function pGetLimitX(ByVal _ImageBW As EImageScan,
      ByVal _x0 As Integer, ByVal _x9 As Integer, ByVal _Step As Integer) As DPoint

        'Escaneo de búsqueda por columnas

        Dim xc, yc As Integer

        For xc = _x0 To _x9 Step _Step
            For yc = 0 To _ImageBW.Height - 1
                If _ImageBW.IsBlackPixel(xc, yc) Then Return New DPoint(xc, yc)
            Next
        Next

        Return DPoint.Empty

    End Function

    Private Shared Function pGetLimitY(ByVal _ImageBW As EImageScan,
      ByVal _y0 As Integer, ByVal _y9 As Integer, ByVal _Step As Integer) As DPoint

        Dim xc, yc As Integer

        For yc = _y0 To _y9 Step _Step
            For xc = 0 To _ImageBW.Width - 1
                If _ImageBW.IsBlackPixel(xc, yc) Then Return New DPoint(xc, yc)
            Next
        Next

        Return DPoint.Empty

    End Function

    Private Shared Function pGetCenter(
      ByVal _p1 As DPoint, ByVal _p2 As DPoint, ByVal _p3 As DPoint) As DPoint

        Return DPoint.GetCenter(_p1, _p2, _p3)

    End Function

    Private Class PointCollection

        Private m_Items As List(Of PointItem) = New List(Of PointItem)


        Public Sub AddAndCount(ByVal _pt As DPoint)

            For Each Item As PointItem In m_Items
                If Item.Point.IsSame(_pt) Then Item.Counter += 1 : Exit Sub
            Next

            m_Items.Add(New PointItem(_pt))

        End Sub

        ReadOnly Property Count As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Default ReadOnly Property Item(ByVal _Index As Integer) As DPoint
            Get
                Return m_Items(_Index).Point
            End Get
        End Property

        Public Function GetBestCandidateRadi() As DPoint
            If m_Items.Count = 0 Then Return Nothing
            Dim ItemChoosed As PointItem = m_Items.Item(0)
            For Each Item As PointItem In m_Items
                If Item.Counter > ItemChoosed.Counter Then ItemChoosed = Item
            Next
            Return ItemChoosed.Point
        End Function


        Private Class PointItem

            Public Point As DPoint
            Public Counter As Integer = 0

            Public Sub New(ByVal _pt As DPoint)
                Point = _pt
            End Sub

        End Class

    End Class

End Class
End Namespace
