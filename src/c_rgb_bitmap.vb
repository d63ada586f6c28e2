' Keeps a 24-bit RGB image as a raw byte array that callers fill pixel by pixel and then turn into
' a Bitmap.
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Runtime.InteropServices

Public Class c_rgb_bitmap
    Public bmparray() As Byte
    Public bmpstride As Integer
    Public bitmapsize As Integer
    Public width, height As Integer
    Sub New(width As Integer, height As Integer)
        Me.width = width
        Me.height = height

        Dim bmp As New Bitmap(width, height, PixelFormat.Format24bppRgb)
        Dim bmp_data As BitmapData = bmp.LockBits(New Rectangle(0, 0, width, height), ImageLockMode.ReadWrite, bmp.PixelFormat)
        ' The row stride, padded by GDI+, is read from a locked temporary bitmap; a width of 3
        ' gives 9 bytes padded to 12.
        bmpstride = bmp_data.Stride
        bmp.UnlockBits(bmp_data)
        bmp.Dispose()

        bitmapsize = bmpstride * height
        ReDim bmparray(height * bmpstride)
    End Sub

    Function to_bmp() As Bitmap
        Dim bmp As New Bitmap(width, height, PixelFormat.Format24bppRgb)
        Dim bmp_data As BitmapData = bmp.LockBits(New Rectangle(0, 0, width, height), ImageLockMode.ReadWrite, bmp.PixelFormat)
        bmp_data.Stride = bmpstride
        Marshal.Copy(bmparray, 0, bmp_data.Scan0, bitmapsize)
        bmp.UnlockBits(bmp_data)
        ' The flip makes row 0 of the array the bottom row of the result.
        bmp.RotateFlip(RotateFlipType.RotateNoneFlipY)
        Return bmp
    End Function

    Sub set_pixel(x As Integer, y As Integer, farbe As Color)
        ' Bytes go in blue, green, red order.
        bmparray(y * bmpstride + x * 3) = farbe.B
        bmparray(y * bmpstride + x * 3 + 1) = farbe.G
        bmparray(y * bmpstride + x * 3 + 2) = farbe.R
    End Sub
End Class
