Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

''' <summary>
''' Resizing, negative, colour offsets and HSL operations on bitmaps.
''' </summary>
Public Class FilterGen

#Region "Resize"
    'Rescales the global bmpResizeX in place to intWidth x intHeight
    Public Sub BmpRes(ByVal intWidth As Integer, ByVal intHeight As Integer)
        ' bmpResizeX is pointed at the new bitmap FixedSize returns.
        bmpResizeX = FixedSize(bmpResizeX, intWidth, intHeight)
    End Sub

    Public Function FixedSize(ByVal bmpSource As Bitmap, ByVal intWidth As Integer, ByVal intHeight As Integer) As Bitmap
        ' The whole source is stretched into the new size with the shared itpInterpolation mode.
        Dim bmpResized As New Bitmap(intWidth, intHeight)
        Using grpResize As Graphics = Graphics.FromImage(bmpResized)
            grpResize.InterpolationMode = itpInterpolation
            grpResize.PixelOffsetMode = PixelOffsetMode.HighQuality
            grpResize.DrawImage(bmpSource, New Rectangle(0, 0, intWidth, intHeight), 0, 0, bmpSource.Width, bmpSource.Height, GraphicsUnit.Pixel)
        End Using
        Return bmpResized
    End Function
#End Region

#Region "Colour Matrix"
    'Redraws the image onto itself through the colour matrix
    Private Sub ApplyMatrix(ByVal imgTarget As Image, ByVal cmxMatrix As ColorMatrix)
        ' Drawing comes from a copy because the target is also the surface; SourceCopy writes the
        ' matrix result, alpha included, instead of blending it over the old pixels.
        Dim bmpCopy As New Bitmap(imgTarget)
        Dim imaAttr As New ImageAttributes
        imaAttr.SetColorMatrix(cmxMatrix)
        Using grpTarget As Graphics = Graphics.FromImage(imgTarget)
            grpTarget.CompositingMode = CompositingMode.SourceCopy
            grpTarget.DrawImage(bmpCopy, New Rectangle(0, 0, imgTarget.Width, imgTarget.Height), 0, 0, imgTarget.Width, imgTarget.Height, GraphicsUnit.Pixel, imaAttr)
        End Using
        bmpCopy.Dispose()
    End Sub

    'Inverts the colours in place
    Public Sub negative(ByVal imgTarget As Image)
        ' Each colour is multiplied by -1 and the last row adds 1, so a channel becomes 1 minus
        ' its value: 51 (0.2) becomes 204 (0.8). Alpha is unchanged.
        ApplyMatrix(imgTarget, New ColorMatrix(New Single()() {New Single() {-1, 0, 0, 0, 0}, New Single() {0, -1, 0, 0, 0}, New Single() {0, 0, -1, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {1, 1, 1, 0, 1}}))
    End Sub

    'Shifts the channels in place (1 = the full range of a channel), each kept within 0..255
    Public Sub OffsetMatrix(ByVal bmpTarget As Bitmap, ByVal sngR As Single, ByVal sngG As Single, ByVal sngB As Single)
        ' Locking as 32bppArgb gives bytes in blue, green, red, alpha order, so intOffset lists
        ' blue first and c stops at 2, leaving alpha alone.
        Dim bmdTarget As BitmapData = bmpTarget.LockBits(New Rectangle(0, 0, bmpTarget.Width, bmpTarget.Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        Dim bytPixels(bmdTarget.Stride * bmpTarget.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(bmdTarget.Scan0, bytPixels, 0, bytPixels.Length)
        ' Example: sngR 0.1 gives CInt(25.5) = 26, so red 240 becomes 266 and is clamped to 255.
        Dim intOffset() As Integer = {CInt(sngB * 255), CInt(sngG * 255), CInt(sngR * 255)}
        For i = 0 To bytPixels.Length - 4 Step 4
            For c = 0 To 2
                bytPixels(i + c) = CByte(Math.Max(0, Math.Min(255, bytPixels(i + c) + intOffset(c))))
            Next
        Next
        Runtime.InteropServices.Marshal.Copy(bytPixels, 0, bmdTarget.Scan0, bytPixels.Length)
        bmpTarget.UnlockBits(bmdTarget)
    End Sub
#End Region

#Region "HSL operations"
    'New bitmap: hue turned by sngHue degrees, saturation and lightness moved by -100..100
    Public Function HSL(ByVal bmpSource As Bitmap, ByVal sngHue As Single, ByVal sngSaturation As Single, ByVal sngLightness As Single) As Bitmap
        Dim bmpOut As New Bitmap(bmpSource.Width, bmpSource.Height, PixelFormat.Format32bppArgb)
        For y = 0 To bmpSource.Height - 1
            For x = 0 To bmpSource.Width - 1
                Dim clrX As Color = bmpSource.GetPixel(x, y)
                ' Adding 360 before Mod keeps shifts down to -360 in range: hue 350 turned by 30
                ' gives 740 Mod 360 = 20.
                Dim sngH = (clrX.GetHue + sngHue + 360) Mod 360
                ' Saturation is scaled: -100 gives grey, 100 doubles it, capped at 1.
                Dim sngS = Math.Max(0, Math.Min(1, clrX.GetSaturation * (1 + sngSaturation / 100)))
                Dim sngL = clrX.GetBrightness
                ' Negative lightness scales toward black; positive moves toward white by that
                ' share of the gap: 0.4 with 50 gives 0.4 + 0.6 x 0.5 = 0.7.
                sngL = If(sngLightness < 0, sngL * (1 + sngLightness / 100), sngL + (1 - sngL) * sngLightness / 100)
                ' The source alpha is kept; GetPixel and SetPixel make this one call per pixel.
                bmpOut.SetPixel(x, y, FromHSL(clrX.A, sngH, sngS, sngL))
            Next
        Next
        Return bmpOut
    End Function

    Public Function FromHSL(ByVal intAlpha As Integer, ByVal sngH As Single, ByVal sngS As Single, ByVal sngL As Single) As Color
        ' C is the chroma, X the middle component and M the amount added to all three. For H 120,
        ' S 1, L 0.5: C = 1, X = 0, M = 0, sector 2, so the colour is 0, 255, 0.
        Dim dblC = (1 - Math.Abs(2 * sngL - 1)) * sngS
        Dim dblX = dblC * (1 - Math.Abs((sngH / 60) Mod 2 - 1))
        Dim dblM = sngL - dblC / 2
        Dim dblRGB() As Double
        ' The 60-degree sector of the hue picks which channel gets C and which X; Mod 6 sends 360
        ' back to sector 0.
        Select Case CInt(Math.Floor(sngH / 60)) Mod 6
            Case 0 : dblRGB = {dblC, dblX, 0}
            Case 1 : dblRGB = {dblX, dblC, 0}
            Case 2 : dblRGB = {0, dblC, dblX}
            Case 3 : dblRGB = {0, dblX, dblC}
            Case 4 : dblRGB = {dblX, 0, dblC}
            Case Else : dblRGB = {dblC, 0, dblX}
        End Select
        Return Color.FromArgb(intAlpha, CInt((dblRGB(0) + dblM) * 255), CInt((dblRGB(1) + dblM) * 255), CInt((dblRGB(2) + dblM) * 255))
    End Function
#End Region

End Class
