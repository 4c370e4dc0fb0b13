''' <summary>
''' Exercises image resizing, canvas scaling and pixel comparison on solid-colour bitmaps from
''' Filled. Filled fixes each bitmap at 96 dpi, so sizes and resolutions compare the same wherever
''' the test runs. The resize cases trace the rounding of each method and show that none of them
''' enlarges an image. The scale cases read single pixels to find where the picture sits on its
''' canvas.
''' </summary>
Public Class ImageTests

    Private Shared Function Filled(w As Integer, h As Integer, c As Color) As Bitmap
        Dim bmp As New Bitmap(w, h)
        ' libgdiplus leaves a new bitmap at 0 dpi; files and Windows give 96.
        bmp.SetResolution(96, 96)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(c)
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub ResizeByPercentWidthAndHeight()
        Dim src As Bitmap = Filled(150, 100, Color.Red)
        ' Int truncates: 49.5 becomes 49.
        Dim small As Image = FunctionsEx.ImageResizeByPercent(src, 33, True)
        Assert.Equal(New Size(49, 33), small.Size)
        ' The resized image keeps the 96 dpi of its source.
        Assert.Equal(96.0F, small.HorizontalResolution)
        Dim big As Bitmap = Filled(1000, 750, Color.Red)
        ' The Decimal height rounds: 249.75 becomes 250.
        Assert.Equal(New Size(333, 250), FunctionsEx.ImageResizeByWidth(big, 333, False).Size)
        ' A height of 150 out of 750 is one fifth, so the width is 1000 / 5 = 200.
        Assert.Equal(New Size(200, 150), FunctionsEx.ImageResizeByHeight(big, 150, False).Size)
        ' Never upscales.
        Assert.Equal(src.Size, FunctionsEx.ImageResizeByWidth(src, 600, False).Size)
        Assert.Equal(src.Size, FunctionsEx.ImageResizeByHeight(src, 400, False).Size)
        ' A percentage of zero throws ArgumentException.
        Assert.Throws(Of ArgumentException)(Sub() FunctionsEx.ImageResizeByPercent(src, 0, False))
    End Sub

    <Fact>
    Public Sub ScaleOntoCanvasAndCompare()
        ' A 200x100 image on a square canvas keeps its scale and gets white bands above and below.
        Dim canvas As Bitmap = FunctionsEx.ImageScale(Filled(200, 100, Color.Blue), 50, 50)
        ' The larger side, 200, sets the square canvas. The 100-pixel-high image then leaves 50
        ' white rows above it and 50 below, so row 20 is white and row 100 is blue.
        Assert.Equal(New Size(200, 200), canvas.Size)
        Assert.Equal(Color.White.ToArgb, canvas.GetPixel(100, 20).ToArgb)
        Assert.Equal(Color.Blue.ToArgb, canvas.GetPixel(100, 100).ToArgb)
        ' TopLeft puts the image in rows 0 to 99 and the white band in rows 100 to 199.
        Dim top As Bitmap = FunctionsEx.ImageScale(Filled(200, 100, Color.Blue), 50, 50, ContentAlignment.TopLeft)
        Assert.Equal(Color.Blue.ToArgb, top.GetPixel(100, 20).ToArgb)
        Assert.Equal(Color.White.ToArgb, top.GetPixel(100, 180).ToArgb)

        Assert.True(FunctionsEx.ImageCompare(Filled(20, 10, Color.Blue), Filled(20, 10, Color.Blue)))
        Dim other As Bitmap = Filled(20, 10, Color.Blue)
        ' A single changed corner pixel is enough to make the comparison fail.
        other.SetPixel(19, 9, Color.Red)
        Assert.False(FunctionsEx.ImageCompare(Filled(20, 10, Color.Blue), other))
    End Sub

End Class
