Imports CalsaVel

''' <summary>
''' Drives frmFX's filters and frmShader's maps through the main form on small images and checks
''' chosen pixels.
''' </summary>
Public Class FxTests

    'A 40x30 source, black left of x 20 and white from there
    Private Function LoadEdge() As frmMain
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim bmp As New Bitmap(40, 30)
                   For y = 0 To 29 : For x = 0 To 39 : bmp.SetPixel(x, y, If(x < 20, Color.Black, Color.White)) : Next : Next
                   frm.imgMain.Image = bmp
                   ' AfterLoad runs again after the swap, so the program takes up the edge bitmap
                   ' rather than the image LoadSource put there.
                   Call New MainServices().AfterLoad()
               End Sub)
        Return frm
    End Function

    <Fact>
    Public Sub EveryFilterPreviewsAndAppliesAndCancelPutsTheImageBack()
        Dim frm = LoadEdge()
        Ui.Run(Sub()
                   ' The queued action is the answer for the frmFX window that the F key opens
                   ' below, and it runs the whole check inside that window.
                   Ui.Answers.Enqueue(Ui.Within(Of frmFX)(Sub(fx)
                                                              For Each strFilter As String In fx.ListBox1.Items.Cast(Of String).ToList
                                                                  ' Edge Detect raises two prompts during Apply, so
                                                                  ' two OKs are queued before it is applied.
                                                                  If strFilter = "Edge Detect" Then Ui.Answers.Enqueue("OK") : Ui.Answers.Enqueue("OK")
                                                                  fx.ListBox1.SelectedItem = strFilter
                                                                  ' Cloned because Apply replaces the image, and Reset
                                                                  ' must bring back this copy's pixels.
                                                                  Dim bmpBefore = CType(frm.imgMain.Image.Clone, Bitmap)
                                                                  Ui.Raise(fx.tbbApply, "Click", EventArgs.Empty)
                                                                  Assert.Equal(strFilter & " Filter Completed!", fx.txtStatusBar.Text)
                                                                  Assert.Equal(New Size(40, 30), frm.imgMain.Image.Size)
                                                                  Assert.True(fx.tbbSave.Enabled)
                                                                  fx.tbbReset.PerformClick()
                                                                  ' Pixel (19, 5) is the last black column beside the
                                                                  ' edge, where most filters change something, so it
                                                                  ' shows whether Reset restored the source.
                                                                  Assert.Equal(bmpBefore.GetPixel(19, 5), CType(frm.imgMain.Image, Bitmap).GetPixel(19, 5))
                                                              Next
                                                              fx.ListBox1.SelectedItem = "Sepia"
                                                              Ui.Raise(fx.tbbApply, "Click", EventArgs.Empty)
                                                              ' Sepia tints the white half, so (30, 5) is no
                                                              ' longer white before Cancel.
                                                              Assert.NotEqual(Color.White.ToArgb, CType(frm.imgMain.Image, Bitmap).GetPixel(30, 5).ToArgb)
                                                              Ui.Raise(fx.tbbCancel, "Click", EventArgs.Empty)
                                                          End Sub))
                   Ui.Key(New UserInteract, Keys.F)
                   ' Checked after the F key returns and frmFX has closed: Cancel left the
                   ' pre-Sepia white in place.
                   Assert.Equal(Color.White.ToArgb, CType(frm.imgMain.Image, Bitmap).GetPixel(30, 5).ToArgb)
               End Sub)
    End Sub

    <Fact>
    Public Sub EmbossAndLaplaceOfAnEvenGradientAreFlatInside()
        'The source steps 4 in red a column and 5 in green a row
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Ui.Answers.Enqueue(Ui.Within(Of frmFX)(Sub(fx)
                                                              For Each strFilter In {"Emboss", "Laplace Edge Detect"}
                                                                  fx.ListBox1.SelectedItem = strFilter
                                                                  Ui.Raise(fx.tbbApply, "Click", EventArgs.Empty)
                                                                  Dim bmp = CType(frm.imgMain.Image, Bitmap)
                                                                  'Each pixel's sum starts anew: Emboss gives mid grey plus the diagonal step, Laplace black
                                                                  Dim clrFlat = If(strFilter = "Emboss", Color.FromArgb(127 + 8, 127 + 10, 127), Color.Black)
                                                                  ' The outermost pixel on each side is left out,
                                                                  ' where the neighbourhood runs off the image.
                                                                  For y = 1 To 46 : For x = 1 To 62 : Assert.Equal(clrFlat.ToArgb, bmp.GetPixel(x, y).ToArgb) : Next : Next
                                                                  fx.tbbReset.PerformClick()
                                                              Next
                                                              Ui.Raise(fx.tbbCancel, "Click", EventArgs.Empty)
                                                          End Sub))
                   Ui.Key(New UserInteract, Keys.F)
               End Sub)
    End Sub

    <Fact>
    Public Sub GaussianBlurGreysTheEdgeAndSaveKeepsIt()
        Dim frm = LoadEdge()
        Ui.Run(Sub()
                   Ui.Answers.Enqueue(Ui.Within(Of frmFX)(Sub(fx)
                                                              fx.ListBox1.SelectedItem = "Gaussian Blur"
                                                              'The filter's own range: 2 to 5
                                                              Assert.Equal(5D, fx.nudRange.Maximum)
                                                              Assert.Equal(2D, fx.nudRange.Minimum)
                                                              ' A range of 4 lets both sides of the edge reach
                                                              ' across it.
                                                              fx.nudRange.Value = 4
                                                              Ui.Raise(fx.tbbApply, "Click", EventArgs.Empty)
                                                              Ui.Raise(fx.tbbSave, "Click", EventArgs.Empty)
                                                          End Sub))
                   Ui.Key(New UserInteract, Keys.F)
                   Dim bmp = CType(frm.imgMain.Image, Bitmap)
                   ' Both pixels beside the edge end up mixed between 40 and 215, while x 2 and x
                   ' 37 lie too far away to change; the check runs after frmFX closes, so Save
                   ' kept the blur.
                   Assert.InRange(CInt(bmp.GetPixel(19, 15).R), 40, 215)
                   Assert.InRange(CInt(bmp.GetPixel(20, 15).R), 40, 215)
                   Assert.Equal(0, CInt(bmp.GetPixel(2, 15).R))
                   Assert.Equal(255, CInt(bmp.GetPixel(37, 15).R))
               End Sub)
    End Sub

    <Fact>
    Public Sub PixelateAndMedianKeepTheirRanges()
        Dim frm = LoadEdge()
        Ui.Run(Sub()
                   Ui.Answers.Enqueue(Ui.Within(Of frmFX)(Sub(fx)
                                                              fx.ListBox1.SelectedItem = "Pixelate"
                                                              Assert.Equal(100D, fx.nudRange.Maximum)
                                                              fx.nudRange.Value = 8
                                                              ' Blocks of 8 split 40 evenly at x 0, 8, 16, 24 and
                                                              ' 32; x 16 is black, so the white pixel at x 23
                                                              ' turns black.
                                                              Ui.Raise(fx.tbbApply, "Click", EventArgs.Empty)
                                                              'Blocks of 8: x 16 to 23 all take x 16's colour
                                                              Assert.Equal(Color.Black.ToArgb, CType(frm.imgMain.Image, Bitmap).GetPixel(23, 3).ToArgb)
                                                              'Median clamps the value into 2 to 5
                                                              fx.ListBox1.SelectedItem = "Median"
                                                              ' The 8 left by Pixelate ends at 2 after the switch.
                                                              Assert.Equal(2D, fx.nudRange.Value)
                                                              Assert.Equal(5D, fx.nudRange.Maximum)
                                                              Ui.Raise(fx.tbbCancel, "Click", EventArgs.Empty)
                                                          End Sub))
                   Ui.Key(New UserInteract, Keys.F)
               End Sub)
    End Sub

    <Fact>
    Public Sub BumpNormalAndCellularMapsReplaceTheSource()
        Dim frm = LoadEdge()
        Ui.Run(Sub()
                   Ui.Raise(frm.btnMap, "Click", EventArgs.Empty)
                   ' Fetched again after each btnMap click rather than reused, so each map uses
                   ' the form that is showing.
                   Dim sh = Global.CalsaVel.My.MyProject.Forms.frmShader
                   Assert.True(sh.Visible)
                   sh.btnNormal.PerformClick()
                   ' intImageMode records which map replaced the image: 1 for normal and 2 for
                   ' bump, as checked below.
                   Assert.Equal(1, intImageMode)
                   Dim bmp = CType(frm.imgMain.Image, Bitmap)
                   'Flat parts face straight out: one colour; the edge leans
                   Assert.Equal(bmp.GetPixel(3, 3), bmp.GetPixel(35, 25))
                   Assert.NotEqual(bmp.GetPixel(3, 3), bmp.GetPixel(20, 3))
                   'The filters refuse a normal map
                   Ui.Answers.Enqueue("OK")
                   Ui.Key(New UserInteract, Keys.F)
                   ' Ui.Seen holds the text of the boxes shown; the refusal answered with OK is
                   ' the last one.
                   Assert.StartsWith("Normal Map Is On", Ui.Seen.Last)
                   Ui.Raise(frm.btnMap, "Click", EventArgs.Empty)
                   sh = Global.CalsaVel.My.MyProject.Forms.frmShader
                   'Lit from the left, the edge stands out
                   sh.chkDirection.Checked = False
                   sh.btnBump.PerformClick()
                   Assert.Equal(2, intImageMode)
                   bmp = CType(frm.imgMain.Image, Bitmap)
                   ' A flat area gives mid red 128, and the rise from black to white at x 20
                   ' pushes red above 200.
                   Assert.Equal(128, CInt(bmp.GetPixel(3, 3).R))
                   Assert.True(bmp.GetPixel(20, 3).R > 200)
                   'Cellular keeps the size; invert turns it into its negative
                   Ui.Raise(frm.btnMap, "Click", EventArgs.Empty)
                   sh = Global.CalsaVel.My.MyProject.Forms.frmShader
                   ' The same point count and seed both times give the same cells, so the inverted
                   ' map can be compared pixel for pixel.
                   sh.nudPoints.Value = 5 : sh.nudSeed.Value = 7
                   sh.btnCellular.PerformClick()
                   ' Cloned because the next map replaces the image.
                   Dim bmpCells = CType(frm.imgMain.Image.Clone, Bitmap)
                   Assert.Equal(New Size(40, 30), bmpCells.Size)
                   Ui.Raise(frm.btnMap, "Click", EventArgs.Empty)
                   sh = Global.CalsaVel.My.MyProject.Forms.frmShader
                   sh.nudPoints.Value = 5 : sh.nudSeed.Value = 7
                   sh.chkInvertCellular.Checked = True
                   sh.btnCellular.PerformClick()
                   ' Inverting turns each red value r into 255 − r.
                   Assert.Equal(255 - CInt(bmpCells.GetPixel(9, 9).R), CInt(CType(frm.imgMain.Image, Bitmap).GetPixel(9, 9).R))
               End Sub)
    End Sub

End Class
