Imports CalsaVel

Public Class SelectTests

    'A 64x48 source with a horizontal and vertical gradient, loaded as the program loads one
    Private Function LoadSource() As frmMain
        Dim frm = Ui.MainForm()
        Ui.Run(Sub()
                   Dim bmp As New Bitmap(64, 48)
                   For y = 0 To 47 : For x = 0 To 63 : bmp.SetPixel(x, y, Color.FromArgb(x * 4, y * 5, 100)) : Next : Next
                   frm.imgMain.Image = bmp
                   bmpResizeX = bmp.Clone
                   booIsSomethingLoaded = True
                   ResetUndoStorage()
               End Sub)
        Return frm
    End Function

    Private Sub Drag(ByVal usr As UserInteract, ByVal ptrFrom As Point, ByVal ptrTo As Point)
        usr.Mouse_Down(New MouseEventArgs(MouseButtons.Left, 1, ptrFrom.X, ptrFrom.Y, 0))
        usr.MouseLocChange(New MouseEventArgs(MouseButtons.Left, 1, ptrTo.X, ptrTo.Y, 0))
        usr.Mouse_Up(New MouseEventArgs(MouseButtons.Left, 1, ptrTo.X, ptrTo.Y, 0))
    End Sub

    <Fact>
    Public Sub MouseSelectionMakesThePatternAndUndoBringsBackTheEarlierOne()
        Dim frm = LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Drag(usr, New Point(10, 10), New Point(42, 38))
                   Assert.Equal(New Rectangle(10, 10, 32, 28), New Rectangle(frm.intCropX, frm.intCropY, frm.intCropWidth, frm.intCropHeight))
                   Assert.Equal(New Size(32, 28), bmpCropBitmap.Size)
                   'Source pixel (6, 6) is the pattern's corner: the crop frame sits 4 pixels in
                   Assert.Equal(CType(frm.imgMain.Image, Bitmap).GetPixel(6, 6), bmpCropBitmap.GetPixel(0, 0))
                   Assert.True(frm.pobCenter.Visible)
                   Drag(usr, New Point(30, 20), New Point(20, 12))
                   Assert.Equal(New Rectangle(20, 12, 10, 8), New Rectangle(frm.intCropX, frm.intCropY, frm.intCropWidth, frm.intCropHeight))
                   usr.KeyManipulator(New KeyEventArgs(Keys.ControlKey))
                   usr.KeyManipulator(New KeyEventArgs(Keys.Z))
                   booCtrlDown = False
                   Assert.Equal(New Rectangle(10, 10, 32, 28), New Rectangle(frm.intCropX, frm.intCropY, frm.intCropWidth, frm.intCropHeight))
                   frm.RedoState()
                   Assert.Equal(New Rectangle(20, 12, 10, 8), New Rectangle(frm.intCropX, frm.intCropY, frm.intCropWidth, frm.intCropHeight))
               End Sub)
    End Sub

    <Fact>
    Public Sub InstantTextureMakesASeamlessPatternOfTheSelectionsSize()
        Dim frm = LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Drag(usr, New Point(4, 4), New Point(68, 52))
                   Dim bmpPlain = CType(bmpCropBitmap.Clone, Bitmap)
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

    'Mean red step between the last and the first column, where tiles meet
    Friend Function EdgeStep(ByVal bmp As Bitmap) As Double
        Return Enumerable.Range(0, bmp.Height).Average(Function(y) Math.Abs(CInt(bmp.GetPixel(bmp.Width - 1, y).R) - bmp.GetPixel(0, y).R))
    End Function

End Class
