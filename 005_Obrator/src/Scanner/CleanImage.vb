' Trims a bitmap to the smallest rectangle that holds every pixel that is neither fully
' transparent nor pure white. The bitmap is converted to a standard format and copied into a byte
' buffer. Four outward scans then find the first content column and row from each side, and the
' region between them is copied into a new bitmap.
Imports System.Drawing.Drawing2D
Imports WelbeNex

Namespace Scanner

    Public Class CleanImage

        Private Const FORMATIMAGESTD As Imaging.PixelFormat = Imaging.PixelFormat.Format32bppArgb

        ''' <summary>
        ''' Bytes per pixel. The buffer size and every index assume 32-bit pixels.
        ''' </summary>
        Private Const FACTOR_STRIDE As Integer = 4

        ''' <summary>
        ''' Returns Nothing when the image has no content pixel. It returns the same instance when
        ''' there is nothing to trim, and otherwise a new bitmap with the same resolution. For
        ''' example, content in columns 10–89 and rows 5–74 of a 100×80 image gives an 80×70 crop
        ''' taken at (10, 5).
        ''' </summary>
        Public Shared Function DoClean(ByVal _Bitmap As Bitmap) As Bitmap

            If _Bitmap Is Nothing Then
                Return Nothing
            End If

            Dim bmpStd As Bitmap = ImageTools.ConvertBitmapToStandard(_Bitmap)
            Dim nBmpStride As Integer
            Dim bytBmp As Byte() = pConvertImageToByteArray(bmpStd, nBmpStride)
            ' Only the byte copy is needed from here on. The sizes of _Bitmap are used with that
            ' buffer, so the conversion has to keep width and height.
            If bmpStd IsNot _Bitmap Then bmpStd.Dispose()
            Dim nLeft As Integer = pSearchX(bytBmp, nBmpStride, _Bitmap.Width, _Bitmap.Height, 1)
            ' If no column has content, no row has any either, so this single check covers all
            ' four scans.
            If nLeft = -1 Then
                Return Nothing
            End If
            Dim nRight As Integer = pSearchX(bytBmp, nBmpStride, _Bitmap.Width, _Bitmap.Height, -1)
            Dim nTop As Integer = pSearchY(bytBmp, nBmpStride, _Bitmap.Width, _Bitmap.Height, 1)
            Dim nButtom As Integer = pSearchY(bytBmp, nBmpStride, _Bitmap.Width, _Bitmap.Height, -1)
            Dim nWidth As Integer = nRight - nLeft + 1
            Dim nHeight As Integer = nButtom - nTop + 1

            If nWidth = _Bitmap.Width AndAlso nHeight = _Bitmap.Height Then
                Return _Bitmap
            End If

            Dim bmp As New Bitmap(nWidth, nHeight, Imaging.PixelFormat.Format32bppArgb)
            If _Bitmap.HorizontalResolution > 0 Then bmp.SetResolution(_Bitmap.HorizontalResolution, _Bitmap.VerticalResolution)
            Dim _G As Graphics = Graphics.FromImage(bmp)
            Dim rectOrig As New Rectangle(0, 0, nWidth, nHeight)

            Dim rectCopy As New Rectangle(nLeft, nTop, nWidth, nHeight)
            _G.DrawImage(_Bitmap, rectOrig, rectCopy, GraphicsUnit.Pixel)
            _G.Dispose()

            Return bmp

        End Function

        ''' <summary>
        ''' Copies the locked pixels into a managed array and reports the stride used for row
        ''' offsets.
        ''' </summary>
        Private Shared Function pConvertImageToByteArray(ByVal _Bitmap As Bitmap, ByRef _BitmapStride As Integer) As Byte()
            Dim rectImage As New Rectangle(0, 0, _Bitmap.Width, _Bitmap.Height)
            Dim map As System.Drawing.Imaging.BitmapData
            map = _Bitmap.LockBits(rectImage, System.Drawing.Imaging.ImageLockMode.ReadOnly, _Bitmap.PixelFormat)
            Dim ptrColor As IntPtr = map.Scan0
            Dim nStrideColor As Integer = map.Stride
            ' With 4 bytes per pixel the stride equals Width × 4, so this size covers every row.
            Dim nSize As Integer = _Bitmap.Width * _Bitmap.Height * FACTOR_STRIDE ' 4 colors * _WidthPixel * _HeightPixel
            Dim arrBuffColor(nSize - 1) As Byte
            System.Runtime.InteropServices.Marshal.Copy(ptrColor, arrBuffColor, 0, nSize)
            _Bitmap.UnlockBits(map)
            _BitmapStride = nStrideColor
            Return arrBuffColor
        End Function

        ''' <summary>
        ''' Walks columns from the left (_Step 1) or the right (-1). It returns the first column
        ''' holding a content pixel, or -1 when there is none.
        ''' </summary>
        Private Shared Function pSearchX(ByRef _BufferColor As Byte(), ByVal _StrideColor As Integer, ByVal _Width As Integer, _
                                               ByVal _Height As Integer, ByVal _Step As Integer) As Integer
            Dim nIdx As Integer
            Dim X As Integer

            Dim X0 As Integer
            Dim XEnd As Integer
            If _Step = 1 Then 'izquierda -> derecha
                X0 = 0
                XEnd = _Width - 1
            Else '_Step=-1 | derecha -> izquierda
                X0 = _Width - 1
                XEnd = 0
            End If
            Dim nBtn As Integer

            For X = X0 To XEnd Step _Step
                For nBtn = 0 To _Height - 1
                    ' In 32bpp ARGB memory the bytes are blue, green, red and alpha, so +3 is
                    ' alpha and the three checks below test for pure white.
                    nIdx = nBtn * _StrideColor + X * FACTOR_STRIDE ' 4 pos = 4 colores
                    'alpha=0 -> nada
                    If _BufferColor(nIdx + 3) > 0 Then
                        If _BufferColor(nIdx) <> 255 Then Return X
                        If _BufferColor(nIdx + 1) <> 255 Then Return X
                        If _BufferColor(nIdx + 2) <> 255 Then Return X
                    End If
                Next nBtn
            Next X
            Return -1
        End Function

        ''' <summary>
        ''' Same test as pSearchX, walking rows from the top (_Step 1) or the bottom (-1).
        ''' </summary>
        Private Shared Function pSearchY(ByRef _BufferColor As Byte(), ByVal _StrideColor As Integer, ByVal _Width As Integer, _
                                               ByVal _Height As Integer, ByVal _Step As Integer) As Integer
            Dim nIdx As Integer
            Dim X As Integer
            Dim Y As Integer

            Dim Y0 As Integer
            Dim YEnd As Integer
            If _Step = 1 Then 'arriba -> abajo
                Y0 = 0
                YEnd = _Height - 1
            Else '_Step=-1 | abajo -> arriba
                Y0 = _Height - 1
                YEnd = 0
            End If
            For Y = Y0 To YEnd Step _Step
                For X = 0 To _Width - 1
                    nIdx = Y * _StrideColor + X * FACTOR_STRIDE 'Longitud*4 = 4 pos = 4 colores
                    'alpha=0 -> nada
                    If _BufferColor(nIdx + 3) > 0 Then
                        If _BufferColor(nIdx) <> 255 Then Return Y
                        If _BufferColor(nIdx + 1) <> 255 Then Return Y
                        If _BufferColor(nIdx + 2) <> 255 Then Return Y
                    End If
                Next X
            Next Y
            Return -1
        End Function

    End Class

End Namespace
