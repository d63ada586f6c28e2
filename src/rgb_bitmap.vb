' Holds the pixels of a 24-bit RGB image in a managed byte array laid out with the row stride that
' GDI+ reports. Callers write pixels into the array in blue-green-red order. to_bmp copies the
' array into a new Bitmap and then flips it vertically, so array row 0 ends up as the bottom row
' of the image.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class rgb_bitmap
    Public bmparray() As Byte
    Public bmpstride As Integer
    Public bitmapsize As Integer
    Public width As Integer
    Public height As Integer

    ''' <summary>
    ''' A temporary bitmap is locked only to learn the padded stride. For example, width 10 needs 30
    ''' bytes per row, padded to 32.
    ''' </summary>
    Public Sub New(ByVal width As Integer, ByVal height As Integer)
        Dim bmp As New Bitmap(width, height, PixelFormat.Format24bppRgb)
        Dim bmpData As BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadWrite, bmp.PixelFormat)

        Me.width = width
        Me.height = height

        bmpstride = bmpData.Stride
        bitmapsize = bmpstride * height
        ReDim bmparray(height * bmpstride)
        bmp.UnlockBits(bmpData)
        bmp.Dispose()
    End Sub

    Public Function to_bmp() As Bitmap
        Dim bmp As New Bitmap(width, height, PixelFormat.Format24bppRgb)
        Dim bmpdata As BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadWrite, bmp.PixelFormat)
        bmpdata.Stride = bmpstride

        ' Copies bitmapsize bytes, one full stride per row, straight into the locked pixel memory.
        Marshal.Copy(bmparray, 0, bmpdata.Scan0, bitmapsize)
        bmp.UnlockBits(bmpdata)
        bmp.RotateFlip(System.Drawing.RotateFlipType.Rotate180FlipX)
        Return bmp
    End Function

    Public Sub set_pixel(ByVal x As Integer, ByVal y As Integer, ByVal farbe As Color)
        ' With stride 32, the pixel at x=2, y=1 fills indices 38, 39 and 40 with B, G and R.
        bmparray(y * bmpstride + x * 3) = farbe.B
        bmparray(y * bmpstride + x * 3 + 1) = farbe.G
        bmparray(y * bmpstride + x * 3 + 2) = farbe.R
    End Sub
End Class
