' Finds the tachograph discs on a scanned page, cuts each one into its own image, reads the
' recorded activities from the disc image and paints them over it. The flow is ProcesarImg, then
' GetActividades, then Paint_Zoom. ProcesarImg sets m_imgDisc through GetImgDiscs and
' CrearImagenes. GetActividades needs m_imgDisc, and it fills dsk, tachoInfo and the cached bmp,
' rotating bmp in place. Paint_Zoom calls pPaint_Bitmap first, which sets m_Factor, m_FactorX0 and
' m_FactorY0. pGetPX, pGetPY, pDrawActivityArc and the zoom box all depend on those three values.
Option Compare Text

Imports WelbeNex
Imports WelbeNex.ImageTools

Imports System.Math
Imports System.Collections.Generic
Imports System.Drawing.Imaging

Public Class AnalogicImage


#Region " var "


    ''' <summary>
    ''' Disc rectangles in pixels of the original scan, replaced by GetImgDiscs on every ProcesarImg
    ''' call.
    ''' </summary>
    Private m_dividerImage As New Obrator.AnalogDisk.Config.DividerCutImageClass

    Private m_imgOriginal As String
    ''' <summary>
    ''' Path of the image the activities are read from: either the original file, or the first
    ''' cropped file written by CrearImagenes.
    ''' </summary>
    Private m_imgDisc As String

    ''' <summary>
    ''' Cached disc bitmap. GetActividades loads it and rotates it in place, so later painting shows
    ''' the rotated disc.
    ''' </summary>
    Private bmp As Bitmap
    Private dsk As AnalogDisk.Disk
    Private tachoInfo As AnalogDisk.Config.TachoInfoClass
    Private m_ZoomPoint As New Point
    Private m_ZoomedArea As Boolean = False

#End Region

#Region " prop "


    Public Property ZoomPoint() As Point
        Get
            Return m_ZoomPoint
        End Get
        Set(ByVal value As Point)
            m_ZoomPoint = value
        End Set
    End Property

    Public Property ZoomedArea() As Boolean
        Get
            Return m_ZoomedArea
        End Get
        Set(ByVal value As Boolean)
            m_ZoomedArea = value
        End Set
    End Property

    Public ReadOnly Property ImgOriginal() As Image
        Get
            Return Util.GetImage(m_imgOriginal)
        End Get
    End Property

    Public ReadOnly Property ImgDisc() As Image
        Get
            If bmp IsNot Nothing Then
                Return bmp
            Else
                Return Util.GetImage(m_imgDisc)
            End If
        End Get
    End Property

#End Region

#Region " New "

    Public Sub New(ByVal imgOriginal As String)
        Me.m_imgOriginal = imgOriginal
    End Sub

#End Region

#Region " GetImgDiscs "

    ''' <summary>
    ''' Merged boxes narrower or shorter than this many pixels are dropped, and so are the
    ''' Rectangle.Empty slots left behind by merging.
    ''' </summary>
    Private Const MINIMUM_SIZE As Integer = 50

    ''' <summary>
    ''' Returns one padded rectangle per disc found on the scan. Boxes that overlap or touch are
    ''' merged until none do.
    ''' </summary>
    Public Function GetImgDiscs() As Obrator.AnalogDisk.Config.DividerCutImageClass
        Dim colChildRectangle As List(Of Rectangle) = Nothing
        Dim k As Integer = 0
        Dim bmp As Bitmap = Bitmap.FromFile(Me.m_imgOriginal)
        ' With 300 dpi this gives a cell size of 3 + 2 = 5, so cell sizes 5 to 21 are tried in
        ' turn.
        Dim factorcelda As Integer = CInt(bmp.HorizontalResolution / 100) + 2
        For i As Integer = factorcelda To factorcelda + 16
            colChildRectangle = GetRectangles(200, i, bmp)
            ' Both Nothing (too many objects) and an empty list move on to the next, coarser cell
            ' size.
            If colChildRectangle IsNot Nothing AndAlso colChildRectangle.Count > 0 Then Exit For
        Next
        If colChildRectangle Is Nothing Then colChildRectangle = New List(Of Rectangle)
        Dim radio As Integer = 1
        Dim existenIntersect As Boolean = True
        ' Each pass merges every box j that meets box i into i, then prunes the list and restarts
        ' from the top. The loop ends only after a pass finds no intersection at all.
        While existenIntersect
            existenIntersect = False
            For i As Integer = 0 To colChildRectangle.Count - 2
                For j As Integer = i + 1 To colChildRectangle.Count - 1
                    Dim rect As Rectangle = Rectangle.Intersect(colChildRectangle(i), colChildRectangle(j))
                    ' Intersect returns Rectangle.Empty only when the boxes do not meet. Boxes
                    ' that share just an edge give a zero-width result that is not IsEmpty, so
                    ' they are merged too.
                    If Not rect.IsEmpty Then
                        'Apply Union
                        colChildRectangle(i) = Rectangle.Union(colChildRectangle(i), colChildRectangle(j))
                        colChildRectangle(j) = Rectangle.Empty
                        existenIntersect = True
                    End If
                Next
                ' Pruning also removes small boxes that never merged, but only on passes where
                ' some merge happened.
                If existenIntersect Then
                    'eliminamos los que se ha intersectos
                    For j As Integer = colChildRectangle.Count - 1 To 0 Step -1
                        If colChildRectangle(j).Width < MINIMUM_SIZE _
                        OrElse colChildRectangle(j).Height < MINIMUM_SIZE Then
                            colChildRectangle.RemoveAt(j)
                        End If
                    Next
                    Exit For
                End If
            Next
        End While

        Dim dic As New Obrator.AnalogDisk.Config.DividerCutImageClass
        dic.ClearItems()

        'Recorremos todos los cuadrados encontrados
        If colChildRectangle.Count > 0 Then
            Dim intFactor As Integer = 5
            Dim sngDiameter As Single = _
               CInt(AnalogDisk.Manager.Current.TachoInfo.TotalSizeRadio * 2 + 10)
            Dim sngRadius As Single = CInt(sngDiameter / 2)
            For Each rectdisco As Rectangle In colChildRectangle
                Dim sngTamano As Double = WelbeNex.ImageTools.GetSizeInMM(rectdisco.Width, bmp.HorizontalResolution)
                ' Pads each box by intFactor pixels on every side, clamped to the bitmap edges.
                Dim x1 As Integer = Math.Max(rectdisco.X - intFactor, 0)
                Dim y1 As Integer = Math.Max(rectdisco.Y - intFactor, 0)
                Dim x2 As Integer = Math.Min(rectdisco.Right + intFactor, bmp.Width)
                Dim y2 As Integer = Math.Min(rectdisco.Bottom + intFactor, bmp.Height)

                ' The +1 makes the rectangle include both the x2 and y2 pixels.
                dic.AddItem(New Rectangle(x1, y1, x2 - x1 + 1, y2 - y1 + 1))
            Next
        End If
        bmp.Dispose()
        bmp = Nothing
        Return dic

    End Function

    ''' <summary>
    ''' Scans a black-and-white copy in cells of nFactorCell pixels. Each valid black object becomes
    ''' a pixel-space bounding box.
    ''' </summary>
    Private Function GetRectangles(ByVal nThreshold As Byte, _
    ByVal nFactorCell As Integer, _
    ByVal bmp As Bitmap) As List(Of Rectangle)


        Dim ImgBW As EImage = Obrator.AnalogDisk.Utils.DoCreateImageBW(bmp)
        Dim imgScan As EImageScan = New EImageScan(ImgBW, nFactorCell, nThreshold)

        Dim nX As Integer, nY As Integer
        Dim imgVector As ImageVectorObject
        Dim radioPixelsToIgnore As Integer = 1

        Dim colChildRectangle As New List(Of Rectangle)

        Dim x0 As Integer
        Dim y0 As Integer
        Dim x1 As Integer
        Dim y1 As Integer
        For nX = 0 To imgScan.Width - 1
            For nY = 0 To imgScan.Height - 1
                If Not imgScan.IsVisited(nX, nY) Then
                    If imgScan.IsBlackPixel(nX, nY) Then
                        imgVector = New ImageVectorObject(imgScan, nX, nY, False)
                        'Vamos buscando todos los rectangulos de cada cuadrado
                        If imgVector.IsValidate Then
                            ' Once more than 2500 boxes are held, the next valid object aborts the
                            ' scan. The caller then retries with a larger cell.
                            If colChildRectangle.Count > 2500 Then
                                'Si se encuentra incapaz, entonces deberá de devolver nulo
                                ImgBW.Dispose()
                                imgScan.Dispose()
                                Return Nothing
                            End If

                            ' Cell bounds are scaled to pixels and widened by one pixel. For
                            ' example, MinimX 10 and MaximX 40 with cell 5 give x0 = 49, x1 = 201
                            ' and width 153.
                            x0 = imgVector.MinimX * nFactorCell - radioPixelsToIgnore
                            y0 = imgVector.MinimY * nFactorCell - radioPixelsToIgnore
                            x1 = imgVector.MaximX * nFactorCell + radioPixelsToIgnore
                            y1 = imgVector.MaximY * nFactorCell + radioPixelsToIgnore
                            colChildRectangle.Add(New Rectangle(x0, y0, x1 - x0 + 1, y1 - y0 + 1))
                        End If
                    End If
                End If
            Next
        Next

        ImgBW.Dispose()
        imgScan.Dispose()

        'Retornar la colección de URecangulos encontrados
        Return colChildRectangle

    End Function

#End Region

    ''' <summary>
    ''' Splits the scan into disc images and sets m_imgDisc. The path is left unchanged when no disc
    ''' is found or the user declines several discs.
    ''' </summary>
    Public Sub ProcesarImg()

        ' Must run before GetImgDiscs, which reads Manager.Current.TachoInfo.
        Obrator.AnalogDisk.Manager.Current.DoLoad()

        Me.m_dividerImage = GetImgDiscs()

        If m_dividerImage.NumberOfImages = 0 Then
            Exit Sub
        End If

        If Me.m_dividerImage.NumberOfImages > 1 AndAlso _
        MsgBox(String.Format(My.Resources.resDiscosAnalogicos.VariosDiscos, Me.m_dividerImage.NumberOfImages), _
               MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.m_imgDisc = CrearImagenes()

    End Sub

#Region " CrearImagenes / CrearImagenXX "

    ''' <summary>
    ''' Writes each disc rectangle as a trimmed BMP in the temp folder and returns the path of the
    ''' first one.
    ''' </summary>
    Private Function CrearImagenes() As String
        ' With a single disc, the original file is used as is, without cropping or trimming.
        If m_dividerImage.NumberOfImages = 1 Then
            Return Me.m_imgOriginal
        End If

        Dim entrada As Bitmap
        Dim bmpGenerete As Bitmap
        Dim fichImagenGenerada As String
        Dim sRetorno As String = String.Empty
        entrada = Bitmap.FromFile(Me.m_imgOriginal)
        Dim pixelFormatStd As PixelFormat = PixelFormat.Format32bppArgb
        For i As Integer = 0 To Me.m_dividerImage.NumberOfImages - 1
            Dim rectOrig As Rectangle = m_dividerImage(i)

            bmpGenerete = New Bitmap(rectOrig.Width, rectOrig.Height, pixelFormatStd)


            If entrada.HorizontalResolution > 0 Then bmpGenerete.SetResolution(entrada.HorizontalResolution, entrada.VerticalResolution)

            'Crear una gráfica y dibujar los puntos.
            Dim _G As Graphics = Graphics.FromImage(bmpGenerete)

            Dim rectCopy As New Rectangle(0, 0, rectOrig.Width, rectOrig.Height)

            Dim rectOrig2 As New Rectangle(rectOrig.X, rectOrig.Y, rectOrig.Width, rectOrig.Height)

            _G.DrawImage(entrada, rectCopy, rectOrig2, GraphicsUnit.Pixel)

            _G.Dispose()

            ' DoClean trims the white or transparent border around the crop.
            bmpGenerete = Scanner.CleanImage.DoClean(bmpGenerete)

            ' Files are named after the original with the disc index appended, such as scan_0.bmp
            ' and scan_1.bmp.
            fichImagenGenerada = System.IO.Path.Combine(My.Settings.PathIMGTemp, System.IO.Path.GetFileNameWithoutExtension(Me.m_imgOriginal) & "_" & i.ToString & ".bmp")

            bmpGenerete.Save(fichImagenGenerada, Imaging.ImageFormat.Bmp)

            bmpGenerete.Dispose()

            If sRetorno = String.Empty Then
                sRetorno = fichImagenGenerada
            End If

        Next
        entrada.Dispose()
        entrada = Nothing

        Return sRetorno

    End Function


#End Region

#Region " Activities "

    ''' <summary>
    ''' Reads the activities from m_imgDisc. It locates centre and radius, converts arcs to minutes,
    ''' rotates the disc, inserts pauses, assigns dates and adds start and end markers. The result
    ''' is also stored in dsk.Actividades.
    ''' </summary>
    Public Function GetActividades(ByVal fechaDisco As Date, ByVal threshold As Byte) As List(Of AnalogDisk.Disk.Activity)

        dsk = New AnalogDisk.Disk(Me.m_imgDisc)

        tachoInfo = AnalogDisk.Manager.Current.TachoInfo
        tachoInfo.Threshold = threshold

        ' Releases the previously cached bitmap before it is replaced.
        If bmp IsNot Nothing Then bmp.Dispose()
        bmp = Bitmap.FromFile(m_imgDisc)
        Dim imgBW As EImage = Obrator.AnalogDisk.Utils.DoCreateImageBW(bmp)

        Obrator.AnalogDisk.Utils.DoSearchCenterAndRadi(imgBW, tachoInfo.Threshold, dsk.Center, dsk.DistanceExternalRadi)

        Dim tacho As AnalogDisk.TachoInfo = New AnalogDisk.TachoInfo(imgBW, dsk.Center, dsk.DistanceExternalRadi, tachoInfo)
        tacho.DoCaptureHorari()
        tacho.DoCaptureActivities()
        dsk.Actividades = tacho.Activities
        ' A negative Angle00h leaves the captured minutes as they are.
        Me.pSetNewAngle(tacho.Angle00h, dsk)

        ' Rotates bmp and dsk.Center together, so the later arc painting stays aligned with the
        ' image.
        pRotateImage(Me.dsk, bmp, imgBW)
        imgBW.Dispose()

        dsk.Actividades = Me.addPauses(dsk.Actividades)

        ' Runs after addPauses so that the inserted pauses also get a FechaDisco.
        Me.setStartDisk(fechaDisco, dsk.Actividades)

        ' Runs last because it copies FechaDisco from the first and last activities.
        dsk.Actividades = Me.addStartEndDisk(dsk.Actividades)

        Return dsk.Actividades

    End Function

    ''' <summary>
    ''' Activities that start before the disc's time of day belong to the next day. For a disc at
    ''' 18:30 (1110 minutes), one starting at minute 1200 keeps fechaDisco, and one at minute 300
    ''' gets fechaDisco + 1 day. The date assigned keeps fechaDisco's time part.
    ''' </summary>
    Private Sub setStartDisk(ByVal fechaDisco As Date, ByVal activities As List(Of AnalogDisk.Disk.Activity))
        Dim tspExtracto As TimeSpan = fechaDisco - fechaDisco.Date
        Dim iMinutos As Integer = CInt(tspExtracto.TotalMinutes)
        Dim actividad As AnalogDisk.Disk.Activity
        For Each actividad In activities
            If actividad.StartMinute >= iMinutos Then
                actividad.FechaDisco = fechaDisco
            Else
                actividad.FechaDisco = fechaDisco.AddDays(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Añade las pausas necesarias si no se ha hecho bien la simulación del tacógrafo
    ''' </summary>
    ''' <param name="activities">lista de actividades del fichero</param>
    ''' <returns>lista de actividades del fichero con las pausas si se necesitara</returns>
    Private Function addPauses(ByVal activities As List(Of AnalogDisk.Disk.Activity)) As List(Of AnalogDisk.Disk.Activity)
        ' Nothing or an empty list gives a new empty list, not Nothing.
        Dim lstActividades As New List(Of AnalogDisk.Disk.Activity)
        If activities Is Nothing OrElse activities.Count = 0 Then
            'No hay nada que hacer
            Return lstActividades
        End If

        Dim nuevaActividad As AnalogDisk.Disk.Activity
        Dim actividad As AnalogDisk.Disk.Activity
        Dim actividadAnterior As AnalogDisk.Disk.Activity
        Dim nMinutos As Integer
        Dim nFinMinuto As Integer
        For Each actividad In activities
            If lstActividades.Count > 0 Then
                actividadAnterior = lstActividades(lstActividades.Count - 1)
                ' The previous item is always an original activity, because every pause is
                ' followed by the activity that caused it.
                If actividadAnterior.EndTime < actividad.StartTime Then
                    'Generar una pausa
                    nFinMinuto = actividadAnterior.StartMinute + actividadAnterior.DurationMinutes
                    nMinutos = actividad.StartMinute - nFinMinuto
                    ' For example, a previous activity at minute 480 lasting 60 ends at 540. A
                    ' next start at 600 then adds Pause(540, 60). There is no pause when the end
                    ' minute is 0 or the gap in minutes is not positive.
                    If nFinMinuto > 0 AndAlso nMinutos > 0 Then
                        nuevaActividad = New AnalogDisk.Disk.Activity(AnalogDisk.Disk.Activity.eActivity.Pause, nFinMinuto, nMinutos)
                        lstActividades.Add(nuevaActividad)
                    End If
                End If
            End If
            lstActividades.Add(actividad)
        Next
        Return lstActividades
    End Function

    ''' <summary>
    ''' Sorts the activities, then brackets them with zero-length DiskStart and DiskEnd entries.
    ''' </summary>
    Private Function addStartEndDisk(ByVal activities As List(Of AnalogDisk.Disk.Activity)) As List(Of AnalogDisk.Disk.Activity)
        Dim lstActividades As New List(Of AnalogDisk.Disk.Activity)
        If activities Is Nothing OrElse activities.Count = 0 Then
            'No hay nada que hacer
            Return lstActividades
        End If
        ' Sorts the caller's list in place, using Activity's own comparison.
        activities.Sort()

        Dim actividadPrimera As New AnalogDisk.Disk.Activity(AnalogDisk.Disk.Activity.eActivity.DiskStart, activities(0).StartMinute, 0)
        actividadPrimera.FechaDisco = activities(0).FechaDisco
        lstActividades.Add(actividadPrimera)

        For Each actividad In activities
            lstActividades.Add(actividad)
        Next

        ' DiskEnd sits where the last activity ends. For example, a start of 1300 with duration 50
        ' gives minute 1350.
        Dim durationDisk As Integer = lstActividades(lstActividades.Count - 1).StartMinute + lstActividades(lstActividades.Count - 1).DurationMinutes
        Dim actividadUltima As New AnalogDisk.Disk.Activity(AnalogDisk.Disk.Activity.eActivity.DiskEnd, durationDisk, 0)
        actividadUltima.FechaDisco = lstActividades(lstActividades.Count - 1).FechaDisco
        lstActividades.Add(actividadUltima)

        Return lstActividades
    End Function

    ''' <summary>
    ''' Stores the midnight angle on the disk and recomputes every activity's minutes from it,
    ''' unless the angle is negative.
    ''' </summary>
    Private Sub pSetNewAngle(ByVal newAngle As Double, _
                                  ByVal disk As AnalogDisk.Disk)
        Dim activity As AnalogDisk.Disk.Activity
        disk.Angle00am = newAngle
        If newAngle < 0 Then
            'No se hace nada
            Exit Sub
        End If

        For Each activity In disk.Actividades
            activity.SetMinutesFromAngle(360 - disk.Angle00am)
        Next

    End Sub

    ''' <summary>
    ''' Turns the image by quarter turns so that Angle00am ends near 270°. For example, 30 gives 300
    ''' after one right turn, 100 gives 280 after two left turns, 180 gives 270, and 225–315 is left
    ''' untouched. An angle of exactly 140 takes the two-turn branch.
    ''' </summary>
    Private Sub pRotateImage(ByVal m_disk As AnalogDisk.Disk, ByVal bmp As Bitmap, ByVal imgBW As EImage)
        If Not m_disk.IsAngleValidate Then Exit Sub

        If m_disk.Angle00am < 45 OrElse m_disk.Angle00am > 315 Then
            pRotateImage90R(m_disk, bmp, imgBW)
        ElseIf m_disk.Angle00am >= 45 AndAlso m_disk.Angle00am <= 140 Then
            pRotateImage90L(m_disk, bmp, imgBW)
            pRotateImage90L(m_disk, bmp, imgBW)
        ElseIf m_disk.Angle00am >= 140 AndAlso m_disk.Angle00am <= 225 Then
            pRotateImage90L(m_disk, bmp, imgBW)
        End If

    End Sub

    ''' <summary>
    ''' Quarter turn counter-clockwise. The centre, the midnight angle and each activity's x0 are
    ''' moved by the same quarter turn.
    ''' </summary>
    Private Sub pRotateImage90L(ByVal m_disk As AnalogDisk.Disk, ByVal m_Bitmap As Bitmap, ByVal m_ImageBW As EImage)

        Dim nX As Integer
        Dim nY As Integer

        If Not m_disk.Center.IsEmpty Then
            nX = m_disk.Center.Y
            ' Under the counter-clockwise turn, the old y becomes the new x and the new y is
            ' measured from the old width.
            nY = m_Bitmap.Width - m_disk.Center.X
            m_disk.Center = New Point(nX, nY)
        End If

        If m_disk.IsAngleValidate Then
            m_disk.Angle00am += 90
            If m_disk.Angle00am >= 360 Then
                m_disk.Angle00am -= 360
            End If
            ' Within the 1440-step cycle used for x0, a quarter turn is 360 steps, wrapped back
            ' into range.
            Dim increment As Integer = 360
            For Each activity As AnalogDisk.Disk.Activity In m_disk.Actividades
                activity.x0 -= increment
                If activity.x0 < 0 Then activity.x0 = 1440 + activity.x0
                activity.SetMinutesFromAngle(360 - m_disk.Angle00am)
            Next

        End If

        m_Bitmap.RotateFlip(RotateFlipType.Rotate270FlipNone)

    End Sub

    ''' <summary>
    ''' Quarter turn clockwise, the mirror of pRotateImage90L. The new x is measured from the old
    ''' height, and x0 moves forward by 360 steps.
    ''' </summary>
    Private Sub pRotateImage90R(ByVal m_disk As AnalogDisk.Disk, ByVal m_Bitmap As Bitmap, ByVal m_ImageBW As EImage)

        Dim nX As Integer
        Dim nY As Integer

        If Not m_disk.Center.IsEmpty Then
            nX = m_Bitmap.Height - m_disk.Center.Y
            nY = m_disk.Center.X
            m_disk.Center = New Point(nX, nY)
        End If

        If m_disk.IsAngleValidate Then
            m_disk.Angle00am -= 90
            If m_disk.Angle00am < 0 Then
                m_disk.Angle00am += 360
            End If
            Dim increment As Integer = 360
            For Each activity As AnalogDisk.Disk.Activity In m_disk.Actividades
                activity.x0 += increment
                If activity.x0 > 1440 Then activity.x0 = activity.x0 - 1440
                activity.SetMinutesFromAngle(360 - m_disk.Angle00am)
            Next
        End If

        m_Bitmap.RotateFlip(RotateFlipType.Rotate90FlipNone)

    End Sub


#End Region

#Region "Dibujar"

#Region "PaintBitmap"

    Private Const RADIAN As Double = 0.017453292519943295

    ''' <summary>
    ''' Scale and offset of the last fitted painting. They map bitmap pixels to picture pixels in
    ''' pGetPX and pGetPY, and back again in Paint_Zoom.
    ''' </summary>
    Private m_Factor As Double = 0
    Private m_FactorX0 As Integer = 0
    Private m_FactorY0 As Integer = 0

    Private Const IMAGE_MARGIN As Integer = 0


    ''' <summary>
    ''' Fits bmp into the picture with its aspect ratio kept and centres it. A 2000×1000 bitmap in a
    ''' 500×500 picture gives factors 4 and 2. It uses 4, is drawn 500×250 and is offset to (0,
    ''' 125).
    ''' </summary>
    Private Sub pPaint_Bitmap(ByVal gr As Graphics, ByVal pictureHeight As Integer, ByVal pictureWidth As Integer)

        Dim height As Integer = pictureHeight - IMAGE_MARGIN
        Dim width As Integer = pictureWidth - IMAGE_MARGIN

        If bmp Is Nothing Then
            bmp = CType(ImgDisc, Bitmap)
        End If

        ' Get the bitmap's factor.
        Dim factor1 As Double = CDbl(bmp.Width) / width
        Dim factor2 As Double = CDbl(bmp.Height) / height

        ' Use the larger factor.
        If factor1 > factor2 Then
            m_Factor = factor1
        Else
            m_Factor = factor2
        End If

        ' Draw the bitmap into the picture.
        Dim rectBitmap As New RectangleF(0, 0, bmp.Width, bmp.Height)
        Dim m_FactorWidth As Integer = CInt(rectBitmap.Width / m_Factor)
        Dim m_FactorHeight As Integer = CInt(rectBitmap.Height / m_Factor)
        m_FactorX0 = IMAGE_MARGIN + (width - m_FactorWidth) \ 2
        m_FactorY0 = IMAGE_MARGIN + (height - m_FactorHeight) \ 2

        Dim rectImage As New RectangleF(m_FactorX0, m_FactorY0, m_FactorWidth, m_FactorHeight)

        gr.DrawImage(bmp, rectImage, rectBitmap, GraphicsUnit.Pixel)

        If dsk IsNot Nothing Then
            pPaint_Activities(gr, dsk)
        End If

    End Sub

#End Region

#Region " Paint_Zoom "

    ''' <summary>
    ''' Paints the fitted disc and, when zooming is enabled, a magnified square around ZoomPoint.
    ''' </summary>
    Public Sub Paint_Zoom(ByVal gr As Graphics, ByVal pictureHeight As Integer, ByVal pictureWidth As Integer)
        Me.pPaint_Bitmap(gr, pictureHeight, pictureWidth)

        If Not Me.m_ZoomedArea Then
            Exit Sub
        End If

        'Calculamos las coordenadas punto central
        Dim pX As Integer = CInt((Me.m_ZoomPoint.X - Me.m_FactorX0) * Me.m_Factor)
        Dim pY As Integer = CInt((Me.m_ZoomPoint.Y - Me.m_FactorY0) * Me.m_Factor)

        ' The source square spans a quarter of the picture height in bitmap pixels and is drawn
        ' twice as large. For a picture 400 high, 100 bitmap pixels fill a 200×200 box, whatever
        ' m_Factor is.
        Dim sizeZ As Integer = CInt(pictureHeight / 4)
        Dim rectZoom As RectangleF = New RectangleF(pX - sizeZ \ 2, pY - sizeZ \ 2, sizeZ, sizeZ)

        'Dibujamos el rectangulo que corresponde con la posicion clickada
        Dim sizeRect As Integer = sizeZ * 2
        Dim pXpreview As Integer = Me.m_ZoomPoint.X - sizeRect \ 2
        Dim pYpreview As Integer = Me.m_ZoomPoint.Y - sizeRect \ 2
        Dim rectPreview As New RectangleF(pXpreview, pYpreview, sizeRect, sizeRect)

        gr.DrawImage(bmp, rectPreview, rectZoom, GraphicsUnit.Pixel)
        gr.DrawRectangle(Pens.CornflowerBlue, rectPreview.X, rectPreview.Y, rectPreview.Width, rectPreview.Height)

    End Sub
#End Region

    ''' <summary>
    ''' Draws one arc per Drive or Pause activity at the work-line radius. Nothing is drawn without
    ''' a valid angle or with an empty list.
    ''' </summary>
    Private Sub pPaint_Activities(ByVal gr As Graphics, ByVal m_disk As AnalogDisk.Disk)

        If Not m_disk.IsAngleValidate Then
            Exit Sub
        End If


        Dim listActivities As List(Of AnalogDisk.Disk.Activity) = m_disk.Actividades

        If listActivities.Count = 0 Then
            'Se ha producido algún error al capturar las actividades
            Exit Sub
        End If

        Dim sngAngleHoraExterior As Double = Me.getAngleFromTime(120)

        Dim sizeHoras As Integer = CInt(m_disk.DistanceExternalRadi / 2)

        Dim xHoraExterior As Integer = CInt(m_disk.Center.X + (sizeHoras) * Math.Sin(sngAngleHoraExterior * RADIAN))
        Dim yHoraExterior As Integer = CInt(m_disk.Center.Y + (sizeHoras + 20) * Math.Cos(sngAngleHoraExterior * RADIAN))

        ' The work-line radius in pixels is doubled into a diameter for DrawArc, plus 5.
        Dim alturaCirculos As Integer = Me.pConvertRelativeHeight(tachoInfo.WorkLine) * 2 + 5

        Dim activity As AnalogDisk.Disk.Activity
        Dim PenCurrent As Pen
        Dim penDrive As New Pen(My.Settings.Color_Drive, 7)
        Dim penPause As New Pen(My.Settings.Color_Pause, 7)
        Dim StartAngle As Integer
        Dim SweepAngle As Integer
        For i As Integer = 0 To listActivities.Count - 1
            activity = listActivities(i)
            ' Only Drive and Pause are drawn. DiskStart, DiskEnd and any other kind are skipped.
            Select Case activity.ai
                Case AnalogDisk.Disk.Activity.eActivity.Drive
                    PenCurrent = penDrive
                Case AnalogDisk.Disk.Activity.eActivity.Pause
                    PenCurrent = penPause
                Case Else
                    Continue For
            End Select
            StartAngle = CInt(Me.getAngleFromTime(activity.StartMinute))
            SweepAngle = CInt(activity.SizeMinutsAngle)

            Me.pDrawActivityArc(gr, PenCurrent, m_disk.Center, alturaCirculos, StartAngle, SweepAngle)
        Next
        penDrive.Dispose()
        penPause.Dispose()
    End Sub

    ''' <summary>
    ''' Each minute moves a quarter degree backwards from Angle00am, so 1440 minutes make a full
    ''' turn. With 270°, minute 600 gives 120 and minute 1200 gives -30, which wraps to 330.
    ''' </summary>
    Private Function getAngleFromTime(ByVal minutesFrom00 As Integer) As Double
        Dim _angle As Double = dsk.Angle00am - minutesFrom00 * 0.25
        If _angle < 0 Then _angle = 360 + _angle
        Return _angle
    End Function

    ''' <summary>
    ''' Turns a distance measured inward from the disc edge into a pixel radius. With TotalSizeRadio
    ''' 60, val 15 and an outer radius of 600 px, the result is 450 px.
    ''' </summary>
    Private Function pConvertRelativeHeight(ByVal val As Double) As Integer
        Dim iSize As Integer = CInt(Me.dsk.DistanceExternalRadi * (tachoInfo.TotalSizeRadio - val) / tachoInfo.TotalSizeRadio)
        Return iSize
    End Function

    ' Draw this arc on X.
    Private Sub pDrawActivityArc(ByVal _g As Graphics, _
        ByVal _Pen As Pen, ByVal _center As Point, _
        ByVal _Size As Integer, _
        ByVal _StartAngle As Integer, _
        ByVal _SweepAngle As Integer)

        ' Converts the disc angle to a GDI+ start angle, which runs clockwise from the positive x
        ' axis. For a StartAngle of 120, the result is 360 - 120 + 90 = 330.
        Dim angle1 As Integer
        If _StartAngle = 0 Then
            angle1 = 0
        Else
            angle1 = 360 - _StartAngle
        End If

        angle1 += 90

        'angle1 vale cero cuando la aguja de las horas está a la ordenada inferior
        Dim xc As Integer = pGetPX(_center.X)
        Dim yc As Integer = pGetPY(_center.Y)
        ' The diameter and the centre are scaled with the factors from the last pPaint_Bitmap
        ' call.
        Dim m_Size As Integer = CInt(_Size / m_Factor)

        _g.DrawArc(_Pen, xc - m_Size \ 2, yc - m_Size \ 2, m_Size, m_Size, angle1, _SweepAngle)

    End Sub

    ''' <summary>
    ''' Bitmap-to-picture mapping. It is meaningful only after pPaint_Bitmap has set m_FactorX0,
    ''' m_FactorY0 and m_Factor.
    ''' </summary>
    Private Function pGetPX(ByVal _x As Integer) As Integer
        Return CInt(Me.m_FactorX0 + _x / m_Factor)
    End Function

    Private Function pGetPY(ByVal _y As Integer) As Integer
        Return CInt(Me.m_FactorY0 + _y / m_Factor)
    End Function


#End Region

End Class
