' Event handlers for the main form's side panels and menus. Crop requests from the two crop boxes,
' the crop label and the crop menu item all go to UsrInteract.CropToNewSize, and focus then
' returns to trbZoomInOut. The small strip buttons only fire the matching menu item's Click, so
' the menu handlers hold the real actions. The floating panels panSrcImgCtrl and panGenPatCtrl are
' moved on resize and mouse movement. The wall checkboxes keep at least one of the two checked and
' copy their state to frmControlBox, and the quick-add panels only change their border and colour.
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

	#Region "      Source Image Panel"

	    ''' <summary>
	    ''' Only the C key applies the crop while this box has focus. Other keys are left to the
	    ''' control.
	    ''' </summary>
	    Private Sub nudCropX_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCropX.KeyUp
		    If e.KeyCode = Keys.C Then
			    UsrInteract.CropToNewSize()
			    trbZoomInOut.Focus() 'This line is needed to keyboard zoom work
		    End If
	    End Sub

	    ''' <summary>
	    ''' Same as the X box, so both crop boxes, the label and the menu item share one crop path.
	    ''' </summary>
	    Private Sub nudCropY_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCropY.KeyUp
		    If e.KeyCode = Keys.C Then
			    UsrInteract.CropToNewSize()
			    trbZoomInOut.Focus() 'This line is needed to keyboard zoom work
		    End If
	    End Sub

	    ''' <summary>
	    ''' The label works as a crop button.
	    ''' </summary>
	    Private Sub lblCrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCrop.Click
		    UsrInteract.CropToNewSize()
		    trbZoomInOut.Focus() 'This line is needed to keyboard zoom work
	    End Sub

	    Private Sub CropAndResizeCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CropAndResizeCToolStripMenuItem.Click
		    UsrInteract.CropToNewSize()
		    trbZoomInOut.Focus() 'This line is needed to keyboard zoom work
	    End Sub

	    ''' <summary>
	    ''' Keeps panSrcImgCtrl 5 pixels inside the right edge of the group at y = -1. For example,
	    ''' a group width of 400 and a panel width of 120 give x = 400 - 125 = 275. Any exception
	    ''' here is ignored, so a resize never fails because of it.
	    ''' </summary>
	    Private Sub grpSource_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpSource.SizeChanged
		    Try : panSrcImgCtrl.Location = New Point((Me.grpSource.Width - (panSrcImgCtrl.Width + 5)), -1) : Catch ex As Exception : End Try
	    End Sub

	    ''' <summary>
	    ''' Each strip button only clicks the matching menu item, so the menu handler is the one
	    ''' place the action lives and both entry points stay in step.
	    ''' </summary>
	    Private Sub scbRotate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbRotate.Click
		    SourceImageToolStripMenuItem.PerformClick()
	    End Sub

	    Private Sub scbFlipH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbFlipH.Click
		    HorizontalToolStripMenuItem.PerformClick()
	    End Sub

	    Private Sub scbFlipV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbFlipV.Click
		    VerticalToolStripMenuItem.PerformClick()
	    End Sub

	    Private Sub scbLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbLoad.Click
		    ImageToolStripMenuItem.PerformClick()
	    End Sub

	    Private Sub scbColors_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbColors.Click
		    ColorsJToolStripMenuItem.PerformClick()
	    End Sub

	    Private Sub scbFilters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbFilters.Click
		    FiltersFToolStripMenuItem.PerformClick()
	    End Sub

	    ''' <summary>
	    ''' MousePosition is in screen coordinates, and the group's X is subtracted so the panel
	    ''' sits 60 pixels left of the cursor. For example, a cursor at 500 and a group at 100 give
	    ''' x = 340.
	    ''' </summary>
	    Private Sub imgRulers_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgRulers.MouseEnter
		    panSrcImgCtrl.Show()
		    'Update Source Image Location to fit Mouse Over position in all cases (as it could be changed at resize and Mouse-Entering)
		    panSrcImgCtrl.Location = New Point(MousePosition.X - Me.grpSource.Location.X - 60, -1)
	    End Sub

#End Region
#Region "      Result Image Panel"

	    ''' <summary>
	    ''' Same pinning as the source panel, but at y = 0, while the mouse-move handler below
	    ''' places it at y = -1.
	    ''' </summary>
	    Private Sub grpResult_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpResult.SizeChanged
		    Try : panGenPatCtrl.Location = New Point((Me.grpResult.Width - (panGenPatCtrl.Width + 5)), 0) : Catch ex As Exception : End Try
	    End Sub

	    ''' <summary>
	    ''' Forwards to the generated-pattern rotate menu item, like the source strip buttons.
	    ''' </summary>
	    Private Sub scbRotateG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbRotateG.Click
		    GeneratedPatternToolStripMenuItem.PerformClick()
	    End Sub

	    Private Sub scbFlipGV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbFlipGV.Click
		    GeneratedPatternVerticalToolStripMenuItem.PerformClick()
	    End Sub

	    Private Sub scbFlipGH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbFlipGH.Click
		    GeneratedPatternHorizontalToolStripMenuItem.PerformClick()
	    End Sub

	    Private Sub scbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbSave.Click
		    PNGToolStripMenuItem.PerformClick()
	    End Sub

	    ''' <summary>
	    ''' Runs on every mouse move over the result image, so the panel follows the cursor 40
	    ''' pixels to its left. For example, a cursor at 700 and a group at 300 give x = 360.
	    ''' </summary>
	    Private Sub imgResult_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgResult.MouseMove
		    'Update Generated Pattern Location
		    panGenPatCtrl.Location = New Point(MousePosition.X - Me.grpResult.Location.X - 40, -1)
	    End Sub

	    ''' <summary>
	    ''' The two quick-add buttons differ only in the Boolean passed to MainServ.QuickAdd: True
	    ''' here, False from the pattern button.
	    ''' </summary>
	    Private Sub scbSendToQL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbSendToQL.Click
		    MainServ.QuickAdd(True)
	    End Sub

	    Private Sub scbSendPatternToQL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles scbSendPatternToQL.Click
		    MainServ.QuickAdd(False)
	    End Sub

#End Region
#Region "      MENU, Ruler and General CheckBox Controls"

	    ''' <summary>
	    ''' The Checked case is empty on purpose, and Indeterminate matches no case, so only
	    ''' unchecking is guarded. Setting chkWallY raises its own handler. That handler finds Y
	    ''' checked and does nothing in its Select, but it still clicks UpdateTex, so the texture is
	    ''' refreshed twice in that case.
	    ''' </summary>
	    Private Sub chkWallX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWallX.CheckedChanged
		    'At least one direction WallX or WallY should exist for now!
		    Select Case chkWallX.CheckState
			    Case CheckState.Checked
			    Case CheckState.Unchecked
				    If chkWallY.CheckState = CheckState.Unchecked Then chkWallY.CheckState = CheckState.Checked
		    End Select

		    ' The texture is rebuilt through the UpdateTex button's click after every change. The
		    ' copy to frmControlBox is wrapped so that a failure there does not stop the handler.
		    UpdateTex.PerformClick()
		    trbZoomInOut.Focus()
		    Try : frmControlBox.chkWallX.CheckState = chkWallX.CheckState : Catch ex As Exception : End Try
	    End Sub

	    ''' <summary>
	    ''' Mirror of the X handler: unchecking Y while X is unchecked forces X back on, which keeps
	    ''' at least one wall direction active.
	    ''' </summary>
	    Private Sub chkWallY_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWallY.CheckedChanged
		    'At least one direction WallX or WallY should exist for now!
		    Select Case chkWallY.CheckState
			    Case CheckState.Checked
			    Case CheckState.Unchecked
				    If chkWallX.CheckState = CheckState.Unchecked Then chkWallX.CheckState = CheckState.Checked
		    End Select

		    UpdateTex.PerformClick()
		    trbZoomInOut.Focus()
		    Try : frmControlBox.chkWallY.CheckState = chkWallY.CheckState : Catch ex As Exception : End Try
	    End Sub

	    ''' <summary>
	    ''' Each help item opens an online video through OpenWithShell. Any exception becomes a
	    ''' network-failure message box instead of reaching the caller.
	    ''' </summary>
	    Private Sub InstantTextureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstantTextureToolStripMenuItem.Click
		    Try : OpenWithShell("http://www.youtube.com/watch?v=YwgBj8uaOo0&feature=relmfu")
		    Catch ex As Exception : MsgBox("System cannot establish communication with 'Brarora software' server!", MsgBoxStyle.Exclamation, "Network Connection Failed") : End Try
	    End Sub

	    Private Sub InstantMergeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstantMergeToolStripMenuItem.Click
		    Try : OpenWithShell("http://www.youtube.com/watch?v=eX1RVK9AQlA&feature=relmfu")
		    Catch ex As Exception : MsgBox("System cannot establish communication with 'Brarora software' server!", MsgBoxStyle.Exclamation, "Network Connection Failed") : End Try
	    End Sub

	    Private Sub InstantDiagonalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstantDiagonalToolStripMenuItem.Click
		    Try : OpenWithShell("http://www.youtube.com/watch?v=S0HLsq0_hUM&feature=relmfu")
		    Catch ex As Exception : MsgBox("System cannot establish communication with 'Brarora software' server!", MsgBoxStyle.Exclamation, "Network Connection Failed") : End Try
	    End Sub

	    Private Sub HybridModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HybridModeToolStripMenuItem.Click
		    Try : OpenWithShell("http://www.youtube.com/watch?v=QmtmwLnOl5w")
		    Catch ex As Exception : MsgBox("System cannot establish communication with 'Brarora software' server!", MsgBoxStyle.Exclamation, "Network Connection Failed") : End Try
	    End Sub

	    Private Sub LoopModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoopModeToolStripMenuItem.Click
		    Try : OpenWithShell("http://www.youtube.com/watch?v=9Th_M7tg_fs")
		    Catch ex As Exception : MsgBox("System cannot establish communication with 'Brarora software' server!", MsgBoxStyle.Exclamation, "Network Connection Failed") : End Try
	    End Sub

	    Private Sub BatchProcessingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BatchProcessingToolStripMenuItem1.Click
		    Try : OpenWithShell("http://www.youtube.com/watch?v=h_d-SSAW4jU")
		    Catch ex As Exception : MsgBox("System cannot establish communication with 'Brarora software' server!", MsgBoxStyle.Exclamation, "Network Connection Failed") : End Try
	    End Sub

#End Region
#Region "      Quick Add Panels"

	''' <summary>
	''' Only a left press gives the sunken, yellow pressed look. Other buttons leave the panel as it
	''' is.
	''' </summary>
	Private Sub panSendToPS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panSendToPS.MouseDown
		If e.Button = Windows.Forms.MouseButtons.Left Then
			panSendToPS.BorderStyle = BorderStyle.Fixed3D
			panSendToPS.BackColor = Color.Yellow
		End If
	End Sub

	''' <summary>
	''' The hover colour is set without touching the border.
	''' </summary>
	Private Sub panSendToPS_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panSendToPS.MouseEnter
		panSendToPS.BackColor = Color.WhiteSmoke
	End Sub

	''' <summary>
	''' Leaving and releasing both restore the resting look of a single border and opaque light gray
	''' (224, 224, 224). A panel left while pressed therefore does not stay yellow.
	''' </summary>
	Private Sub panSendToPS_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles panSendToPS.MouseLeave
		panSendToPS.BorderStyle = BorderStyle.FixedSingle
		panSendToPS.BackColor = Color.FromArgb(255, 224, 224, 224)
	End Sub

	''' <summary>
	''' Same pressed look as the first quick-add panel.
	''' </summary>
	Private Sub panSendToPaint_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panSendToPaint.MouseDown
		If e.Button = Windows.Forms.MouseButtons.Left Then
			panSendToPaint.BorderStyle = BorderStyle.Fixed3D
			panSendToPaint.BackColor = Color.Yellow
		End If
	End Sub

	''' <summary>
	''' Same hover colour as the first quick-add panel.
	''' </summary>
	Private Sub panSendToPaint_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panSendToPaint.MouseEnter
		panSendToPaint.BackColor = Color.WhiteSmoke
	End Sub

	''' <summary>
	''' Same resting look as the first panel on leave.
	''' </summary>
	Private Sub panSendToPaint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles panSendToPaint.MouseLeave
		panSendToPaint.BorderStyle = BorderStyle.FixedSingle
		panSendToPaint.BackColor = Color.FromArgb(255, 224, 224, 224)
	End Sub

	''' <summary>
	''' Release restores the resting gray rather than the hover colour, even when the pointer is
	''' still over the panel.
	''' </summary>
	Private Sub panSendToPS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panSendToPS.MouseUp
		panSendToPS.BorderStyle = BorderStyle.FixedSingle
		panSendToPS.BackColor = Color.FromArgb(255, 224, 224, 224)
	End Sub

	''' <summary>
	''' Same release behaviour for the second panel.
	''' </summary>
	Private Sub panSendToPaint_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panSendToPaint.MouseUp
		panSendToPaint.BorderStyle = BorderStyle.FixedSingle
		panSendToPaint.BackColor = Color.FromArgb(255, 224, 224, 224)
	End Sub

#End Region

End Class
