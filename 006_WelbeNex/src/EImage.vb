' Keeps a grayscale copy of an image as one byte per pixel, stored row by row at index y * width +
' x, with 255 as the fill and fallback value. The bitmap constructor first normalizes the input
' through ImageTools and sizes and fills the buffer in Create. It then reads the locked 32-bit
' pixel bytes and averages each opaque pixel's red, green and blue into one gray byte.
' GetBitmapSprite rebuilds an opaque 32bpp ARGB bitmap from the buffer, optionally making it black
' and white at a threshold, and SaveDebug writes the unthresholded version to a file.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class EImage
    Implements IDisposable

    ''' <summary>
    ''' Bytes per pixel in the 32bpp layouts read and written here, ordered blue, green, red, alpha.
    ''' </summary>
    Private Const Channels As Integer = 4

    ''' <summary>
    ''' Serves as the opaque alpha for output pixels and also as the white gray value used for the
    ''' fill, for transparent pixels and for out-of-range reads.
    ''' </summary>
    Private Const Alpha As Byte = 255
    Private mWidth As Integer = 0
    Private mHeight As Integer = 0

    Private nTotalPixels As Integer = 0

    Private BitmapData As Byte() = Nothing

    Public Sub New(ByVal _Bitmap As Bitmap)
        If _Bitmap Is Nothing = True Then
            Throw New ArgumentException("")
        End If

        _Bitmap = ImageTools.ConvertBitmapToStandard(_Bitmap)

        mWidth = _Bitmap.Width
        mHeight = _Bitmap.Height

        Me.Create()

        Me.ConvertBitmaptoBitmapData(_Bitmap)

    End Sub

    Public Sub New(ByVal _width As Integer, ByVal _height As Integer)
        mWidth = _width
        mHeight = _height

        Me.Create()

    End Sub

    Private Sub Create()

        ' A zero or negative width or height, such as 0 x 10, gives no pixels and is rejected
        ' before any allocation.
        nTotalPixels = mWidth * mHeight

        If nTotalPixels <= 0 Then

            Throw New ArgumentException(StringDecoder.DecodeBase64Unicode("RQBSAFIATwBSADoAIABJAG4AYwBvAHIAcgBlAGMAdAAgAGQAaQBtAGUAbgBzAGkAbwBuAHMAOgAgAFcAaQBkAHQAaAAgAG8AcgAgAEgAZQBpAGcAaAB0AA=="))

        End If

        ReDim BitmapData(0 To nTotalPixels - 1)

        ' Every pixel starts at 255, so an image built from width and height alone reads as white.
        For i As Integer = 0 To nTotalPixels - 1
            BitmapData(i) = Alpha
        Next

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose

        BitmapData = Nothing

    End Sub

    Public ReadOnly Property Width() As Integer
        Get
            Return mWidth
        End Get
    End Property

    Public ReadOnly Property Height() As Integer
        Get
            Return mHeight
        End Get
    End Property


    Public Function GetPixelColor(ByVal x As Integer, ByVal y As Integer) As Byte

        ' Only the flattened index is checked, so an x past the row end reaches the next row: with
        ' width 10, (12, 0) reads index 12, which is the pixel at (2, 1).
        Dim i As Integer = (y * mWidth + x)

        If CorrectRange(i) = True Then
            Return BitmapData(i)
        End If

        Return Alpha

    End Function

    Public Sub SetColorGray(ByVal x As Integer, ByVal y As Integer, ByVal _Color As Byte)

        Dim i As Integer = (y * mWidth + x)

        If CorrectRange(i) = True Then
            BitmapData(i) = _Color
        End If

    End Sub

    Private Function CorrectRange(ByVal _Index As Integer) As Boolean

        If _Index < 0 OrElse _Index > (nTotalPixels - 1) Then
            Return False
        Else
            Return True
        End If

    End Function

    'Convert bitmap to grayscale matrix format
    Private Sub ConvertBitmaptoBitmapData(ByVal _Source As Bitmap)

        Dim Tmp As Byte = Nothing
        Dim nStride As Integer = 0

        Dim c As Byte() = EImage.GetArgbBytes(_Source, nStride)

        For y As Integer = 0 To mHeight - 1
            For x As Integer = 0 To mWidth - 1

                ' Offset of the pixel's first byte within the locked rows, computed from the
                ' stride (which may exceed width * 4) rather than from the width.
                Dim Red As Integer = y * nStride + x * EImage.Channels

                'clip only solid pixels
                If c(Red + 3) > 0 Then
                    Dim r As Byte = c(Red + 2)
                    Dim g As Byte = c(Red + 1)
                    Dim b As Byte = c(Red + 0)
                    Tmp = Me.ConvertRGBtoGray(r, g, b)
                Else
                    ' Pixels with zero alpha become white.
                    Tmp = Alpha
                End If

                Me.BitmapData(y * mWidth + x) = Tmp

            Next
        Next


    End Sub

    Private Function ConvertRGBtoGray(ByVal _Red As Byte, ByVal _Green As Byte, ByVal _Blue As Byte) As Byte

        ' Each channel is weighted by 0.3333 and 0.5 is added before CByte, which also rounds to
        ' nearest: (30, 60, 90) gives 60.494, stored as 60, and pure white gives 255.47, which
        ' stays 255.
        Return CByte((_Red * 0.3333) + (_Green * 0.3333) + (_Blue * 0.3333) + 0.5)

    End Function

    Private Shared Function GetArgbBytes(ByVal _Source As Bitmap, ByRef _Stride As Integer) As Byte()

        Dim rect As Rectangle = New Rectangle(0, 0, _Source.Width, _Source.Height)

        ' Locks the bitmap in its own pixel format, while the byte offsets used in
        ' ConvertBitmaptoBitmapData assume four bytes per pixel.
        Dim source_data As System.Drawing.Imaging.BitmapData = _Source.LockBits(rect, ImageLockMode.[ReadOnly], _Source.PixelFormat)

        Dim pPointer As IntPtr = source_data.Scan0
        Dim nStride As Integer = source_data.Stride

        Dim pLength As Integer = _Source.Width * _Source.Height * 4
        Dim p As Byte()

        ReDim p(0 To pLength - 1)

        Marshal.Copy(pPointer, p, 0, pLength)
        _Source.UnlockBits(source_data)

        ' Returned by reference so the caller can index rows with the real stride.
        _Stride = nStride
        Return p

    End Function

    Public Sub SetAislatePoint(ByVal _Threshold As Byte)

    End Sub


    Public Function GetBitmapSprite() As Bitmap

        ' GetBitmap treats -1 as the signal to skip thresholding and keep the gray levels.
        Return Me.GetBitmap(-1)

    End Function

    Public Function GetBitmapSprite(ByVal _MinThreshold As Byte) As Bitmap

        Return Me.GetBitmap(_MinThreshold)

    End Function

    Private Function GetBitmap(ByVal _Threshold As Integer) As Bitmap

        Dim nWidth As Integer = Me.Width
        Dim nHeight As Integer = Me.Height

        Dim Bitmap As Bitmap = New Bitmap(nWidth, nHeight, PixelFormat.Format32bppArgb)

        Dim bitmap_data As System.Drawing.Imaging.BitmapData = Bitmap.LockBits(New Rectangle(0, 0, nWidth, nHeight), ImageLockMode.[WriteOnly], Bitmap.PixelFormat)

        Dim pPointer As IntPtr = bitmap_data.Scan0
        Dim nStride As Integer = bitmap_data.Stride

        Dim pLength As Integer = nWidth * nHeight * EImage.Channels
        Dim p As Byte()

        Dim pIndex As Integer
        Dim Tmp As Byte

        ReDim p(0 To pLength - 1)

        For y As Integer = 0 To nHeight - 1
            For x As Integer = 0 To nWidth - 1
                pIndex = y * nStride + x * EImage.Channels

                Tmp = Me.GetPixelColor(x, y)

                ' With threshold 128, gray 127 becomes 0 and gray 128 becomes 255.
                If Not _Threshold = -1 Then
                    If Tmp < _Threshold Then
                        Tmp = 0 'black
                    Else
                        Tmp = 255
                    End If
                End If

                ' Alpha is always set to opaque, so pixels that were transparent in the source
                ' come back white rather than transparent.
                p(pIndex + 3) = Alpha
                p(pIndex + 2) = Tmp ' Red
                p(pIndex + 1) = Tmp ' Green
                p(pIndex + 0) = Tmp ' Blue
            Next
        Next

        Marshal.Copy(p, 0, pPointer, pLength)
        Bitmap.UnlockBits(bitmap_data)

        Return Bitmap

    End Function

    Public Sub SaveDebug(ByVal _FileOUTPUT As String)

        Dim Bitmap As Bitmap = Me.GetBitmapSprite()

        Bitmap.Save(_FileOUTPUT)

    End Sub

End Class
