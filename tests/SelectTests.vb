Imports CalsaVel

''' <summary>
''' Each test drives the source form through UserInteract, Ui helpers or direct event raising. It
''' then checks the crop fields, bmpCropBitmap and the main image.
''' </summary>
Public Class SelectTests

    <Fact>
    Public Sub MouseSelectionMakesThePatternAndUndoBringsBackTheEarlierOne()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' Dragging from (10,10) to (42,38) gives a crop at (10,10) of 42 - 10 = 32 by
                   ' 38 - 10 = 28.
                   Ui.Drag(usr, New Point(10, 10), New Point(42, 38))
                   Assert.Equal(New Rectangle(10, 10, 32, 28), New Rectangle(frm.intCropX, frm.intCropY, frm.intCropWidth, frm.intCropHeight))
                   Assert.Equal(New Size(32, 28), bmpCropBitmap.Size)
                   'Source pixel (6, 6) is the pattern's corner: the crop frame sits 4 pixels in
                   Assert.Equal(CType(frm.imgMain.Image, Bitmap).GetPixel(6, 6), bmpCropBitmap.GetPixel(0, 0))
                   Assert.True(frm.pobCenter.Visible)
                   ' This drag runs up and to the left, from (30,20) to (20,12). It is expected to
                   ' become a crop at the top-left corner (20,12) of 10 by 8.
                   Ui.Drag(usr, New Point(30, 20), New Point(20, 12))
                   Assert.Equal(New Rectangle(20, 12, 10, 8), New Rectangle(frm.intCropX, frm.intCropY, frm.intCropWidth, frm.intCropHeight))
                   'With Ctrl held the selection is square, dragged up and right as well
                   usr.KeyManipulator(New KeyEventArgs(Keys.ControlKey))
                   usr.Mouse_Down(New MouseEventArgs(MouseButtons.Left, 1, 30, 40, 0))
                   usr.MouseLocChange(New MouseEventArgs(MouseButtons.Left, 1, 40, 30, 0))
                   usr.MouseLocChange(New MouseEventArgs(MouseButtons.Left, 1, 46, 24, 0))
                   ' Dragging from (30,40) to (46,24) spans 16 across and 16 up. The square crop
                   ' therefore starts at the upper y, 24, and is 16 by 16.
                   Assert.Equal(New Rectangle(30, 24, 16, 16), Ui.Crop(frm))
                   ' No key-up is sent, so the Ctrl flag and the square box are cleared by hand.
                   ' The next Ctrl press then pairs with Z as an undo.
                   booCtrlDown = False : frm.chkSquare.Checked = False
                   usr.KeyManipulator(New KeyEventArgs(Keys.ControlKey))
                   usr.KeyManipulator(New KeyEventArgs(Keys.Z))
                   ' The flag is cleared again so later key presses are not read as Ctrl
                   ' combinations.
                   booCtrlDown = False
                   ' One undo brings back the first selection, not the second, so the square drag,
                   ' which sent no mouse-up, is expected to have added no undo state.
                   Assert.Equal(New Rectangle(10, 10, 32, 28), New Rectangle(frm.intCropX, frm.intCropY, frm.intCropWidth, frm.intCropHeight))
                   'Ctrl+Y redoes the selection and leaves Hybrid mode alone
                   Ui.Key(usr, Keys.ControlKey, Keys.Y)
                   Assert.Equal(New Rectangle(20, 12, 10, 8), New Rectangle(frm.intCropX, frm.intCropY, frm.intCropWidth, frm.intCropHeight))
                   ' Redo is expected to leave lblHybrid's FixedSingle border as it was.
                   Assert.Equal(BorderStyle.FixedSingle, frm.lblHybrid.BorderStyle)
               End Sub)
    End Sub

    <Fact>
    Public Sub InstantTextureMakesASeamlessPatternOfTheSelectionsSize()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' From (4,4) to (68,52) is 64 by 48, the same rectangle that Ctrl+A selects
                   ' below, so the whole source is taken.
                   Ui.Drag(usr, New Point(4, 4), New Point(68, 52))
                   ' The plain crop is cloned because N replaces bmpCropBitmap with the seamless
                   ' version.
                   Dim bmpPlain = CType(bmpCropBitmap.Clone, Bitmap)
                   ' N switches instant texture on. The same key in Finally switches it off so the
                   ' next test starts without it.
                   usr.KeyManipulator(New KeyEventArgs(Keys.N))
                   Try
                       Assert.Equal(Color.Orange, frm.lblInstant.BackColor)
                       Assert.Equal(New Size(64, 48), bmpCropBitmap.Size)
                       'Across the tile's wrap the colour now steps little; the plain crop jumps
                       Assert.True(EdgeStep(bmpCropBitmap) < EdgeStep(bmpPlain) / 4, EdgeStep(bmpCropBitmap) & " vs " & EdgeStep(bmpPlain))
                   Finally
                       usr.KeyManipulator(New KeyEventArgs(Keys.N))
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectAllHandlesNudgeAndShowHide()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' Ctrl and then A select everything: 64 by 48 at (4,4) in the crop's
                   ' coordinates.
                   Ui.Key(usr, Keys.ControlKey, Keys.A)
                   Assert.Equal(New Rectangle(4, 4, 64, 48), Ui.Crop(frm))
                   Assert.Equal(New Size(64, 48), bmpCropBitmap.Size)
                   Assert.True(frm.pobEast.Visible)
                   'H hides the selection, H again shows it
                   Ui.Key(usr, Keys.H)
                   Assert.False(frm.pobEast.Visible)
                   Ui.Key(usr, Keys.H)
                   Assert.True(frm.pobEast.Visible)
                   'Dragging the east handle 10 pixels left narrows the selection by 10
                   Ui.Raise(frm.pobEast, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   ' The handle reports positions in its own coordinates, so moving from x 5 to x
                   ' -5 is a drag of 10 pixels to the left, and the width goes from 64 to 54.
                   Ui.Raise(frm.pobEast, "MouseMove", New MouseEventArgs(MouseButtons.Left, 1, -5, 5, 0))
                   Ui.Raise(frm.pobEast, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, -5, 5, 0))
                   Assert.Equal(New Rectangle(4, 4, 54, 48), Ui.Crop(frm))
                   Assert.Equal(New Size(54, 48), bmpCropBitmap.Size)
                   'The center handle moves the whole selection
                   Ui.Raise(frm.pobCenter, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   ' Moving from x 5 to x 8 shifts the selection 3 to the right, so X goes from 4
                   ' to 7 and the size stays 54 by 48.
                   Ui.Raise(frm.pobCenter, "MouseMove", New MouseEventArgs(MouseButtons.Left, 1, 8, 5, 0))
                   Ui.Raise(frm.pobCenter, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 8, 5, 0))
                   Assert.Equal(New Rectangle(7, 4, 54, 48), Ui.Crop(frm))
                   'Nudges: the step widens, with move checked it shifts; corners move both ways
                   frm.nudSelStep.Value = 2
                   ' With a step of 2 and moving unchecked, Button1 widens the selection from 54
                   ' to 56.
                   Ui.Raise(frm.Button1, "Click", EventArgs.Empty)
                   Assert.Equal(New Rectangle(7, 4, 56, 48), Ui.Crop(frm))
                   frm.chkMoveResize.Checked = True
                   ' The form's moving box is expected to be mirrored on the control box, which is
                   ' why that copy is checked as well.
                   Assert.True(Global.CalsaVel.My.MyProject.Forms.frmControlBox.chkMoveResize.Checked)
                   ' With moving checked, the same button shifts X by the step, from 7 to 9, and
                   ' leaves the size alone.
                   Ui.Raise(frm.Button1, "Click", EventArgs.Empty)
                   Assert.Equal(New Rectangle(9, 4, 56, 48), Ui.Crop(frm))
                   ' btnSE moves the selection by the step on both axes: (9,4) becomes (11,6).
                   Ui.Raise(frm.btnSE, "Click", EventArgs.Empty)
                   Assert.Equal(New Rectangle(11, 6, 56, 48), Ui.Crop(frm))
                   frm.chkMoveResize.Checked = False
                   'A shrink by a step the selection can't give up leaves it as it is
                   Ui.Drag(usr, New Point(10, 10), New Point(18, 16))
                   frm.nudSelStep.Value = 8
                   For Each btn In {frm.Button2, frm.Button4, frm.Button6, frm.Button7}
                       Ui.Raise(btn, "Click", EventArgs.Empty)
                   Next
                   Assert.Equal(New Rectangle(10, 10, 8, 6), Ui.Crop(frm))
                   ' The step returns to 1 for later tests.
                   frm.nudSelStep.Value = 1
               End Sub)
    End Sub

    <Fact>
    Public Sub UndoStackWrapsAtItsLevelsAndRedoStopsAtTheNewest()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   ' intUndoState sets the number of undo levels here. It is saved and restored,
                   ' and ResetUndoStorage runs in Finally, so later tests get a fresh store.
                   Dim intLevels = intUndoState
                   Try
                       intUndoState = 3
                       ResetUndoStorage()
                       ' ActivateUndo records the current state, including intCropX, in the next
                       ' undo slot.
                       Dim srv As New MainServices
                       For i = 1 To 4
                           frm.intCropX = 10 * i : srv.ActivateUndo()
                       Next
                       'The fourth state took slot 1 again
                       Assert.Equal(1, intUndoCount)
                       frm.UndoState()
                       ' An undo right after the fourth write reads back 40, the state held in the
                       ' current slot.
                       Assert.Equal(40, frm.intCropX)
                       'A new state after an undo drops the slots after it, so redo has nowhere to go
                       frm.intCropX = 50 : srv.ActivateUndo()
                       Assert.Equal(2, intUndoCount)
                       ' Writing X = 50 after the undo takes slot 2 and deletes slot 3's file, so
                       ' RedoState finds no newer state and X stays 50.
                       Assert.False(File.Exists(strDefDir & "/TMP/3.slu"))
                       frm.RedoState()
                       Assert.Equal(50, frm.intCropX)
                   Finally
                       intUndoState = intLevels
                       ResetUndoStorage()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub CloneRegionPaintsFromTheSourcePointAndUndoes()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' The image is cloned so the original pixels survive when painting changes
                   ' imgMain.
                   Dim bmpBefore = CType(frm.imgMain.Image.Clone, Bitmap)
                   ' chkSmudge is the Continuous option, and nudCW and nudCH make the patch 10 by
                   ' 10.
                   frm.chkSmudge.Checked = True
                   frm.nudCW.Value = 10 : frm.nudCH.Value = 10
                   'Right click picks the clone source, Shift-drag paints it elsewhere
                   usr.Mouse_Down(New MouseEventArgs(MouseButtons.Right, 1, 20, 20, 0))
                   ' The test sets the Shift flag directly instead of sending a key, and clears it
                   ' again after the release.
                   booShiftDown = True
                   usr.Mouse_Down(New MouseEventArgs(MouseButtons.Left, 1, 50, 40, 0))
                   usr.MouseLocChange(New MouseEventArgs(MouseButtons.Left, 1, 50, 40, 0))
                   usr.Mouse_Up(New MouseEventArgs(MouseButtons.Left, 1, 50, 40, 0))
                   booShiftDown = False
                   Dim bmpAfter = CType(frm.imgMain.Image, Bitmap)
                   Assert.NotEqual(bmpBefore.GetPixel(40, 30), bmpAfter.GetPixel(40, 30))
                   'Its red comes from the source point's columns, far to the left
                   Assert.True(bmpAfter.GetPixel(40, 30).R < bmpBefore.GetPixel(40, 30).R)
                   Ui.Raise(frm.lblUndo, "Click", EventArgs.Empty)
                   ' The test expects the original pixel back only after two undo clicks.
                   Ui.Raise(frm.lblUndo, "Click", EventArgs.Empty)
                   Assert.Equal(bmpBefore.GetPixel(40, 30), CType(frm.imgMain.Image, Bitmap).GetPixel(40, 30))
                   'Without Continuous a Shift-click stamps the patch once where it is released
                   frm.chkSmudge.Checked = False
                   ' The undo store is emptied so the Shift, Z, Z presses below only have this
                   ' single stamp to undo.
                   ResetUndoStorage()
                   booShiftDown = True
                   usr.Mouse_Down(New MouseEventArgs(MouseButtons.Left, 1, 50, 40, 0))
                   usr.Mouse_Up(New MouseEventArgs(MouseButtons.Left, 1, 50, 40, 0))
                   Assert.True(CType(frm.imgMain.Image, Bitmap).GetPixel(40, 30).R < bmpBefore.GetPixel(40, 30).R)
                   ' Ui.Key presses Shift and then Z twice.
                   Ui.Key(usr, Keys.ShiftKey, Keys.Z, Keys.Z)
                   Assert.Equal(bmpBefore.GetPixel(40, 30), CType(frm.imgMain.Image, Bitmap).GetPixel(40, 30))
                   'Brightness correction shifts the cloned patch's channels (FilterGen.OffsetMatrix)
                   frm.chkSmudge.Checked = True
                   frm.chkDodge.Checked = True : frm.nudExposure.Value = 250
                   usr.Mouse_Down(New MouseEventArgs(MouseButtons.Right, 1, 20, 20, 0))
                   ' bmpPatch is taken at the right click. With dodge on and exposure at 250, its
                   ' green is expected to be more than 80 above the uncorrected source pixel.
                   Assert.True(bmpPatch.GetPixel(5, 5).G > bmpBefore.GetPixel(13, 13).G + 80)
                   ' The correction options go back to off and zero so later patches are not
                   ' shifted.
                   frm.chkDodge.Checked = False : frm.nudExposure.Value = 0
                   frm.chkSmudge.Checked = False
               End Sub)
    End Sub

    <Fact>
    Public Sub FlipRotateAndCropTheSourceAndRotateThePattern()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   frm.imgMain.Refresh()
                   Dim clrCorner = CType(frm.imgMain.Image, Bitmap).GetPixel(0, 0)
                   Ui.Raise(frm.scbFlipH, "Click", EventArgs.Empty)
                   ' A horizontal flip of the 64 by 48 source moves column 0 to column 63.
                   Assert.Equal(clrCorner, CType(frm.imgMain.Image, Bitmap).GetPixel(63, 0))
                   Ui.Raise(frm.scbFlipV, "Click", EventArgs.Empty)
                   ' A vertical flip then moves row 0 to row 47, so the original corner ends at
                   ' (63,47).
                   Assert.Equal(clrCorner, CType(frm.imgMain.Image, Bitmap).GetPixel(63, 47))
                   Ui.Raise(frm.scbRotate, "Click", EventArgs.Empty)
                   ' Rotating swaps the sides of the source to 48 by 64.
                   Assert.Equal(New Size(48, 64), frm.imgMain.Image.Size)
                   ' This is a selection of 46 - 14 = 32 by 25 - 9 = 16.
                   Ui.Drag(usr, New Point(14, 9), New Point(46, 25))
                   Dim clrCrop = bmpCropBitmap.GetPixel(0, 0)
                   Ui.Key(usr, Keys.ControlKey, Keys.R)
                   ' Ctrl and then R crop the source to the selection, so the new image is 32 by
                   ' 16 and its corner is the pattern's corner pixel.
                   Assert.Equal(New Size(32, 16), frm.imgMain.Image.Size)
                   Assert.Equal(clrCrop, CType(frm.imgMain.Image, Bitmap).GetPixel(0, 0))
                   Ui.Key(usr, Keys.ControlKey, Keys.A)
                   Ui.Raise(frm.scbRotateG, "Click", EventArgs.Empty)
                   ' Rotating the pattern turns 32 by 16 into 16 by 32. imgResult is expected to
                   ' keep showing the same bitmap object.
                   Assert.Equal(New Size(16, 32), bmpCropBitmap.Size)
                   Assert.Same(bmpCropBitmap, frm.imgResult.Image)
                   Dim clrPattern = bmpCropBitmap.GetPixel(0, 0)
                   Ui.Raise(frm.scbFlipGH, "Click", EventArgs.Empty)
                   ' The pattern is 16 wide, so a horizontal flip moves its corner to column 15.
                   ' After the vertical flip on 32 rows it ends at row 31.
                   Assert.Equal(clrPattern, bmpCropBitmap.GetPixel(15, 0))
                   Ui.Raise(frm.scbFlipGV, "Click", EventArgs.Empty)
                   Assert.Equal(clrPattern, bmpCropBitmap.GetPixel(15, 31))
                   Assert.Same(bmpCropBitmap, frm.imgResult.Image)
               End Sub)
    End Sub

    'Mean red step between the last and the first column, where tiles meet
    Friend Function EdgeStep(ByVal bmp As Bitmap) As Double
        ' Each row's red values in the last and first columns are subtracted as Integer and the
        ' absolute difference is taken. The result is averaged over all rows; for example, reds of
        ' 200 and 50 in every row give 150.
        Return Enumerable.Range(0, bmp.Height).Average(Function(y) Math.Abs(CInt(bmp.GetPixel(bmp.Width - 1, y).R) - bmp.GetPixel(0, y).R))
    End Function

End Class
