''' <summary>
''' Shows the shared cropped bitmap `bmpCropBitmap` in the picture box `imgTexFill` and lets the
''' user set a width and height with two numeric boxes, chosen directly or from preset menu items.
''' Every path that changes the size (`Button2`, the presets, the orientation items, and key or
''' mouse release on the numeric boxes) ends in `ApplyTexture` with the current width, height,
''' picture box and orientation flag. Value changes also call `ApplyTexture` at once through
''' `RealTimeUpdate` when `chkRealTime` is checked. The middle button drags the picture box, the
''' right button toggles `booShowGrid`, and `BmpTileSave` writes whatever `imgTexFill.Image` holds
''' as a 24-bit BMP.
''' </summary>
Public Class frmRectFill
    ''' <summary>
    ''' Offset from the picture box's top-left to the cursor, captured on middle-button press and
    ''' subtracted on each move.
    ''' </summary>
    Private ptrXY As Point 'pointer for realtime movement
    ''' <summary>
    ''' False means portrait, which is the default. It is passed unchanged to every `ApplyTexture`
    ''' call on this form.
    ''' </summary>
    Private booOrientation As Boolean = False
    Private Sub frmRectFill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Clicking empty form area puts the picture box back at its starting position, undoing any
        ' middle-button drag.
        imgTexFill.Location = New Point(5, 35)
    End Sub

    Private Sub frmRectFill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If booTooltip = False Then
            ' When tooltips are switched off globally, the tooltip component is disposed, so none
            ' of this form's tooltips appear.
            ToolTip1.Dispose()
        End If

        Panel1.BackColor = frmMain.grpFine.BackColor

        imgTexFill.BackgroundImage = bmpCropBitmap

        imgTexFill.Location = New Point(5, 35)
        Try
            imgTexFill.Image = bmpCropBitmap
            ' Assigning Value raises ValueChanged and so RealTimeUpdate. Height is set first, so the
            ' width is briefly still the old value.
            numUPDWN_H.Value = bmpCropBitmap.Height
            ' Setting `Value` outside the control's `Minimum`/`Maximum` throws
            ' `ArgumentOutOfRangeException`. Like a null `bmpCropBitmap`, that lands in the
            ' `Catch` below.
            numUPDWN_W.Value = bmpCropBitmap.Width
            ' The picture box is sized to the bitmap only after both numeric boxes are set.
            imgTexFill.Size = bmpCropBitmap.Size

        Catch ex As Exception
            MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
            ' On any failure above, the user gets the "nothing to save" message and the form is
            ' disposed.
            Me.Dispose()
        End Try

        If booVisualStyles = False Then
            Panel1.BackgroundImage = Nothing
        Else
            Panel1.BackgroundImage = frmMain.panInstant.BackgroundImage
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reads both numeric boxes at click time. `RealTimeUpdate` and the `KeyUp`/`MouseUp`
        ' handlers also funnel through this click.
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub imgTexFill_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgTexFill.MouseDown
        'MOVING IMAGE
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            'clicked on image current cursor position - the image position = pointer coordinates to image
            '  to keep this part of image under cursor
            ptrXY = New Point(Cursor.Position.X - imgTexFill.Left, Cursor.Position.Y - imgTexFill.Top)
            ' Subtracting the picture box's location from the screen cursor position gives a fixed
            ' offset. For example, a cursor at (400,300) with the image at (5,35) stores
            ' (395,265).
            Me.Cursor = Cursors.NoMove2D
        End If
    End Sub

    Private Sub imgTexFill_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgTexFill.MouseMove

        ' Continuing the example, moving the cursor to (420,310) places the image at (25,45), so
        ' the grabbed point stays under the cursor.
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            ' cursor position - coordinates to image = image new coordinates
            imgTexFill.Location = Cursor.Position - ptrXY
        End If

        ' Runs on every mouse move over the image, whether or not a button is held.
        DrawGrid(imgTexFill)

    End Sub

    Private Sub imgTexFill_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgTexFill.MouseUp
        ' The cursor is reset on release of any button, ending a middle-button drag.
        Me.Cursor = Cursors.Default
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Flips `booShowGrid`, the same as assigning `Not booShowGrid`.
            Select Case booShowGrid
                Case Is = False
                    booShowGrid = True
                Case Is = True
                    booShowGrid = False
            End Select
            ' Repaints the form and its children right away, so the toggled grid state shows
            ' without waiting for the next mouse move.
            Me.Refresh()
        End If
    End Sub
    Private Sub LandscapeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LandscapeToolStripMenuItem.Click
        ' The flag is set before `ApplyTexture` so this call already uses landscape.
        booOrientation = True
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
        LandscapeToolStripMenuItem.Text = "Landscape/On"
        PortraitToolStripMenuItem.Text = "Portrait"
        ' Swaps the screen positions of the two numeric boxes, putting height at 291 and width at
        ' 375. Portrait reverses this.
        numUPDWN_H.Left = 291
        numUPDWN_W.Left = 375
    End Sub

    Private Sub PortraitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortraitToolStripMenuItem.Click
        booOrientation = False
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
        LandscapeToolStripMenuItem.Text = "Landscape"
        PortraitToolStripMenuItem.Text = "Portrait/On"
        numUPDWN_H.Left = 375
        numUPDWN_W.Left = 291
    End Sub


    Private Sub A27016X9933ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A27016X9933ToolStripMenuItem.Click
        ' Every preset sets width before height. Each assignment that changes a value raises
        ' `ValueChanged`, so with `chkRealTime` checked, `ApplyTexture` runs with the new width
        ' and old height, then with both new, then once more below. A value equal to the current
        ' one raises nothing.
        numUPDWN_W.Value = 1664
        numUPDWN_H.Value = 2368
        ' Called explicitly so the preset applies even when `chkRealTime` is unchecked.
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AToolStripMenuItem.Click
        numUPDWN_W.Value = 1184
        numUPDWN_H.Value = 1664
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A43508X4961PixelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A43508X4961PixelsToolStripMenuItem.Click
        numUPDWN_W.Value = 832
        numUPDWN_H.Value = 1184
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A51748X3508PixelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A51748X3508PixelsToolStripMenuItem.Click
        numUPDWN_W.Value = 592
        numUPDWN_H.Value = 832
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A42480X3508PixelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A42480X3508PixelsToolStripMenuItem.Click
        numUPDWN_W.Value = 416
        numUPDWN_H.Value = 592
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A047363328ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A047363328ToolStripMenuItem.Click
        numUPDWN_W.Value = 3328
        numUPDWN_H.Value = 4736
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A133282368PIXELSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A133282368PIXELSToolStripMenuItem.Click
        numUPDWN_W.Value = 2368
        numUPDWN_H.Value = 3328
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A7ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A7ToolStripMenuItem.Click
        numUPDWN_W.Value = 296
        numUPDWN_H.Value = 416
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A8296208PixelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A8296208PixelsToolStripMenuItem.Click
        numUPDWN_W.Value = 208
        numUPDWN_H.Value = 296
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A9208148PixelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A9208148PixelsToolStripMenuItem.Click
        numUPDWN_W.Value = 148
        numUPDWN_H.Value = 208
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A10148104PixelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A10148104PixelsToolStripMenuItem.Click
        numUPDWN_W.Value = 104
        numUPDWN_H.Value = 148
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A11ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A11ToolStripMenuItem.Click
        numUPDWN_W.Value = 74
        numUPDWN_H.Value = 104
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub


    Private Sub A127452PixelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A127452PixelsToolStripMenuItem.Click
        ' Same width-then-height pattern as the other presets. Each preset's width equals the
        ' height of the next smaller preset.
        numUPDWN_W.Value = 52
        numUPDWN_H.Value = 74
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A1352X37PixelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A1352X37PixelsToolStripMenuItem.Click
        numUPDWN_W.Value = 37
        numUPDWN_H.Value = 52
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub A1437X26PixelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A1437X26PixelsToolStripMenuItem.Click
        numUPDWN_W.Value = 26
        numUPDWN_H.Value = 37
        ApplyTexture(numUPDWN_W.Value, numUPDWN_H.Value, imgTexFill, booOrientation)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Saving goes through `BmpTileSave`, which does its own null check and error handling.
        BmpTileSave()
    End Sub

    Private Sub BmpTileSave()

        Dim ofd As New SaveFileDialog
        Dim bmpTemp As Bitmap 'Final Bitmap
        ' Only the source bitmap is checked here. The image actually saved comes from
        ' `imgTexFill.Image`.
        If bmpCropBitmap Is Nothing Then
            MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
            Exit Sub
        End If

        Try
            ofd.Filter = "24 bit Windows Bitmap(*.bmp)|*.bmp"
            ofd.Title = "Save Picture As *.bmp"
            If ofd.ShowDialog() = DialogResult.OK Then
                ' The clone is saved, not the displayed image, so converting the bit depth never
                ' alters what the picture box shows. `Clone` returns `Object` and is converted to
                ' `Bitmap` by assignment.
                bmpTemp = imgTexFill.Image.Clone
                ' The bitmap is converted to 24 bits per pixel to match the dialog's "24 bit"
                ' filter before writing.
                bmpTemp = SetBmpBitdepth(bmpTemp, 24)
                bmpTemp.Save(ofd.FileName, Imaging.ImageFormat.Bmp)
            End If

        Catch ex As Exception
            ' Any failure during the dialog, clone, conversion or write shows the same message.
            ' Cancelling the dialog is not an error and does nothing.
            MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
        End Try
    End Sub

    Private Sub numUPDWN_W_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numUPDWN_W.KeyUp
        ' Releasing any key in the width box reapplies the size, whether or not `chkRealTime` is
        ' checked. Height does the same.
        Button2.PerformClick()
    End Sub

    Private Sub numUPDWN_W_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles numUPDWN_W.MouseUp
        ' A mouse release on the box, such as after clicking its spin arrows, also reapplies
        ' regardless of `chkRealTime`.
        Button2.PerformClick()
    End Sub

    Private Sub numUPDWN_W_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numUPDWN_W.ValueChanged
        ' Unlike the key and mouse handlers, a value change applies only when `chkRealTime` is
        ' checked, as tested in `RealTimeUpdate`.
        RealTimeUpdate()
    End Sub

    Private Sub numUPDWN_H_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles numUPDWN_H.KeyUp
        Button2.PerformClick()
    End Sub

    Private Sub numUPDWN_H_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles numUPDWN_H.MouseUp
        Button2.PerformClick()
    End Sub

    Private Sub numUPDWN_H_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numUPDWN_H.ValueChanged
        RealTimeUpdate()
    End Sub

    ''' <summary>
    ''' Public, and called from both `ValueChanged` handlers.
    ''' </summary>
    Public Sub RealTimeUpdate()
        Try
            ' not so realtime if intermidiate value are incorrect, but if we press Enter wrong value is deleted
            If chkRealTime.CheckState = Windows.Forms.CheckState.Checked Then
                ' Routes through `Button2` so the same `ApplyTexture` call is used. The following
                ' `Refresh` repaints the picture box immediately.
                Button2.PerformClick()
                imgTexFill.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
