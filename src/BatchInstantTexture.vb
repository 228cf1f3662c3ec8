' Makes bitmaps tile seamlessly by copying strips or halves, giving them a linear alpha ramp and
' painting them back over the image's edges. CropPattern cuts a region, GenerateAlphaGradient
' fades it in one of four directions, and DrawSlices blends it onto a fresh 24-bit copy. Each step
' returns a new bitmap and leaves the caller's input unchanged. The Draw2x2 methods swap halves
' with a feathered join, and GenerateTexturePattern (also reached through RepeatMe) blends edge
' strips. The InstantDiagonal methods shear the image and wrap the overflow over a given
' background. The fields bmpClone, bmpCrop and bmpTMP hold intermediates that every call
' overwrites.
Imports System.Drawing.Imaging

Public Class BatchInstantTexture
    ''' <summary>
    ''' Point at which both InstantDiagonal methods lay their two halves onto the background.
    ''' </summary>
    Dim ptrPointX As Point
    ''' <summary>
    ''' Index 0 gets the right or lower half of the doubled canvas and index 1 the left or upper
    ''' half, as cut by the InstantDiagonal methods.
    ''' </summary>
    Dim bmpTMP(1) As Bitmap
    Dim bmpPad As Bitmap
    ''' <summary>
    ''' Working result of the Draw2x2 methods. The bitmap they return is this field's object, and
    ''' the next call replaces the field.
    ''' </summary>
    Dim bmpClone As Bitmap
    ''' <summary>
    ''' The two faded halves used by the Draw2x2 methods. GenerateTexturePattern uses its own local
    ''' four-element array instead.
    ''' </summary>
    Dim bmpCrop(1) As Bitmap

    ''' <summary>
    ''' Returns a new bitmap sized W by H that holds the source pixels from the rectangle at (X, Y).
    ''' </summary>
    Private Function CropPattern(ByVal intCrpX As Integer, ByVal intCrpY As Integer, ByVal intCrpW As Integer, ByVal intCrpH As Integer, ByVal bmpSource As Bitmap) As Bitmap
        Dim rect As New Rectangle(intCrpX, intCrpY, intCrpW, intCrpH)
        Dim bmpCropPattern As New Bitmap(intCrpW, intCrpH)
        Dim gr As Graphics = Graphics.FromImage(bmpCropPattern)

        gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
        gr.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.HighQuality
        gr.CompositingQuality = System.Drawing.Drawing2D.CompositingQuality.HighQuality

        ' The target rectangle keeps the copy pixel for pixel whatever the source's resolution
        gr.DrawImage(bmpSource, New Rectangle(0, 0, intCrpW, intCrpH), rect, GraphicsUnit.Pixel)
        gr.Dispose()
        Return bmpCropPattern
    End Function


    ''' <summary>
    ''' Replaces every pixel's alpha with a linear ramp and keeps its RGB, working on a clone.
    ''' Direction 0 rises left to right, 1 falls left to right, 2 falls top to bottom and 3 rises
    ''' top to bottom. Any other value returns an unfaded copy.
    ''' </summary>
    Private Function GenerateAlphaGradient(ByVal intDirection As Integer, ByVal bmpSource As Bitmap) As Bitmap

        'Alphagradient
        Dim imageOne As Bitmap = CType(bmpSource.Clone, Bitmap)
        Dim bmpTaken As New Bitmap(imageOne.Width, imageOne.Height)

        Dim c As Color
        Dim intColorRef As Integer
        Dim gr As Graphics = Graphics.FromImage(bmpTaken)

        Try
            Select Case intDirection
                Case 0
                    For x As Integer = 0 To imageOne.Width - 1
                        ' The rising ramp never reaches 255. For width 4, columns 0 to 3 get alpha
                        ' 0, 63, 127 and 191, and the falling variants give 255, 192, 128 and 64.
                        intColorRef = (255 * x) \ imageOne.Width
                        For y As Integer = 0 To imageOne.Height - 1
                            c = imageOne.GetPixel(x, y)
                            c = Drawing.Color.FromArgb(intColorRef, c.R, c.G, c.B)
                            imageOne.SetPixel(x, y, c)
                        Next
                    Next
                Case 1
                    For x As Integer = 0 To imageOne.Width - 1
                        intColorRef = (255 * x) \ imageOne.Width
                        For y As Integer = 0 To imageOne.Height - 1
                            c = imageOne.GetPixel(x, y)
                            c = Drawing.Color.FromArgb(255 - intColorRef, c.R, c.G, c.B)
                            imageOne.SetPixel(x, y, c)
                        Next
                    Next
                Case 2
                    For y As Integer = 0 To imageOne.Height - 1
                        intColorRef = (255 * y) \ imageOne.Height
                        For x As Integer = 0 To imageOne.Width - 1
                            c = imageOne.GetPixel(x, y)
                            c = Drawing.Color.FromArgb(255 - intColorRef, c.R, c.G, c.B)
                            imageOne.SetPixel(x, y, c)
                        Next
                    Next
                Case 3
                    For y As Integer = 0 To imageOne.Height - 1
                        intColorRef = (255 * y) \ imageOne.Height
                        For x As Integer = 0 To imageOne.Width - 1
                            c = imageOne.GetPixel(x, y)
                            c = Drawing.Color.FromArgb(intColorRef, c.R, c.G, c.B)
                            imageOne.SetPixel(x, y, c)
                        Next
                    Next
            End Select
        Catch ex As Exception
        End Try
        ' Runs even after a failed loop, because the Catch above swallows the error, so a partly
        ' faded image can come back. Copying into bmpTaken lets the clone be disposed.
        gr.DrawImage(imageOne, 0, 0)
        gr.Dispose()
        imageOne.Dispose()

        Return bmpTaken
    End Function

    'x2
    Public Function Draw2x2_TB(ByVal bmpSource As Bitmap) As Bitmap

        ' Swaps the top and bottom halves with a feathered join. For height 10, the top half fades
        ' in from transparent at y=5, and the bottom half, opaque at y=0, fades out toward y=4.
        ' Wrapping from the last row to the first therefore continues with source rows 4 and 5.
        ' With an odd height, the last source row falls in neither half and keeps its copied
        ' value.
        bmpPad = New Bitmap(bmpSource.Width, bmpSource.Height)

        bmpClone = New Bitmap(bmpSource)

        ' Errors are swallowed, and bmpClone then holds whatever stage was reached.
        Try

            bmpCrop(0) = CropPattern(0, 0, bmpSource.Width, bmpSource.Height \ 2, bmpSource)
            bmpCrop(1) = CropPattern(0, bmpSource.Height \ 2, bmpSource.Width, bmpSource.Height \ 2, bmpSource)

            bmpCrop(0) = GenerateAlphaGradient(3, bmpCrop(0))
            bmpCrop(1) = GenerateAlphaGradient(2, bmpCrop(1))

            Dim ptrPoint As New Point(0, bmpSource.Height \ 2)
            ' DrawSlices returns a new 24-bit bitmap, so alpha is flattened here and the second
            ' slice is blended over the first one's result.
            bmpClone = DrawSlices(bmpClone, bmpCrop(0), ptrPoint)


            ptrPoint = New Point(0, 0)
            bmpClone = DrawSlices(bmpClone, bmpCrop(1), ptrPoint)
        Catch ex As Exception
        End Try

        Return bmpClone
    End Function

    ''' <summary>
    ''' Horizontal counterpart of Draw2x2_TB. The left half fades in from the middle to the right
    ''' edge, and the right half, opaque at x=0, fades out toward the middle.
    ''' </summary>
    Public Function Draw2x2_LR(ByVal bmpSource As Bitmap) As Bitmap

        bmpPad = New Bitmap(bmpSource.Width, bmpSource.Height)

        bmpClone = New Bitmap(bmpSource)

        Try
            bmpCrop(0) = CropPattern(0, 0, bmpSource.Width \ 2, bmpSource.Height, bmpSource)
            bmpCrop(1) = CropPattern(bmpSource.Width \ 2, 0, bmpSource.Width \ 2, bmpSource.Height, bmpSource)

            bmpCrop(0) = GenerateAlphaGradient(0, bmpCrop(0))
            bmpCrop(1) = GenerateAlphaGradient(1, bmpCrop(1))

            ' The left half lands at the midpoint. For width 10, x is 5.
            Dim ptrPoint As New Point(bmpSource.Width \ 2, 0)
            bmpClone = DrawSlices(bmpClone, bmpCrop(0), ptrPoint)

            ptrPoint = New Point(0, 0)
            bmpClone = DrawSlices(bmpClone, bmpCrop(1), ptrPoint)
        Catch ex As Exception
        End Try

        Return bmpClone
    End Function

    ''' <summary>
    ''' Copies the source onto a new 24-bit canvas of the same size, which drops its alpha, then
    ''' alpha-blends the slice at ptrLocation. Any part of the slice past the canvas is clipped, and
    ''' neither input is disposed.
    ''' </summary>
    Private Function DrawSlices(ByVal bmpSource As Bitmap, ByVal bmpSlice As Bitmap, ByVal ptrLocation As Point) As Bitmap
        Dim bmpClone As New Bitmap(bmpSource)
        Dim bmpCanvas As New Bitmap(bmpSource.Width, bmpSource.Height, PixelFormat.Format24bppRgb)
        Dim gr As Graphics = Graphics.FromImage(bmpCanvas)

        gr.DrawImage(bmpClone, 0, 0, bmpClone.Width, bmpClone.Height)
        gr.Dispose()
        bmpClone.Dispose()

        Dim grTMPX As Graphics = Graphics.FromImage(bmpCanvas)

        grTMPX.DrawImage(bmpSlice, ptrLocation)

        grTMPX.Dispose()
        Return bmpCanvas
    End Function

    ''' <summary>
    ''' Paints faded copies of inner strips over the image's edges, first horizontally and then
    ''' vertically on that result. With width 400, step 4 and feather 2, columns 100–149 fade in
    ''' across x=350–399 and columns 150–199 fade out across x=0–49. The right edge thus runs into
    ''' the left edge with contiguous source columns.
    ''' </summary>
    Public Function GenerateTexturePattern(ByVal bmpSource As Bitmap, ByVal intStepB As Integer, ByVal intFeatherB As Integer) As Bitmap

        Dim bmpCrop(3) As Bitmap
        Dim intStrip(3) As Integer

        ' Integer division by zero throws when intStepB or intFeatherB is 0. If intStrip(1) comes
        ' out 0, CropPattern is asked for a zero-width bitmap. Example: width 400, step 4, feather
        ' 2 gives intStrip(0)=100 and intStrip(1)=50.
        intStrip(0) = bmpSource.Width \ intStepB
        intStrip(1) = intStrip(0) \ intFeatherB

        bmpCrop(0) = CropPattern(intStrip(0), 0, intStrip(1), bmpSource.Height, bmpSource)
        bmpCrop(1) = CropPattern((intStrip(0) + intStrip(1)), 0, intStrip(1), bmpSource.Height, bmpSource)

        bmpCrop(0) = GenerateAlphaGradient(0, bmpCrop(0))
        bmpCrop(1) = GenerateAlphaGradient(1, bmpCrop(1))

        Dim ptrPoint As New Point(0, 0)
        bmpSource = DrawSlices(bmpSource, bmpCrop(1), ptrPoint)

        ptrPoint = New Point(bmpSource.Width - intStrip(1), 0)
        bmpSource = DrawSlices(bmpSource, bmpCrop(0), ptrPoint)

        ' Measured on the horizontally blended image, which DrawSlices keeps at the original size.
        ' For height 300 with the same settings, rows 75–111 fade in at y=263–299 and rows 112–148
        ' fade out at y=0–36.
        intStrip(2) = bmpSource.Height \ intStepB
        intStrip(3) = intStrip(2) \ intFeatherB

        bmpCrop(2) = CropPattern(0, intStrip(2), bmpSource.Width, intStrip(3), bmpSource)
        bmpCrop(3) = CropPattern(0, (intStrip(2) + intStrip(3)), bmpSource.Width, intStrip(3), bmpSource)

        bmpCrop(2) = GenerateAlphaGradient(3, bmpCrop(2))
        bmpCrop(3) = GenerateAlphaGradient(2, bmpCrop(3))

        ptrPoint = New Point(0, bmpSource.Height - intStrip(3))
        bmpSource = DrawSlices(bmpSource, bmpCrop(2), ptrPoint)

        ptrPoint = New Point(0, 0)
        bmpSource = DrawSlices(bmpSource, bmpCrop(3), ptrPoint)

        Return bmpSource

    End Function

    ''' <summary>
    ''' Copies the background to a new 24-bit canvas and draws both slices at the same point, with
    ''' slice 2 over slice 1. The result takes the background's size, so larger slices are clipped
    ''' and smaller ones leave background showing.
    ''' </summary>
    Private Function DrawDiagonals(ByVal bmpSlice1 As Bitmap, ByVal bmpSlice2 As Bitmap, ByVal ptrLocation As Point, ByVal bmpCropBitmapB As Bitmap) As Bitmap
        Dim bmpClone As New Bitmap(bmpCropBitmapB)
        Dim bmpCanvas As New Bitmap(bmpCropBitmapB.Width, bmpCropBitmapB.Height, PixelFormat.Format24bppRgb)
        Dim gr As Graphics = Graphics.FromImage(bmpCanvas)

        gr.DrawImage(bmpClone, 0, 0, bmpClone.Width, bmpClone.Height)
        gr.Dispose()
        bmpClone.Dispose()

        Dim grTMPX As Graphics = Graphics.FromImage(bmpCanvas)
        grTMPX.DrawImage(bmpSlice1, ptrLocation)
        grTMPX.DrawImage(bmpSlice2, ptrLocation)
        grTMPX.Dispose()

        Return bmpCanvas
    End Function

    Public Function InstantDiagonal_hor(ByVal bmpSource As Bitmap, ByVal booSeamRetouch As Boolean, ByVal intStepB As Integer, ByVal intFeatherB As Integer, ByVal bmpCropBitmapB As Bitmap) As Bitmap

        ' With seam retouching on, edge blending runs first and the shear works on its result.
        ' Step and feather must then be non-zero.
        If booSeamRetouch Then
            bmpSource = GenerateTexturePattern(bmpSource, intStepB, intFeatherB)
        End If

        Dim bmpDouble As New Bitmap(bmpSource.Width * 2, bmpSource.Height)
        Dim grTMP As Graphics = Graphics.FromImage(bmpDouble)
        ' The source is stretched to twice its width. The parallelogram below has a top edge W+1
        ' pixels wide and a bottom-left corner at (W, H), so the image returns to about its own
        ' width. Each row is shifted right by an amount growing from 0 at the top to W at the
        ' bottom.
        Dim bmpTMP2 As New Bitmap(bmpSource, bmpSource.Width * 2, bmpSource.Height)
        Dim destPoints() As Point = {New Point(0, 0), New Point(bmpSource.Width + 1, 0), New Point(bmpSource.Width, bmpSource.Height)}
        grTMP.DrawImage(bmpTMP2, destPoints)
        grTMP.Dispose()


        ' Outside the parallelogram the new 32-bit canvas stays transparent. The left half
        ' therefore holds the upper-right triangle and the right half holds the overflow as a
        ' lower-left triangle, and layering them wraps the overflow back to the left.
        bmpTMP(0) = CropPattern(bmpSource.Width, 0, bmpSource.Width, bmpSource.Height, bmpDouble)
        bmpTMP(1) = CropPattern(0, 0, bmpSource.Width, bmpSource.Height, bmpDouble)

        Return (DrawDiagonals(bmpTMP(0), bmpTMP(1), ptrPointX, bmpCropBitmapB))
    End Function

    ''' <summary>
    ''' Vertical counterpart of InstantDiagonal_hor. Each column is pushed down in proportion to its
    ''' x, and the lower half of the doubled canvas, which holds what passed the source height, is
    ''' layered with the upper half so it wraps to the top.
    ''' </summary>
    Public Function InstantDiagonal_vert(ByVal bmpSource As Bitmap, ByVal booSeamRetouch As Boolean, ByVal intStepB As Integer, ByVal intFeatherB As Integer, ByVal bmpCropBitmapB As Bitmap) As Bitmap

        If booSeamRetouch Then
            bmpSource = GenerateTexturePattern(bmpSource, intStepB, intFeatherB)
        End If

        Dim bmpDouble As New Bitmap(bmpSource.Width, bmpSource.Height * 2)
        Dim grTMP As Graphics = Graphics.FromImage(bmpDouble)
        Dim bmpTMP2 As New Bitmap(bmpSource, bmpSource.Width, bmpSource.Height * 2)
        ' Same corner order as the horizontal variant. Here the upper-right corner sits at (Width,
        ' Height), shearing the right side down, and the lower-left at (0, Height+2).
        Dim destPoints() As Point = {New Point(0, 0), New Point(bmpSource.Width, bmpSource.Height), New Point(0, bmpSource.Height + 2)}
        grTMP.DrawImage(bmpTMP2, destPoints)
        grTMP.Dispose()


        bmpTMP(0) = CropPattern(0, bmpSource.Height, bmpSource.Width, bmpSource.Height, bmpDouble)
        bmpTMP(1) = CropPattern(0, 0, bmpSource.Width, bmpSource.Height, bmpDouble)

        Return (DrawDiagonals(bmpTMP(0), bmpTMP(1), ptrPointX, bmpCropBitmapB))
    End Function

    ''' <summary>
    ''' Passes its arguments straight to GenerateTexturePattern and returns that result.
    ''' </summary>
    Public Function RepeatMe(ByVal bmpSource As Bitmap, ByVal intStepB As Integer, ByVal intFeatherB As Integer) As Bitmap

        Return (GenerateTexturePattern(bmpSource, intStepB, intFeatherB))
    End Function

End Class
