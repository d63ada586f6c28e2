' Returns a copy of bild in which each pixel whose mask pixel equals maskenfarbe is recoloured,
' while other pixels keep the copied values. Pixels whose blue byte exceeds twice the red one get
' blue and red swapped and green divided by 3. One exact colour is replaced by another fixed one.
Imports System.Runtime.InteropServices

Module Farbmanipulation

    Function blau2rot(bild As Bitmap, maske As Bitmap, maskenfarbe As Color) As Bitmap
        blau2rot = bild.Clone
        Dim bmData As System.Drawing.Imaging.BitmapData
        bmData = bild.LockBits(New Rectangle(0, 0, bild.Width, bild.Height), System.Drawing.Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format24bppRgb)
        Dim bmmaske As System.Drawing.Imaging.BitmapData
        ' The mask is locked with bild's size and its bytes are read with bild's stride, so it
        ' must be at least as large as bild.
        bmmaske = maske.LockBits(New Rectangle(0, 0, bild.Width, bild.Height), System.Drawing.Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format24bppRgb)
        Dim bmData2 As System.Drawing.Imaging.BitmapData
        bmData2 = blau2rot.LockBits(New Rectangle(0, 0, bild.Width, bild.Height), System.Drawing.Imaging.ImageLockMode.ReadWrite, Imaging.PixelFormat.Format24bppRgb)
        Dim stride As Integer = bmData.Stride
        Dim Size As Integer = stride * bmData.Height
        Dim data(Size - 1) As Byte
        Dim datamaske(Size - 1) As Byte
        Dim dataOut(Size - 1) As Byte
        Marshal.Copy(bmData.Scan0, data, 0, Size)
        Marshal.Copy(bmmaske.Scan0, datamaske, 0, Size)
        Marshal.Copy(bmData2.Scan0, dataOut, 0, Size)
        Dim B, G, R As Integer
        Dim x, y As Integer
        For x = 0 To bild.Width - 1
            For y = 0 To bild.Height - 1
                B = datamaske(y * stride + x * 3)
                G = datamaske(y * stride + x * 3 + 1)
                R = datamaske(y * stride + x * 3 + 2)
                If B = maskenfarbe.B AndAlso G = maskenfarbe.G AndAlso R = maskenfarbe.R Then
                    ' In Format24bppRgb the bytes run blue, green, red, so here r2 holds blue and
                    ' b2 holds red.
                    Dim r2 As Integer = data(y * stride + x * 3)
                    Dim g2 As Integer = data(y * stride + x * 3 + 1)
                    Dim b2 As Integer = data(y * stride + x * 3 + 2)
                    If b2 = 30 AndAlso g2 = 144 AndAlso r2 = 255 Then
                        b2 = 220
                        g2 = 20
                        r2 = 60
                    Else

                        If r2 > b2 * 2 Then

                            swap(b2, r2)
                            ' The result is converted back to Integer, so 100 becomes 33.
                            g2 /= 3

                        End If
                    End If

                    dataOut(y * stride + x * 3) = r2
                    dataOut(y * stride + x * 3 + 1) = g2
                    dataOut(y * stride + x * 3 + 2) = b2


                End If
            Next
        Next
        ' Only the output copy is written back; bild and maske are only read.
        Marshal.Copy(dataOut, 0, bmData2.Scan0, Size)
        blau2rot.UnlockBits(bmData2)
        bild.UnlockBits(bmData)
        maske.UnlockBits(bmmaske)
    End Function

End Module
