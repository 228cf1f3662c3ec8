Imports CalsaVel

''' <summary>
''' Each test loads a source with Ui.LoadSource and runs its steps inside Ui.Run. It drives the form
''' through a UserInteract and checks both the form's controls and shared fields such as booShowGrid
''' and bmpCropBitmap.
''' </summary>
Public Class PreviewTests

    <Fact>
    Public Sub TilePreviewZoomGridAndBackgroundResize()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' Dragging from (4,4) to (36,36) makes a 32 by 32 pattern, and the preview
                   ' sizes checked below start from that size.
                   Ui.Drag(usr, New Point(4, 4), New Point(36, 36))
                   'Space: tile preview mode, everything but the preview and its buttons hidden
                   Assert.True(frm.tbbShowHide.CanSelect, "cannot select: " & frm.tbbShowHide.Visible & frm.tbbShowHide.Enabled & frm.Enabled & frm.tbbShowHide.BackColor.ToString & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text & f.Enabled)))
                   ' Ui.Key presses the listed keys in turn; here a single Space switches preview
                   ' mode on.
                   Ui.Key(usr, Keys.Space)
                   Assert.Equal(Color.Gold, frm.tbbShowHide.BackColor)
                   Assert.False(frm.grpSource.Visible)
                   Assert.True(frm.imgPreview.Visible)
                   ' While preview mode is on, the control box is expected to be 187 pixels high.
                   Assert.Equal(187, Global.CalsaVel.My.MyProject.Forms.frmControlBox.Height)
                   'Zoom: each step of the track bar adds 40 pixels a side, one to one is level 15
                   Ui.Raise(frm.tbbOneToOne, "Click", EventArgs.Empty)
                   ' One to one is level 15, so level 16 adds 40 pixels a side and the 32-pixel
                   ' pattern becomes 72 by 72. One zoom-out returns to level 15 and to 32 by 32.
                   Ui.Raise(frm.tbbZoomIn, "Click", EventArgs.Empty)
                   Assert.Equal(16, frm.trbZoomInOut.Value)
                   Assert.Equal(New Size(72, 72), frm.imgPreview.BackgroundImage.Size)
                   Ui.Raise(frm.tbbZoomOut, "Click", EventArgs.Empty)
                   Assert.Equal(New Size(32, 32), frm.imgPreview.BackgroundImage.Size)
                   'A zoom below the pattern's size steps back in
                   frm.trbZoomInOut.Value = 14
                   ' Level 14 would mean 32 - 40 pixels a side, so the value read back is 15.
                   Assert.Equal(15, frm.trbZoomInOut.Value)
                   ' A second Space leaves preview mode, which restores the hidden source group
                   ' and the button's silver colour.
                   Ui.Key(usr, Keys.Space)
                   Assert.Equal(Color.Silver, frm.tbbShowHide.BackColor)
                   Assert.True(frm.grpSource.Visible)
                   'G: grid on and off
                   Dim booGrid = booShowGrid
                   Ui.Key(usr, Keys.G)
                   Assert.NotEqual(booGrid, booShowGrid)
                   Ui.Key(usr, Keys.G)
                   'Resize background: the preview takes the typed size
                   frm.ResizeBackgroundToolStripMenuItem.PerformClick()
                   Assert.True(frm.grpBckgrRes.Visible)
                   frm.nudBckgrWidth.Value = 300 : frm.nudBckgrHeight.Value = 200
                   Ui.Raise(frm.tbbOk, "Click", EventArgs.Empty)
                   ' OK applies the typed size to the preview control itself, not to its
                   ' background image.
                   Assert.Equal(New Size(300, 200), frm.imgPreview.Size)
                   frm.ResizeBackgroundToolStripMenuItem.PerformClick()
                   Assert.False(frm.grpBckgrRes.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub PreserveZoomLevelKeepsTheZoomForANewPattern()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' The flag and the menu caption are saved so the Finally block can restore them
                   ' even when an assertion fails.
                   Dim booPreserve = booPreserveZoomLVL, strPreserve = frm.mnusPreserveZoomLVL.Text
                   Try
                       ' The caption is forced first because one click is expected to flip both
                       ' the flag and the caption.
                       frm.mnusPreserveZoomLVL.Text = "Preserve Zoom Level"
                       frm.mnusPreserveZoomLVL.PerformClick()
                       Assert.True(booPreserveZoomLVL)
                       Assert.Equal("Don't Preserve Zoom Level", frm.mnusPreserveZoomLVL.Text)
                       frm.trbZoomInOut.Value = 17
                       Ui.Drag(usr, New Point(4, 4), New Point(24, 24))
                       ' At level 17, two steps above one to one, a new 20-pixel pattern is shown
                       ' at 20 + 2 × 40 = 100 a side, because the level was preserved.
                       Assert.Equal(New Size(100, 100), frm.imgPreview.BackgroundImage.Size)
                       frm.mnusPreserveZoomLVL.PerformClick()
                       Ui.Drag(usr, New Point(4, 4), New Point(34, 34))
                       ' With preserve off again, a new 30-pixel pattern comes back at one to one.
                       Assert.Equal(New Size(30, 30), frm.imgPreview.BackgroundImage.Size)
                   Finally
                       booPreserveZoomLVL = booPreserve : frm.mnusPreserveZoomLVL.Text = strPreserve
                       ' The track bar returns to one to one, the level the other tests start
                       ' from.
                       frm.trbZoomInOut.Value = 15
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub PurgeAsksAndClearsWhatItNames()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Drag(usr, New Point(4, 4), New Point(24, 24))
                   'No keeps the pattern, Yes clears it
                   Ui.Answers.Enqueue("No")
                   frm.GeneratedTexturePatternToolStripMenuItem.PerformClick()
                   Assert.NotNull(bmpCropBitmap)
                   Ui.Answers.Enqueue("Yes")
                   frm.GeneratedTexturePatternToolStripMenuItem.PerformClick()
                   Assert.Null(bmpCropBitmap)
                   Assert.Null(frm.imgResult.Image)
                   ' A small bitmap in bmpCache gives the cache purge something to clear.
                   bmpCache = New Bitmap(2, 2)
                   Ui.Answers.Enqueue("Yes")
                   frm.CalsaVelCacheToolStripMenuItem1.PerformClick()
                   Assert.Null(bmpCache)
                   'Undo storage: the TMP files go
                   Ui.Drag(usr, New Point(4, 4), New Point(24, 24))
                   ' The new selection has written an undo state as a .slu file under TMP, so the
                   ' folder is not empty before the purge.
                   Assert.NotEmpty(Directory.GetFiles(strDefDir & "/TMP", "*.slu"))
                   Ui.Answers.Enqueue("Yes")
                   frm.UndoStorageToolStripMenuItem.PerformClick()
                   Assert.Empty(Directory.GetFiles(strDefDir & "/TMP", "*.slu"))
               End Sub)
        ' Ui.Seen keeps the text of the dialogs that were shown, so it can be checked after Ui.Run
        ' returns.
        Assert.Contains(Ui.Seen, Function(s) s.StartsWith("Confirm Purge"))
    End Sub

End Class
