''' <summary>
''' Previews a resized copy of the main window's image and then commits it. The shared bmpResizeX
''' bitmap is the working source. Each preview step scales it, copies the result into imgPreview,
''' and then refills it with a fresh clone of frmMain's image, so every resize starts again from the
''' unscaled picture rather than compounding. szeSize holds the size that the halve and double
''' buttons step from, and booResetSize makes those buttons restore the original size first after a
''' typed or preset resize. Applying copies the preview back into frmMain and disposes this form,
''' and a middle-button drag moves the preview around.
''' </summary>
Public Class frmResize

    ''' <summary>
    ''' Offset of the cursor from the preview's top-left corner, captured when a middle-button drag
    ''' starts.
    ''' </summary>
    Dim ptrXY As Point
    ''' <summary>
    ''' Size that the halve and double buttons step from; it is set from the image on load, from the
    ''' preview after Button2, and from the original image on restore.
    ''' </summary>
    Dim szeSize As Size
    Private MainServ As New MainServices
    ''' <summary>
    ''' Set by Button2 so that the next halve or double first restores the original size through
    ''' Button5 instead of stepping from the typed size.
    ''' </summary>
    Dim booResetSize As Boolean = False

    Private Sub frmResize_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'TelroTia's system color scheme
        Me.Panel1.BackColor = frmMain.grpFine.BackColor

        Dim booCheck As Boolean = False

        Me.Text = "Resize | Orginal Size: " & bmpResizeX.Width & " x " & bmpResizeX.Height & " pixels"

        ' NumericUpDown throws when Value falls outside its Minimum to Maximum range, so an
        ' oversized image sets booCheck and a single warning is shown below, whether one side or
        ' both are too big.
        Try
            Me.nudW.Value = bmpResizeX.Width
        Catch ex As Exception
            booCheck = True
        End Try

        Try
            Me.nudH.Value = bmpResizeX.Height
        Catch ex As Exception
            booCheck = True
        End Try

        If booCheck = True Then MsgBox("Image size is too big! You can set values for width and height <= 2000!", MsgBoxStyle.Exclamation, "Image Size Warning")

        ' The preview shares frmMain's Image object here rather than a clone; the later steps
        ' replace it with clones.
        Me.imgPreview.Image = frmMain.imgMain.Image
        Me.imgPreview.Size = frmMain.imgMain.Image.Size
        Me.szeSize = frmMain.imgMain.Image.Size

        Me.BackgroundImage = frmRectFill.BackgroundImage

        ' This is the same resting spot that the form's Click handler returns the preview to.
        Me.imgPreview.Location = New Point(5, 35)

        If booVisualStyles = False Then
            Me.Panel1.BackgroundImage = Nothing
        Else
            Me.Panel1.BackgroundImage = frmMain.panInstant.BackgroundImage
        End If

    End Sub

    'resets location of preview image
    Private Sub frmResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.imgPreview.Location = New Point(5, 35)
    End Sub

    Private Sub nudW_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudW.KeyUp
        ' With auto update on, every key release regenerates the preview.
        If Me.chkRealTime.CheckState = CheckState.Checked Then Me.Button2.PerformClick()
    End Sub

    Private Sub nudH_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudH.KeyUp
        If Me.chkRealTime.CheckState = CheckState.Checked Then Me.Button2.PerformClick()
    End Sub

    Private Sub nudW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nudW.MouseDown
        ' Pressing the mouse on either spin box also refreshes the preview when auto update is on,
        ' using whatever value the box holds at that moment.
        If Me.chkRealTime.CheckState = CheckState.Checked Then Me.Button2.PerformClick()
    End Sub

    Private Sub nudH_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles nudH.MouseDown
        If Me.chkRealTime.CheckState = CheckState.Checked Then Me.Button2.PerformClick()
    End Sub


    'resizes preview image
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try

            ' After HSL.BmpRes runs on the typed width and height, the preview takes a copy of
            ' bmpResizeX, and bmpResizeX is refilled from frmMain, so repeated resizes start from
            ' the unscaled image. Any exception leaves the preview as it was and shows no message.
            HSL.BmpRes(nudW.Value, nudH.Value)
            Me.imgPreview.Image = DirectCast(bmpResizeX.Clone, Image)
            bmpResizeX = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
            Me.imgPreview.Height = nudH.Value
            Me.imgPreview.Width = nudW.Value
            Me.szeSize = Me.imgPreview.Size

            ' For example, with an 800x600 original and a typed 500x500, a following halve first
            ' restores 800x600 and then gives 400x300.
            booResetSize = True

        Catch ex As System.Exception

        End Try
    End Sub


    'applies changes
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            frmMain.imgMain.Image = Nothing
            ' The committed image and bmpResizeX are separate clones of the preview, and
            ' MainServ.AfterLoad then runs once the main image has been replaced.
            frmMain.imgMain.Image = DirectCast(Me.imgPreview.Image.Clone, Image)
            bmpResizeX = DirectCast(Me.imgPreview.Image.Clone, Bitmap)
            MainServ.AfterLoad()
        Catch ex As System.Exception
            'silent failure: don't care
        End Try
        ' The form is disposed whether or not the apply succeeded.
        Me.Dispose()
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If booResetSize = True Then
            Me.Button5.PerformClick()
            booResetSize = False
        End If


        Try
            ' Integer halving happens only while the result stays at least 1. A width of 5 becomes
            ' 2 and then 1, and a width of 1 is left alone because 1 \ 2 is 0.
            If ((szeSize.Width) \ 2) > 0 Then

                szeSize.Width = (szeSize.Width) \ 2
                nudW.Value = szeSize.Width
                ' PropRes runs after each side changes, so the first call scales to the new width
                ' with the old height, and the second call produces the final size.
                PropRes()

            End If
            If ((szeSize.Height) \ 2) > 0 Then
                szeSize.Height = (szeSize.Height) \ 2
                nudH.Value = szeSize.Height
                PropRes()
            End If
        Catch ex As Exception
            ' On failure, the halve is run again only when the preview is under 2 pixels tall.
            If Me.imgPreview.Height < 2 Then
                Me.Button3.PerformClick()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Scales bmpResizeX to the current spin values with HSL.FixedSize and shows a copy in the
    ''' preview, sized to match. It then refills bmpResizeX from frmMain, so the next call again
    ''' scales the unscaled picture.
    ''' </summary>
    Sub PropRes()
        bmpResizeX = HSL.FixedSize(bmpResizeX, nudW.Value, nudH.Value)
        Me.imgPreview.Image = DirectCast(bmpResizeX.Clone, Image)
        bmpResizeX = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
        Me.imgPreview.Height = nudH.Value
        Me.imgPreview.Width = nudW.Value
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If booResetSize = True Then
            Me.Button5.PerformClick()
            booResetSize = False
        End If

        ' booCheck limits the message to one showing. For 1200x900, the width would become 2400,
        ' so it stays 1200 with a message, while the height still doubles to 1800. For 1200x1100,
        ' neither side changes and only one message appears.
        Dim booCheck As Boolean = False

        Try
            If (szeSize.Width * 2) <= 2000 Then
                ' nudW is set before szeSize, so if the spin box rejects the value, the stored
                ' size stays unchanged.
                nudW.Value = (szeSize.Width * 2)
                szeSize.Width = (szeSize.Width * 2)
                PropRes()
            Else
                MsgBox("Image size cannot be bigger than " & 2000 & " x " & 2000 & " pixels!", MsgBoxStyle.Exclamation, "Resize Error")
                booCheck = True
            End If

            If (szeSize.Height * 2) <= 2000 Then
                nudH.Value = (szeSize.Height * 2)
                szeSize.Height = (szeSize.Height * 2)
                PropRes()
            Else
                If booCheck = False Then MsgBox("Image size cannot be bigger than " & 2000 & " x " & 2000 & " pixels!", MsgBoxStyle.Exclamation, "Resize Error")
            End If

        Catch ex As Exception

        End Try

    End Sub


    'loads originial size
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Try
            ' The bitmap and the preview each get their own clone of frmMain's image, and the spin
            ' boxes and szeSize are put back to its size.
            bmpResizeX = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
            Me.imgPreview.Image = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
            nudW.Value = bmpResizeX.Width
            Me.nudH.Value = bmpResizeX.Height
            szeSize = bmpResizeX.Size


            'work-array fix
            Me.imgPreview.Height = nudH.Value
            Me.imgPreview.Width = nudW.Value
        Catch ex As Exception
            ' This is reached when, for example, the spin boxes reject the original size; by then
            ' the bitmap and preview have already been restored, but the sizes have not.
            MsgBox("Unable to complete requested operation! This error could result in unexpected image cropping or deformations!", MsgBoxStyle.Exclamation, "Resize Error")
        End Try


    End Sub


    Private Sub imgPreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Middle Then
            'left corner offset on current object; sometimes called "transformation matrix translation values"... or something
            Me.ptrXY.X = Windows.Forms.Cursor.Position.X - imgPreview.Left
            Me.ptrXY.Y = Windows.Forms.Cursor.Position.Y - imgPreview.Top
            Me.Cursor = System.Windows.Forms.Cursors.NoMove2D
        End If

    End Sub

    Private Sub imgPreview_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Middle Then

            'Move current object to cursor position without "jumping".
            'Method: store distance of corner from pointer, the same distance from the control's corner will be kept.
            Me.imgPreview.Refresh()
            ' Subtracting the stored offset keeps the grab point under the cursor, so moving the
            ' cursor to (310,205) puts the preview at (15,40).
            Me.imgPreview.Location = System.Windows.Forms.Cursor.Position - New Size(Me.ptrXY)

        End If

    End Sub

    Private Sub imgPreview_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseUp
        ' Restores the arrow cursor on any button's release, not just the middle one.
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub

    Private Sub AToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AToolStripMenuItem.Click

        ' Each preset sets the width, then the height, and then reruns the Button2 preview resize.
        ' Each preset's height equals the width of the preset listed above it; for example,
        ' 1184x1664 is followed by 832x1184.
        nudW.Value = 1184
        nudH.Value = 1664

        Me.Button2.PerformClick()

    End Sub

    Private Sub A43508X4961PixelsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A43508X4961PixelsToolStripMenuItem.Click

        nudW.Value = 832
        nudH.Value = 1184

        Me.Button2.PerformClick()

    End Sub

    Private Sub A51748X3508PixelsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A51748X3508PixelsToolStripMenuItem.Click

        nudW.Value = 592
        nudH.Value = 832

        Me.Button2.PerformClick()

    End Sub

    Private Sub A42480X3508PixelsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A42480X3508PixelsToolStripMenuItem.Click

        nudW.Value = 416
        nudH.Value = 592

        Me.Button2.PerformClick()

    End Sub

    Private Sub A7ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A7ToolStripMenuItem.Click

        nudW.Value = 296
        nudH.Value = 416

        Me.Button2.PerformClick()

    End Sub

    Private Sub A8296208PixelsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A8296208PixelsToolStripMenuItem.Click

        nudW.Value = 208
        nudH.Value = 296

        Me.Button2.PerformClick()

    End Sub

    Private Sub A9208148PixelsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A9208148PixelsToolStripMenuItem.Click

        nudW.Value = 148
        nudH.Value = 208

        Me.Button2.PerformClick()

    End Sub

    Private Sub A10148104PixelsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A10148104PixelsToolStripMenuItem.Click

        nudW.Value = 104
        nudH.Value = 148

        Me.Button2.PerformClick()

    End Sub

    Private Sub A11ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A11ToolStripMenuItem.Click

        nudW.Value = 74
        nudH.Value = 104

        Me.Button2.PerformClick()

    End Sub

    Private Sub A127452PixelsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A127452PixelsToolStripMenuItem.Click

        nudW.Value = 52
        nudH.Value = 74

        Me.Button2.PerformClick()

    End Sub

    Private Sub A1352X37PixelsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A1352X37PixelsToolStripMenuItem.Click

        nudW.Value = 37
        nudH.Value = 52

        Me.Button2.PerformClick()

    End Sub

    Private Sub A1437X26PixelsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A1437X26PixelsToolStripMenuItem.Click

        ' This is the last step in the chain: 26x37, whose height is the width of the 37x52 preset
        ' above it.
        nudW.Value = 26
        nudH.Value = 37

        Me.Button2.PerformClick()

    End Sub
End Class
