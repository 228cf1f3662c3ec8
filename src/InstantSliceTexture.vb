' Builds tileable textures from a bitmap with GDI+: it hides the seams you get when a picture is
' repeated side by side, using a feathered wrap-around offset, an edge retouch and a diagonal
' shear. CropPattern cuts regions out, GenerateAlphaGradient turns a cut into a linear fade, and
' the fade is drawn back over a bitmap so the pixels beneath show through its transparent end.
' Positions and strip sizes come from the frmMain scroll bars and combo box, and from the shared
' values bmpCropBitmap, intFeather and intStep. Several methods draw straight onto the bitmap they
' are given or onto bmpCropBitmap, so a caller that needs the original must pass a copy.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D


Public Class InstantSliceTexture


    Dim ptrPointX As Point
    ''' <summary>
    ''' Two-slot buffer shared by both diagonal methods: slot 0 gets the wrapped half of the sheared
    ''' image and slot 1 the left or top half.
    ''' </summary>
    Dim bmpTMP(1) As Bitmap
    Dim bmpPad As Bitmap
    Dim bmpClone As Bitmap
    Dim bmpCrop() As Bitmap
    Dim ptrPoint As Point
    ''' <summary>
    ''' Scratch bitmaps reused by the four edge builders; each call replaces them.
    ''' </summary>
    Dim bmpTmpCut As Bitmap
    Dim bmpTmpBody As Bitmap
    ''' <summary>
    ''' Results of the edge builders, read by InstantMerge right after it calls them.
    ''' </summary>
    Dim bmpX_Left, bmpX_Right As Bitmap
    Dim bmpY_Top, bmpY_Bottom As Bitmap
    ''' <summary>
    ''' Shared Graphics, created and disposed inside each builder and in InstantMerge, so these
    ''' methods must not overlap.
    ''' </summary>
    Dim gMerge As Graphics

#Region "Instant_Sliptexture"

    ''' <summary>
    ''' Returns a new bitmap of intCrpW by intCrpH holding the source region at those coordinates. A
    ''' zero or negative size makes the Bitmap constructor throw. The caller owns the result.
    ''' </summary>
    Private Function CropPattern(ByVal intCrpX As Integer, ByVal intCrpY As Integer, ByVal intCrpW As Integer, ByVal intCrpH As Integer, _
                        ByVal bmpSource As Bitmap) As Bitmap
        Dim rect As New Rectangle(intCrpX, intCrpY, intCrpW, intCrpH)
        Dim bmp2 As New Bitmap(intCrpW, intCrpH)
        Dim g2 As Graphics
        g2 = Graphics.FromImage(bmp2)
        g2.InterpolationMode = InterpolationMode.HighQualityBicubic
        g2.PixelOffsetMode = PixelOffsetMode.HighQuality
        g2.CompositingQuality = CompositingQuality.HighQuality
        g2.DrawImage(bmpSource, 0, 0, rect, GraphicsUnit.Pixel)
        g2.Dispose()
        Return bmp2
    End Function

    ''' <summary>
    ''' Returns a copy whose alpha runs linearly along one axis, replacing any alpha the pixels had:
    ''' 0 rises left to right, 1 falls left to right, 2 falls top to bottom, 3 rises top to bottom.
    ''' Any other value gives an unchanged copy.
    ''' </summary>
    Private Function GenerateAlphaGradient(ByVal intDirection As Integer, ByVal bmpSource As Bitmap) As Bitmap
        Dim bmpTmp As Bitmap
        Dim bmpClone As Bitmap
        Dim clrPixel As Color
        bmpClone = CType(bmpSource.Clone, Bitmap)
        bmpTmp = New Bitmap(bmpClone.Width, bmpClone.Height)
        Dim g As Graphics = Graphics.FromImage(bmpTmp)
        Dim intTMP As Integer
        ' An exception from the pixel loop is swallowed, so a partly faded clone is still copied
        ' into the result.
        Try
            Select Case intDirection
                Case 0
                    For X As Integer = 0 To bmpClone.Width - 1
                        ' The alpha is never quite 255 at the far end: with Width 10, column 0
                        ' gets 0 and column 9 gets 2295 \ 10 = 229.
                        intTMP = (255 * X) \ bmpClone.Width
                        For Y As Integer = 0 To bmpClone.Height - 1
                            clrPixel = bmpClone.GetPixel(X, Y)
                            clrPixel = Color.FromArgb(intTMP, clrPixel.R, clrPixel.G, clrPixel.B)
                            bmpClone.SetPixel(X, Y, clrPixel)
                        Next
                    Next

                Case 1
                    For X As Integer = 0 To bmpClone.Width - 1
                        intTMP = (255 * X) \ bmpClone.Width
                        For Y As Integer = 0 To bmpClone.Height - 1
                            clrPixel = bmpClone.GetPixel(X, Y)
                            clrPixel = Color.FromArgb(255 - intTMP, clrPixel.R, clrPixel.G, clrPixel.B)
                            bmpClone.SetPixel(X, Y, clrPixel)
                        Next
                    Next

                Case 2
                    For Y As Integer = 0 To bmpClone.Height - 1
                        intTMP = (255 * Y) \ bmpClone.Height
                        For X As Integer = 0 To bmpClone.Width - 1
                            clrPixel = bmpClone.GetPixel(X, Y)
                            clrPixel = Color.FromArgb(255 - intTMP, clrPixel.R, clrPixel.G, clrPixel.B)
                            bmpClone.SetPixel(X, Y, clrPixel)
                        Next
                    Next

                Case 3
                    For Y As Integer = 0 To bmpClone.Height - 1
                        intTMP = (255 * Y) \ bmpClone.Height
                        For X As Integer = 0 To bmpClone.Width - 1
                            clrPixel = bmpClone.GetPixel(X, Y)
                            clrPixel = Color.FromArgb(intTMP, clrPixel.R, clrPixel.G, clrPixel.B)
                            bmpClone.SetPixel(X, Y, clrPixel)
                        Next
                    Next

            End Select

        Catch ex As Exception

        End Try
        ' The faded clone is drawn onto an empty transparent bitmap, and the clone is disposed.
        g.DrawImage(bmpClone, 0, 0)
        g.Dispose()
        bmpClone.Dispose()
        Return bmpTmp
    End Function

    ''' <summary>
    ''' Draws onto bmpSource itself and returns that same object, so the caller's bitmap is changed.
    ''' </summary>
    Private Function DrawSlices(ByVal bmpSource As Bitmap, ByVal bmpSlice As Bitmap, ByVal ptrLocation As Point) As Bitmap
        Dim g As Graphics = Graphics.FromImage(bmpSource)
        g.DrawImage(bmpSlice, ptrLocation)
        g.Dispose()
        Return bmpSource
    End Function

    ''' <summary>
    ''' Builds bmpX_Left, a full copy of the source whose first hsbW + 9 columns fade in from
    ''' transparent, so its left edge can blend over what lies beneath.
    ''' </summary>
    Private Sub X_Left_L_R(ByVal bmpSource As Bitmap)

        ' The canvas is sized from bmpCropBitmap while every crop comes from bmpSource, so the two
        ' are expected to have the same size.
        bmpTmpBody = New Bitmap(bmpCropBitmap.Width, bmpCropBitmap.Height)
        bmpTmpCut = CType(CropPattern(0, 0, (frmMain.hsbW.Value) + 9, bmpSource.Height, bmpSource).Clone, Bitmap)
        bmpTmpCut = GenerateAlphaGradient(0, bmpTmpCut)
        gMerge = Graphics.FromImage(bmpTmpBody)
        gMerge.DrawImage(bmpTmpCut, 0, 0, bmpTmpCut.Width, bmpTmpCut.Height)
        ' The columns after the strip are copied without a fade. With hsbW at 11 and a width of
        ' 100, columns 0 to 19 fade and columns 20 to 99 are opaque.
        bmpTmpCut = CType(CropPattern((frmMain.hsbW.Value) + 9, 0, bmpTmpBody.Width - ((frmMain.hsbW.Value) + 9), bmpSource.Height, bmpSource).Clone, Bitmap)
        gMerge.DrawImage(bmpTmpCut, (frmMain.hsbW.Value) + 9, 0, bmpTmpCut.Width, bmpTmpCut.Height)
        bmpX_Left = CType(bmpTmpBody.Clone, Bitmap)
        gMerge.Dispose()

    End Sub

    ''' <summary>
    ''' Mirror of X_Left_L_R: the last hsbW + 9 columns fade out toward the right edge, and the rest
    ''' is copied opaque starting at x = 0.
    ''' </summary>
    Private Sub X_Right_R_L(ByVal bmpSource As Bitmap)
        bmpTmpBody = New Bitmap(bmpCropBitmap.Width, bmpCropBitmap.Height)
        bmpTmpCut = CType(CropPattern(bmpSource.Width - ((frmMain.hsbW.Value) + 9), 0, (frmMain.hsbW.Value) + 9, bmpSource.Height, bmpSource).Clone, Bitmap)
        bmpTmpCut = GenerateAlphaGradient(1, bmpTmpCut)
        gMerge = Graphics.FromImage(bmpTmpBody)
        gMerge.DrawImage(bmpTmpCut, bmpSource.Width - ((frmMain.hsbW.Value) + 9), 0, bmpTmpCut.Width, bmpTmpCut.Height)
        bmpTmpCut = CType(CropPattern(0, 0, (bmpTmpBody.Width) - ((frmMain.hsbW.Value) + 9), bmpSource.Height, bmpSource).Clone, Bitmap)
        gMerge.DrawImage(bmpTmpCut, 0, 0, bmpTmpCut.Width, bmpTmpCut.Height)
        bmpX_Right = CType(bmpTmpBody.Clone, Bitmap)
        gMerge.Dispose()
    End Sub

    ''' <summary>
    ''' Vertical form of X_Left_L_R: the top hsbH + 9 rows fade in going downward, and the rows
    ''' below stay opaque.
    ''' </summary>
    Private Sub Y_Top_T_B(ByVal bmpSource As Bitmap)
        bmpTmpBody = New Bitmap(bmpCropBitmap.Width, bmpCropBitmap.Height)
        bmpTmpCut = CType(CropPattern(0, 0, bmpSource.Width, (frmMain.hsbH.Value) + 9, bmpSource).Clone, Bitmap)
        bmpTmpCut = GenerateAlphaGradient(3, bmpTmpCut)
        gMerge = Graphics.FromImage(bmpTmpBody)
        gMerge.DrawImage(bmpTmpCut, 0, 0, bmpTmpCut.Width, bmpTmpCut.Height)
        bmpTmpCut = CType(CropPattern(0, (frmMain.hsbH.Value) + 9, bmpSource.Width, bmpTmpBody.Height - ((frmMain.hsbH.Value) + 9), bmpSource).Clone, Bitmap)
        gMerge.DrawImage(bmpTmpCut, 0, (frmMain.hsbH.Value) + 9, bmpTmpCut.Width, bmpTmpCut.Height)
        bmpY_Top = CType(bmpTmpBody.Clone, Bitmap)
        gMerge.Dispose()
    End Sub
    ''' <summary>
    ''' Vertical form of X_Right_R_L: the bottom hsbH + 9 rows fade out toward the bottom edge.
    ''' </summary>
    Private Sub Y_Bottom_B_T(ByVal bmpSource As Bitmap)
        bmpTmpBody = New Bitmap(bmpCropBitmap.Width, bmpCropBitmap.Height)
        bmpTmpCut = CType(CropPattern(0, bmpSource.Height - ((frmMain.hsbH.Value) + 9), bmpSource.Width, (frmMain.hsbH.Value) + 9, bmpSource).Clone, Bitmap)
        bmpTmpCut = GenerateAlphaGradient(2, bmpTmpCut)
        gMerge = Graphics.FromImage(bmpTmpBody)
        gMerge.DrawImage(bmpTmpCut, 0, bmpSource.Height - ((frmMain.hsbH.Value) + 9), bmpTmpCut.Width, bmpTmpCut.Height)
        bmpTmpCut = CType(CropPattern(0, 0, bmpSource.Width, bmpTmpBody.Height - ((frmMain.hsbH.Value) + 9), bmpSource).Clone, Bitmap)
        gMerge.DrawImage(bmpTmpCut, 0, 0, bmpTmpCut.Width, bmpTmpCut.Height)
        bmpY_Bottom = CType(bmpTmpBody.Clone, Bitmap)
        gMerge.Dispose()
    End Sub
    ''' <summary>
    ''' Shifts the image with wrap-around by hsbX across and hsbY down, and feathers both seams. The
    ''' horizontal pass draws on bmpSource itself; the vertical pass works on a copy, which is
    ''' returned.
    ''' </summary>
    Public Function InstantMerge(ByVal bmpSource As Bitmap) As Bitmap
        X_Left_L_R(bmpSource)
        X_Right_R_L(bmpSource)
        gMerge = Graphics.FromImage(bmpSource)
        ' The two copies meet at hsbX. With a width of 100 and hsbX at 30, the right copy covers x
        ' -70 to 29 and the left copy covers x 30 to 129, clipped at 99. Their faded strips fall
        ' on either side of the seam, so the original pixels show through there.
        gMerge.DrawImage(bmpX_Left, frmMain.hsbX.Value, 0, bmpX_Left.Width, bmpX_Left.Height)
        gMerge.DrawImage(bmpX_Right, -bmpX_Right.Width + frmMain.hsbX.Value, 0, bmpX_Right.Width, bmpX_Right.Height)
        gMerge.Dispose()
        ' The copy is taken after the horizontal pass, so the vertical pass builds on that result.
        Dim bmpTmp As Bitmap = CType(bmpSource.Clone, Bitmap)
        Y_Top_T_B(bmpTmp)
        Y_Bottom_B_T(bmpTmp)
        gMerge = Graphics.FromImage(bmpTmp)
        gMerge.DrawImage(bmpY_Top, 0, frmMain.hsbY.Value, bmpY_Top.Width, bmpY_Top.Height)
        gMerge.DrawImage(bmpY_Bottom, 0, (-bmpY_Bottom.Height) + frmMain.hsbY.Value, bmpY_Bottom.Width, bmpY_Bottom.Height)
        gMerge.Dispose()
        Return bmpTmp
    End Function

    ''' <summary>
    ''' Makes the left and right edges, and/or the top and bottom edges, continuous. Each edge gets
    ''' a fading copy of two neighbouring interior strips, chosen by the cobSeamRetouch text.
    ''' </summary>
    Public Function GenerateTexturePattern(ByVal bmpSource As Bitmap) As Bitmap
        Dim intStrip(3) As Integer
        Dim bmpTMP(3) As Bitmap
        ' If intFeather is 4, intStep is 2 and the width is 200, then strip 0 is 50 and strip 1 is
        ' 25. The cuts take columns 50 to 74 and 75 to 99. A strip size of 0 makes CropPattern
        ' throw.
        intStrip(0) = bmpSource.Width \ intFeather
        intStrip(1) = intStrip(0) \ intStep
        bmpTMP(0) = CropPattern(intStrip(0), 0, (intStrip(1)), bmpSource.Height, bmpSource)
        bmpTMP(1) = CropPattern(intStrip(0) + intStrip(1), 0, intStrip(1), bmpSource.Height, bmpSource)
        bmpTMP(0) = GenerateAlphaGradient(0, bmpTMP(0))
        bmpTMP(1) = GenerateAlphaGradient(1, bmpTMP(1))
        Dim ptr As Point
        Select Case frmMain.cobSeamRetouch.Text
            Case "Both"
                ptr = New Point(0, 0)
                ' Column 75, fully opaque, lands at x = 0, and column 74, nearly opaque, lands at
                ' the right edge. Tiled side by side, the two edges show neighbouring source
                ' columns.
                bmpSource = DrawSlices(bmpSource, bmpTMP(1), ptr)
                ptr = New Point(bmpSource.Width - intStrip(1), 0)
                bmpSource = DrawSlices(bmpSource, bmpTMP(0), ptr)
            Case "Horizontal"
                ptr = New Point(0, 0)
                bmpSource = DrawSlices(bmpSource, bmpTMP(1), ptr)
                ptr = New Point(bmpSource.Width - intStrip(1), 0)
                bmpSource = DrawSlices(bmpSource, bmpTMP(0), ptr)
        End Select
        ' The horizontal strips are measured from the bitmap after the horizontal pass, so the
        ' full-width vertical cuts already include any retouched edge columns.
        intStrip(2) = bmpSource.Height \ intFeather
        intStrip(3) = intStrip(2) \ intStep
        bmpTMP(2) = CropPattern(0, intStrip(2), bmpSource.Width, intStrip(3), bmpSource)
        bmpTMP(3) = CropPattern(0, intStrip(2) + intStrip(3), bmpSource.Width, intStrip(3), bmpSource)
        bmpTMP(2) = GenerateAlphaGradient(3, bmpTMP(2))
        bmpTMP(3) = GenerateAlphaGradient(2, bmpTMP(3))
        Select Case frmMain.cobSeamRetouch.Text
            Case "Both"
                ptr = New Point(0, bmpSource.Height - intStrip(3))
                bmpSource = DrawSlices(bmpSource, bmpTMP(2), ptr)
                ptr = New Point(0, 0)
                bmpSource = DrawSlices(bmpSource, bmpTMP(3), ptr)
            Case "Vertical"
                ptr = New Point(0, bmpSource.Height - intStrip(3))
                bmpSource = DrawSlices(bmpSource, bmpTMP(2), ptr)
                ptr = New Point(0, 0)
                bmpSource = DrawSlices(bmpSource, bmpTMP(3), ptr)

        End Select
        ' Marks the current pattern as changed since it was last saved.
        booIsPatternSaved = False
        Return bmpSource
    End Function
#Region "Instant Diagonal"

    ''' <summary>
    ''' Draws both slices at the same point onto bmpCropBitmap itself and returns that shared
    ''' bitmap. Slice 2 is drawn last, so it wins wherever both are opaque.
    ''' </summary>
    Private Function DrawDiagonals(ByVal bmpSlice1 As Bitmap, ByVal bmpSlice2 As Bitmap, ByVal ptrLocation As Point) As Bitmap
        Dim g As Graphics = Graphics.FromImage(bmpCropBitmap)
        g.DrawImage(bmpSlice1, ptrLocation)
        g.DrawImage(bmpSlice2, ptrLocation)
        g.Dispose()
        Return bmpCropBitmap
    End Function

    ''' <summary>
    ''' Shears the texture so that each row y moves right by about Width * y / Height, with
    ''' wrap-around. The seam retouch is applied first if chkSeamRetouch is checked.
    ''' </summary>
    Public Function InstantDiagonal_hor(ByVal bmpSource As Bitmap) As Bitmap
        Dim bmpTMP1, bmpTMP2 As Bitmap
        Dim g As Graphics
        If frmMain.chkSeamRetouch.CheckState = CheckState.Checked Then
            bmpSource = GenerateTexturePattern(bmpSource)
        End If
        bmpTMP2 = New Bitmap(bmpSource.Width * 2, bmpSource.Height)
        g = Graphics.FromImage(bmpTMP2)
        bmpTMP1 = New Bitmap(bmpSource, bmpSource.Width * 2, bmpSource.Height)
        ' The double-width copy is squeezed into a parallelogram whose top edge is Width + 1
        ' pixels. Its bottom row starts Width pixels to the right, so halfway down the shift is
        ' Width / 2.
        Dim destPara() As Point = {New Point(0, 0), New Point(bmpSource.Width + 1, 0), New Point(bmpSource.Width, bmpSource.Height)}
        g.DrawImage(bmpTMP1, destPara)
        g.Dispose()
        ' The part pushed past x = Width is cut out and laid over the left half at the same
        ' origin. This folds it back to the start of each row, and the extra column on the top
        ' edge makes the halves overlap at the fold.
        bmpTMP(0) = CropPattern(bmpSource.Width, 0, bmpSource.Width, bmpSource.Height, bmpTMP2)
        bmpTMP(1) = CropPattern(0, 0, bmpSource.Width, bmpSource.Height, bmpTMP2)
        booIsPatternSaved = False
        Return DrawDiagonals(bmpTMP(0), bmpTMP(1), ptrPointX)
    End Function

    Public Function InstantDiagonal_vert(ByVal bmpSource As Bitmap) As Bitmap
        Dim bmpTMP1, bmpTMP2 As Bitmap
        Dim g As Graphics
        If frmMain.chkSeamRetouch.CheckState = CheckState.Checked Then
            bmpSource = GenerateTexturePattern(bmpSource)
        End If
        bmpTMP2 = New Bitmap(bmpSource.Width, bmpSource.Height * 2)
        g = Graphics.FromImage(bmpTMP2)
        bmpTMP1 = New Bitmap(bmpSource, bmpSource.Width, bmpSource.Height * 2)
        ' The same shear turned on its side: the double-height copy's top edge runs toward (W,H),
        ' pushing its right side H pixels down, and its left edge is squeezed to H+2 pixels.
        Dim destPara() As Point = {New Point(0, 0), New Point(bmpSource.Width, bmpSource.Height), New Point(0, bmpSource.Height + 2)}
        g.DrawImage(bmpTMP1, destPara)
        g.Dispose()
        ' Same fold as the horizontal shear: the rows pushed below Height are cut out and laid
        ' back over the top half.
        bmpTMP(0) = CropPattern(0, bmpSource.Height, bmpSource.Width, bmpSource.Height, bmpTMP2)
        bmpTMP(1) = CropPattern(0, 0, bmpSource.Width, bmpSource.Height, bmpTMP2)
        booIsPatternSaved = False
        Return DrawDiagonals(bmpTMP(0), bmpTMP(1), ptrPointX)
    End Function

#End Region

    ''' <summary>
    ''' Returns the pixel at ptrloc. The exception GetPixel raises for a point outside the bitmap is
    ''' swallowed, so the caller gets the default Color value instead.
    ''' </summary>
    Public Function GetCurrentPixel(ByVal bmpSource As Bitmap, ByVal ptrloc As Point) As Color
        Dim clrPixel As Color
        Try
            clrPixel = bmpSource.GetPixel(ptrloc.X, ptrloc.Y)
        Catch ex As Exception

        End Try
        Return clrPixel
    End Function

#End Region


End Class
