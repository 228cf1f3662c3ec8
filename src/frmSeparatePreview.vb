''' <summary>
''' A picture box holding an image preview can be panned by dragging with the middle mouse button,
''' and a right click calls ShowHideGrid and then redraws the grid. The grid is also redrawn
''' whenever the pointer enters or moves over the image. Key presses are passed to a UserInteract
''' instance.
''' </summary>
Public Class frmSeparatePreview

    ''' <summary>
    ''' Offset from the image's top-left corner to the cursor, captured on middle-button press and
    ''' reused on every drag move.
    ''' </summary>
    Private ptrXY As Point
    Private UsrInteract As New UserInteract


    Private Sub frmSeparatePreview_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub

    Private Sub frmSeparatePreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The image is twice the working area, so it is larger than the screen and can be panned.
        imgPreview.Size = New Size(Screen.PrimaryScreen.WorkingArea.Width * 2, Screen.PrimaryScreen.WorkingArea.Height * 2)
        imgPreview.Location = New Point(-300, -300)
    End Sub

    Private Sub imgPreview_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                imgPreview.Refresh()
                ShowHideGrid()
                DrawGrid(imgPreview)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub imgPreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            ' Cursor at (500,400) with the image at (-300,-300) gives an offset of (800,700);
            ' moving the cursor to (520,410) then places the image at (-280,-290).
            ptrXY.X = Cursor.Position.X - imgPreview.Left
            ptrXY.Y = Cursor.Position.Y - imgPreview.Top
            Me.Cursor = Cursors.NoMove2D
        End If
    End Sub

    Private Sub imgPreview_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseUp
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub imgPreview_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgPreview.MouseEnter
        DrawGrid(imgPreview)
    End Sub

    Private Sub imgPreview_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseMove
        DrawGrid(imgPreview)
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            Me.Refresh()
            imgPreview.Location = Cursor.Position - CType(ptrXY, Size)
        End If
    End Sub

    Private Sub imgPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgPreview.MouseLeave
        Try
            ' Repaint errors are swallowed here, as in the right-click handler.
            imgPreview.Refresh()
        Catch ex As Exception

        End Try
    End Sub
End Class
