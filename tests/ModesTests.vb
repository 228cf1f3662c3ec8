Imports CalsaVel

Public Class ModesTests

    Private Function Pattern() As Bitmap
        Return CType(bmpCropBitmap.Clone, Bitmap)
    End Function

    <Fact>
    Public Sub DiagonalMergeHybridLoopAndRepeatEachGiveAPattern()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Drag(usr, New Point(4, 4), New Point(68, 52))
                   Dim bmpPlain = Pattern()
                   'Instant Diagonal (D)
                   Ui.Key(usr, Keys.D)
                   Assert.Equal(Color.Orange, frm.lblInstDiag.BackColor)
                   Assert.Equal(New Size(64, 48), bmpCropBitmap.Size)
                   Assert.NotEqual(bmpPlain.GetPixel(10, 40), bmpCropBitmap.GetPixel(10, 40))
                   'The vertical one shears down: each column keeps its own red (4 a column), here
                   'and in the batch's own
                   frm.rbtVert.Checked = True
                   frm.UpdateTex.PerformClick()
                   Dim bmpBatch = New BatchInstantTexture().InstantDiagonal_vert(bmpPlain, False, 3, 2, bmpPlain)
                   For Each bmp In {bmpCropBitmap, bmpBatch}
                       For Each x In {16, 40} : For Each y In {8, 36}
                               Assert.InRange(CInt(bmp.GetPixel(x, y).R), x * 4 - 12, x * 4 + 12)
                           Next : Next
                   Next
                   frm.rbtHor.Checked = True
                   'Merge (M) turns Diagonal off: one mode at a time without Hybrid
                   Ui.Key(usr, Keys.M)
                   Assert.Equal(BorderStyle.FixedSingle, frm.lblInstDiag.BorderStyle)
                   Assert.True(frm.grpMerge.Visible)
                   Dim bmpMerge = Pattern()
                   frm.hsbX.Value = 20
                   frm.UpdateTex.PerformClick()
                   Assert.NotEqual(bmpMerge.GetPixel(30, 20), bmpCropBitmap.GetPixel(30, 20))
                   Ui.Key(usr, Keys.M)
                   frm.hsbX.Value = 0
                   'Hybrid (Y) lets Instant and Diagonal run together, and turning it off resets both
                   Ui.Key(usr, Keys.Y)
                   Ui.Key(usr, Keys.N)
                   Ui.Key(usr, Keys.D)
                   Assert.Equal(BorderStyle.Fixed3D, frm.lblInstant.BorderStyle)
                   Assert.Equal(BorderStyle.Fixed3D, frm.lblInstDiag.BorderStyle)
                   Ui.Key(usr, Keys.Y)
                   Assert.Equal(BorderStyle.FixedSingle, frm.lblInstant.BorderStyle)
                   Assert.Equal(BorderStyle.FixedSingle, frm.lblInstDiag.BorderStyle)
                   'Loop mode mirrors the pattern across X and Y
                   Ui.Raise(frm.lblFlip, "Click", EventArgs.Empty)
                   Assert.Equal(New Size(128, 96), bmpCropBitmap.Size)
                   'The right half mirrors the left
                   Assert.Equal(bmpCropBitmap.GetPixel(0, 10), bmpCropBitmap.GetPixel(127, 10))
                   Assert.True(Global.CalsaVel.My.MyProject.Forms.frmControlBox.chkWallX.Enabled)
                   frm.chkWallY.Checked = False
                   Assert.Equal(New Size(128, 48), bmpCropBitmap.Size)
                   frm.chkWallY.Checked = True
                   'Y alone puts the vertical mirror beneath
                   frm.chkWallX.Checked = False
                   Assert.Equal(New Size(64, 96), bmpCropBitmap.Size)
                   Assert.Equal(bmpCropBitmap.GetPixel(10, 0), bmpCropBitmap.GetPixel(10, 95))
                   frm.chkWallX.Checked = True
                   Ui.Raise(frm.lblFlip, "Click", EventArgs.Empty)
                   Assert.Equal(New Size(64, 48), bmpCropBitmap.Size)
                   'Repeat runs Instant Texture once more over the pattern
                   Ui.Key(usr, Keys.N)
                   Dim bmpOnce = Pattern()
                   Ui.Raise(frm.lblRepeat, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                   Assert.NotEqual(bmpOnce.GetPixel(1, 20), bmpCropBitmap.GetPixel(1, 20))
                   Ui.Key(usr, Keys.N)
               End Sub)
    End Sub

    <Fact>
    Public Sub TwoByTwoSwapsTheHalvesBeforeTheSeamRetouch()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Drag(usr, New Point(4, 4), New Point(68, 52))
                   Dim bmpPlain = Pattern()
                   Ui.Key(usr, Keys.N)
                   Ui.Key(usr, Keys.D2)
                   Assert.True(frm.chk2x2.Checked)
                   'The left edge now holds what was the right half: red is high there
                   Assert.True(bmpCropBitmap.GetPixel(20, 24).R > bmpPlain.GetPixel(20, 24).R + 30)
                   Dim tex As New BatchInstantTexture
                   Dim bmpTB = tex.Draw2x2_TB(bmpPlain)
                   'The lower half, faded, lies over the top: green (rows) is high at the top
                   Assert.True(bmpTB.GetPixel(30, 1).G > bmpPlain.GetPixel(30, 1).G + 60)
                   Ui.Key(usr, Keys.N)
                   Assert.False(frm.chk2x2.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub SeamRetouchRangeStepAndResetShapeInstantTexture()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Drag(usr, New Point(4, 4), New Point(68, 52))
                   Ui.Key(usr, Keys.N)
                   Dim bmpBoth = Pattern()
                   'Horizontal only leaves the top and bottom rows as cropped
                   frm.cobSeamRetouch.Text = "Horizontal"
                   frm.UpdateTex.PerformClick()
                   Assert.Equal(CType(frm.imgMain.Image, Bitmap).GetPixel(30, 0), bmpCropBitmap.GetPixel(30, 0))
                   Assert.NotEqual(bmpBoth.GetPixel(30, 0), bmpCropBitmap.GetPixel(30, 0))
                   frm.cobSeamRetouch.Text = "Both"
                   'A wider range and step move the slices (range 4: strips from x 16)
                   frm.nudRange.Value = 4
                   Assert.Equal(4, intFeather)
                   Assert.NotEqual(bmpBoth.GetPixel(63, 20), bmpCropBitmap.GetPixel(63, 20))
                   frm.nudStep.Value = 3
                   Assert.Equal(3, intStep)
                   'Reset turns the generator off and the values back
                   Ui.Raise(frm.lblReset, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                   Assert.Equal(BorderStyle.FixedSingle, frm.lblInstant.BorderStyle)
                   Assert.Equal(3D, frm.nudRange.Value)
                   Assert.Equal(2D, frm.nudStep.Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub RealTimeGeneratingFollowsTheMouseOnlyWhenOn()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Drag(usr, New Point(4, 4), New Point(40, 40))
                   Dim strRtm = frm.mnuRtm.Text
                   Try
                       frm.mnuRtm.Text = "Real Time Texture Generating\Off"
                       usr.Mouse_Down(New MouseEventArgs(MouseButtons.Left, 1, 4, 4, 0))
                       usr.MouseLocChange(New MouseEventArgs(MouseButtons.Left, 1, 30, 30, 0))
                       Assert.Equal(New Size(36, 36), bmpCropBitmap.Size)
                       frm.mnuRtm.PerformClick()
                       Assert.Equal("Real Time Texture Generating\On", frm.mnuRtm.Text)
                       usr.MouseLocChange(New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0))
                       'The pattern follows the selection made by the last move
                       Assert.Equal(New Size(26, 26), bmpCropBitmap.Size)
                       usr.Mouse_Up(New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0))
                   Finally
                       frm.mnuRtm.Text = strRtm
                   End Try
               End Sub)
    End Sub

End Class
