' Handlers for the main form's instant-texture bar, cropped-selection output, undo/redo and
' selection nudging, all working on shared form state: the crop bitmap and the crop rectangle
' fields. Undo and redo step an index through numbered .slu snapshot files in a TMP folder under
' the default directory, load the chosen one and then refresh the markers and the image. The four
' merge scroll bars take their ranges from the current crop size and redraw through MainServ.
' Whether they redraw live or only when a drag ends depends on the menu caption text. Several
' modes are read from control state (orange or gold back colors, label arrows) rather than from
' separate flags, so changing those colors or captions elsewhere changes behaviour here.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Resources
Imports Photoshop
Imports System.Management
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Microsoft.VisualBasic.VBMath

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Procedures, Functions, Methods"

    Public Sub SendWC()
        Try
            ' Any failure, including a crop bitmap of Nothing, ends in the Catch, which reports
            ' that there is no data to send.
            My.Computer.Clipboard.SetImage(bmpCropBitmap)
            txtStatusBar.Text = "Data successfully sent to clipboard!"
        Catch ex As Exception
            MsgBox("There is no data to send!", MsgBoxStyle.Exclamation, "Send To Clipboard")
        End Try
    End Sub

    Public Sub SendSC()
        If bmpCropBitmap Is Nothing = True Then
            MsgBox("There is no data to send!", MsgBoxStyle.Exclamation, "Send To Cache")
        Else
            ' Assigns the reference, so the cache and the crop field point at the same Bitmap
            ' object until either field is reassigned.
            bmpCache = bmpCropBitmap
            txtStatusBar.Text = "Data successfully sent to cache!"
        End If
    End Sub

    Public Sub SlcSave()
        ' The Select is on the Boolean itself: the save dialog opens modally only when a crop
        ' bitmap exists.
        Select Case bmpCropBitmap Is Nothing
            Case False
                frmProtect.ShowDialog()
            Case True
                MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
        End Select
    End Sub

    ''' <summary>
    ''' Steps the undo index back one snapshot and loads it. The directory check comes first so that
    ''' missing storage is rebuilt instead of loading from an absent folder.
    ''' </summary>
    Public Sub UndoState()
        Try
            If My.Computer.FileSystem.DirectoryExists(strDefDir & "\TMP") = True Then
                grpSource.Show()
                If intUndoCount > 1 Then
                    ' & binds more loosely than -, so the arithmetic runs first: with intUndoCount
                    ' 3 this checks "\TMP\2.slu" and then loads state 2. The index moves only when
                    ' that file exists.
                    If My.Computer.FileSystem.FileExists(strDefDir & "\TMP\" & intUndoCount - 1 & ".slu") = True Then
                        intUndoCount = intUndoCount - 1
                        UndoME(intUndoCount)
                        ApplyUndoRedo()
                        booUndo = False
                    End If
                Else
                    ' At index 1 or below there is no earlier file to step to, so the current
                    ' snapshot is reloaded and the index stays put.
                    If My.Computer.FileSystem.FileExists(strDefDir & "\TMP\" & intUndoCount & ".slu") = True Then
                        UndoME(intUndoCount)
                        ApplyUndoRedo()
                        booUndo = False
                    End If
                End If
            Else
                ' Storage is reset before the folder is recreated, so later snapshots start from a
                ' fresh numbering.
                ResetUndoStorage()
                My.Computer.FileSystem.CreateDirectory(strDefDir & "\TMP")
                MsgBox("Unable to complete the requested operation - undo storage is missing or modified!", MsgBoxStyle.Exclamation, "Undo Storage Error")
            End If
        Catch ex As Exception

        Finally
            ' Runs on every path, including swallowed exceptions, so the menus are always shown
            ' again.
            UsrInteract.ShowMenus()
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of UndoState moving forward. intUndoState is the upper bound: with index 2 and state
    ''' 4 it loads 3.slu and the index becomes 3.
    ''' </summary>
    Public Sub RedoState()
        Try
            If My.Computer.FileSystem.DirectoryExists(strDefDir & "\TMP") = True Then
                grpSource.Show()
                If intUndoCount < intUndoState Then
                    If My.Computer.FileSystem.FileExists(strDefDir & "\TMP\" & intUndoCount + 1 & ".slu") = True Then
                        intUndoCount = intUndoCount + 1
                        UndoME(intUndoCount)
                        ApplyUndoRedo()
                        booUndo = False
                    End If
                Else
                    ' At the top of the range the current snapshot is reloaded rather than
                    ' stepping past the last saved state.
                    If My.Computer.FileSystem.FileExists(strDefDir & "\TMP\" & intUndoCount & ".slu") = True Then
                        UndoME(intUndoCount)
                        ApplyUndoRedo()
                        booUndo = False
                    End If
                End If
            Else
                ResetUndoStorage()
                My.Computer.FileSystem.CreateDirectory(strDefDir & "\TMP")
                MsgBox("Unable to complete the requested operation - undo storage is missing or modified!", MsgBoxStyle.Exclamation, "Undo Storage Error")
            End If
        Catch ex As Exception

        Finally
            UsrInteract.ShowMenus()
        End Try
    End Sub

    ''' <summary>
    ''' Called after UndoME has loaded a snapshot. The markers are repositioned before the changes
    ''' are applied, and both undo and redo rely on this order.
    ''' </summary>
    Public Sub ApplyUndoRedo()
        MainServ.AdjustMarkersPos()
        MainServ.ApplyChanges()
    End Sub

    Private Sub hsbW_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbW.MouseEnter
        Try
            ' Resyncs the range to the current crop width when the pointer arrives, because the
            ' nudge buttons can change the crop size between drags.
            hsbW.Maximum = intCropWidth
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Updates the text box on every scroll step. In non-real-time mode it redraws only on
    ''' EndScroll, when the drag is released; live redraws are left to ValueChanged. Width and
    ''' height use DrawInstant, while X and Y use DrawPattern.
    ''' </summary>
    Private Sub hsbW_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbW.Scroll
        Try
            hsbW.Maximum = intCropWidth
            txtIMW.Text = hsbW.Value
            If e.Type = ScrollEventType.EndScroll Then
                If mnuRtm.Text = "Real Time Texture Generating\Off" Then
                    ' An orange lblMerge marks merge mode as active. Without it no redraw is made.
                    If lblMerge.BackColor = Color.Orange Then
                        MainServ.DrawInstant()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub hsbH_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbH.MouseEnter
        Try
            hsbH.Maximum = intCropHeight

        Catch ex As Exception

        End Try
    End Sub

    Private Sub hsbH_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbH.Scroll
        Try
            hsbH.Maximum = intCropHeight
            txtIMH.Text = hsbH.Value
            If e.Type = ScrollEventType.EndScroll Then
                If mnuRtm.Text = "Real Time Texture Generating\Off" Then
                    If lblMerge.BackColor = Color.Orange Then
                        MainServ.DrawInstant()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub hsbX_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbX.MouseEnter
        Try
            hsbX.Maximum = intCropWidth
        Catch ex As Exception

        End Try
    End Sub

    Private Sub hsbX_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbX.Scroll
        Try
            hsbX.Maximum = intCropWidth
            txtIMX.Text = hsbX.Value
            If e.Type = ScrollEventType.EndScroll Then
                If mnuRtm.Text = "Real Time Texture Generating\Off" Then
                    If lblMerge.BackColor = Color.Orange Then
                        MainServ.DrawPattern()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub hsbY_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbY.MouseEnter
        Try
            hsbY.Maximum = intCropHeight
        Catch ex As Exception

        End Try

    End Sub

    Private Sub hsbY_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsbY.Scroll
        Try
            hsbY.Maximum = intCropHeight
            txtIMY.Text = hsbY.Value
            If e.Type = ScrollEventType.EndScroll Then
                If mnuRtm.Text = "Real Time Texture Generating\Off" Then
                    If lblMerge.BackColor = Color.Orange Then
                        MainServ.DrawPattern()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Syncs all four ranges at once and shows them, so the limits are correct before any single
    ''' bar is touched. Refresh repaints the labels immediately instead of waiting for the message
    ''' loop.
    ''' </summary>
    Private Sub grpMerge_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpMerge.MouseEnter
        Try
            hsbH.Maximum = intCropHeight
            hsbW.Maximum = intCropWidth
            hsbX.Maximum = intCropWidth
            hsbY.Maximum = intCropHeight
            lblIM_1.Text = "MAX is X:" & hsbX.Maximum & " Y:" & hsbY.Maximum
            lblIM_1.Refresh()
            lblIM_2.Text = "MAX is W:" & hsbW.Maximum & " H:" & hsbH.Maximum
            lblIM_2.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Acts only in real-time mode. It also fires when code sets Value, for example from the text
    ''' box KeyUp handlers, so typed values redraw live too.
    ''' </summary>
    Private Sub hsbW_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbW.ValueChanged
        Try
            If mnuRtm.Text = "Real Time Texture Generating\On" Then
                If lblMerge.BackColor = Color.Orange Then
                    MainServ.DrawInstant()
                End If
                ' The preview is repainted even when merge mode is off, so it always reflects the
                ' current image.
                imgPreview.Refresh()
                txtIMW.Text = hsbW.Value
                txtIMW.Refresh()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub hsbH_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbH.ValueChanged
        Try
            If mnuRtm.Text = "Real Time Texture Generating\On" Then
                If lblMerge.BackColor = Color.Orange Then
                    MainServ.DrawInstant()
                End If
                imgPreview.Refresh()
                txtIMH.Text = hsbH.Value
                txtIMH.Refresh()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub hsbX_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbX.ValueChanged
        Try
            If mnuRtm.Text = "Real Time Texture Generating\On" Then
                If lblMerge.BackColor = Color.Orange Then
                    MainServ.DrawPattern()
                End If
                ' Repeats the outer mode test; in this branch it is always true.
                If mnuRtm.Text = "Real Time Texture Generating\On" Then
                    imgPreview.Refresh()
                End If
                txtIMX.Text = hsbX.Value
                txtIMX.Refresh()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub hsbY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbY.ValueChanged
        Try
            If mnuRtm.Text = "Real Time Texture Generating\On" Then
                If lblMerge.BackColor = Color.Orange Then
                    MainServ.DrawPattern()
                End If
                imgPreview.Refresh()
                txtIMY.Text = hsbY.Value
                txtIMY.Refresh()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' These label clicks only forward to MainServ toggles; the mode state itself lives there and
    ''' in the labels' colors.
    ''' </summary>
    Private Sub lblInstant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstant.Click
        MainServ.InstantOnOff()
    End Sub

    Private Sub lblInstDiag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInstDiag.Click
        MainServ.InstantOnOff2()
    End Sub

    Private Sub lblMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMerge.Click
        MainServ.InstantMerge()
    End Sub

    Private Sub lblHybrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHybrid.Click
        MainServ.HybridMode()
    End Sub

    Private Sub lblFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFlip.Click
        MainServ.WallpaperMode()
    End Sub

    ''' <summary>
    ''' Each KeyDown only keeps focus in its own box, so the KeyUp that follows lands on the same
    ''' control.
    ''' </summary>
    Private Sub txtIMX_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIMX.KeyDown
        txtIMX.Focus()
    End Sub


    Private Sub txtIMX_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIMX.KeyUp
        Try
            ' The string is converted implicitly to the Integer Value. Non-numeric text, or a
            ' number outside the bar's Minimum..Maximum, throws, and the Catch puts 0 in the box.
            ' A valid value raises ValueChanged, which handles real-time mode.
            hsbX.Value = txtIMX.Text
            If mnuRtm.Text = "Real Time Texture Generating\Off" Then
                ' In non-real-time mode ValueChanged does nothing, so the update button is clicked
                ' from code to run its redraw.
                UpdateTex.PerformClick()
            End If
        Catch ex As Exception
            txtIMX.Text = 0
        End Try
    End Sub

    Private Sub txtIMY_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIMY.KeyDown
        txtIMY.Focus()

    End Sub

    Private Sub txtIMY_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIMY.KeyUp
        Try
            hsbY.Value = txtIMY.Text
            If mnuRtm.Text = "Real Time Texture Generating\Off" Then
                UpdateTex.PerformClick()
            End If
        Catch ex As Exception
            txtIMY.Text = 0
        End Try
    End Sub

    Private Sub txtIMW_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIMW.KeyDown
        txtIMW.Focus()
    End Sub

    Private Sub txtIMW_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIMW.KeyUp
        Try
            hsbW.Value = txtIMW.Text
            If mnuRtm.Text = "Real Time Texture Generating\Off" Then
                UpdateTex.PerformClick()
            End If
        Catch ex As Exception
            txtIMW.Text = 0
        End Try
    End Sub

    Private Sub txtIMH_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIMH.KeyDown
        txtIMH.Focus()
    End Sub

    Private Sub txtIMH_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIMH.KeyUp
        Try
            hsbH.Value = txtIMH.Text
            If mnuRtm.Text = "Real Time Texture Generating\Off" Then
                UpdateTex.PerformClick()
            End If
        Catch ex As Exception
            txtIMH.Text = 0
        End Try
    End Sub

#End Region


    Private Sub lblReset_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblReset.MouseUp
        UsrInteract.ResetVal()
    End Sub

    ''' <summary>
    ''' The numeric boxes hand focus back to the zoom track bar after a click or value change, and
    ''' pass their key presses to KeyManipulator.
    ''' </summary>
    Private Sub nudRange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRange.Click
        trbZoomInOut.Focus()
    End Sub

    Private Sub nudRange_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRange.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub

    Private Sub nudRange_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRange.ValueChanged
        ' The Decimal value is stored as an Integer before redrawing, because DrawInstant reads
        ' intFeather.
        intFeather = Convert.ToInt32(nudRange.Value)
        MainServ.DrawInstant()
        trbZoomInOut.Focus()
        lblRange.Text = nudRange.Value
    End Sub

    Private Sub nudStep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudStep.Click
        trbZoomInOut.Focus()
    End Sub

    Private Sub nudStep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudStep.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub

    Private Sub nudStep_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudStep.ValueChanged
        ' Same pattern as the range box: intStep must be updated before DrawInstant uses it.
        intStep = Convert.ToInt32(nudStep.Value)
        MainServ.DrawInstant()
        trbZoomInOut.Focus()
        lblStep.Text = nudStep.Value
    End Sub

    ''' <summary>
    ''' When the diagonal instant mode (orange lblInstDiag) is active, shows the crop bitmap and
    ''' sizes the result group to it plus a 10 px wide and 20 px tall margin. A 200x150 bitmap gives
    ''' a 210x170 group.
    ''' </summary>
    Private Sub chkSeamRetouch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSeamRetouch.CheckedChanged
        Try
            If lblInstDiag.BackColor = Color.Orange Then
                imgResult.Image = bmpCropBitmap
                ' A Nothing bitmap throws here, and the Catch skips the resize. Focus is still
                ' moved after the Try.
                grpResult.Size = bmpCropBitmap.Size
                grpResult.Width += 10
                grpResult.Height += 20
                MainServ.AdjustMarkersPos()
                trbZoomInOut.Focus()
            End If

        Catch ex As Exception

        End Try
        trbZoomInOut.Focus()

    End Sub

    ''' <summary>
    ''' Same redisplay as the seam-retouch box. It runs on CheckedChanged, which fires for both the
    ''' radio button being checked and the one being cleared.
    ''' </summary>
    Private Sub rbtHor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtHor.CheckedChanged
        Try
            If lblInstDiag.BackColor = Color.Orange Then
                imgResult.Image = bmpCropBitmap
                grpResult.Size = bmpCropBitmap.Size
                grpResult.Width += 10
                grpResult.Height += 20
                MainServ.AdjustMarkersPos()
                trbZoomInOut.Focus()
            End If

        Catch ex As Exception

        End Try
        trbZoomInOut.Focus()

    End Sub

    Private Sub rbtVert_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtVert.CheckedChanged
        Try
            If lblInstDiag.BackColor = Color.Orange Then
                imgResult.Image = bmpCropBitmap
                grpResult.Size = bmpCropBitmap.Size
                grpResult.Width += 10
                grpResult.Height += 20
                MainServ.AdjustMarkersPos()
                trbZoomInOut.Focus()
            End If

        Catch ex As Exception

        End Try
        trbZoomInOut.Focus()
    End Sub

    Private Sub lblUpDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUpDown.Click
        ' The arrow text is the only record of where the panel sits: "\/" means it is docked at
        ' the top.
        If lblUpDown.Text = "\/" Then
            panInstant.Dock = DockStyle.Bottom
            lblUpDown.Text = "/\"
            ' Dock is changed first so that panInstant.Top already reflects the bottom position,
            ' which places grpMerge directly above the panel.
            grpMerge.Location = New Point(376, panInstant.Top - grpMerge.Height)
        Else
            panInstant.Dock = DockStyle.Top
            lblUpDown.Text = "\/"
            ' Back at the top, grpMerge returns to a fixed spot below the top panel.
            grpMerge.Location = New Point(376, 54)
        End If
    End Sub

    Private Sub lblLeftRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLeftRight.Click
        ' The arrow text tracks the dock side, and the click swaps both the side and the arrow.
        If lblLeftRight.Text = ">" Then
            panQuickLaunch.Dock = DockStyle.Right
            lblLeftRight.Text = "<"
        Else
            panQuickLaunch.Dock = DockStyle.Left
            lblLeftRight.Text = ">"
        End If
    End Sub

    Private Sub chk2x2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2x2.CheckedChanged
        Try
            ' The caption changes only when instant mode (orange lblInstant) is active. The result
            ' redisplay below runs whatever the mode.
            Select Case chk2x2.CheckState
                Case CheckState.Checked
                    If lblInstant.BackColor = Color.Orange Then
                        grpSource.Text = "Source Image [ now using: 'instant texture generator with 2x2' ]"
                    End If
                Case CheckState.Unchecked
                    If lblInstant.BackColor = Color.Orange Then
                        grpSource.Text = "Source Image [ now using: 'instant texture generator' ]"
                    End If
            End Select
            imgResult.Image = bmpCropBitmap
            grpResult.Size = bmpCropBitmap.Size
            grpResult.Width += 10
            grpResult.Height += 20

            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        Catch ex As Exception

        End Try
        ' Sits outside the Try, so the refresh click still happens even when the redisplay above
        ' failed; gold on tbb3D marks that mode as active.
        If tbb3D.BackColor = Color.Gold Then
            btnRefresh.PerformClick()
        End If

    End Sub

#Region "Dynamic Selection"
    ''' <summary>
    ''' Each nudge button records an undo snapshot with ActivateUndo before changing the crop
    ''' rectangle, then repositions the markers. nudSelStep.Value is Decimal; the sums are converted
    ''' back to Integer on assignment.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Checked means move mode: the selection shifts right. Otherwise the right edge grows and
        ' the width increases by the step.
        If chkMoveResize.CheckState = CheckState.Checked Then
            MainServ.ActivateUndo()
            intCropX = intCropX + nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        Else
            MainServ.ActivateUndo()
            intCropWidth = intCropWidth + nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim checkVal As Integer
        ' Shrinking is allowed only if the width stays positive. Width 10 with step 10 gives 0, so
        ' nothing happens and no undo entry is made. There is no move branch here.
        checkVal = intCropWidth - nudSelStep.Value
        If checkVal > 0 Then
            MainServ.ActivateUndo()
            intCropWidth = intCropWidth - nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If chkMoveResize.CheckState = CheckState.Checked Then
            MainServ.ActivateUndo()
            intCropX = intCropX - nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        Else
            MainServ.ActivateUndo()
            ' Grows the left edge outward: X falls and the width rises by the same step, so the
            ' right edge holds still. X 50, W 100, step 5 gives X 45, W 105, right edge still 150.
            intCropX = intCropX - nudSelStep.Value
            intCropWidth = intCropWidth + nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim checkVal As Integer
        ' Trims the left edge. X rises and width falls together, guarded the same way as Button2
        ' so the width cannot reach zero or below.
        checkVal = intCropWidth - nudSelStep.Value
        If checkVal > 0 Then
            MainServ.ActivateUndo()
            intCropX = intCropX + nudSelStep.Value
            intCropWidth = intCropWidth - nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Move mode shifts the selection up. Otherwise the top edge grows upward: height rises and
        ' Y falls by the step, so the bottom edge stays fixed.
        If chkMoveResize.CheckState = CheckState.Checked Then
            MainServ.ActivateUndo()
            intCropY = intCropY - nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        Else
            MainServ.ActivateUndo()
            intCropHeight = intCropHeight + nudSelStep.Value
            intCropY = intCropY - nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim checkVal As Integer
        ' Trims the top edge, keeping the bottom fixed. It is refused when the height would drop
        ' to zero or below.
        checkVal = intCropHeight - nudSelStep.Value
        If checkVal > 0 Then
            MainServ.ActivateUndo()
            intCropHeight = intCropHeight - nudSelStep.Value
            intCropY = intCropY + nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim checkVal As Integer
        ' Trims the bottom edge, reducing only the height, with the same positive-height guard.
        checkVal = intCropHeight - nudSelStep.Value
        If checkVal > 0 Then
            MainServ.ActivateUndo()
            intCropHeight = intCropHeight - nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Move mode shifts the selection down. Otherwise only the height grows, extending the
        ' bottom edge.
        If chkMoveResize.CheckState = CheckState.Checked Then
            MainServ.ActivateUndo()
            intCropY = intCropY + nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        Else
            MainServ.ActivateUndo()
            intCropHeight = intCropHeight + nudSelStep.Value
            MainServ.AdjustMarkersPos()
            trbZoomInOut.Focus()
        End If
    End Sub
#End Region

    Private Sub lblQuickLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuickLaunch.Click
        MsgBox("Quick Launch feature enables you to add shortcuts to programs or image files that you use most commonly." & vbNewLine &
        "Click on any of the grey buttons beneath the 'quick launch' button to add program or image shortcut.", MsgBoxStyle.Information, "About Quick Launch")

    End Sub

    Private Sub panQL_0_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_0.MouseClick
        ' The shared index is set before the calls. Both MainServ calls get the same panel, mouse
        ' arguments and index, and QuckClick runs before QuickRemove on every click.
        intButtonIndex = 0
        MainServ.QuckClick(e, 0, panQL_0)
        MainServ.QuickRemove(panQL_0, e, 0)
    End Sub

    Private Sub panQL_1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_1.MouseClick
        ' Same sequence for the second quick-launch slot, with index 1.
        intButtonIndex = 1
        MainServ.QuckClick(e, 1, panQL_1)
        MainServ.QuickRemove(panQL_1, e, 1)
    End Sub
End Class
