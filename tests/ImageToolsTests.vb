Imports CalsaVel

''' <summary>
''' Each test drives the resize, crop, filter, texture-fill and insert tools, starting from the
''' source image that Ui.LoadSource prepares, and then checks the resulting sizes and sampled
''' pixels.
''' </summary>
Public Class ImageToolsTests

    <Fact>
    Public Sub ResizeSourceImageSizesHalfDoubleResetAndApply()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   ' The dialog steps are queued before the menu click that opens frmResize, so
                   ' the asserts inside the action run while that dialog is open.
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(f)
                                                              Dim r = CType(f, frmResize)
                                                              r.nudW.Value = 100 : r.nudH.Value = 30
                                                              r.Button2.PerformClick()
                                                              ' Button2 builds the preview at exactly the typed
                                                              ' 100x30, so the two boxes are not tied to the
                                                              ' source's aspect ratio.
                                                              Assert.Equal(New Size(100, 30), r.imgPreview.Image.Size)
                                                              'Half and double start from the original after a generate
                                                              r.Button3.PerformClick()
                                                              ' Halving gives 32x24, which is half of the 64x48
                                                              ' source, not 50x15 from the 100x30 preview.
                                                              Assert.Equal(New Size(32, 24), r.imgPreview.Image.Size)
                                                              r.Button4.PerformClick()
                                                              ' From here each step works on the current preview:
                                                              ' 32x24 doubles to 64x48, then to 128x96.
                                                              Assert.Equal(New Size(64, 48), r.imgPreview.Image.Size)
                                                              r.Button4.PerformClick()
                                                              Assert.Equal(New Size(128, 96), r.imgPreview.Image.Size)
                                                              r.Button5.PerformClick()
                                                              ' Button5 takes 128x96 back to 64x48, the size of
                                                              ' the loaded source.
                                                              Assert.Equal(New Size(64, 48), r.imgPreview.Image.Size)
                                                              'A template size, then apply
                                                              r.A10148104PixelsToolStripMenuItem.PerformClick()
                                                              ' The template item yields width 104 and height 148,
                                                              ' the reverse of the order in its name.
                                                              Assert.Equal(New Size(104, 148), r.imgPreview.Image.Size)
                                                              ' Button1 applies the preview, and the assert after
                                                              ' the menu click reads the result from imgMain.
                                                              r.Button1.PerformClick()
                                                          End Sub))
                   frm.ResizeImageToolStripMenuItem.PerformClick()
                   Assert.Equal(New Size(104, 148), frm.imgMain.Image.Size)
               End Sub)
    End Sub

    <Fact>
    Public Sub CropAndResizeMakesTheSelectionTheSourceAtTheSetSize()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' The drag marks 20x20, but C crops to the 80x40 set in nudCropX and nudCropY,
                   ' so the result size comes from those boxes.
                   Ui.Drag(usr, New Point(14, 9), New Point(34, 29))
                   frm.nudCropX.Value = 80 : frm.nudCropY.Value = 40
                   Ui.Key(usr, Keys.C)
                   Assert.Equal(New Size(80, 40), frm.imgMain.Image.Size)
                   'The selection now covers the whole new source
                   Assert.Equal(New Rectangle(4, 4, 80, 40), Ui.Crop(frm))
               End Sub)
    End Sub

    <Fact>
    Public Sub FixedSizeAndBmpResScaleToTheAskedSize()
        Dim flt As New FilterGen
        Dim bmp As New Bitmap(10, 4)
        For x = 0 To 9 : For y = 0 To 3 : bmp.SetPixel(x, y, If(x < 5, Color.Black, Color.White)) : Next : Next
        ' The scale is 4 across and 0.5 down, so x 2 maps back to source column 0 (black) and x 37
        ' to column 9 (white); both are well away from the x 20 boundary, where neighbouring
        ' pixels may blend.
        Dim bmpBig = flt.FixedSize(bmp, 40, 2)
        Assert.Equal(New Size(40, 2), bmpBig.Size)
        Assert.Equal(Color.Black.ToArgb, bmpBig.GetPixel(2, 1).ToArgb)
        Assert.Equal(Color.White.ToArgb, bmpBig.GetPixel(37, 1).ToArgb)
        'BmpRes works on the shared bmpResizeX in place
        Dim bmpBefore = bmpResizeX
        Try
            bmpResizeX = bmp
            flt.BmpRes(7, 3)
            Assert.Equal(New Size(7, 3), bmpResizeX.Size)
            ' bmp keeps its 10x4 size, so BmpRes gives bmpResizeX a new 7x3 bitmap instead of
            ' resizing the one passed in.
            Assert.Equal(New Size(10, 4), bmp.Size)
        Finally
            bmpResizeX = bmpBefore
        End Try
    End Sub

    <Fact>
    Public Sub NegativeAndOffsetWorkInPlace()
        Dim flt As New FilterGen
        Dim bmp As New Bitmap(2, 1)
        bmp.SetPixel(0, 0, Color.FromArgb(10, 100, 250))
        ' Each channel becomes 255 minus itself, so 10,100,250 turns into 245,155,5.
        flt.negative(bmp)
        Assert.Equal(Color.FromArgb(245, 155, 5).ToArgb, bmp.GetPixel(0, 0).ToArgb)
        ' The offsets act as fractions of full scale: 0.2 lifts red 245 past 255, so it clamps to
        ' 255; -1 drops blue 5 below 0, so it clamps to 0; and 0 leaves green at 155.
        flt.OffsetMatrix(bmp, 0.2, 0, -1)
        Dim c = bmp.GetPixel(0, 0)
        Assert.Equal(255, CInt(c.R))
        Assert.Equal(155, CInt(c.G))
        Assert.Equal(0, CInt(c.B))
    End Sub

    <Fact>
    Public Sub RectangleFilledWithTextureTilesThePattern()
        Dim frm = Ui.LoadSource()
        Dim strBmp = Ui.TempFile(".bmp")
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' This 10x10 selection becomes the pattern that the fill repeats.
                   Ui.Drag(usr, New Point(4, 4), New Point(14, 14))
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(f)
                                                              Dim r = CType(f, frmRectFill)
                                                              r.numUPDWN_W.Value = 35 : r.numUPDWN_H.Value = 25
                                                              r.Button2.PerformClick()
                                                              ' Button1 opens a save dialog, so its file answer is
                                                              ' queued only now, after Button2 has generated the
                                                              ' 35x25 fill.
                                                              Ui.Answers.Enqueue(Ui.FileAnswer(strBmp))
                                                              r.Button1.PerformClick()
                                                              r.Close()
                                                          End Sub))
                   frm.RectangleFilledWithTextureToolStripMenu.PerformClick()
               End Sub)
        ' The file is read back after Ui.Run, so these checks see what actually reached the disk.
        Using bmpRead As New Bitmap(strBmp)
            Assert.Equal(New Size(35, 25), bmpRead.Size)
            'The 10x10 pattern repeats: column 12 is column 2 again
            Assert.Equal(bmpRead.GetPixel(2, 3), bmpRead.GetPixel(12, 3))
            ' Point 22,13 is point 2,3 shifted by one 10-pixel tile in each direction.
            Assert.Equal(bmpRead.GetPixel(2, 3), bmpRead.GetPixel(22, 13))
        End Using
    End Sub

    <Fact>
    Public Sub InsertImageFromFile()
        Dim frm = Ui.LoadSource()
        Dim strPng = Ui.TempFile(".png")
        Dim bmpBlue As New Bitmap(6, 6)
        For y = 0 To 5 : For x = 0 To 5 : bmpBlue.SetPixel(x, y, Color.Blue) : Next : Next
        bmpBlue.Save(strPng, Imaging.ImageFormat.Png)
        Ui.Run(Sub()
                   ' The file answer goes in first because the menu click opens the file dialog.
                   Ui.Answers.Enqueue(Ui.FileAnswer(strPng))
                   frm.ImageFileToolStripMenuItem.PerformClick()
                   Assert.True(booIsInsert)
                   Dim usr As New UserInteract
                   usr.InsertImg(New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0))
                   ' A left click at 20,20 places the 6x6 blue image so that it covers pixel 18,18
                   ' of the source.
                   Assert.Equal(Color.Blue.ToArgb, CType(frm.imgMain.Image, Bitmap).GetPixel(18, 18).ToArgb)
                   ' A right click ends insert mode, as the cache insert test confirms through
                   ' booIsInsert.
                   usr.InsertImg(New MouseEventArgs(MouseButtons.Right, 1, 20, 20, 0))
               End Sub)
    End Sub

End Class
