Imports CalsaVel

''' <summary>
''' These tests cover opening, dropping and reloading files, the large-file prompt, clipboard and
''' cache, new images, saving in several formats, password-protected files and colour changes, each
''' starting from the source that Ui.LoadSource prepares.
''' </summary>
Public Class LoadSaveTests

    'A 20x10 picture: red rises to the right, green down
    Private Function Picture() As Bitmap
        Dim bmp As New Bitmap(20, 10)
        ' Red is x*10 and green is y*20, so pixel 19,9 is 190,180,50, and every channel stays
        ' within 0 to 255 at this 20x10 size.
        For y = 0 To 9 : For x = 0 To 19 : bmp.SetPixel(x, y, Color.FromArgb(x * 10, y * 20, 50)) : Next : Next
        Return bmp
    End Function

    <Fact>
    Public Sub OpenDropAndReloadAnImage()
        Dim frm = Ui.LoadSource()
        Dim strPng = Ui.TempFile(".png")
        ' The file is written before Ui.Run so that the open dialog can answer with its path.
        Picture.Save(strPng, Imaging.ImageFormat.Png)
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Answers.Enqueue(Ui.FileAnswer(strPng))
                   Ui.Key(usr, Keys.O)
                   Assert.Equal(New Size(20, 10), frm.imgMain.Image.Size)
                   ' Pixel 19,9 coming back as 190,180,50 shows that the PNG round trip kept the
                   ' exact colour.
                   Assert.Equal(Color.FromArgb(190, 180, 50), CType(frm.imgMain.Image, Bitmap).GetPixel(19, 9))
                   ' strLastLoad holds the opened path, and F2 below brings that file back even
                   ' after imgMain has been replaced.
                   Assert.Equal(strPng, strLastLoad)
                   'F2 brings the file back after another image took its place
                   frm.imgMain.Image = New Bitmap(5, 5)
                   Ui.Key(usr, Keys.F2)
                   Assert.Equal(New Size(20, 10), frm.imgMain.Image.Size)
                   'Dropped on the source image
                   Dim strTga = Ui.TempFile(".tga")
                   ' TgaTests.Tga builds a 24-bit file whose 3x2 size is what the drop check
                   ' expects.
                   File.WriteAllBytes(strTga, TgaTests.Tga(24, False, False))
                   Dim objDrop As New DataObject(DataFormats.FileDrop, New String() {strTga})
                   usr.DragNdrop(New DragEventArgs(objDrop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                   Assert.Equal(New Size(3, 2), frm.imgMain.Image.Size)
                   'Dropped on the preview: a texture to test the tiling with
                   objDrop = New DataObject(DataFormats.FileDrop, New String() {strPng})
                   ' DragDropTestLoad takes drops meant for the preview, so the file lands in
                   ' imgPreview.BackgroundImage rather than imgMain.
                   usr.DragDropTestLoad(New DragEventArgs(objDrop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                   Assert.Equal(New Size(20, 10), frm.imgPreview.BackgroundImage.Size)
               End Sub)
    End Sub

    <Fact>
    Public Sub FilesOverThreeMillionBytesAskFirst()
        Dim frm = Ui.LoadSource()
        Dim strBig = Ui.TempFile(".bmp")
        ' At 24 bits, a row of 1000 pixels is 3000 bytes, already a multiple of 4, so the 1001
        ' rows give 3,003,000 bytes of pixel data plus the header, just over 3,000,000.
        Dim bmpBig As New Bitmap(1000, 1001, Imaging.PixelFormat.Format24bppRgb)
        bmpBig.Save(strBig, Imaging.ImageFormat.Bmp)
        Assert.True(New FileInfo(strBig).Length > 3000000)
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Answers.Enqueue(Ui.FileAnswer(strBig))
                   ' "No" answers the size warning, so the 64x48 source stays in place.
                   Ui.Answers.Enqueue("No")
                   usr.ImgLoad()
                   Assert.Equal(New Size(64, 48), frm.imgMain.Image.Size)
                   Ui.Answers.Enqueue(Ui.FileAnswer(strBig))
                   ' The same file is opened again, with "Yes" this time, and the full 1000x1001
                   ' image loads.
                   Ui.Answers.Enqueue("Yes")
                   usr.ImgLoad()
                   Assert.Equal(New Size(1000, 1001), frm.imgMain.Image.Size)
               End Sub)
        ' The warning's title must be among the messages recorded in Ui.Seen during the run.
        Assert.Contains(Ui.Seen, Function(s) s.StartsWith("File Size Warning"))
    End Sub

    <Fact>
    Public Sub TestTexturePatternShowsAFileTiled()
        Dim frm = Ui.LoadSource()
        Dim strPng = Ui.TempFile(".png")
        Picture.Save(strPng, Imaging.ImageFormat.Png)
        Ui.Run(Sub()
                   Ui.Answers.Enqueue(Ui.FileAnswer(strPng))
                   ' X asks for a file and shows it as the preview's background, at its own 20x10
                   ' size.
                   Ui.Key(New UserInteract, Keys.X)
                   Assert.Equal(New Size(20, 10), frm.imgPreview.BackgroundImage.Size)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClipboardAndCacheInAndOut()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' Dragging from 4,4 to 24,14 on screen selects a 20x10 pattern.
                   Ui.Drag(usr, New Point(4, 4), New Point(24, 14))
                   'Ctrl+E: the pattern to the cache; Ctrl+I: the cache as the source
                   Ui.Key(usr, Keys.ControlKey, Keys.E)
                   ' Assert.Same checks reference identity, so Ctrl+E puts the pattern object
                   ' itself into bmpCache, not a copy.
                   Assert.Same(bmpCropBitmap, bmpCache)
                   Ui.Key(usr, Keys.ControlKey, Keys.I)
                   Assert.Equal(New Size(20, 10), frm.imgMain.Image.Size)
                   'Ctrl+C: the pattern to the clipboard. Mono's clipboard keeps no image for Ctrl+V
                   'to read back, so the code's own message is the result here
                   Ui.Key(usr, Keys.ControlKey, Keys.A)
                   Ui.Key(usr, Keys.ControlKey, Keys.C)
                   Assert.Equal("Data successfully sent to clipboard!", frm.txtStatusBar.Text)
                   ' The "OK" dismisses the message box that Ctrl+V raises, and the next line
                   ' checks its title.
                   Ui.Answers.Enqueue("OK")
                   Ui.Key(usr, Keys.ControlKey, Keys.V)
                   Assert.StartsWith("Get Image From Clipboard", Ui.Seen.Last)
               End Sub)
    End Sub

    <Fact>
    Public Sub InsertAnImageFromTheCacheWhereTheMouseClicks()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Dim bmpRed As New Bitmap(4, 4)
                   For y = 0 To 3 : For x = 0 To 3 : bmpRed.SetPixel(x, y, Color.Red) : Next : Next
                   ' bmpCache is set directly, so the menu item inserts this 4x4 red image without
                   ' an earlier Ctrl+E.
                   bmpCache = bmpRed
                   frm.cacheinsert.PerformClick()
                   Assert.True(booIsInsert)
                   'Left click places it (the image sits 4 pixels in, the patch 8 back)
                   usr.InsertImg(New MouseEventArgs(MouseButtons.Left, 1, 30, 20, 0))
                   Assert.Equal(Color.Red.ToArgb, CType(frm.imgMain.Image, Bitmap).GetPixel(27, 17).ToArgb)
                   'Right click ends inserting
                   usr.InsertImg(New MouseEventArgs(MouseButtons.Right, 1, 30, 20, 0))
                   Assert.False(booIsInsert)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewImageOfAColour()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim frmN As New frmNew
                   frmN.Show()
                   ' With transparency off, the chosen teal fills the image instead of a clear
                   ' background.
                   frmN.chkTransp.Checked = False
                   frmN.tbbColor.BackColor = Color.Teal
                   frmN.numUPDWN_W.Value = 40 : frmN.numUPDWN_H.Value = 30
                   frmN.ColorToolStripMenuItem.PerformClick()
                   ' The Click events of tbbColorOk and tbbOk are fired through Ui.Raise.
                   Ui.Raise(frmN.tbbColorOk, "Click", EventArgs.Empty)
                   Ui.Raise(frmN.tbbOk, "Click", EventArgs.Empty)
                   ' Confirming makes the 40x30 teal image the source and closes frmN, as
                   ' IsDisposed shows.
                   Assert.Equal(New Size(40, 30), frm.imgMain.Image.Size)
                   Assert.Equal(Color.Teal.ToArgb, CType(frm.imgMain.Image, Bitmap).GetPixel(20, 15).ToArgb)
                   Assert.True(frmN.IsDisposed)
                   'Without auto update, a paper size and the fill's own size each give the fill
                   Dim usr As New UserInteract
                   Ui.Drag(usr, New Point(4, 4), New Point(24, 14))
                   Dim frmP As New frmNew
                   frmP.Show()
                   frmP.chkRealTime.Checked = False
                   Ui.Raise(frmP.Button2, "Click", EventArgs.Empty)
                   frmP.A7ToolStripMenuItem.PerformClick()
                   ' The A7 paper size gives a 296 by 416 pixel fill.
                   Assert.Equal(New Size(296, 416), frmP.imgTexFill.Image.Size)
                   frmP.SameSizeAsTheLoadedImageToolStripMenuItem.PerformClick()
                   ' "Same size as the loaded image" yields 20x10, the size of the cropped
                   ' pattern, not the 64x48 source.
                   Assert.Equal(New Size(20, 10), frmP.imgTexFill.Image.Size)
                   ' frmP is never confirmed, so it is disposed here by hand.
                   frmP.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveBitmapsPngAndTheSource()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Drag(usr, New Point(4, 4), New Point(24, 14))
                   'libgdiplus can neither draw into nor write a 16-bit bitmap: the code's own error path
                   Ui.Answers.Enqueue("16 bit bitmap") : Ui.Answers.Enqueue(Ui.FileAnswer(Ui.TempFile(".bmp"))) : Ui.Answers.Enqueue("OK")
                   Ui.Key(usr, Keys.ControlKey, Keys.S)
                   Assert.StartsWith("Nothing To Save", Ui.Seen.Last)
                   ' Each entry pairs a dialog button's text with the pixel format the saved file
                   ' must report.
                   For Each p In {New With {.Btn = "24 bit bitmap", .Fmt = Imaging.PixelFormat.Format24bppRgb}, New With {.Btn = "32 bit bitmap", .Fmt = Imaging.PixelFormat.Format32bppRgb}}
                       Dim strBmp = Ui.TempFile(".bmp")
                       Ui.Answers.Enqueue(p.Btn) : Ui.Answers.Enqueue(Ui.FileAnswer(strBmp))
                       Ui.Key(usr, Keys.ControlKey, Keys.S)
                       Using bmpRead As New Bitmap(strBmp)
                           ' The saved file holds the 20x10 pattern, not the 64x48 source.
                           Assert.Equal(New Size(20, 10), bmpRead.Size)
                           Assert.Equal(p.Fmt, bmpRead.PixelFormat)
                       End Using
                   Next
                   'A save given up leaves the pattern unsaved
                   booIsPatternSaved = False
                   Ui.Answers.Enqueue("Cancel")
                   frm.BitPortableNetworkGraphicspngToolStripMenuItem.PerformClick()
                   Assert.False(booIsPatternSaved)
                   Dim strPng = Ui.TempFile(".png")
                   Ui.Answers.Enqueue(Ui.FileAnswer(strPng))
                   frm.BitPortableNetworkGraphicspngToolStripMenuItem.PerformClick()
                   Using bmpRead As New Bitmap(strPng)
                       ' RawFormat confirms that the file holds PNG content, not just a .png name.
                       Assert.Equal(Imaging.ImageFormat.Png, bmpRead.RawFormat)
                       Assert.Equal(New Size(20, 10), bmpRead.Size)
                   End Using
                   Dim strSrc = Ui.TempFile(".bmp")
                   Ui.Answers.Enqueue(Ui.FileAnswer(strSrc))
                   ' Saving the source writes imgMain's full 64x48 image rather than the pattern.
                   frm.SaveSourceImageAsToolStripMenuItem.PerformClick()
                   Using bmpRead As New Bitmap(strSrc)
                       Assert.Equal(New Size(64, 48), bmpRead.Size)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ProtectedFileOpensWithItsPasswordOnly()
        Dim frm = Ui.LoadSource()
        Dim strSlc = Ui.TempFile(".slc")
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Drag(usr, New Point(14, 9), New Point(34, 29))
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(f)
                                                              Dim p = CType(f, frmProtect)
                                                              p.txtPassword.Text = "brick" : p.txtConfirm.Text = "brick"
                                                              ' Both boxes hold the same password, so btnSave goes
                                                              ' on to the save dialog, which takes the file answer
                                                              ' queued next.
                                                              p.btnSave.PerformClick()
                                                          End Sub))
                   Ui.Answers.Enqueue(Ui.FileAnswer(strSlc))
                   Ui.Key(usr, Keys.ControlKey, Keys.T)
                   Assert.True(File.Exists(strSlc))
                   ' The saved file must not contain the password as plain text.
                   Assert.DoesNotContain("brick", File.ReadAllText(strSlc))
                   ' A 5x5 image replaces the source so that any successful load shows up as a
                   ' change in size.
                   frm.imgMain.Image = New Bitmap(5, 5)
                   'A wrong password opens nothing
                   Ui.Answers.Enqueue(Ui.FileAnswer(strSlc))
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(f)
                                                              CType(f, frmAcc).txtPassword.Text = "stone"
                                                              CType(f, frmAcc).btnOpen.PerformClick()
                                                          End Sub))
                   Ui.Answers.Enqueue("OK")
                   ' After the wrong password and the OK for its message, frmAcc opens again and
                   ' is cancelled, so this one L uses four answers.
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(f) CType(f, frmAcc).btnCancel.PerformClick()))
                   Ui.Key(usr, Keys.L)
                   Assert.Equal(New Size(5, 5), frm.imgMain.Image.Size)
                   Ui.Answers.Enqueue(Ui.FileAnswer(strSlc))
                   Ui.Answers.Enqueue(New Action(Of Form)(Sub(f)
                                                              CType(f, frmAcc).txtPassword.Text = "brick"
                                                              CType(f, frmAcc).btnOpen.PerformClick()
                                                          End Sub))
                   Ui.Key(usr, Keys.L)
                   Assert.Equal(New Size(64, 48), frm.imgMain.Image.Size)
                   ' The selection comes back as it was when saved, so the file stores the crop
                   ' rectangle along with the image.
                   Assert.Equal(New Rectangle(14, 9, 20, 20), Ui.Crop(frm))
               End Sub)
        ' The wrong password must have produced a message whose title starts with "Access Denied".
        Assert.Contains(Ui.Seen, Function(s) s.StartsWith("Access Denied"))
    End Sub

    <Fact>
    Public Sub ColorsStartFromTheUntouchedCopyEachTime()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   ' Pixel 40,20 of the source serves as the probe for every colour check below.
                   Dim clrBefore = CType(frm.imgMain.Image, Bitmap).GetPixel(40, 20)
                   Ui.Key(New UserInteract, Keys.J)
                   Dim frmC = Global.CalsaVel.My.MyProject.Forms.frmColors
                   Assert.True(frmC.Visible)
                   frmC.trbLightness.Value = 50
                   Ui.Raise(frmC.trbLightness, "Scroll", EventArgs.Empty)
                   Dim clrLight = CType(frm.imgMain.Image, Bitmap).GetPixel(40, 20)
                   ' A lightness of 50 raises brightness by more than 0.2 on the 0 to 1 scale that
                   ' GetBrightness uses.
                   Assert.True(clrLight.GetBrightness > clrBefore.GetBrightness + 0.2)
                   'The same setting again gives the same result, not a brighter one
                   Ui.Raise(frmC.trbLightness, "Scroll", EventArgs.Empty)
                   Assert.Equal(clrLight, CType(frm.imgMain.Image, Bitmap).GetPixel(40, 20))
                   frmC.trbHue.Value = 180
                   Ui.Raise(frmC.trbHue, "Scroll", EventArgs.Empty)
                   ' Setting the hue to 180 moves the probe's hue away from the lightened colour.
                   Assert.NotEqual(clrLight.GetHue, CType(frm.imgMain.Image, Bitmap).GetPixel(40, 20).GetHue)
                   frmC.btnCancel.PerformClick()
                   ' Cancel restores the probe pixel exactly as it was before J was pressed.
                   Assert.Equal(clrBefore, CType(frm.imgMain.Image, Bitmap).GetPixel(40, 20))
               End Sub)
    End Sub

End Class
