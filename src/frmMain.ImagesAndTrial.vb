' Handles mouse and drag events on the form's main image and preview controls, mostly by passing
' them to UsrInteract, and runs a start-up registration and trial check. ptrXY is shared state:
' imgPreview_MouseDown stores a grab offset in it, and the middle-button move handlers subtract it
' from the cursor position. APy compares a deserialized two-item array with registry values and
' the current user name, and falls back to APx when the stored key differs or an exception occurs.
' APx counts launches by the length of a registry string and then disposes the form or shows the
' frmAct or frmWelcome dialog.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub imgMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles imgMain.DragDrop
        UsrInteract.DragNdrop(e)
    End Sub

    Private Sub imgMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles imgMain.DragEnter
        UsrInteract.DragNenter(e)
    End Sub

    Private Sub imgMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgMain.MouseDown
        UsrInteract.Mouse_Down(e)
        ' While lblMerge is orange, the four scroll bars are capped at the crop size: hsbX and
        ' hsbW at the width, hsbY and hsbH at the height.
        If lblMerge.BackColor = Color.Orange Then
            hsbH.Maximum = intCropHeight
            hsbW.Maximum = intCropWidth
            hsbX.Maximum = intCropWidth
            hsbY.Maximum = intCropHeight
        End If
    End Sub

    Private Sub imgMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgMain.MouseEnter
        ' The cursor stays hidden while over the image and imgMain_MouseLeave shows it again, so
        ' the Hide and Show calls stay paired.
        Cursor.Hide()
        panSrcImgCtrl.Hide()
        ' Each entry resets the zoom bar to 15 unless booPreserveZoomLVL asks to keep the current
        ' level.
        If Not booPreserveZoomLVL Then
            trbZoomInOut.Value = 15
        End If
        imgPreview.Image = Nothing
        ' Any exception from CreatePatchX is discarded, so entering the image never raises an
        ' error.
        Try
            Call UsrInteract.CreatePatchX()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub imgMain_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgMain.MouseLeave
        Cursor.Show()
    End Sub

    Private Sub imgMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgMain.MouseMove

        ' A middle-button drag moves grpSource using whatever offset imgPreview_MouseDown last
        ' stored in ptrXY.
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            grpSource.Location = Cursor.Position - ptrXY
        Else

            ' The location is updated before magnifying, and the grid is drawn on imgPreview only
            ' after the preview has been refreshed.
            Call UsrInteract.MouseLocChange(e)
            Call UsrInteract.MagnifyImage(e)

            txtStatusBar.Refresh()

            If lblMerge.BackColor = Color.Orange Then
                hsbH.Maximum = intCropHeight
                hsbW.Maximum = intCropWidth
                hsbX.Maximum = intCropWidth
                hsbY.Maximum = intCropHeight
            End If

            Call DrawGrid(imgPreview)

        End If

    End Sub

    Private Sub imgMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgMain.MouseUp
        ' booIsInsert chooses between inserting an image at release and the normal mouse-up
        ' handling.
        If Not booIsInsert Then
            UsrInteract.Mouse_Up(e)
        Else
            UsrInteract.InsertImg(e)
        End If
    End Sub

    Private Sub imgPreview_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles imgPreview.DragDrop
        UsrInteract.DragDropTestLoad(e)
    End Sub

    Private Sub imgPreview_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles imgPreview.DragEnter
        UsrInteract.DragEnterTestLoad(e)
    End Sub

    Private Sub imgPreview_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseClick
        Try
            ' A left click toggles the preview through the toolbar button. A right click clears
            ' the preview image, toggles the grid and redraws it.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                tbbShowHide.PerformClick()
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                imgPreview.Image = Nothing
                ShowHideGrid()
                DrawGrid(imgPreview)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub imgPreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            Dim intLocX, intLocY As Integer
            ' The stored value is the cursor's offset from the control's corner. For example,
            ' cursor (500,300) with Left 100 and Top 50 gives ptrXY (400,250).
            intLocX = Cursor.Position.X - imgPreview.Left
            intLocY = Cursor.Position.Y - imgPreview.Top
            ptrXY.X = intLocX
            ptrXY.Y = intLocY
            Me.Cursor = Cursors.NoMove2D
        End If
    End Sub

    Private Sub imgPreview_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseUp
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub imgPreview_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgPreview.MouseEnter
        Call DrawGrid(imgPreview)
    End Sub

    Private Sub imgPreview_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgPreview.MouseMove
        Call DrawGrid(imgPreview)
        ' Each move sets Location to Cursor.Position minus ptrXY, keeping the grab offset fixed.
        ' For example, moving the cursor to (520,310) puts the control at (120,60).
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            Me.Refresh()
            imgPreview.Location = Cursor.Position - ptrXY
        End If
    End Sub

    Private Sub imgPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgPreview.MouseLeave
        Try
            imgPreview.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    Sub APy()
        Try
            ' lngPID is stored for APx, which treats 0 as a failed server connection.
            lngPID = SM.GetSerial
            Dim ByteArr(1) As Object
            ' ByteArr is filled from the file: item 0 is compared with the registry key value, and
            ' item 1 with the user name.
            BinSerW.Deserialize(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\MSD\MS_ILL.sys", ByteArr)

            ' Registration needs all four checks to pass. If the key matches but a user check
            ' fails, the sub exits without calling APx.
            If UsrInteract.RegGet("D_ENTRY\KEY") = ByteArr(0) Then
                If My.User.Name = ByteArr(1) Then
                    If UsrInteract.RegGet("D_ENTRY\USR") = ByteArr(1) Then
                        If UsrInteract.RegGet("D_ENTRY\USR") = My.User.Name Then
                            booActivationProcessing = True
                            booIsRegistered = True
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' A key mismatch, or any exception while reading, sends control to the trial
                ' check.
                Call APx()
            End If
        Catch ex As Exception
            Call APx()
        End Try
    End Sub

    Private Sub APx()
        Dim InputLength As Boolean = True
        booIsRegistered = False
        Dim LengthLT As Boolean

        Try
            ' The launch count is the length of this registry string. A length of 15 or more means
            ' the trial has expired.
            If UsrInteract.RegGet("D_ENT\RY").Length > 15 Then
                LengthLT = False
            ElseIf UsrInteract.RegGet("D_ENT\RY").Length < 15 Then
                LengthLT = True
            Else
                LengthLT = False

            End If
        Catch ex As Exception
            ' If the value cannot be read, it is created as a single character, so the first run
            ' counts as one launch.
            UsrInteract.RegInput("D_ENT\RY", "g")
            LengthLT = True
        End Try

        If Not LengthLT Then

            ' Whichever button is pressed, the expired path ends by disposing the form.
            Select Case MsgBox("Trial period expired! Purchase 'CalsaVel' now?", MsgBoxStyle.YesNo, "Slice Is Deactivated!")
                Case MsgBoxResult.Yes
                    If lngPID = 0 Then
                        MsgBox("System cannot establish communication with 'Brarora software' server!" & vbNewLine & _
                               "Please, make sure that you are properly connected to internet!" & vbNewLine & _
                               "Activation process will now terminate!", _
                               MsgBoxStyle.Critical, "Network Connection Failed!")
                        Me.Dispose()
                    Else
                        ' Before the activation dialog opens, the form is hidden and visual styles
                        ' are turned off. The form is disposed after the dialog closes.
                        Me.Visible = False
                        Application.VisualStyleState = VisualStyles.VisualStyleState.NoneEnabled
                        frmAct.ShowDialog()
                        Me.Dispose()
                    End If

                Case MsgBoxResult.No
                    Me.Dispose()
            End Select

        ElseIf LengthLT = InputLength Then
            ' CLM is at most 14 here. For example, "g" gives CLM 1 and reports 14 tries left.
            Dim CLM As Integer = UsrInteract.RegGet("D_ENT\RY").Length
            Select Case MsgBox("You have started 'CalsaVel' " & CLM & " time(s). " & (15 - CLM) & " tryout(s) left to deactivation, purchase 'CalsaVel' now?", MsgBoxStyle.YesNo, "Purchase 'CalsaVel' Now?")
                Case MsgBoxResult.Yes
                    If lngPID = 0 Then
                        MsgBox("System cannot establish communication with 'Brarora software' server!" & vbNewLine & _
                               "Please, make sure that you are properly connected to internet!" & vbNewLine & _
                               "Activation process will now terminate!", _
                               MsgBoxStyle.Critical, "Network Connection Failed!")
                        Me.Dispose()
                    Else
                        Me.Visible = False
                        Application.VisualStyleState = VisualStyles.VisualStyleState.NoneEnabled
                        frmAct.ShowDialog()
                        Me.Dispose()
                    End If

                Case MsgBoxResult.No
                    If CLM > 15 Then
                        Me.Dispose()
                    ElseIf CLM < 15 Then
                        ' Declining adds one character, so a count of 14 becomes 15 and the next
                        ' launch takes the expired path.
                        Dim TempSTR As String = UsrInteract.RegGet("D_ENT\RY") & "o"
                        UsrInteract.RegSet("D_ENT\RY", TempSTR)
                        frmWelcome.ShowDialog()
                    End If

            End Select

        End If


    End Sub

End Class
