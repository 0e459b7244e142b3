Imports System.Drawing
Imports System.Drawing.Imaging
Imports WelbeNex

Public Class ImageToolsTests

    <Fact>
    Public Sub ConvertBitmapToStandardTakesAScanReadFromABmpFile()
        ' The scanned pages are BMP files; read back under Mono they carry no resolution.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "welbenex_t_" & Guid.NewGuid().ToString("N") & ".bmp")
        ' A 24-bit source makes sure the conversion has to change the format to 32bppArgb.
        Using page As New Bitmap(40, 30, PixelFormat.Format24bppRgb)
            ' A single pixel off the centre would move if rows were flipped, since BMP stores rows
            ' bottom-up.
            page.SetPixel(5, 7, Color.Black)
            page.Save(file, ImageFormat.Bmp)
        End Using
        Using scan As New Bitmap(file)
            Using standard As Bitmap = ImageTools.ConvertBitmapToStandard(scan)
                Assert.Equal(PixelFormat.Format32bppArgb, standard.PixelFormat)
                Assert.Equal(New Size(40, 30), standard.Size)
                ' ToArgb is compared because Color equality also compares names, and GetPixel
                ' returns an unnamed colour.
                Assert.Equal(Color.Black.ToArgb(), standard.GetPixel(5, 7).ToArgb())
            End Using
        End Using
        ' The file is deleted only after the Using blocks, because a Bitmap loaded from a file
        ' keeps it locked until disposed.
        IO.File.Delete(file)
    End Sub

End Class
