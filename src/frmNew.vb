''' <summary>
''' Builds a new image by tiling a small source bitmap over a width and height taken from the two
''' spinners, then hands the result to the main form. The source comes from one of three panels: a
''' one-pixel solid or transparent colour, a strip of coloured stripes built up in imgStripes, or a
''' picture loaded from disk or copied from bmpCropBitmap. Each path stores its source in
''' bmpGeneratedImage and calls ApplyTex, which paints it into the imgTexFill preview with a
''' TextureBrush and enables tbbOk. Size presets, orientation swaps and spinner edits all regenerate
''' through tbbGen. tbbOk copies the preview to frmMain, resets undo storage and disposes this form.
''' </summary>
Public Class frmNew
    Private UsrInteract As New UserInteract
    Private MainServ As New MainServices
    ''' <summary>
    ''' Offset between the screen cursor and the preview's top-left corner, taken at the
    ''' middle-button press so dragging moves the preview without a jump.
    ''' </summary>
    Private ptrXY As Point
    Private booOrientation As Boolean = False
    ''' <summary>
    ''' False while PictureBox2 is the stripe colour being edited, True for PictureBox1; set by
    ''' their click handlers and read whenever a colour is picked or made transparent.
    ''' </summary>
    Dim booSelectedColor As Boolean = False
    ''' <summary>
    ''' False until the first stripe is added: tbbAdd then builds imgStripes from scratch, and
    ''' afterwards it appends. Button6 clears it to start the bar over.
    ''' </summary>
    Dim booStrike As Boolean = False
    Dim intImageType As Integer = 0 ' to determin which image should be used 1 clr, 2 stripes, 3 textuer
    ''' <summary>
    ''' Last colour chosen for the solid fill, or Transparent while the transparency box is ticked;
    ''' chkTransp copies it to the preview background.
    ''' </summary>
    Dim clrGlobalColor As Color
    Dim imgStripeWidth As Integer
    ''' <summary>
    ''' Tile source handed to ApplyTex; replaced by the colour, stripe or picture paths, and starts
    ''' as a blank 1x1 bitmap so a Generate click before any choice still has a brush image.
    ''' </summary>
    Dim bmpGeneratedImage As Bitmap
    '============================================================
    '..................       LOAD     .............................
    Private Sub frmNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With tooltips switched off in the shared setting, the ToolTip component is disposed, so
        ' no tips appear on this form.
        If booTooltip = False Then ToolTip1.Dispose()
        Panel1.BackColor = frmMain.grpFine.BackColor
        imgStripes.BackgroundImage = frmMain.imgMain.BackgroundImage
        imgTexFill.BackgroundImage = frmMain.imgMain.BackgroundImage
        Me.BackgroundImage = frmRectFill.BackgroundImage
        ' The preview is sized to the spinner values before any image exists, so its frame already
        ' matches the size that will be generated.
        imgTexFill.Size = New Size(numUPDWN_W.Value, numUPDWN_H.Value)
        clrGlobalColor = Color.Transparent
        bmpGeneratedImage = New Bitmap(1, 1)
        ' The shared visual-styles flag decides whether the panel shows the main form's background
        ' picture or none.
        If booVisualStyles = False Then Panel1.BackgroundImage = Nothing Else Panel1.BackgroundImage = frmMain.panInstant.BackgroundImage
    End Sub
    '============================================================
    Private Sub imgTexFill_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgTexFill.MouseUp
        Me.Cursor = Cursors.Default
        ' Right-click flips the shared booShowGrid flag and repaints the form so the new value
        ' takes effect.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case booShowGrid
                Case False
                    booShowGrid = True
                Case True
                    booShowGrid = False
            End Select
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Writes the current preview as a 24-bit BMP. The guard checks the shared bmpCropBitmap, while
    ''' the bitmap written is a clone of the preview image.
    ''' </summary>
    Private Sub BmpTileSave()
        Dim objSFD As New SaveFileDialog
        Dim bmpTileSave As Bitmap
        If bmpCropBitmap Is Nothing Then
            MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Nothing To Save")
            Exit Sub
        End If
        Try
            objSFD.Filter = "24 bit Windows Bitmap(*.bmp)|*.bmp"
            objSFD.Title = "Save Picture As *.bmp"
            If objSFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The preview is cloned so the bit-depth change and save work on a copy and leave
                ' the displayed image as it is.
                bmpTileSave = CType(imgTexFill.Image.Clone, Bitmap)
                bmpTileSave = SetBmpBitdepth(bmpTileSave, 24)
                bmpTileSave.Save(objSFD.FileName, Imaging.ImageFormat.Bmp)
            End If
        Catch ex As Exception
            MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Nothing To Save")
        End Try
    End Sub

    ''' <summary>
    ''' Called from the spinners' ValueChanged handlers, so with chkRealTime ticked the preview
    ''' follows the value while a spinner arrow is held.
    ''' </summary>
    Sub RealTimeUpdate()
        Try
            ' Exceptions from the regeneration are dropped, so a spinner change shows no message.
            If chkRealTime.CheckState = CheckState.Checked Then
                ' Going through tbbGen keeps the regenerate-and-resize steps in one place.
                tbbGen.PerformClick()
                imgTexFill.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Regenerates the preview at the spinner size from bmpGeneratedImage and puts it back at
    ''' (5,35), undoing any middle-button drag.
    ''' </summary>
    Private Sub tbbGen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbGen.Click
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
        imgTexFill.Location = New Point(5, 35)
        imgTexFill.Size = New Size(numUPDWN_W.Value, numUPDWN_H.Value)
    End Sub

    ''' <summary>
    ''' Fills a new bitmap of the given size with a TextureBrush, which repeats the source from the
    ''' origin. Example: a 3x1 stripe strip over 200x200 is repeated about 67 times across, the last
    ''' copy cut off, and each row is identical, giving vertical stripes. A width or height of 0
    ''' makes the Bitmap constructor throw, which is why the OK handlers raise values of 1 or less
    ''' to 200. The caller owns the returned bitmap.
    ''' </summary>
    Function ApplyTex(ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal bmpSource As Bitmap) As Bitmap
        Dim bmpTarget As New Bitmap(intWidth, intHeight)
        Dim gTarget As Graphics = Graphics.FromImage(bmpTarget)
        Dim bTarget As Brush = New TextureBrush(bmpSource)
        gTarget.FillRectangle(bTarget, 0, 0, intWidth, intHeight)
        gTarget.Dispose()
        bTarget.Dispose()
        imgTexFill.Location = New Point(5, 35)
        imgTexFill.Size = New Size(numUPDWN_W.Value, numUPDWN_H.Value)
        ' Any successful generation makes the finish button usable.
        tbbOk.Enabled = True
        Return bmpTarget
    End Function

    ''' <summary>
    ''' Each size preset first forces portrait, which swaps the spinners if landscape is on, then
    ''' writes width and height and regenerates. Each spinner assignment also raises ValueChanged,
    ''' so with real time on the preview is rebuilt after each value as well.
    ''' </summary>
    Private Sub A27016X9933ToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A27016X9933ToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 1664
        numUPDWN_H.Value = 2368
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    ''' <summary>
    ''' The presets step down by halving: this one's height 1664 is the larger preset's width, and
    ''' its width 1184 becomes the next preset's height.
    ''' </summary>
    Private Sub AToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles AToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 1184
        numUPDWN_H.Value = 1664
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A43508X4961PixelsToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A43508X4961PixelsToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 832
        numUPDWN_H.Value = 1184
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A51748X3508PixelsToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A51748X3508PixelsToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 592
        numUPDWN_H.Value = 832
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A42480X3508PixelsToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A42480X3508PixelsToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 416
        numUPDWN_H.Value = 592
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A7ToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A7ToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 296
        numUPDWN_H.Value = 416
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A8296208PixelsToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A8296208PixelsToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 208
        numUPDWN_H.Value = 296
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A9208148PixelsToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A9208148PixelsToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 148
        numUPDWN_H.Value = 208
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A10148104PixelsToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A10148104PixelsToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 104
        numUPDWN_H.Value = 148
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A11ToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A11ToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 74
        numUPDWN_H.Value = 104
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A127452PixelsToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A127452PixelsToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 52
        numUPDWN_H.Value = 74
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A1352X37PixelsToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A1352X37PixelsToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 37
        numUPDWN_H.Value = 52
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    Private Sub A1437X26PixelsToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles A1437X26PixelsToolStripMenuItem.Click
        PortraitToolStripMenuItem.PerformClick()
        numUPDWN_W.Value = 26
        numUPDWN_H.Value = 37
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
    End Sub

    ''' <summary>
    ''' Key release and mouse release on a spinner always regenerate, while ValueChanged regenerates
    ''' only in real-time mode, so typed digits show once a key is let go.
    ''' </summary>
    Private Sub numUPDWN_H_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numUPDWN_H.KeyUp
        tbbGen.PerformClick()
    End Sub

    Private Sub numUPDWN_H_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles numUPDWN_H.MouseUp
        tbbGen.PerformClick()
    End Sub

    Private Sub numUPDWN_H_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numUPDWN_H.ValueChanged
        RealTimeUpdate()
    End Sub

    Private Sub numUPDWN_W_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numUPDWN_W.KeyUp
        tbbGen.PerformClick()
    End Sub

    Private Sub numUPDWN_W_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles numUPDWN_W.MouseUp
        tbbGen.PerformClick()
    End Sub

    Private Sub numUPDWN_W_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numUPDWN_W.ValueChanged
        RealTimeUpdate()
    End Sub

    ''' <summary>
    ''' Clicking empty form space snaps a dragged preview back to its home position.
    ''' </summary>
    Private Sub frmNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        imgTexFill.Location = New Point(5, 35)
    End Sub

    ''' <summary>
    ''' The menu caption doubles as the state: "Portrait/On" means portrait is already set and the
    ''' handler stops, so presets that call it repeatedly do not keep swapping. Otherwise width and
    ''' height trade places. Example: a landscape 1664x1184 becomes 1184x1664. Then both captions
    ''' are updated and the preview rebuilt.
    ''' </summary>
    Private Sub PortraitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PortraitToolStripMenuItem.Click
        Dim intTemp, intTemp1 As Integer
        If PortraitToolStripMenuItem.Text = "Portrait/On" Then Exit Sub
        booOrientation = False
        ' The flag is set just before the Select, so this handler takes the False branch.
        Select Case booOrientation
            Case False
                intTemp1 = numUPDWN_W.Value
                numUPDWN_W.Value = numUPDWN_H.Value
                numUPDWN_H.Value = intTemp1
            Case True
                intTemp = numUPDWN_H.Value
                numUPDWN_H.Value = numUPDWN_W.Value
                numUPDWN_W.Value = intTemp
        End Select
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
        LandscapeToolStripMenuItem.Text = "Landscape"
        PortraitToolStripMenuItem.Text = "Portrait/On"
        ' A second regeneration through tbbGen also resets the preview position to (5,35).
        tbbGen.PerformClick()
    End Sub

    ''' <summary>
    ''' Mirror of the portrait handler, guarded by the "Landscape/On" caption.
    ''' </summary>
    Private Sub LandscapeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LandscapeToolStripMenuItem.Click
        Dim intTemp, intTemp1 As Integer
        Try
            If LandscapeToolStripMenuItem.Text = "Landscape/On" Then Exit Sub
            booOrientation = True
            Select Case booOrientation
                Case False
                    intTemp1 = numUPDWN_W.Value
                    numUPDWN_W.Value = numUPDWN_H.Value
                    numUPDWN_H.Value = intTemp1
                Case True
                    ' Width is set first, so a height too large for it leaves both as they were.
                    intTemp = numUPDWN_W.Value
                    numUPDWN_W.Value = numUPDWN_H.Value
                    numUPDWN_H.Value = intTemp
            End Select
            imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
            ' Captions change only after the swap and regeneration succeed, so a failure leaves
            ' the old orientation shown.
            LandscapeToolStripMenuItem.Text = "Landscape/On"
            PortraitToolStripMenuItem.Text = "Portrait"
            tbbGen.PerformClick()
        Catch ex As Exception
            MsgBox("Image is too big to perform the requested operation!", MsgBoxStyle.Exclamation, "Image Transform Error")
        End Try
    End Sub

    Private Sub imgTexFill_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgTexFill.MouseDown
        ' The offset is screen cursor minus the preview's corner. Example: cursor at (400,300),
        ' preview at (5,35) gives (395,265); the cursor moving to (410,300) later puts the preview
        ' at (15,35).
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            ptrXY.X = Cursor.Position.X - imgTexFill.Left
            ptrXY.Y = Cursor.Position.Y - imgTexFill.Top
            Me.Cursor = Cursors.NoMove2D
        End If
    End Sub

    Private Sub imgTexFill_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgTexFill.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            imgTexFill.Refresh()
            ' Subtracting the stored offset keeps the grabbed point under the cursor.
            imgTexFill.Location = Cursor.Position - ptrXY
        End If
    End Sub

    Private Sub imgTexFill_MouseUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgTexFill.MouseUp
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub chkTransp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTransp.Click
        ' CheckState 1 is Checked and 0 is Unchecked; the Indeterminate value 2 matches neither
        ' case, so the colour stays unchanged.
        Select Case chkTransp.CheckState
            Case 1
                clrGlobalColor = Color.Transparent
            Case 0
                clrGlobalColor = tbbColor.BackColor
        End Select
        ' The background shows through transparent parts of the preview image.
        imgTexFill.BackColor = clrGlobalColor
    End Sub

    Private Sub tbbColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbColor.Click
        If clrDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Choosing a colour unticks transparency so the checkbox and the chosen colour agree.
            chkTransp.CheckState = CheckState.Unchecked
            tbbColor.BackColor = clrDialog.Color
            clrGlobalColor = clrDialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Sizes of 1 or less are replaced by 200 so ApplyTex gets usable dimensions. The source
    ''' becomes a 1x1 bitmap cleared to Transparent or the chosen colour; tiling one pixel fills the
    ''' whole target evenly.
    ''' </summary>
    Private Sub tbbColorOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbColorOk.Click
        If numUPDWN_H.Value <= 1 Then numUPDWN_H.Value = 200
        If numUPDWN_W.Value <= 1 Then numUPDWN_W.Value = 200
        ' This regeneration uses the previous source; the solid source is built below.
        tbbGen.PerformClick()
        Select Case chkTransp.CheckState
            Case 1
                bmpGeneratedImage = New Bitmap(1, 1)
                Dim gTarget As Graphics = Graphics.FromImage(bmpGeneratedImage)
                gTarget.Clear(Color.Transparent)
                gTarget.Dispose()
                imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
            Case 0
                bmpGeneratedImage = New Bitmap(1, 1)
                Dim gTarget As Graphics = Graphics.FromImage(bmpGeneratedImage)
                gTarget.Clear(tbbColor.BackColor)
                gTarget.Dispose()
                imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
        End Select
        intImageType = 1
        grpColor.Hide()
    End Sub

    ''' <summary>
    ''' Uses whatever bmpGeneratedImage holds: a picture loaded by Button3, a copy of bmpCropBitmap
    ''' from Button2, or the blank 1x1 bitmap set at load.
    ''' </summary>
    Private Sub tbbTexOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbTexOk.Click
        If numUPDWN_H.Value <= 1 Then numUPDWN_H.Value = 200
        If numUPDWN_W.Value <= 1 Then numUPDWN_W.Value = 200
        tbbGen.PerformClick()
        imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
        intImageType = 3
        grpTexture.Hide()
    End Sub

    ''' <summary>
    ''' Tiles the stripe bar itself. With no stripe added, imgStripes.Image is Nothing and the brush
    ''' constructor throws, which leads to the message below.
    ''' </summary>
    Private Sub tbbStripesOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbStripesOk.Click
        If numUPDWN_H.Value <= 1 Then numUPDWN_H.Value = 200
        If numUPDWN_W.Value <= 1 Then numUPDWN_W.Value = 200
        tbbGen.PerformClick()
        Try
            imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, imgStripes.Image)
            intImageType = 2
            ' The stripes become the stored source only after tiling succeeds, so a failure keeps
            ' the previous source.
            bmpGeneratedImage = CType(imgStripes.Image.Clone, Bitmap)
            grpStripes.Hide()
        Catch ex As Exception
            MsgBox("You must generate at least one stripe!", MsgBoxStyle.Exclamation, "Empty Stripes")
        End Try
    End Sub

    ''' <summary>
    ''' Restarts the stripe builder: a 1 px width, a 1 px bar, and booStrike cleared so the next Add
    ''' replaces the old image.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        nudWidth.Value = 1
        imgStripes.Width = 1
        booStrike = False
    End Sub

    ''' <summary>
    ''' The three editor panels share the spot (12,51); showing one hides the others, so only one is
    ''' open at a time.
    ''' </summary>
    Private Sub ColorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorToolStripMenuItem.Click
        grpStripes.Hide()
        grpTexture.Hide()
        grpColor.Show()
        grpColor.Location = New Point(12, 51)
    End Sub

    Private Sub TextureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextureToolStripMenuItem.Click
        grpStripes.Hide()
        grpTexture.Show()
        grpTexture.Location = New Point(12, 51)
        grpColor.Hide()
    End Sub

    Private Sub StripesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StripesToolStripMenuItem.Click
        grpStripes.Show()
        grpStripes.Location = New Point(12, 51)
        grpTexture.Hide()
        grpColor.Hide()
    End Sub

    ''' <summary>
    ''' Takes the shared bmpCropBitmap as the texture; when it is Nothing the Clone call throws and
    ''' the message is shown.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            bmpGeneratedImage = CType(bmpCropBitmap.Clone, Bitmap)
            imgTexFill.Image = ApplyTex(numUPDWN_W.Value, numUPDWN_H.Value, bmpGeneratedImage)
        Catch ex As Exception
            MsgBox("You must create a texture pattern!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: interaction state is reset, the preview goes to the main image and a
    ''' separate clone to bmpResizeX so the two do not share one bitmap object, then the main form's
    ''' after-load step runs and undo storage is cleared before the loaded flag is set. An empty
    ''' preview throws at the first Clone and keeps this form open.
    ''' </summary>
    Private Sub tbbOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbOk.Click
        Try
            UsrInteract.ResetVal()
            frmMain.imgMain.Image = CType(imgTexFill.Image.Clone, Image)
            bmpResizeX = CType(imgTexFill.Image.Clone, Bitmap)
            MainServ.AfterLoad()
            ResetUndoStorage()
            booIsSomethingLoaded = True
            frmMain.Text = "CalsaVel " + " " + "New Image"
            Me.Dispose()
        Catch ex As Exception
            MsgBox("There is nothing to create!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Empty Image")
        End Try
    End Sub

    ''' <summary>
    ''' The picked colour goes to the picker button, which tbbAdd uses as the stripe colour, and to
    ''' whichever swatch booSelectedColor marks; stripe transparency is unticked.
    ''' </summary>
    Private Sub tbbColorPick_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbColorPick.Click
        If clrDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            chkTrnsp.CheckState = CheckState.Unchecked
            tbbColorPick.BackColor = clrDialog1.Color
            clrGlobalColor = clrDialog1.Color
            Select Case booSelectedColor
                Case False
                    PictureBox2.BackColor = clrDialog1.Color
                Case True
                    PictureBox1.BackColor = clrDialog1.Color
            End Select
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The byte count is divided by 1,000,000. Example: 4,500,000 bytes gives 4.5, over 3, so
        ' the user is asked; answering No keeps the previous source. The loaded picture is not
        ' previewed until Generate or the texture OK button is clicked.
        Dim objOFD As New OpenFileDialog, Ch As MsgBoxResult, sngTest As Double
        objOFD.Title = "Open Image"
        objOFD.Filter = "Image Files(*.PNG;*.BMP;*.TIF;*.GIF;*.JPG;*.ICO)|*.PNG;*.BMP;*.JPG;*.GIF;*.TIF;*.ICO|All files (*.*)|*.*"
        If objOFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                'checks file size, promts user if 3+ mb
                sngTest = UsrInteract.GetFileSize(objOFD.FileName) / 1000000
                If sngTest > 3 Then
                    Ch = MsgBox("Warning!" + vbCrLf + "You're about to load file bigger than 3mb, this can make 'CalsaVel' stop working!" + vbCrLf + "Are you sure you want to continue?", MsgBoxStyle.YesNo, "File Size Warning")
                    If Ch = MsgBoxResult.Yes Then bmpGeneratedImage = UsrInteract.ImageStremRead(objOFD.FileName, bmpGeneratedImage)
                Else
                    bmpGeneratedImage = UsrInteract.ImageStremRead(objOFD.FileName, bmpGeneratedImage)
                End If
            Catch ex As Exception
                MsgBox("Could not perform the requested operation! Unsupported file format!", MsgBoxStyle.Exclamation, "Corrupted Or Unsupported File")
            End Try
        End If
    End Sub

    Private Sub chkTrnsp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrnsp.Click
        ' Ticked makes the picker and the selected swatch transparent, so new stripes are filled
        ' with Transparent; unticked restores the last dialog colour.
        Select Case chkTrnsp.CheckState
            Case 1
                tbbColorPick.BackColor = Color.Transparent
                Select Case booSelectedColor
                    Case False
                        PictureBox2.BackColor = Color.Transparent
                    Case True
                        PictureBox1.BackColor = Color.Transparent
                End Select
            Case 0
                tbbColorPick.BackColor = clrDialog1.Color
                Select Case booSelectedColor
                    Case False
                        PictureBox2.BackColor = clrDialog1.Color
                    Case True
                        PictureBox1.BackColor = clrDialog1.Color
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The first Add sizes the bar to nudWidth and fills it with the picker colour. Later Adds
    ''' append a stripe of nudWidth pixels on the right. Example: a 10 px bar with width 4 gives a
    ''' 14 px bitmap, the old image drawn at 0 and the new stripe at 14 - 4 = 10.
    ''' </summary>
    Private Sub tbbAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbAdd.Click
        Dim intWidthBefore As Integer, bmpNew As Bitmap, gImage As Graphics, bmpCrop As Bitmap, gCrop As Graphics
        Dim intWidthOld As Integer, intWidthNew As Integer
        If booStrike = False Then
            intWidthBefore = nudWidth.Value
            imgStripes.Width = intWidthBefore
            bmpNew = New Bitmap(intWidthBefore, imgStripes.Height)
            gImage = Graphics.FromImage(bmpNew)
            gImage.Clear(tbbColorPick.BackColor)
            imgStripes.Image = CType(bmpNew.Clone, Image)
            booStrike = True
        ElseIf booStrike = True Then
            ' Both widths are checked before appending, so a bar can end past 648: 640 plus a 100
            ' px stripe gives 740.
            If nudWidth.Value < 648 And imgStripes.Width < 648 Then
                intWidthOld = nudWidth.Value
                intWidthNew = imgStripes.Width + nudWidth.Value
                bmpCrop = New Bitmap(intWidthNew, imgStripes.Height)
                imgStripes.Width += nudWidth.Value
                bmpNew = New Bitmap(intWidthOld, imgStripes.Height)
                gImage = Graphics.FromImage(bmpNew)
                gImage.Clear(tbbColorPick.BackColor)
                gCrop = Graphics.FromImage(bmpCrop)
                gCrop.DrawImage(imgStripes.Image.Clone, 0, 0)
                gCrop.DrawImage(bmpNew, imgStripes.Width - intWidthOld, 0)
                gImage.Dispose() : gCrop.Dispose()
                imgStripes.Image = CType(bmpCrop.Clone, Bitmap)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes nudWidth pixels from the right by drawing the bar into a narrower bitmap, which
    ''' clips its right edge. Example: a 14 px bar with width 4 becomes 10 px; width 14 gives 0 and
    ''' only the message, leaving the bar unchanged.
    ''' </summary>
    Private Sub tbbRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbbRemove.Click
        Dim bmpNew As Bitmap, gImage As Graphics, intWidthBefore As Integer
        intWidthBefore = imgStripes.Width - nudWidth.Value()
        Select Case intWidthBefore
            Case Is > 0
                bmpNew = New Bitmap(intWidthBefore, imgStripes.Height)
                gImage = Graphics.FromImage(bmpNew)
                gImage.DrawImage(imgStripes.Image, 0, 0)
                imgStripes.Image = CType(bmpNew.Clone, Bitmap)
                imgStripes.Width -= nudWidth.Value
            Case Is <= 0
                MsgBox("Stripe Bar width cannot be less than 1 pxel!", MsgBoxStyle.Exclamation, "")
        End Select
    End Sub

    ''' <summary>
    ''' The panel close buttons hide their panel without applying anything.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        grpColor.Hide()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        grpTexture.Hide()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        grpStripes.Hide()
    End Sub

    ''' <summary>
    ''' A single click selects the swatch and loads its colour into the picker, so the next Add uses
    ''' it.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        PictureBox2.BringToFront()
        booSelectedColor = False
        tbbColorPick.BackColor = PictureBox2.BackColor
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        PictureBox1.BringToFront()
        booSelectedColor = True
        tbbColorPick.BackColor = PictureBox1.BackColor
    End Sub

    ''' <summary>
    ''' A double-click selects the swatch and then opens the colour dialog for it.
    ''' </summary>
    Private Sub PictureBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.DoubleClick
        PictureBox2.BringToFront()
        booSelectedColor = False
        tbbColorPick.PerformClick()
    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        PictureBox1.BringToFront()
        booSelectedColor = True
        tbbColorPick.PerformClick()
    End Sub

    ''' <summary>
    ''' Forces portrait first, then sets both spinners to the source's own size, so the result is
    ''' one copy of the source. A dimension above a spinner's Maximum throws and shows the message.
    ''' </summary>
    Private Sub SameSizeAsTheLoadedImageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SameSizeAsTheLoadedImageToolStripMenuItem.Click
        Try
            PortraitToolStripMenuItem.PerformClick()
            numUPDWN_W.Value = bmpGeneratedImage.Width
            numUPDWN_H.Value = bmpGeneratedImage.Height
            imgTexFill.Image = ApplyTex(bmpGeneratedImage.Width, bmpGeneratedImage.Height, bmpGeneratedImage)
            imgTexFill.Size = bmpGeneratedImage.Size
        Catch ex As Exception
            MsgBox("Unable to complete requested operation! Image is too big!", MsgBoxStyle.Exclamation, "")
        End Try
    End Sub
End Class
