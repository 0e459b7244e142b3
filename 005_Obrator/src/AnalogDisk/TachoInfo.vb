' Unwraps a circular disc image into a strip of 1440 columns (one per minute, four per degree)
' over a chosen band of radii, then reads marks from that strip. DoCaptureHorari chains
' near-horizontal dark marks in the hour band into a run about half a day long and turns its right
' end into Angle00h. If nothing is found, it retries with the strip's start column shifted.
' DoCaptureActivities cuts the work band into vertical dark runs per column, groups runs that
' continue from column to column, keeps the groups near an averaged bottom row, and appends Drive
' activities. All captures share pCreateProjectedImage and pConvertRelativeHeight, so every config
' height is scaled by the same radius, and they do not read each other's results.
Option Explicit On
Option Strict On

Imports WelbeNex
Imports Obrator.AnalogDisk
Imports Obrator.AnalogDisk.Disk.Activity

Namespace AnalogDisk

''' <summary>
''' Image Processing a Tacograph Card -> 1440 minutes per day.
''' </summary>
''' <remarks></remarks>
Public Class TachoInfo

    ''' <summary>
    ''' Source image, sampled in polar form around m_Center; only pCreateProjectedImage reads it,
    ''' through GetPixelColor.
    ''' </summary>
    Private m_ImageBW As EImage
    Private m_Center As Point
    ''' <summary>
    ''' Disc radius in pixels. It is the scale for pConvertRelativeHeight and the origin of
    ''' projected rows, which count inward from this radius.
    ''' </summary>
    Private m_DistanceRadio As Integer
    ''' <summary>
    ''' Supplies band positions, line sizes and the gray threshold; all its heights are relative to
    ''' TotalSizeRadio.
    ''' </summary>
    Private m_TachoInfo As Config.TachoInfoClass = Nothing

    Private m_ProjectedImageHorari As Bitmap = Nothing
    ''' <summary>
    ''' Hour reference angle in degrees. The value -1 means not found, and DoCaptureHorari tests
    ''' exactly that value to decide whether to retry.
    ''' </summary>
    Friend m_Angle00h As Double = -1

    Private Const RADIAN As Double = (Math.PI / 180.0)

    ''' <summary>
    ''' Width of the projected strip: one column per minute of the day and four columns per degree
    ''' of rotation.
    ''' </summary>
    Private Const TOTAL_DAY As Integer = 1440

    Private Const TOTAL_SIZE_QUADRE As Integer = 720
    ''' <summary>
    ''' A chain built by pHorari_CaptureContinous counts only when at least one of its pieces adds
    ''' this many columns after overlap is removed.
    ''' </summary>
    Private Const MINIM_CONTINOUS_BLOCK As Integer = 135

    ''' <summary>
    ''' Vertical slack, in rows, when deciding whether a candidate piece lines up with the current
    ''' one.
    ''' </summary>
    Private Const MARGE_HORARI_Y As Integer = 3
    ''' <summary>
    ''' The next piece's left column must lie from FINAL_MARGEX before to MAXIM_SEPARACIO_BLOCKS
    ''' after the current right edge; with a right edge of 100 that is 95 to 130.
    ''' </summary>
    Private Const MAXIM_SEPARACIO_BLOCKS As Integer = 30
    Private Const FINAL_MARGEX As Integer = 5
    ''' <summary>
    ''' A chain's counted total must fall between these limits, inclusive, which bracket half a day
    ''' of 720 columns.
    ''' </summary>
    Private Const SIZE_TOTAL_MIN As Integer = 685
    Private Const SIZE_TOTAL_MAX As Integer = 745

    Public Sub New(ByVal _ImageBW As EImage, ByVal _Center As Point, ByVal _DistanceRadio As Integer, ByVal _TachoInfo As Config.TachoInfoClass)
        m_ImageBW = _ImageBW
        m_Center = _Center
        m_DistanceRadio = _DistanceRadio
        m_TachoInfo = _TachoInfo
    End Sub

    Public ReadOnly Property Angle00h() As Double
        Get
            Return m_Angle00h
        End Get
    End Property

    ''' <summary>
    ''' Activities returns this list itself, and DoCaptureActivities only appends to it, so each
    ''' call adds its groups after any earlier ones.
    ''' </summary>
    Private m_Activities As New List(Of Obrator.AnalogDisk.Disk.Activity)
    Public ReadOnly Property Activities() As List(Of Obrator.AnalogDisk.Disk.Activity)
        Get
            Return m_Activities
        End Get
    End Property

    Public ReadOnly Property Debug_ProjectedImageHorari() As Bitmap
        Get
            Return m_ProjectedImageHorari
        End Get
    End Property

#Region "Horari"

    ''' <summary>
    ''' Each retry moves the strip's seam by 400 or 800 columns (100 or 200 degrees), so marks split
    ''' at column 0 in one projection come out whole in another. The first attempt that sets
    ''' m_Angle00h stops the retries.
    ''' </summary>
    Public Sub DoCaptureHorari()
        '-- Try first with the default radio
        pHorari_Capture(0)

        If (m_Angle00h = -1) Then
            '-- If fails, and the radio has a deformation, the object 00h -> first pixel, press to the center of the quadre.
            '-- Try next to the Center X
            pHorari_Capture(400)
            If (m_Angle00h = -1) Then
                pHorari_Capture(800)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Projects the hour band with one extra row on each side and finds dark objects. Objects that
    ''' pHorari_IsObjValidate accepts become rectangles, and each one in list order is tried as the
    ''' start of a chain. The first chain that yields an angle is stored, shifted back by the column
    ''' offset.
    ''' </summary>
    Private Sub pHorari_Capture(ByVal _PxAdd As Integer)
        Dim nAngle As Double
        Dim y1, y2, X0 As Integer
        Dim a As Integer
        Dim oImageC As EImage
        Dim oListObjects As List(Of ImageVectorObject)
        Dim oListItems As List(Of Rectangle)

        y1 = pConvertRelativeHeight(m_TachoInfo.Horari1) - 1
        y2 = pConvertRelativeHeight(m_TachoInfo.Horari2) + 1

        oImageC = pCreateProjectedImage(y1, y2, _PxAdd)
        If (oImageC Is Nothing) Then Exit Sub

        oListObjects = pHorari_GetObjectsFromArea(oImageC, y1, y2)

        '-- Print Images
        pHorari_DEBUG_DrawObjects(oImageC, oListObjects)
        If (oListObjects.Count = 0) Then Exit Sub

        oListItems = New List(Of Rectangle)
        ' Rectangles take their columns from the object bounds and their rows from LongPA, offset
        ' by y1 so that Y is a distance from the rim, like the config heights.
        For Each oItem As ImageVectorObject In oListObjects
            If (pHorari_IsObjValidate(oItem)) Then
                X0 = CInt(oItem.LongPA.MinimY)
                a = CInt(oItem.LongPA.MaximY) - X0 + 1
                oListItems.Add(New Rectangle(oItem.MinimX, y1 + X0, oItem.MaximX - oItem.MinimX + 1, a))
            End If
        Next

        For nItem As Integer = 0 To oListItems.Count - 1
            nAngle = pHorari_CaptureContinous(oListItems, nItem)
            If (nAngle >= 0) Then
                ' Adds back the shift, where 400 columns is 100 degrees. Example: a chain angle of
                ' 300 with _PxAdd 400 gives 400, which folds to 40.
                m_Angle00h = nAngle + (_PxAdd * 360) / TOTAL_DAY
                If (m_Angle00h > 360) Then
                    m_Angle00h -= 360
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Grows a chain rightward from the given rectangle. Each pass takes the first unused rectangle
    ''' that overlaps the current one vertically within 3 rows and starts near its right edge, then
    ''' adds its new width. The chain is accepted only with a piece of at least 135 columns, a total
    ''' of 685 to 745, and ends 701 to 739 columns apart. The result is the angle of the last
    ''' piece's right edge, otherwise -1.
    ''' </summary>
    Private Function pHorari_CaptureContinous(ByVal _Objects As List(Of Rectangle), ByVal _IndStart As Integer) As Double
        Dim nOne, nLast, nDistance As Integer
        Dim b, FirstOne, ProcesaBucle As Boolean
        Dim nY0, nY9, Acumulado, w As Integer
        Dim oItemStart As Rectangle
        Dim oListItems As List(Of Rectangle)

        oItemStart = _Objects.Item(_IndStart)
        Acumulado = 0
        oListItems = New List(Of Rectangle)

        w = oItemStart.Width
        If (w >= MINIM_CONTINOUS_BLOCK) Then
            FirstOne = True
        Else
            FirstOne = False
        End If

        oListItems.Add(oItemStart)
        Acumulado += w
        ProcesaBucle = True
        While ProcesaBucle = True
            ProcesaBucle = False
            nOne = oItemStart.Right
            ' Close to the strip's right end the search wraps to column 0, so a chain can carry on
            ' across the seam.
            If (nOne >= 1435) Then
                nOne = 0
            End If
            For Each oItem As Rectangle In _Objects
                b = False
                ' Chain membership compares position and size, so two identical rectangles count
                ' as one.
                For Each oLast As Rectangle In oListItems
                    If (oLast.X = oItem.X AndAlso oLast.Y = oItem.Y AndAlso oLast.Width = oItem.Width AndAlso oLast.Height = oItem.Height) Then
                        b = True
                        Exit For
                    End If
                Next
                If (b = False) Then
                    nY0 = oItemStart.Top - MARGE_HORARI_Y
                    nY9 = oItemStart.Bottom + MARGE_HORARI_Y
                    If ((pHorari_IsVerticalAlign(oItem, nY0, nY9)) AndAlso (pHorari_IsHorizontalContinue(oItem.X, nOne - FINAL_MARGEX, nOne + MAXIM_SEPARACIO_BLOCKS))) Then
                        ' Overlap with the previous piece is not counted twice. After a right edge
                        ' of 100, a piece from 95 with width 35 has Right 130 and adds 30.
                        If (oItem.Left < nOne) Then
                            w = oItem.Right - nOne
                        Else
                            w = oItem.Width
                        End If
                        If (w > 0) Then
                            Acumulado += w
                            ' A chain that would cover the whole day is rejected. Each pass must
                            ' add a rectangle not yet in the chain, so the loop also ends when
                            ' none remain.
                            If (Acumulado >= TOTAL_DAY) Then
                                Return -1
                            End If
                            If (w >= MINIM_CONTINOUS_BLOCK) Then
                                FirstOne = True
                            End If
                            oListItems.Add(oItem)
                            oItemStart = oItem
                            ProcesaBucle = True
                            Exit For
                        End If
                    End If
                End If
            Next
        End While

        If (FirstOne = False) Then Return -1
        If (oListItems.Count < 1) Then Return -1
        If (Acumulado < SIZE_TOTAL_MIN OrElse Acumulado > SIZE_TOTAL_MAX) Then Return -1

        nOne = oListItems(0).Left
        nLast = oListItems(oListItems.Count - 1).Right
        nDistance = Math.Abs(nOne - nLast)

        ' Example: a first Left of 100 and a last Right of 820 are 720 apart, giving 360 -
        ' 360*820/1440 = 155 degrees. Columns fall as the angle rises, so this is the angle whose
        ' column holds the chain's end.
        If (nDistance > 700 AndAlso nDistance < 740) Then
            Return 360 - ((360 * nLast) / TOTAL_DAY)
        End If
        Return -1
    End Function

    ''' <summary>
    ''' True when the item's rows touch or overlap the inclusive range _y0 to _y9.
    ''' </summary>
    Private Function pHorari_IsVerticalAlign(ByVal _Item As Rectangle, ByVal _y0 As Double, ByVal _y9 As Double) As Boolean
        If (_Item.Bottom < _y0 OrElse _Item.Top > _y9) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Inclusive range test on the candidate's left column.
    ''' </summary>
    Private Function pHorari_IsHorizontalContinue(ByVal _x As Integer, ByVal _x0 As Integer, ByVal _x9 As Integer) As Boolean
        If (_x < _x0 OrElse _x > _x9) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Scans the strip column by column over all y2-y1+2 rows. An object starts only at a dark
    ''' pixel that IsVisited does not report, and only objects whose IsValidate is true are kept.
    ''' </summary>
    Private Function pHorari_GetObjectsFromArea(ByVal _ImageC As EImage, ByVal y1 As Integer, ByVal y2 As Integer) As List(Of ImageVectorObject)
        Dim oImageBW As New EImageScan(_ImageC, 1, m_TachoInfo.Threshold)
        Dim oList As New List(Of ImageVectorObject)
        Dim oObject As ImageVectorObject

        For nX As Integer = 0 To oImageBW.Width - 1
            For nY As Integer = 0 To (y2 - y1) + 1
                If (oImageBW.IsBlackPixel(nX, nY) AndAlso (oImageBW.IsVisited(nX, nY) = False)) Then
                    oObject = New ImageVectorObject(oImageBW, nX, nY, True)
                    If (oObject.IsValidate) Then
                        oList.Add(oObject)
                    End If
                End If
            Next
        Next

        Return oList
    End Function

    ''' <summary>
    ''' Accepts near-horizontal objects that touch the strip's left or right edge or span more than
    ''' 60 columns. Angles over 90 are mirrored, so 170 counts as 10. Under 10 degrees always
    ''' passes, and under 20 passes only when narrower than 20 columns. Example: width 80 at 15
    ''' degrees fails, while width 10 at column 0 at 15 degrees passes.
    ''' </summary>
    Private Function pHorari_IsObjValidate(ByVal _ImgObj As ImageVectorObject) As Boolean
        Dim nMin, nMax As Integer
        Dim Angle As Double

        nMin = _ImgObj.MinimX
        nMax = _ImgObj.MaximX

        If (nMax = nMin) Then Return False

        Angle = _ImgObj.LongPA.Angle()
        If (Angle > 90) Then
            '-- Transformem l'angle. Angulos > 90 a Angulos < 90, simetria.
            Angle = 180 - Angle
        End If

        If (nMin <= 1 OrElse nMax >= 1438 OrElse (nMax - nMin) > 60) Then
            If (Angle < 10 OrElse (Angle < 20 AndAlso (nMax - nMin) < 20)) Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Renders the strip through the threshold and outlines every object. Valid ones get a blue
    ''' line along LongPA and a red box, and the rest get a chocolate box. Each call replaces
    ''' m_ProjectedImageHorari.
    ''' </summary>
    Private Sub pHorari_DEBUG_DrawObjects(ByVal _ImageBW As EImage, ByVal _Objects As List(Of ImageVectorObject))
        Dim nX, nY, nW, nH As Integer
        Dim oRect As Rectangle
        Dim oGraph As Graphics
        Dim oPen As Pen

        m_ProjectedImageHorari = _ImageBW.GetBitmapSprite(m_TachoInfo.Threshold)
        oGraph = Graphics.FromImage(m_ProjectedImageHorari)

        For nItem As Integer = 0 To _Objects.Count - 1
            With _Objects(nItem)
                If (pHorari_IsObjValidate(_Objects(nItem))) Then
                    oGraph.DrawLine(Pens.Blue, CInt(.LongPA.x1), CInt(.LongPA.y1), CInt(.LongPA.x2), CInt(.LongPA.y2))
                    oPen = Pens.Red
                Else
                    oPen = Pens.Chocolate
                End If

                nX = .MinimX
                nY = CInt(.LongPA.MinimY)
                nW = (.MaximX - .MinimX) - 1
                nH = CInt(.LongPA.MaximY - .LongPA.MinimY) + 1
                oRect = New Rectangle(nX, nY, nW, nH)

                oGraph.DrawRectangle(oPen, oRect)
            End With
        Next

        oGraph.Dispose()
    End Sub

#End Region


#Region "Works"

    ''' <summary>
    ''' Set by pWorks_DrawObjects, pWorks_DrawObjectsL and DoCaptureDrivingISO; each call replaces
    ''' the previous bitmap.
    ''' </summary>
    Private m_ProjectedImageWorks As Bitmap = Nothing
    Public ReadOnly Property Debug_ProjectedImageWorks() As Bitmap
        Get
            Return m_ProjectedImageWorks
        End Get
    End Property

    ''' <summary>
    ''' The band runs WorkLineInf rows toward the rim and WorkLineSup rows toward the centre from
    ''' the work line, plus one row on each side. With no column shift, angle 0 falls on column 0.
    ''' </summary>
    Public Sub DoCaptureActivities()
        Dim y1, y2, WorkLine, PxAdd As Integer
        Dim oImageC As EImage

        WorkLine = pConvertRelativeHeight(m_TachoInfo.WorkLine)
        y1 = WorkLine - pConvertRelativeHeight(m_TachoInfo.WorkLineInf) - 1
        y2 = WorkLine + pConvertRelativeHeight(m_TachoInfo.WorkLineSup) + 1

        PxAdd = 0

        oImageC = pCreateProjectedImage(y1, y2, PxAdd)
        If (oImageC Is Nothing) Then Exit Sub

        pWorks_CaptureLinial(oImageC, y1, y2, WorkLine)
    End Sub

    ''' <summary>
    ''' Reads each column top to bottom and records runs of dark pixels whose gray stays within 10
    ''' levels of the previous pixel. The runs go to pWorks_GrouppedLines, and groups tall enough
    ''' become Drive activities. Here y is the column and Y0 the row.
    ''' </summary>
    Private Sub pWorks_CaptureLinial(ByVal imageProjected As EImage, _
                                     ByVal y1 As Integer, _
                                     ByVal y2 As Integer, _
                                     ByVal nWLine As Integer)
        Dim JPrev As Integer
        Dim threshold As Integer = m_TachoInfo.Threshold
        Dim threshold_variation As Integer = 10
        Dim imageScan As EImage = imageProjected
        Dim linesList As New List(Of pLine)
        Dim topBlock, botBlock As Integer
        Dim piColor As Integer
        Dim C As Integer
        Dim cGrouped As List(Of pGroup)

        Dim topWorkLine As Integer
        Dim bottomWorkLine As Integer

        Dim oActivity As Disk.Activity
        Dim heightDrive As Integer

        For y As Integer = 0 To imageScan.Width - 1
            For Y0 As Integer = 0 To imageScan.Height - 1
                piColor = imageScan.GetPixelColor(y, Y0)

                ' A run starts only strictly below the threshold but may continue at exactly the
                ' threshold, since the stop test is JPrev > threshold.
                If (piColor < m_TachoInfo.Threshold) Then
                    topBlock = Y0
                    ' When the run reaches the last row, botBlock keeps Height-1.
                    botBlock = imageScan.Height - 1
                    ' Y0 is advanced inside the For, so after the run the Next step also moves
                    ' past the pixel that ended it.
                    Y0 += 1
                    While Y0 <= imageScan.Height - 1
                        JPrev = imageScan.GetPixelColor(y, Y0)
                        If JPrev > threshold Then
                            botBlock = Y0 - 1
                            Exit While
                        End If
                        If Math.Abs(JPrev - piColor) > threshold_variation Then
                            botBlock = Y0 - 1
                            Exit While
                        End If
                        piColor = JPrev
                        Y0 += 1
                    End While

                    linesList.Add(New pLine(y, topBlock, botBlock))
                End If
            Next
        Next


        '============================================================
        cGrouped = pWorks_GrouppedLines(linesList, nWLine - y1)

#Region "Calcul bottom WorkLine"
        ' Recomputes the average bottom row on the surviving groups and drops any group whose
        ' average bottom sits more than 3 rows above it.
        bottomWorkLine = pWorks_GetLineBottom(cGrouped)
        Dim LineP As Integer = bottomWorkLine - 3
        For C = cGrouped.Count - 1 To 0 Step -1
            If cGrouped(C).MiddleY9 < LineP Then
                cGrouped.RemoveAt(C)
            End If
        Next

#End Region

        '============================================================
        heightDrive = pConvertRelativeHeight(m_TachoInfo.SizeLineDrive)
        ' A group becomes Drive when its averaged height, MiddleY9 - MiddleY0 + 1, reaches
        ' SizeLineDrive in pixels; shorter groups add nothing. Duration counts columns, one per
        ' minute, so columns 480 to 539 give 60 minutes.
        For Each pGItem As pGroup In cGrouped
            oActivity = New Disk.Activity
            C = pGItem.MiddleY9 - pGItem.MiddleY0 + 1
            If (C >= heightDrive) Then
                oActivity.ai = Disk.Activity.eActivity.Drive
                oActivity.Y = pGItem.MiddleY0
                oActivity.x0 = pGItem.First.x
                oActivity.DurationMinutes = pGItem.Last.x - oActivity.x0 + 1
                m_Activities.Add(oActivity)
            End If
        Next
    End Sub

    ''' <summary>
    ''' First merges close runs within a column and drops one-row runs. It then chains runs across
    ''' neighbouring columns into groups and discards groups that are too small. Finally it sets
    ''' workLine to the average bottom row and keeps only groups near it.
    ''' </summary>
    Private Function pWorks_GrouppedLines(ByVal lines As List(Of pLine), ByRef workLine As Integer) As List(Of pGroup)
        Dim C As Integer
        Dim Proces As Boolean
        Dim Band As Boolean = True
        Dim GroupMaxPossibleDistanceX As Integer = 2
        Dim cGroup As pGroup
        Dim cGrouped As List(Of pGroup)
        Dim tmpFT As Integer

        '============================================================
        '20111003
        '============================================================
        'Recorrem tot de líneas, y agrupamos líneas que por su tamaño
        'puedan ser una. Al ser scanner vertical, podemos ser optimistas
        '============================================================

        Do While Band
            Band = False
            ' Relies on lines being ordered by column and then by top, as pWorks_CaptureLinial
            ' adds them, and the inner loop stops at the first later column. After each merge the
            ' whole scan restarts, so it repeats until no pair merges.
            For c1 As Integer = 0 To lines.Count - 2
                For c2 As Integer = c1 + 1 To lines.Count - 1
                    If (lines(c2).x > lines(c1).x) Then
                        Exit For
                    End If

                    ' Merges when the next run starts at most 2 rows below this one's bottom. Runs
                    ' 10–14 and 16–20 become 10–20, while a run starting at 17 stays apart.
                    If lines(c2).x = lines(c1).x AndAlso (lines(c1).y9 + GroupMaxPossibleDistanceX) >= lines(c2).y0 Then
                        '-- Lines(c1) i Lines(c2) totes dues a la mateixa columna i estan a poca distància, 
                        '-- considerem que fan part del mateix grup
                        lines(c1).y9 = lines(c2).y9
                        lines.RemoveAt(c2)
                        Band = True
                        Exit For
                    End If
                Next
                If (Band = True) Then Exit For
            Next
        Loop

        '-- Removing lines that are very small. <2px height.
        For C = lines.Count - 1 To 0 Step -1
            tmpFT = lines(C).Height
            If tmpFT < 2 Then
                lines.RemoveAt(C)
            End If
        Next

        '========================================================================================
        '-- 20111003
        '-- Grouped the detected lines into structures that are in the similar 'X' coordinates
        '========================================================================================
        cGrouped = New List(Of pGroup)
        ' Each run joins the first group whose last run is in the previous column with top and
        ' bottom both within 3 rows, otherwise it starts a new group. Since runs arrive in column
        ' order, each group grows left to right with one run per column.
        For Each oLine As pLine In lines
            cGroup = Nothing
            For C = 0 To cGrouped.Count - 1
                If (oLine.x = cGrouped(C).Last.x + 1) AndAlso (Math.Abs(oLine.y0 - cGrouped(C).Last.y0) < 4) AndAlso (Math.Abs(oLine.y9 - cGrouped(C).Last.y9) < 4) Then
                    cGroup = cGrouped(C)
                    Exit For
                End If
            Next

            If (cGroup Is Nothing) Then
                cGroup = New pGroup
                cGrouped.Add(cGroup)
            End If
            cGroup.AddLine(oLine)
        Next

        '========================================
        '-- Removing too small groups
        '========================================
        tmpFT = pConvertRelativeHeight(m_TachoInfo.SizeLineOthers) - 1

#Region "Removing too small groups"
        ' A group needs at least SizeLineOthers-1 rows between its extreme top and bottom, and
        ' must span at least two columns.
        For C = cGrouped.Count - 1 To 0 Step -1
            If cGrouped(C).MaxY9 - cGrouped(C).MinY0 < tmpFT Then
                cGrouped.RemoveAt(C)
            Else
                If cGrouped(C).Last.x - cGrouped(C).First.x < 1 Then
                    cGrouped.RemoveAt(C)
                End If
            End If
        Next
#End Region

        ' The average bottom row is written into the ByRef parameter and then used as the centre
        ' of the next filter.
        workLine = pWorks_GetLineBottom(cGrouped)

#Region "Removing groups not in the next to the workLine"
        ' Keeps groups whose average bottom lies within 3 rows either side of workLine.
        For C = cGrouped.Count - 1 To 0 Step -1
            tmpFT = cGrouped(C).MiddleY9
            If tmpFT < workLine - 3 OrElse tmpFT > workLine + 3 Then
                cGrouped.RemoveAt(C)
            End If
        Next
#End Region

        Return cGrouped
    End Function

    ''' <summary>
    ''' Counts how many runs end at each row and averages those rows weighted by count, which equals
    ''' the rounded mean of every run's bottom row. Example: bottoms 20, 20 and 22 give 62/3,
    ''' rounded to 21. Math.Round sends halves to even, and no runs gives 0.
    ''' </summary>
    Private Function pWorks_GetLineBottom(ByVal _Groups As List(Of pGroup)) As Integer
        Dim bFound As Boolean
        Dim nRet As Integer
        Dim nTotal As Double
        Dim nCnt As Double
        Dim lLines As New List(Of pLineaInf)

        For Each oGroup As pGroup In _Groups
            For Each oItem As pLine In oGroup.Items
                bFound = True
                For Each oInfo As pLineaInf In lLines
                    If (oItem.y9 = oInfo.y) Then
                        oInfo.counter += 1
                        bFound = False
                    End If
                Next
                If (bFound = True) Then
                    lLines.Add(New pLineaInf(oItem.y9))
                End If
            Next
        Next

        If (lLines.Count = 0) Then Return 0
        nTotal = 0
        nCnt = 0
        For C As Integer = 0 To lLines.Count - 1
            nTotal += (lLines(C).y * lLines(C).counter)
            nCnt += (lLines(C).counter)
        Next

        nRet = CInt(System.Math.Round(nTotal / nCnt, 0))

        Return nRet
    End Function

    ''' <summary>
    ''' Holds runs in the order added. First and Last index the list, so they throw on an empty
    ''' group, whereas the averaged and extreme properties return 0.
    ''' </summary>
    Private Class pGroup
        Private m_Items As New List(Of pLine)
        Public Sub New()

        End Sub

        Public Sub AddLine(ByVal _Item As pLine)
            m_Items.Add(_Item)
        End Sub
        Public ReadOnly Property First() As pLine
            Get
                Return m_Items(0)
            End Get
        End Property
        Public ReadOnly Property Last() As pLine
            Get
                Return m_Items(m_Items.Count - 1)
            End Get
        End Property
        ''' <summary>
        ''' CInt rounds the mean of the runs' midpoints, with halves going to the even integer.
        ''' </summary>
        Public ReadOnly Property MiddleGY() As Integer
            Get
                Dim nSum As Long
                If (m_Items.Count > 0) Then
                    For C As Integer = 0 To m_Items.Count - 1
                        nSum += m_Items(C).MiddleY
                    Next
                    Return CInt(nSum / m_Items.Count)
                Else
                    Return 0
                End If
            End Get
        End Property
        Public ReadOnly Property MiddleY0() As Integer
            Get
                Dim nSum As Long
                If (m_Items.Count > 0) Then
                    For C As Integer = 0 To m_Items.Count - 1
                        nSum += m_Items(C).y0
                    Next
                    Return CInt(System.Math.Round(nSum / m_Items.Count))
                Else
                    Return 0
                End If
            End Get
        End Property
        Public ReadOnly Property MiddleY9() As Integer
            Get
                Dim nSum As Long
                If (m_Items.Count > 0) Then
                    For C As Integer = 0 To m_Items.Count - 1
                        nSum += m_Items(C).y9
                    Next
                    Return CInt(System.Math.Round(nSum / m_Items.Count))
                Else
                    Return 0
                End If
            End Get
        End Property
        Public ReadOnly Property Items() As List(Of pLine)
            Get
                Return m_Items
            End Get
        End Property
        ''' <summary>
        ''' MinY0 and MaxY9 give the group's outermost rows, which pWorks_GrouppedLines uses for its
        ''' total height.
        ''' </summary>
        Public ReadOnly Property MinY0() As Integer
            Get
                Dim nRet As Integer
                If (m_Items.Count > 0) Then
                    nRet = m_Items(0).y0
                    For C As Integer = 1 To m_Items.Count - 1
                        If (m_Items(C).y0 < nRet) Then
                            nRet = m_Items(C).y0
                        End If
                    Next
                    Return nRet
                Else
                    Return 0
                End If
            End Get
        End Property
        Public ReadOnly Property MaxY9() As Integer
            Get
                Dim nRet As Integer
                If (m_Items.Count > 0) Then
                    nRet = m_Items(0).y9
                    For C As Integer = 1 To m_Items.Count - 1
                        If (m_Items(C).y9 > nRet) Then
                            nRet = m_Items(C).y9
                        End If
                    Next
                    Return nRet
                Else
                    Return 0
                End If
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A distinct bottom row and how many runs end there; counter starts at 1 for the run that
    ''' created it.
    ''' </summary>
    Private Class pLineaInf
        Public ReadOnly y As Integer
        Public counter As Integer = 0
        Public Sub New(ByVal _y As Integer)
            y = _y
            counter = 1
        End Sub
    End Class

    ''' <summary>
    ''' One vertical run: column x and the inclusive rows y0 to y9.
    ''' </summary>
    Private Class pLine
        Public x As Integer
        Public y0, y9 As Integer

        Public Sub New(ByVal _x As Integer, ByVal _y0 As Integer, ByVal _y9 As Integer)
            x = _x
            y0 = _y0
            y9 = _y9
        End Sub
        Public ReadOnly Property Height() As Integer
            Get
                Return y9 - y0 + 1
            End Get
        End Property
        ''' <summary>
        ''' Integer division floors, so rows 3 to 6 give 4.
        ''' </summary>
        Public ReadOnly Property MiddleY() As Integer
            Get
                Return (y0 + y9) \ 2
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Works capture on a black-and-white scan, using runs that start no lower than the work line
    ''' and are at least SizeLineOthers-1 long. Runs are chained across columns with 2 rows of
    ''' tolerance, and each group is classed as Drive or Work by height. It also finds the row with
    ''' the most black pixels and draws the groups.
    ''' </summary>
    Private Sub zzpWorks_CaptureLinial(ByVal _ImageProjected As EImage, ByVal y1 As Integer, ByVal y2 As Integer, ByVal nWLine As Integer)

        Dim nY0, nY9 As Integer
        Dim Band As Boolean

        Dim HeightOfDriver As Integer = pConvertRelativeHeight(m_TachoInfo.SizeLineDrive)

        Dim HeightOfWork As Integer = pConvertRelativeHeight(m_TachoInfo.SizeLineOthers)
        Dim MinimumSizePx As Integer = HeightOfWork - 1

        Dim mx As Integer
        Dim obj As pGroup
        Dim oListGrp As List(Of pGroup)
        Dim oImageBW As EImageScan
        Dim oListObjects As List(Of ImageVectorObject)

        oImageBW = New EImageScan(_ImageProjected, 1, m_TachoInfo.Threshold)
        oListObjects = pWorks_GetObjectsFromArea(oImageBW, y1, y2)

        '------------------------------------------------------------
        '- Collecting the vertical lines.
        Dim oListLine As List(Of pLine)
        oListLine = New List(Of pLine)
        For x As Integer = 0 To oImageBW.Width - 1
            For y As Integer = 0 To nWLine - y1
                If oImageBW.IsBlackPixel(x, y) Then
                    nY9 = oImageBW.Height - 1
                    ' The run ends before the first pair of consecutive non-black pixels, so a
                    ' one-pixel gap does not split it; with no such pair it reaches the last row.
                    For Y0 As Integer = (y + 1) To oImageBW.Height - 2
                        If oImageBW.IsBlackPixel(x, Y0) = False AndAlso oImageBW.IsBlackPixel(x, Y0 + 1) = False Then
                            nY9 = Y0 - 1
                            Exit For
                        End If
                    Next

                    If (nY9 - y + 1) >= MinimumSizePx Then
                        oListLine.Add(New pLine(x, y, nY9))
                    End If
                    ' Setting y to the run's end makes the next row checked the one just after the
                    ' run.
                    y = nY9
                End If
            Next
        Next

        oListGrp = New List(Of pGroup)
        Band = True
        Dim oObj As pLine
        ' Drains the list from the front. Each run joins the first group whose last run is in the
        ' previous column with top and bottom within 2 rows.
        Do While oListLine.Count > 0
            obj = Nothing
            oObj = oListLine(0)
            For mx = 0 To oListGrp.Count - 1
                If oObj.x = oListGrp(mx).Last.x + 1 AndAlso Math.Abs(oObj.y0 - oListGrp(mx).Last.y0) <= 2 AndAlso Math.Abs(oObj.y9 - oListGrp(mx).Last.y9) <= 2 Then
                    obj = oListGrp(mx)
                    Exit For
                End If
            Next
            If obj Is Nothing Then
                obj = New pGroup
                oListGrp.Add(obj)
            End If
            obj.AddLine(oObj)
            oListLine.RemoveAt(0)
        Loop

        '======================================
        Dim activi As Disk.Activity
        For Each oVar As pGroup In oListGrp
            activi = New Disk.Activity

            For Each oLine As pLine In oVar.Items
            Next
            ' A group strictly taller than SizeLineDrive, by average top and bottom, is Drive and
            ' every other group is Work, so here each group adds an activity.
            If (oVar.MiddleY9 - oVar.MiddleY0 > HeightOfDriver) Then
                activi.ai = Disk.Activity.eActivity.Drive
            Else
                activi.ai = Disk.Activity.eActivity.Work
            End If

            activi.Y = oVar.MiddleY0
            activi.x0 = oVar.First.x
            activi.DurationMinutes = oVar.Last.x - activi.x0 + 1
            m_Activities.Add(activi)
        Next

        '----------------------------
        Dim nX, iMax, Cnt As Integer
        nY9 = 0
        Cnt = 0
        ' Finds the row with the most black pixels across all columns; ties keep the earlier row,
        ' and an image with no black pixels leaves 0.
        For nY0 = 0 To oImageBW.Height - 1
            iMax = 0
            For nX = 0 To oImageBW.Width - 1
                If oImageBW.IsBlackPixel(nX, nY0) Then
                    iMax += 1
                End If
            Next

            If iMax > Cnt Then
                Cnt = iMax
                nY9 = nY0
            End If
        Next

        pWorks_DrawObjects(_ImageProjected, oListGrp, nY9)
    End Sub

    ''' <summary>
    ''' Same object search as pHorari_GetObjectsFromArea, but on a scan the caller creates and
    ''' passes in.
    ''' </summary>
    Private Function pWorks_GetObjectsFromArea(ByVal oImageBW As EImageScan, ByVal y1 As Integer, ByVal y2 As Integer) As List(Of ImageVectorObject)
        Dim oListObjs As New List(Of ImageVectorObject)
        Dim oObj As ImageVectorObject

        For c As Integer = 0 To oImageBW.Width - 1
            For r As Integer = 0 To (y2 - y1) + 1
                If oImageBW.IsBlackPixel(c, r) = True AndAlso oImageBW.IsVisited(c, r) = False Then
                    oObj = New ImageVectorObject(oImageBW, c, r, True)
                    If oObj.IsValidate Then
                        oListObjs.Add(oObj)
                    End If
                End If
            Next
        Next

        Return oListObjs
    End Function

    ''' <summary>
    ''' Draws every run of every group on a fresh render of the strip, alternating coral and
    ''' cornflower blue by group index so that neighbouring groups stand apart.
    ''' </summary>
    Private Sub pWorks_DrawObjects(ByVal _ImageBW As EImage, ByVal _Objects As List(Of pGroup), ByVal _WorkLine As Integer)
        m_ProjectedImageWorks = _ImageBW.GetBitmapSprite(m_TachoInfo.Threshold)
        Dim oPen As Pen = Pens.Red

        Dim oGraph As Graphics = Graphics.FromImage(m_ProjectedImageWorks)
        For nGrp As Integer = 0 To _Objects.Count - 1
            With _Objects(nGrp)
                If ((nGrp Mod 2) = 0) Then
                    oPen = Pens.Coral
                Else
                    oPen = Pens.CornflowerBlue
                End If

                For nLine As Integer = 0 To .Items.Count - 1
                    With .Items(nLine)
                        oGraph.DrawLine(oPen, .x, .y0, .x, .y9)
                    End With
                Next
            End With
        Next

        oGraph.Dispose()
    End Sub

    ''' <summary>
    ''' Draws raw runs in red, then each group's runs from the second one on in coral. Each group's
    ''' mean midpoint line and averaged box go in blue or green alternately, and a red line spans
    ''' all 1440 columns at _WLine.
    ''' </summary>
    Private Sub pWorks_DrawObjectsL(ByVal _ImageBW As EImage, ByVal _Groups As List(Of pGroup), ByVal _Lines As List(Of pLine), ByVal _WLine As Integer)
        m_ProjectedImageWorks = _ImageBW.GetBitmapSprite(m_TachoInfo.Threshold)
        Dim oPen As Pen = Pens.Coral

        Dim oGraph As Graphics = Graphics.FromImage(m_ProjectedImageWorks)

        For Each oLine As pLine In _Lines
            oGraph.DrawLine(Pens.Red, oLine.x, oLine.y0, oLine.x, oLine.y9)
        Next

        oPen = Pens.Blue
        For Each oVar As pGroup In _Groups
            ' Alternation reads the pen's color, which starts as Blue, so the first group is drawn
            ' in green.
            If (oPen.Color = Color.Blue) Then
                oPen = Pens.Green
            Else
                oPen = Pens.Blue
            End If

            For nLine As Integer = 1 To oVar.Items.Count - 1
                With oVar.Items(nLine)
                    oGraph.DrawLine(Pens.Coral, .x, .y0, .x, .y9)
                End With
            Next
            oGraph.DrawLine(oPen, oVar.First.x, oVar.MiddleGY, oVar.Last.x, oVar.MiddleGY)

            With oVar
                oGraph.DrawRectangle(oPen, .First.x, .MiddleY0, .Last.x - .First.x, .MiddleY9 - .MiddleY0)
            End With
        Next

        oGraph.DrawLine(Pens.Red, 0, _WLine, TOTAL_DAY, _WLine)
        oGraph.Dispose()
    End Sub
#End Region


#Region "Driving"

    ''' <summary>
    ''' Projects the band from DriveIsoStart to DriveIsoEnd and only stores its threshold rendering
    ''' in m_ProjectedImageWorks; no activities are produced.
    ''' </summary>
    Public Sub DoCaptureDrivingISO()
        Dim y1, y2, PxAdd As Integer
        Dim oImageC As EImage

        y1 = pConvertRelativeHeight(m_TachoInfo.DriveIsoStart) - 1
        y2 = pConvertRelativeHeight(m_TachoInfo.DriveIsoEnd) + 1

        PxAdd = 0

        oImageC = pCreateProjectedImage(y1, y2, PxAdd)
        If (oImageC Is Nothing) Then Exit Sub

        m_ProjectedImageWorks = oImageC.GetBitmapSprite(m_TachoInfo.Threshold)
    End Sub

#End Region


    '== General ======================================================================================================================================================

    ''' <summary>
    ''' Create an image where so X -> 00h... 24H. The y1... y2 are only the radio - values that include all information.
    ''' </summary>
    ''' <param name="y1"></param>
    ''' <param name="y2"></param>
    ''' <param name="pxAdd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function pCreateProjectedImage(ByVal y1 As Integer, ByVal y2 As Integer, ByVal pxAdd As Integer) As EImage
        Dim nColor As Byte
        Dim c, ny As Integer
        Dim x0, y0 As Integer

        ' One row per pixel of the band plus a spare last row, which the loop never writes since
        ' ny - y1 stops at y2 - y1.
        Dim oImageC As New EImage(TOTAL_DAY, (y2 - y1 + 1) + 1)
        Dim Angle As Double = 0

        ' Walks every radius at each 0.1 degree step and samples m_ImageBW at the centre plus the
        ' radius times (sin, cos), so angle 0 points along positive Y.
        Do
            For radio As Integer = 0 To m_DistanceRadio - 1
                x0 = CInt(m_Center.X + radio * Math.Sin(Angle * RADIAN))
                y0 = CInt(m_Center.Y + radio * Math.Cos(Angle * RADIAN))

                '-- Invert Processing.
                ny = (m_DistanceRadio - radio)
                If (ny >= y1 AndAlso ny <= y2) Then
                    ' Each degree is 4 columns, so 360 degrees fill the 1440 columns, one column
                    ' per minute, and the column falls as the angle grows. Several 0.1-degree
                    ' steps land on the same column and the last one written wins. Only one wrap
                    ' is applied, which covers pxAdd below 1440.
                    c = TOTAL_DAY - CInt(Angle * 4) + pxAdd
                    ' Angle 0 with pxAdd 0 gives 1440, which wraps to column 0; with pxAdd 400,
                    ' angle 90 gives 1480 and lands at 40.
                    If (c >= TOTAL_DAY) Then
                        c -= TOTAL_DAY
                    End If

                    nColor = m_ImageBW.GetPixelColor(x0, y0)
                    oImageC.SetColorGray(c, ny - y1, nColor)
                End If
            Next

            Angle += 0.1
        Loop While (Angle <= 359.9)

        pCreateProjectedImage = oImageC
    End Function

    ''' <summary>
    ''' Scales a config height from the TotalSizeRadio reference to this disc's radius in pixels,
    ''' with CInt rounding halves to even. Example: radius 500, value 20 and total 100 give 100.
    ''' TotalSizeRadio must not be zero, or CInt of the infinite or NaN quotient throws.
    ''' </summary>
    Private Function pConvertRelativeHeight(ByVal _Value As Double) As Integer
        pConvertRelativeHeight = CInt(((m_DistanceRadio * _Value) / m_TachoInfo.TotalSizeRadio))
    End Function

End Class

End Namespace
