' Event handlers for the main form's floating tool panels, crop nudge buttons, patch size inputs,
' undo and redo labels, zoom toolbar, separate preview window and 3D preview mode. Panels are
' dragged by storing the cursor's offset from the panel in the shared ptrXY on MouseDown and
' subtracting it from the cursor on each left-button MouseMove, so only one drag can be tracked at
' a time. Most handlers hand focus back to trbZoomInOut, whose KeyDown and KeyUp handlers, like
' the KeyDown of many input controls, route keys to UsrInteract.KeyManipulator. Toolbar toggles
' keep their on or off state in BackColor (Gold when active, Silver otherwise), and other handlers
' read those colours to decide which mode is current.
Option Strict Off
Option Explicit On
Imports Microsoft.DirectX
Imports System.Drawing.Drawing2D
Imports System.Resources
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cursor.Position is in screen coordinates and Left/Top are relative to the form, so ptrXY
    ''' holds a fixed difference. For example, with the cursor at (500,300) and the group at
    ''' (100,50), ptrXY becomes (400,250), and a move to (510,305) later puts the group at (110,55).
    ''' </summary>
    Private Sub grpSource_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpSource.MouseDown
        ptrXY.X = Cursor.Position.X - grpSource.Left
        ptrXY.Y = Cursor.Position.Y - grpSource.Top
    End Sub
    ''' <summary>
    ''' Moves the group by the same amount the cursor moved since MouseDown. Without the left button
    ''' held, the event is ignored, so hovering never shifts the panel.
    ''' </summary>
    Private Sub grpSource_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpSource.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            grpSource.Location = Cursor.Position - ptrXY
        End If
    End Sub
    ''' <summary>
    ''' Same drag scheme as grpSource, sharing ptrXY, which each MouseDown overwrites before its own
    ''' drag.
    ''' </summary>
    Private Sub grpResult_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpResult.MouseDown
        ptrXY.X = Cursor.Position.X - grpResult.Left
        ptrXY.Y = Cursor.Position.Y - grpResult.Top
    End Sub
    Private Sub grpResult_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpResult.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            grpResult.Location = Cursor.Position - ptrXY
        End If
    End Sub

    Private Sub chkMoveResize_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMoveResize.CheckedChanged
        ' Indeterminate falls to the Else branch like Unchecked. Both branches copy the state to
        ' the control box's checkbox so the two stay in step.
        If chkMoveResize.CheckState = CheckState.Checked Then
            panLocation.Visible = True
            Button2.Visible = False
            Button4.Visible = False
            Button6.Visible = False
            Button7.Visible = False
            frmControlBox.chkMoveResize.CheckState = chkMoveResize.CheckState
        Else
            panLocation.Visible = False
            Button2.Visible = True
            Button4.Visible = True
            Button6.Visible = True
            Button7.Visible = True
            frmControlBox.chkMoveResize.CheckState = chkMoveResize.CheckState
        End If

    End Sub

    ''' <summary>
    ''' MainServ.ActivateUndo runs before the crop origin changes, the same call the marker MouseUp
    ''' handlers make. Each axis is moved separately and followed by AdjustMarkersPos, so the
    ''' markers are repositioned twice per click. With a step of 5 and an origin of (100,40), the
    ''' origin ends at (95,35).
    ''' </summary>
    Private Sub btnNW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNW.Click
        MainServ.ActivateUndo()
        intCropX = intCropX - nudSelStep.Value
        MainServ.AdjustMarkersPos()
        trbZoomInOut.Focus()
        intCropY = intCropY - nudSelStep.Value
        MainServ.AdjustMarkersPos()
        trbZoomInOut.Focus()
    End Sub

    ''' <summary>
    ''' Up and right: with a step of 5, (100,40) becomes (105,35).
    ''' </summary>
    Private Sub btnNE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNE.Click
        MainServ.ActivateUndo()
        intCropY = intCropY - nudSelStep.Value
        MainServ.AdjustMarkersPos()
        trbZoomInOut.Focus()
        intCropX = intCropX + nudSelStep.Value
        MainServ.AdjustMarkersPos()
        trbZoomInOut.Focus()
    End Sub

    ''' <summary>
    ''' Down and right: with a step of 5, (100,40) becomes (105,45).
    ''' </summary>
    Private Sub btnSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSE.Click
        MainServ.ActivateUndo()
        intCropX = intCropX + nudSelStep.Value
        MainServ.AdjustMarkersPos()
        trbZoomInOut.Focus()
        intCropY = intCropY + nudSelStep.Value
        MainServ.AdjustMarkersPos()
        trbZoomInOut.Focus()
    End Sub

    ''' <summary>
    ''' Down and left: with a step of 5, (100,40) becomes (95,45).
    ''' </summary>
    Private Sub btnSW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSW.Click
        MainServ.ActivateUndo()
        intCropY = intCropY + nudSelStep.Value
        MainServ.AdjustMarkersPos()
        trbZoomInOut.Focus()
        intCropX = intCropX - nudSelStep.Value
        MainServ.AdjustMarkersPos()
        trbZoomInOut.Focus()
    End Sub

    ''' <summary>
    ''' Puts bmpDefault back in the main view and sets intImageMode to 0 before AdjustMarkersPos, so
    ''' the markers are placed for that mode. The result view then shows bmpCropBitmap.
    ''' </summary>
    Private Sub btnDefImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefImg.Click
        imgMain.Image = bmpDefault
        intImageMode = 0
        MainServ.AdjustMarkersPos()
        imgResult.Image = bmpCropBitmap
        trbZoomInOut.Focus()
    End Sub

    ''' <summary>
    ''' Stores the drag offset for grpFine in the shared ptrXY.
    ''' </summary>
    Private Sub grpFine_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpFine.MouseDown
        ptrXY.X = Cursor.Position.X - grpFine.Left
        ptrXY.Y = Cursor.Position.Y - grpFine.Top
    End Sub
    ''' <summary>
    ''' Leaving the panel returns keyboard focus to the zoom bar, so shortcut keys keep working
    ''' after the mouse has been over the fine tools.
    ''' </summary>
    Private Sub grpFine_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpFine.MouseLeave
        trbZoomInOut.Focus()
    End Sub
    ''' <summary>
    ''' Each left-button move while dragging also sets lblAdjShowHide to "dock tools" and shows
    ''' grpMapping, so pulling the panel away counts as undocking it.
    ''' </summary>
    Private Sub grpFine_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpFine.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            grpFine.Location = Cursor.Position - ptrXY
            lblAdjShowHide.Text = "dock tools"
            grpMapping.Show()
        End If
    End Sub

    ''' <summary>
    ''' Forwarding KeyDown from input controls keeps shortcuts active while those controls have
    ''' focus.
    ''' </summary>
    Private Sub nudCW_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCW.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    ''' <summary>
    ''' The width is stored before CreatePatchX so the patch is built at the new size.
    ''' Convert.ToInt32 on the Decimal value rounds to the nearest integer, with halves going to the
    ''' even number (10.5 gives 10). The empty Catch swallows any failure, and a throw from
    ''' CreatePatchX leaves lblW showing the old value.
    ''' </summary>
    Private Sub nudCW_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCW.ValueChanged
        Try
            szePatchToolSize.Width = Convert.ToInt32(nudCW.Value)
            trbZoomInOut.Focus()
            UsrInteract.CreatePatchX()
            lblW.Text = nudCW.Value
        Catch ex As Exception
        End Try
    End Sub
    Private Sub nudCH_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudCH.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    ''' <summary>
    ''' Same as the width handler, but for szePatchToolSize.Height and lblH.
    ''' </summary>
    Private Sub nudCH_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudCH.ValueChanged
        Try
            szePatchToolSize.Height = Convert.ToInt32(nudCH.Value)
            trbZoomInOut.Focus()
            UsrInteract.CreatePatchX()
            lblH.Text = nudCH.Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' True asks UsrInteract.UndoRedoMain to undo; the Redo label passes False.
    ''' </summary>
    Private Sub lblUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblUndo.Click
        UsrInteract.UndoRedoMain(True)
    End Sub
    Private Sub lblRedo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblRedo.Click
        UsrInteract.UndoRedoMain(False)
    End Sub

    Private Sub nudSelStep_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudSelStep.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    Private Sub chkSquare_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkSquare.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    Private Sub rbtEllipse_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbtEllipse.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    Private Sub rbtRect_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbtRect.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    Private Sub rbtAlternate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rbtAlternate.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    Private Sub chkSmudge_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkSmudge.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    Private Sub chkAutoApply_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkAutoApply.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    ''' <summary>
    ''' A pressed look while the button is down: a sunken border and a translucent green fill (alpha
    ''' 40). MouseUp restores the flat border and a translucent grey (alpha 30).
    ''' </summary>
    Private Sub lblUndo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblUndo.MouseDown
        lblUndo.BorderStyle = BorderStyle.Fixed3D
        lblUndo.ForeColor = Color.White
        lblUndo.BackColor = Color.FromArgb(40, 100, 255, 10)
    End Sub
    Private Sub lblUndo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblUndo.MouseUp
        lblUndo.BorderStyle = BorderStyle.FixedSingle
        lblUndo.ForeColor = Color.Black
        lblUndo.BackColor = Color.FromArgb(30, 50, 50, 50)
    End Sub
    Private Sub lblRedo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblRedo.MouseDown
        lblRedo.BorderStyle = BorderStyle.Fixed3D
        lblRedo.ForeColor = Color.White
        lblRedo.BackColor = Color.FromArgb(40, 100, 255, 10)
    End Sub
    Private Sub lblRedo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblRedo.MouseUp
        lblRedo.BorderStyle = BorderStyle.FixedSingle
        lblRedo.ForeColor = Color.Black
        lblRedo.BackColor = Color.FromArgb(30, 50, 50, 50)
    End Sub
    Private Sub chkDodge_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkDodge.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    Private Sub chkFuzzy_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkFuzzy.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    ''' <summary>
    ''' Keeps the label in step with the nudge distance used by the four diagonal buttons.
    ''' </summary>
    Private Sub nudSelStep_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSelStep.ValueChanged
        lblSelStep.Text = nudSelStep.Value
    End Sub
    ''' <summary>
    ''' Releasing any of the five marker handles calls MainServ.ActivateUndo, the same call the
    ''' nudge buttons make before they move the crop.
    ''' </summary>
    Private Sub pobCenter_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pobCenter.MouseUp
        MainServ.ActivateUndo()
    End Sub
    Private Sub pobEast_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pobEast.MouseUp
        MainServ.ActivateUndo()
    End Sub
    Private Sub pobNorth_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pobNorth.MouseUp
        MainServ.ActivateUndo()
    End Sub
    Private Sub pobSouth_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pobSouth.MouseUp
        MainServ.ActivateUndo()
    End Sub
    Private Sub pobWest_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pobWest.MouseUp
        MainServ.ActivateUndo()
    End Sub
    ''' <summary>
    ''' Gold means the tools are hidden. A click while Gold restores them: it shows every control
    ''' and then re-hides the ones that should stay hidden for the current state. Otherwise it hides
    ''' everything but the toolbar buttons, the preview and its background, and sets the control box
    ''' height to 187.
    ''' </summary>
    Private Sub tbbShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbShowHide.Click
        If tbbShowHide.BackColor = Color.Gold Then
            ' The arrow text on lblUpDown decides whether grpMerge returns near the top at Y 54 or
            ' sits just above panInstant.
            If lblUpDown.Text = "\/" Then
                grpMerge.Location = New Point(376, 54)
            Else
                grpMerge.Location = New Point(376, panInstant.Top - grpMerge.Height)
            End If
            frmControlBox.Height = 22
            frmControlBox.rebDockUndock.Text = " + "
            tbbShowHide.BackColor = Color.Silver
            ' Only direct children of the form are touched; controls inside group boxes keep their
            ' own visibility.
            For Each ctrTmp In Me.Controls
                ctrTmp.Show()
            Next
            ' booResizeBckgr, cleared by tbbCancel, decides whether the background resize panel
            ' reappears with the rest.
            If booResizeBckgr = True Then grpBckgrRes.Show() Else grpBckgrRes.Hide()
            frmMagnifier.Show()
            trbZoomInOut.Focus()
            ' Puts grpFine back where it was before hiding, undoing its move to Top -1000.
            grpFine.Location = ptrFineLoc
            grpFine.Show()
            ' Showing every control also showed grpMerge, so it is hidden again unless lblMerge is
            ' orange.
            If lblMerge.BackColor <> Color.Orange Then grpMerge.Visible = False
            grpControlPanel.Hide()
        Else
            grpMerge.Location = New Point(376, 54)
            frmControlBox.Height = 187
            frmControlBox.rebDockUndock.Text = " -  "
            tbbShowHide.BackColor = Color.Gold
            For Each ctrTmp In Me.Controls
                ctrTmp.hide()
            Next
            If booResizeBckgr = True Then grpBckgrRes.Show()
            frmMagnifier.Hide()
            tbbShowHide.Show()
            tbbZoomIn.Show()
            tbbZoomOut.Show()
            tbbOneToOne.Show()
            tbb3D.Show()
            imgPreview.Show()
            panBackgr.Show()
            trbZoomInOut.Focus()
            ' The location must be saved before grpFine is moved off-screen, or restoring would
            ' return it to -1000. The group stays Visible while parked there.
            ptrFineLoc = grpFine.Location
            grpFine.Top = -1000
            grpFine.Show()
            grpControlPanel.Hide()
        End If
        imgEX4.Visible = False
    End Sub
    ''' <summary>
    ''' Gold means 3D mode. Leaving it stops Timer1, shows every control and re-hides the
    ''' conditional panels, clears the form's background image and resets the cursor and grid button
    ''' text. Entering it loads textures, leaves tools-hidden mode if it is active, hides everything
    ''' but the zoom buttons and grpControlPanel, and starts Timer1.
    ''' </summary>
    Private Sub tbb3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbb3D.Click
        If tbb3D.BackColor = Color.Gold Then
            tbb3D.BackColor = Color.Silver
            Timer1.Stop()
            frmMagnifier.Show()
            For Each ctrTmp In Me.Controls
                ctrTmp.Show()
            Next
            If booResizeBckgr = True Then grpBckgrRes.Show() Else grpBckgrRes.Hide()
            ' grpMerge is hidden and then set by the lblMerge colour on the next lines, so it ends
            ' visible only when lblMerge is orange.
            grpMerge.Hide()
            imgEX4.Hide()
            grpControlPanel.Hide()
            If lblMerge.BackColor <> Color.Orange Then grpMerge.Visible = False Else grpMerge.Visible = True
            btnGrid.Text = "grid on"
            Me.BackgroundImage = Nothing
            Cursor = Cursors.Default
            trbZoomInOut.Focus()
        Else
            LoadTex()
            ' Runs the show/hide toggle to leave hidden-tools mode first, so grpFine's saved
            ' location and the control box size are restored before everything is hidden again.
            If tbbShowHide.BackColor = Color.Gold Then tbbShowHide.PerformClick()
            tbb3D.BackColor = Color.Gold
            ' The panel is put at the top edge. sbtMenus_Click moves it to 54 and back only from
            ' this exact position.
            grpControlPanel.Top = 0
            For Each ctrTmp In Me.Controls
                ctrTmp.hide()
            Next
            frmMagnifier.Hide()
            Timer1.Start()
            tbb3D.Show()
            tbbOneToOne.Show()
            tbbZoomIn.Show()
            tbbZoomOut.Show()
            grpControlPanel.Show()
        End If
        imgEX4.Visible = False
        nudDistance.Focus()
    End Sub

    ''' <summary>
    ''' Also wired to a menu item. Gold means the separate preview window is open, and clicking
    ''' again disposes it. Otherwise the window is sized to fill the working area of a non-primary
    ''' screen and given the current preview background.
    ''' </summary>
    Private Sub btnSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwitch.Click, SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem.Click
        If btnSwitch.BackColor = Color.Gold Then
            btnSwitch.BackColor = Color.Silver
            frmSeparatePreview.Dispose()
        Else
            btnSwitch.BackColor = Color.Gold
            Try
                If Screen.AllScreens.Length > 1 Then
                    frmSeparatePreview.StartPosition = FormStartPosition.Manual
                    Dim theScreen As Screen
                    ' When GetSecondaryScreen returns Nothing, reading WorkingArea throws. The
                    ' Catch then sends the user to ScreenError, just as a single screen does.
                    theScreen = GetSecondaryScreen()
                    frmSeparatePreview.Location = theScreen.WorkingArea.Location
                    frmSeparatePreview.Size = New Size(theScreen.WorkingArea.Width, theScreen.WorkingArea.Height)
                    frmSeparatePreview.Show()
                    frmSeparatePreview.BringToFront()
                    frmSeparatePreview.imgPreview.BackgroundImage = imgPreview.BackgroundImage
                Else : ScreenError()
                End If
            Catch ex As Exception
                ScreenError()
            End Try
        End If
        trbZoomInOut.Focus()
    End Sub
    ''' <summary>
    ''' Returns Nothing when only one screen exists or when no screen reports itself as non-primary.
    ''' Otherwise it returns the first non-primary screen in Screen.AllScreens order.
    ''' </summary>
    Function GetSecondaryScreen() As Screen
        If Screen.AllScreens.Length = 1 Then
            Return Nothing
        End If
        For Each Scr As Screen In Screen.AllScreens
            If Not (Scr.Primary) Then
                Return Scr
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Yes opens the preview on the current display and leaves btnSwitch Gold. No sets it back to
    ''' Silver, so the toggle colour matches the window that was not opened.
    ''' </summary>
    Public Sub ScreenError()
        Select Case MsgBox("Slice has detected only one display connected to this PC." & vbNewLine & _
                    "Open the tile preview window on your primary display(display 0)?", MsgBoxStyle.YesNo, _
                    "Tile Preview Error")
            Case MsgBoxResult.Yes
                frmSeparatePreview.Show()
                frmSeparatePreview.imgPreview.BackgroundImage = imgPreview.BackgroundImage
            Case MsgBoxResult.No
                btnSwitch.BackColor = Color.Silver
        End Select
    End Sub
    ''' <summary>
    ''' Outside 3D mode this raises the zoom bar by one. Setting a TrackBar value past its Maximum
    ''' throws, and the empty Catch swallows that, so zooming stops at the top. In 3D mode, distance
    ''' rises only while below -2, so -3 becomes -2 and -2 stays as it is.
    ''' </summary>
    Private Sub tbbZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbZoomIn.Click
        If tbb3D.BackColor <> Color.Gold Then
            Try
                trbZoomInOut.Value += 1
            Catch ex As Exception
            End Try
            trbZoomInOut.Focus()
        Else
            Try
                If nudDistance.Value < -2 Then nudDistance.Value += 1
            Catch ex As Exception
            End Try
            nudDistance.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The mirror of zoom in. In 3D mode the distance falls only while above -100, so -100 is the
    ''' floor.
    ''' </summary>
    Private Sub tbbZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbZoomOut.Click
        If tbb3D.BackColor <> Color.Gold Then
            Try
                trbZoomInOut.Value -= 1
            Catch ex As Exception
            End Try
            trbZoomInOut.Focus()
        Else
            Try
                If nudDistance.Value > -100 Then nudDistance.Value -= 1
            Catch ex As Exception
            End Try
            nudDistance.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The actual-size button sets the zoom bar to 15, or the 3D distance to -5.
    ''' </summary>
    Private Sub tbbOneToOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbOneToOne.Click
        If tbb3D.BackColor <> Color.Gold Then
            trbZoomInOut.Value = 15
            trbZoomInOut.Focus()
        Else
            nudDistance.Value = -5
            nudDistance.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Resizes the preview to the two numeric inputs and places it at (100,100). If a value cannot
    ''' be applied, the user sees a message instead of an exception.
    ''' </summary>
    Private Sub tbbOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbOk.Click
        Try
            imgPreview.Width = nudBckgrWidth.Value
            imgPreview.Height = nudBckgrHeight.Value
            imgPreview.Location = New Point(100, 100)
            trbZoomInOut.Focus()
        Catch ex As Exception
            MsgBox("Unable to complete the requested operation!", MsgBoxStyle.Exclamation, "Invalid Arguments")
        End Try
    End Sub
    ''' <summary>
    ''' Clearing booResizeBckgr keeps the show/hide and 3D toggles from bringing this panel back.
    ''' </summary>
    Private Sub tbbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbCancel.Click
        grpBckgrRes.Visible = False
        booResizeBckgr = False
        trbZoomInOut.Focus()
    End Sub
    Private Sub grpBckgrRes_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpBckgrRes.MouseDown
        ptrXY.X = Cursor.Position.X - grpBckgrRes.Left
        ptrXY.Y = Cursor.Position.Y - grpBckgrRes.Top
    End Sub
    Private Sub grpBckgrRes_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpBckgrRes.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            grpBckgrRes.Location = Cursor.Position - ptrXY
        End If
    End Sub
    ''' <summary>
    ''' Makes the preview twice the primary screen's working area and offsets it by -300 on both
    ''' axes. A 1920x1040 area gives 3840x2080.
    ''' </summary>
    Private Sub tbbReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbbReset.Click
        imgPreview.Size = New Size(Screen.PrimaryScreen.WorkingArea.Width * 2, Screen.PrimaryScreen.WorkingArea.Height * 2)
        imgPreview.Location = New Point(-300, -300)
        trbZoomInOut.Focus()
    End Sub
    Private Sub txtStatusBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStatusBar.Click
        trbZoomInOut.Focus()
    End Sub
    Private Sub trbZoomInOut_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trbZoomInOut.KeyDown
        UsrInteract.KeyManipulator(e)
    End Sub
    ''' <summary>
    ''' Releasing Ctrl clears booCtrlDown and unchecks chkSquare, and releasing Shift clears
    ''' booShiftDown, so a modifier only counts while it is held down.
    ''' </summary>
    Private Sub trbZoomInOut_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trbZoomInOut.KeyUp
        If e.KeyCode = Keys.ControlKey Then
            booCtrlDown = False
            chkSquare.CheckState = CheckState.Unchecked
        End If
        If e.KeyCode = Keys.ShiftKey Then
            booShiftDown = False
        End If
        Cursor.Position = New Point(Cursor.Position.X, Cursor.Position.Y)
    End Sub
    ''' <summary>
    ''' Clicking the bare background snaps the preview back to the top-left corner.
    ''' </summary>
    Private Sub panBackgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panBackgr.Click
        imgPreview.Left = 0
        imgPreview.Top = 0
    End Sub
    ''' <summary>
    ''' Left, right and middle clicks each run a different menu command through PerformClick, so a
    ''' click on the result does exactly what that menu item does.
    ''' </summary>
    Private Sub imgResult_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgResult.MouseClick
        Select Case e.Button()
            Case Windows.Forms.MouseButtons.Left
                PNGToolStripMenuItem.PerformClick()
            Case Windows.Forms.MouseButtons.Right
                SaveCalsaVelProtectedFilesclToolStrip.PerformClick()
            Case Windows.Forms.MouseButtons.Middle
                RectangleFilledWithTextureToolStripMenu.PerformClick()
        End Select
    End Sub
    Private Sub rbtSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtSend.Click
        frmSendToReachEd.ShowDialog()
        ' A send disposes this window from inside the dialog. Under Mono the dialog's loop takes the
        ' quit that this brings (the framework hands it on), and a quit asked for now goes to this
        ' destroyed window, so the process would stay without one: the main loop is ended here, with
        ' the window let go first, as File > Exit ends it.
        If IsDisposed Then My.Application.ApplicationContext.MainForm = Nothing : My.Application.ApplicationContext.ExitThread()
    End Sub
    ''' <summary>
    ''' A TextureBrush repeats the source from (0,0) across the new bitmap. A 64x64 source tiled
    ''' into 200x100 gives three full columns plus 8 pixels and one full row plus 36 pixels. The
    ''' brush and Graphics are disposed here; the caller owns the returned bitmap.
    ''' </summary>
    Public Function ApplyTextureX(ByVal bmpSource As System.Drawing.Bitmap, ByVal szeSize As Size) As System.Drawing.Bitmap
        Dim bmpNew As New Bitmap(szeSize.Width, szeSize.Height)
        Dim grapTextureBrush As Graphics = Graphics.FromImage(bmpNew)
        Dim brushTexture As New TextureBrush(bmpSource)
        grapTextureBrush.FillRectangle(brushTexture, 0, 0, szeSize.Width, szeSize.Height)
        grapTextureBrush.Dispose()
        brushTexture.Dispose()
        Return bmpNew
    End Function
    ''' <summary>
    ''' The grid is drawn after ZoomInOut, so it works from the preview as just zoomed.
    ''' </summary>
    Private Sub trbZoomInOut_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbZoomInOut.ValueChanged
        MainModule.ZoomInOut(imgPreview, trbZoomInOut.Value)
        MainModule.DrawGrid(imgPreview)
    End Sub
    ''' <summary>
    ''' Refresh repaints at once instead of waiting for the next paint cycle, so the rebuilt preview
    ''' appears straight away.
    ''' </summary>
    Private Sub UpdateTex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateTex.Click
        MainServ.DrawInstant()
        imgPreview.Refresh()
    End Sub
    ''' <summary>
    ''' Shows or hides the menu strip and panInstant together. grpControlPanel moves between Top 0
    ''' and 54 only when it sits exactly at the other value, so a panel the user has dragged
    ''' elsewhere stays where it is.
    ''' </summary>
    Private Sub sbtMenus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtMenus.Click
        If MenuStrip1.Visible = False Then
            MenuStrip1.Visible = True
            panInstant.Visible = True
            If grpControlPanel.Top = 0 Then grpControlPanel.Top = 54
            If lblMerge.BackColor <> Color.Orange Then grpMerge.Visible = False Else grpMerge.Visible = True
        Else
            grpMerge.Visible = False
            MenuStrip1.Visible = False
            panInstant.Visible = False
            If grpControlPanel.Top = 54 Then grpControlPanel.Top = 0
        End If
    End Sub
    'gets new click position
    Private Sub grpControlPanel_MouseDown(ByVal sender As System.Object,
            ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpControlPanel.MouseDown
        ptrXY.X = Cursor.Position.X - grpControlPanel.Left
        ptrXY.Y = Cursor.Position.Y - grpControlPanel.Top
    End Sub
    'manages moving of GroupBox
    Private Sub grpControlPanel_MouseMove(ByVal sender As Object,
            ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpControlPanel.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            grpControlPanel.Location = Cursor.Position - ptrXY
        End If
    End Sub
    ''' <summary>
    ''' The button text shows the next action: "^" collapses the panel to 26 pixels, and "v" expands
    ''' it back to 128.
    ''' </summary>
    Private Sub sbtUpDwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbtUpDwn.Click
        If sbtUpDwn.Text = "^" Then
            grpControlPanel.Height = 26
            sbtUpDwn.Text = "v"
        Else
            grpControlPanel.Height = 128
            sbtUpDwn.Text = "^"
        End If
    End Sub
    ''' <summary>
    ''' The menu item reuses tbb3D's handler through PerformClick, so the toggle and its Gold state
    ''' are kept in one place.
    ''' </summary>
    Private Sub DPreview3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DPreview3ToolStripMenuItem.Click
        tbb3D.PerformClick()
    End Sub
End Class
