' Recognizes image files by extension and converts images to Base64 text and back.
' CreateSquareThumbnail pads an image to a white square, shrinks it to the module-wide thumbnail
' size, round-trips it through JPEG and passes the result to ImageToBase64. The Base64 decoders
' turn such text back into a Bitmap or Image.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Module ImageUtilities
    ''' <summary>
    ''' Shared by every CreateSquareThumbnail call, so changing these values affects all later
    ''' thumbnails.
    ''' </summary>
    Public ThumbnailWidth As Integer = 64
    Public ThumbnailHeight As Integer = 64

    ''' <summary>
    ''' Expects the extension with its dot. Option Compare Text makes ".PNG" match, but ".jpeg"
    ''' returns False because it is not listed.
    ''' </summary>
    Public Function IsImageFileName(extension As String) As Boolean
        Dim z1() = {".jpg", ".bmp", ".gif", ".png", ".tif"}
        For q = 0 To z1.Length - 1
            If extension = z1(q) Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Keeps the aspect ratio, and newWidth wins over newHeight: a 200x100 source with newWidth 50
    ''' has ratio 2 and becomes 50x25. If neither is positive, the source size is kept.
    ''' </summary>
    Private Function ResizeBitmap(ByVal source As Bitmap, ByVal newWidth As Integer, ByVal newHeight As Integer) As Bitmap
        Dim ratio = source.Width / source.Height
        Dim newSize = source.Size
        If newWidth > 0 Then
            newSize = New Size(newWidth, newWidth / ratio)
        ElseIf newHeight > 0 Then
            newSize = New Size(newHeight * ratio, newHeight)
        End If

        Dim resized As New Bitmap(newSize.Width, newSize.Height)
        ' the resizing in output to System.Drawing.Bitmap
        Using g As Graphics = Graphics.FromImage(resized)
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.DrawImage(source, 0, 0, newSize.Width, newSize.Height)
        End Using
        Return resized
    End Function

    Public Function CreateSquareThumbnail(ByVal fileName As String) As String
        Try
            Dim result As String = ""
            Dim source As New Bitmap(fileName)
            Dim backColor = Color.White
            Dim l As Integer = 0
            Dim w As Integer = 0
            ' l is the longer side and w the difference, so a 300x200 image gives l=300 and w=100,
            ' and the image is drawn 50 pixels down.
            If source.Width > source.Height Then
                l = source.Width
                w = l - source.Height
            Else
                l = source.Height
                w = l - source.Width
            End If
            Dim bi As New Bitmap(l, l)

            Dim g = Graphics.FromImage(bi)
            Dim xi As Integer
            Dim yi As Integer
            Dim xj As Integer
            Dim yj As Integer
            Dim wx As Integer
            Dim wy As Integer
            ' The image is centred on the l-by-l canvas. The two bands beside it are painted
            ' white, as a new bitmap is transparent and JPEG stores no transparency.
            If source.Width > source.Height Then
                xi = 0
                yi = w \ 2
                xj = 0
                yj = l - (w - w \ 2)
                wx = l
                ' When w is odd the bands overlap the image by one pixel: for 300x199, w=101, the
                ' image covers rows 50 to 248 and each band is 51 high.
                wy = w - w \ 2
            Else
                xi = w \ 2
                yi = 0
                xj = l - (w - w \ 2)
                yj = 0
                wx = w - w \ 2
                wy = l
            End If
            Dim cb = New SolidBrush(Color.White)
            g.FillRectangle(cb, 0, 0, wx, wy)
            g.FillRectangle(cb, xj, yj, wx, wy)
            ' The image is drawn after the fills, so it covers that overlap row.
            g.DrawImage(source, xi, yi, source.Width, source.Height)
            cb.Dispose()
            g.Dispose()
            ' The square canvas means equal thumbnail dimensions add no distortion.
            Dim thumbnail As Image = bi.GetThumbnailImage(ThumbnailWidth, ThumbnailHeight, Function() False, IntPtr.Zero)
            Dim stream As MemoryStream = New MemoryStream()
            thumbnail.Save(stream, ImageFormat.Jpeg)
            ' The JPEG bytes are reloaded, so the image that gets encoded is the JPEG-compressed
            ' one.
            Dim jpegImage As Image = System.Drawing.Image.FromStream(stream)
            source.Dispose()
            bi.Dispose()
            result = ImageToBase64(jpegImage)
            jpegImage.Dispose()
            stream.Dispose()
            thumbnail.Dispose()
            Return result
        Catch ex As Exception

        End Try
        Return ""
    End Function

    Public Function ImageToBase64(image As Image) As String
        Dim converter As ImageConverter = New ImageConverter
        Dim bytes() As Byte = converter.ConvertTo(image, GetType(Byte()))
        Return Convert.ToBase64String(bytes)
    End Function

    Public Function Base64ToBitmap(ByVal base64 As String) As Bitmap
        Dim stream As New MemoryStream(Convert.FromBase64String(base64))
        Dim bitmap As Bitmap
        Using loaded As New Bitmap(stream)
            ' The result is copied into a new Bitmap so it stays valid after the stream is closed,
            ' because GDI+ images loaded from a stream need that stream for their lifetime.
            bitmap = New Bitmap(loaded)
        End Using
        stream.Close()
        stream = Nothing
        Return bitmap
    End Function

    Public Function Base64ToImage(ByVal base64 As String) As Image
        Dim stream As New MemoryStream
        ' Restores '+' characters that URL form decoding turns into spaces.
        base64 = base64.Replace(" ", "+")
        Dim bytes As Byte() = Convert.FromBase64String(base64)
        stream = New MemoryStream(bytes)

        ' The stream is not closed because the returned Image still reads from it.
        Return Image.FromStream(stream)
    End Function

    Public Function LoadImageFromFile(fileName As String) As Image
        Return Image.FromFile(fileName)
    End Function

End Module
