' Brightness, contrast and saturation are adjusted through a GDI+ ColorMatrix built by GetMatrix.
' AdjImage takes values on a 0–255 scale, divides them down to fractions, and redraws the bitmap
' through the matrix. OptimizeImage renders a copy with contrast and saturation of 0.2 and
' averages its colour bytes. It then returns a brightness offset that pulls that average toward
' 128, with contrast and colorfulness fixed at 51.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Public Class clsColorAdj

    Public Shared Sub OptimizeImage(ByVal img As Bitmap, ByRef Brightness As Single, ByRef Contrast As Single, ByRef Colorfulness As Single)
        Dim avglevel As Byte
        Dim bmd As BitmapData
        Dim bm As Bitmap
        Dim bl As Single
        Dim cr As Single
        Dim cf As Single
        Dim allR As Long
        Dim allX As Long
        Dim gp As Graphics
        Dim w, h As Integer
        Dim im As ImageAttributes
        Dim r As Rectangle
        Dim i As Integer
        w = img.Width
        h = img.Height
        bm = New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
        gp = Graphics.FromImage(bm)
        im = New ImageAttributes
        im.SetColorMatrix(GetMatrix(0, 0.2, 0.2), ColorMatrixFlag.Default, ColorAdjustType.Bitmap)
        r = New Rectangle(0, 0, w, h)
        gp.DrawImage(img, r, 0, 0, w, h, GraphicsUnit.Pixel, im)
        gp.Dispose()
        im.Dispose()
        bmd = bm.LockBits(r, ImageLockMode.ReadOnly, PixelFormat.Format32bppRgb)
        allR = 0
        allX = 0
        ' In 32bpp data each pixel takes 4 bytes; skipping every fourth byte (indexes 3, 7, …)
        ' leaves only the three colour bytes in the sum. This relies on rows being exactly w*4
        ' bytes.
        For i = 0 To w * h * 4 - 1
            If (i + 1) Mod 4 <> 0 Then
                allR += Marshal.ReadByte(bmd.Scan0, i)
                allX += 1
            End If
        Next
        bm.UnlockBits(bmd)
        bm.Dispose()
        ' The mean is converted to Byte; for example a mean of 100.4 gives 100, so bl = 28, a
        ' brighter setting for a dark image.
        avglevel = allR / allX
        bl = (128 - avglevel)
        cr = 0.2
        cf = 0.2
        Brightness = bl
        ' 0.2*255 = 51, which AdjImage divides back to 0.2.
        Contrast = cr * 255
        Colorfulness = cf * 255
    End Sub
    Public Shared Function GetMatrix( _
            ByVal Brightness As Single, _
            ByVal Contrast As Single, _
            ByVal Saturation As Single) As ColorMatrix
        Dim tempBrightness As Single, tempContrast As Single
        Dim tempSaturation As Single
        Dim matColor As ColorMatrix
        Dim i As Integer, j As Integer
        tempBrightness = Brightness
        ' Positive contrast is squared and negative is not: 0.2 gives 1.44, while -0.2 gives 0.8.
        ' Saturation is handled the same way below.
        tempContrast = 1.0F + Contrast
        If (Contrast > 0) Then
            tempContrast = tempContrast * tempContrast
        End If
        tempSaturation = 1.0F + Saturation
        If (Saturation > 0) Then
            tempSaturation *= tempSaturation
        End If
        matColor = New ColorMatrix
        ' Alpha passes through unchanged, and the 1 in (4,4) keeps the translation row working.
        matColor(3, 3) = 1.0F
        matColor(4, 4) = 1
        For i = 0 To 2
            For j = 0 To 2
                ' Off-diagonal weights are (1-s)/3 and the diagonal adds s, then scales by
                ' contrast; with s = c = 1.44 the off-diagonal weight is about -0.147 and the
                ' diagonal about 1.862.
                matColor(i, j) = (1.0F - tempSaturation) / 3.0F
                If (j = i) Then
                    matColor(i, j) = matColor(i, j) + tempSaturation
                    matColor(i, j) = matColor(i, j) * tempContrast
                End If
            Next
            ' Row 4 adds brightness and shifts by 0.5*(1-c), which is -0.22 at c = 1.44, so higher
            ' contrast pulls the offset down.
            matColor(4, i) = (tempBrightness + 0.5 * (1.0F - tempContrast))
        Next
        Return matColor
    End Function

    Public Shared Sub AdjImage(ByRef img As Bitmap, ByVal Brightness As Single, ByVal Contrast As Single, ByVal Colorfulness As Single)
        ' Inputs on a 0–255 scale become fractions here; for example 51 becomes 0.2.
        Dim bl As Single = Brightness / 255
        Dim cr As Single = Contrast / 255
        Dim cf As Single = Colorfulness / 255
        Dim matColor As ColorMatrix = GetMatrix(bl, cr, cf)
        Dim g As Graphics = Graphics.FromImage(img)
        Dim bmRect As Rectangle = New Rectangle(0, 0, img.Width, img.Height)
        Dim imAtt As ImageAttributes
        imAtt = New ImageAttributes
        imAtt.SetColorMatrix(matColor)
        g.DrawImage(img, bmRect, 0, 0, (img.Width), (img.Height), GraphicsUnit.Pixel, imAtt)
        g.Dispose()
        imAtt.Dispose()
    End Sub

End Class
