' Stands in for ceTe.DynamicPDF.Imaging.ImageData of the commercial PDF library: a picture read from a file
' (JPEG, PNG, BMP, TIFF, GIF), kept as PNG/JPEG bytes for PDFsharp, with its pixel size and resolution.
' Nearest work: TIFF/GIF/BMP are decoded through System.Drawing and written as PNG (first frame only).
Namespace ceTe.DynamicPDF.Imaging

    Public Class ImageData
        Friend Bytes As Byte()
        Friend PixelWidth As Integer, PixelHeight As Integer
        Friend HorizontalDpi As Single, VerticalDpi As Single

        Public Shared Function GetImage(filePath As String) As ImageData
            Dim raw = System.IO.File.ReadAllBytes(filePath)
            Using ms As New System.IO.MemoryStream(raw), img = System.Drawing.Image.FromStream(ms)
                Dim d = FromBitmap(img)
                If img.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Jpeg) Then d.Bytes = raw
                Return d
            End Using
        End Function

        Friend Shared Function FromBitmap(img As System.Drawing.Image) As ImageData
            Dim d As New ImageData With {.PixelWidth = img.Width, .PixelHeight = img.Height,
                .HorizontalDpi = If(img.HorizontalResolution > 0, img.HorizontalResolution, 72),
                .VerticalDpi = If(img.VerticalResolution > 0, img.VerticalResolution, 72)}
            Using ms As New System.IO.MemoryStream()
                Using bmp As New System.Drawing.Bitmap(img)
                    bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                End Using
                d.Bytes = ms.ToArray()
            End Using
            Return d
        End Function
    End Class

End Namespace
