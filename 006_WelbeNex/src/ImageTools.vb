' Normalizes, scales, crops and measures System.Drawing bitmaps. Each copying method draws the
' source into a new bitmap through a Graphics object that is disposed right away, and carries over
' the source resolution only when it is positive. When no change is needed or a crop is rejected,
' the same Bitmap instance is returned, so a caller cannot assume the result is a separate object.
' TranslateDimensionsMM builds on GetSizeInMM, which turns pixels and dots per inch into
' millimetres.
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class ImageTools
	Friend Const DefaultPixelFormat As PixelFormat = PixelFormat.Format32bppArgb
       Private Const DEFAULT_PIXELFORMAT_BYTECOUNT As Integer = 4

	Public Shared Function ConvertBitmapToStandard(ByVal pOriginal As Bitmap) As Bitmap
		' A null input yields a blank 1x1 bitmap rather than Nothing.
		If pOriginal Is Nothing Then
			Return New Bitmap(1, 1)
		End If

		Select Case pOriginal.PixelFormat
               Case PixelFormat.Format32bppArgb
				' Already in the target format, so the input itself is returned, not a copy.
				Return pOriginal
               Case Else
				' we need to duplicate the original bitmap to keep constant the input parameter
                   ' 32 bpp with Alpha
				Dim dupBitmap As Bitmap = New Bitmap(pOriginal.Width, pOriginal.Height, PixelFormat.Format32bppArgb)
				If pOriginal.HorizontalResolution > 0 Then dupBitmap.SetResolution(pOriginal.HorizontalResolution, pOriginal.VerticalResolution)
				Dim g As Graphics = Graphics.FromImage(dupBitmap)
				g.DrawImageUnscaled(pOriginal, 0, 0)
				g.Dispose()

				Return dupBitmap
		End Select

	End Function

	Friend Shared Function ScaleBitmap(ByVal pOriginal As Bitmap, ByVal scale As Double) As Bitmap
		' we need to duplicate the original bitmap
		If scale = 1 Then
			' A scale of exactly 1 returns the input itself.
			Return pOriginal
		End If

		' CInt rounds, so 100 pixels at scale 0.333 gives 33.3, which becomes 33.
		Dim new_scaleWidth As Integer = CInt(pOriginal.Width * scale)
		Dim new_scaleHeight As Integer = CInt(pOriginal.Height * scale)

		' 32 bpp with Alpha
		Dim dupBitmap As Bitmap = New Bitmap(new_scaleWidth, new_scaleHeight, PixelFormat.Format32bppArgb)

		If pOriginal.HorizontalResolution > 0 Then dupBitmap.SetResolution(pOriginal.HorizontalResolution, pOriginal.VerticalResolution)
		Dim g As Graphics = Graphics.FromImage(dupBitmap)
		g.DrawImage(pOriginal, 0, 0, new_scaleWidth, new_scaleHeight)
		g.Dispose()

		Return dupBitmap

	End Function


	Friend Shared Function CropBitmap(ByVal pOriginal As Bitmap, ByVal pRectangle As Rectangle) As Bitmap
		If pRectangle = New Rectangle() Then
			Return pOriginal
		End If

		' we need to duplicate the original bitmap, keeping the same resolution however
		If pRectangle.X < 0 OrElse pRectangle.Y < 0 OrElse pRectangle.Width <= 0 OrElse pRectangle.Height <= 0 OrElse pRectangle.Width > pOriginal.Width OrElse pRectangle.Height > pOriginal.Height OrElse pRectangle.X > pOriginal.Width - 1 OrElse pRectangle.Y > pOriginal.Height - 1 OrElse pRectangle.Right > pOriginal.Width OrElse pRectangle.Bottom > pOriginal.Height Then
			' Any rectangle that is not fully inside the bitmap is ignored and the input comes
			' back uncropped.
			Return pOriginal
		End If

		' 32 bpp by default
		Dim dupBitmap As Bitmap = New Bitmap(pRectangle.Width, pRectangle.Height)
 
		If pOriginal.HorizontalResolution > 0 Then dupBitmap.SetResolution(pOriginal.HorizontalResolution, pOriginal.VerticalResolution)
		Dim g As Graphics = Graphics.FromImage(dupBitmap)
		' Copies the source region given in pixels to the new bitmap's origin.
		g.DrawImage(pOriginal, 0, 0, pRectangle, GraphicsUnit.Pixel)
		g.Dispose()

		Return dupBitmap

	End Function

	Public Shared Function TranslateDimensionsMM(ByVal _Bitmap As Bitmap) As SizeF
		Dim width_mm As Double = GetSizeInMM(_Bitmap.Width, _Bitmap.HorizontalResolution)
		Dim height_mm As Double = GetSizeInMM(_Bitmap.Height, _Bitmap.VerticalResolution)
		' Sizes are rounded to whole millimetres before becoming SizeF: 300 pixels at 96 dpi is
		' 3.125 inches, 79.375 mm, stored as 79.
		Dim dimensions_mm As Size = New Size(CInt(width_mm), CInt(height_mm))

		Return CType(dimensions_mm, SizeF)

	End Function

	''' <summary>
	''' This is really just a simple math, not much
	''' </summary>
	Public Shared Function GetSizeInMM(ByVal _SizeInPixels As Single, ByVal _Resolution As Single) As Single
		' Pixels divided by dots per inch gives inches, which are then converted to millimetres.
		Dim fl_sizeMM As Double = (_SizeInPixels / _Resolution)

		Return InchToMM(fl_sizeMM)
	End Function

	Private Shared Function InchToMM(ByVal d As Double) As Single
		Return CSng(d * 25.4)
	End Function
End Class
