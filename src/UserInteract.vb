Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging.ImageFormat
Imports Microsoft.Win32
Imports System.IO

Partial Public Class UserInteract

    ''' <summary>
    ''' Shared helper instance. The keyboard, mouse, undo, crop and load paths below all send their
    ''' generator, pattern and patch work through it, and the class never replaces it.
    ''' </summary>
    Dim MainServ As New MainServices

    ''' <summary>
    ''' Only DynamicColor uses this instance, to read the pixel colour under the pointer; RepeatMe
    ''' builds its own separate instance instead.
    ''' </summary>
    Dim InstSlcTex As New InstantSliceTexture

    ''' <summary>
    ''' These are fields rather than locals, so they keep their values between SquareSelect calls.
    ''' An up-left drag with equal width and height assigns neither, and the previous values are
    ''' reused.
    ''' </summary>
    Dim intDifference As Integer
    Dim booXorY As Boolean

    Dim ptrPoint As Point

#Region "*******Registry*******"

    ''' <summary>
    ''' Deletes the named key and everything below it under HKEY_LOCAL_MACHINE\Software. The parent
    ''' is opened writable, which normally needs administrator rights. DeleteSubKeyTree raises when
    ''' the named key does not exist, so the caller gets an exception rather than a silent no-op.
    ''' </summary>
    Public Sub RegDel(ByVal strName As String)
        Dim objRegistryKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software", True)
        objRegistryKey.DeleteSubKeyTree(strName)
    End Sub

    ''' <summary>
    ''' Writes a value whose name equals the key name into Software\strName; e.g. RegSet("Tool",
    ''' "1") sets value "Tool" in key Software\Tool. The key must already exist: OpenSubKey returns
    ''' Nothing for a missing key, so the SetValue call then fails. RegInput is the variant that
    ''' creates the key.
    ''' </summary>
    Public Sub RegSet(ByVal strName As String, ByVal strNewValue As String)
        Dim objRegistryKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\" & (strName), True)
        objRegistryKey.SetValue(strName, strNewValue)
    End Sub

    ''' <summary>
    ''' Reads back what RegSet or RegInput wrote, using the same key and value name, and converts it
    ''' to String on return. A missing key makes OpenSubKey return Nothing and the call fails; a
    ''' missing value returns Nothing.
    ''' </summary>
    Public Function RegGet(ByVal strName As String) As String
        Dim objRegistryKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\" & strName, True)

        Return objRegistryKey.GetValue(strName)
    End Function

    ''' <summary>
    ''' Same key and value layout as RegSet. CreateSubKey opens the key when present and creates it
    ''' otherwise, so this call also works on first use, before the key exists.
    ''' </summary>
    Public Sub RegInput(ByVal strName As String, ByVal strValue As String)
        Dim RegKey As Microsoft.Win32.RegistryKey
        Dim SubKey As Microsoft.Win32.RegistryKey

        RegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
        SubKey = RegKey.CreateSubKey(strName)
        SubKey.SetValue(strName, strValue)
    End Sub

#End Region

    ''' <summary>
    ''' Strips characters that Windows forbids in file names, plus spaces, commas, dots and the null
    ''' character; e.g. "my pic.v2?" becomes "mypicv2". Because every dot is removed, an extension
    ''' must be appended after this call, not before it.
    ''' </summary>
    Public Function RemoveForbidden(ByVal strFileName As String) As String
        Dim i As Integer
        Dim intLength As Integer

        intLength = strFileName.Length
        ' Each Replace call removes every occurrence of its character at once; e.g.
        ' Replace("a..b", ".", "") gives "ab". An empty input still runs the body once, because
        ' the loop is then 0 To 0.
        For i = 0 To intLength
            strFileName = Replace(strFileName, "?", "")
            strFileName = Replace(strFileName, ".", "")
            strFileName = Replace(strFileName, ";", "")
            strFileName = Replace(strFileName, "/", "")
            strFileName = Replace(strFileName, "\", "")
            strFileName = Replace(strFileName, "|", "")
            strFileName = Replace(strFileName, "*", "")
            strFileName = Replace(strFileName, ":", "")
            strFileName = Replace(strFileName, ".", "")
            strFileName = Replace(strFileName, ">", "")
            strFileName = Replace(strFileName, "<", "")
            strFileName = Replace(strFileName, """", "")
            strFileName = Replace(strFileName, " ", "")
            strFileName = Replace(strFileName, ",", "")
            strFileName = Replace(strFileName, vbNullChar, "")
        Next

        ''Replace gives Nothing for an empty string, and Mono raises TextChanged again when an empty
        ''TextBox's Text is set to Nothing: the callers' TextChanged handlers would call this without end
        If strFileName Is Nothing Then strFileName = ""
        Return strFileName
    End Function


#Region "*******Keyboards*******"

    ''' <summary>
    ''' Handles a key press in two stages. First come independent If checks that track the Ctrl and
    ''' Shift flags and run Ctrl/Shift shortcuts; then a Select on e.KeyData handles plain keys.
    ''' Several If blocks can match one key. Ctrl+Y runs only RedoState because the plain-Y toggle
    ''' requires both flags to be False.
    ''' </summary>
    Public Sub KeyManipulator(ByVal e As KeyEventArgs)

        ''Ctrl Down
        If e.KeyCode = Keys.ControlKey Then
            ' Holding Ctrl switches selection to square mode, since MouseLocChange calls
            ' SquareSelect while chkSquare is checked. Each Ctrl shortcut below unchecks it again,
            ' so a completed shortcut doesn't leave square mode on.
            booCtrlDown = True
            frmMain.chkSquare.CheckState = CheckState.Checked
        End If

        ''Shift Down
        If e.KeyCode = Keys.ShiftKey Then
            ' Shift switches mouse drags from selecting to clone painting (see MouseLocChange). If
            ' the selection's centre marker is showing, ShowHideSelection is called as the mode
            ' changes.
            booShiftDown = True
            If frmMain.pobCenter.Visible = True Then
                ShowHideSelection()
            End If
        End If

        ''Undo Ctrl + Z
        If e.KeyCode = Keys.Z And booCtrlDown = True And booShiftDown = False Then
            frmMain.UndoState()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Redo Ctrl + Y
        If e.KeyCode = Keys.Y And booCtrlDown = True And booShiftDown = False Then
            frmMain.RedoState()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Undo Src Ctrl + Z
        If e.KeyCode = Keys.Z And booShiftDown = True Then
            ' Shift+Z passes True, which steps the undo position back one slot. Shift+Y passes
            ' False, which reads the current slot and steps forward (see UndoRedoMain). Both fire
            ' whether or not Ctrl is also held.
            UndoRedoMain(True)
        End If

        ''Redo Src Ctrl + Y
        If e.KeyCode = Keys.Y And booShiftDown = True Then
            UndoRedoMain(False)
        End If

#Region "'Shift A' Key Region Increase"

        ' Grows both crop numbers by 10. NumericUpDown.Value raises when set above Maximum or
        ' below Minimum, and the empty Catch swallows that. At the limit nothing changes, or only
        ' the width changes when just the height is at its limit.
        If e.KeyCode = Keys.A And booShiftDown = True Then
            Try
                frmMain.imgMain.Refresh()
                frmMain.nudCW.Value += 10
                frmMain.nudCH.Value += 10
            Catch ex As Exception

            End Try
        End If

#End Region

#Region "'Shift S' Key Region Decrease"

        ' Same as Shift+A but shrinks both numbers by 10. Minimum stops the decrease through the
        ' same swallowed exception.
        If e.KeyCode = Keys.S And booShiftDown = True Then
            Try
                frmMain.imgMain.Refresh()
                frmMain.nudCW.Value -= 10
                frmMain.nudCH.Value -= 10
            Catch ex As Exception

            End Try
        End If

#End Region

        ''Run Tile Preview F5
        If e.KeyCode = Keys.F5 Then
            frmMain.UpdateTex.PerformClick()
        End If

        ''Hybrid Function Toggle
        If e.KeyCode = Keys.Y And booCtrlDown = False And booShiftDown = False Then
            ' Plain Y, with both flags clear, toggles hybrid mode. The Ctrl+Y and Shift+Y checks
            ' above never match this case, because each needs its own flag set.
            MainServ.HybridMode()
        End If

        ''New Image
        If e.KeyCode = Keys.N And booCtrlDown = True Then
            frmMain.NewToolStripMenuItem.PerformClick()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Ctrl R Key Crop To New Size
        If e.KeyCode = Keys.R And booCtrlDown = True Then
            ' Crops the source to the current selection, then clears undo storage. The clearing
            ' also happens when the crop stops at the save prompt's Cancel.
            CropSelection()
            ResetUndoStorage()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Ctrl A Key Select All
        If e.KeyCode = Keys.A And booCtrlDown = True And booShiftDown = False Then
            SelectAllArea()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Ctrl V Key Paste As From Clipboard
        If e.KeyCode = Keys.V And booCtrlDown = True Then
            PasteWC()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Ctrl I Key Paste As From Cache
        If e.KeyCode = Keys.I And booCtrlDown = True Then
            PasteSC()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Ctrl S Key Save Generated
        If e.KeyCode = Keys.S And booCtrlDown = True And booShiftDown = False Then
            frmSaveAsBitmap.ShowDialog(frmMain)
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Ctrl T Key Save As Slice
        If e.KeyCode = Keys.T And booCtrlDown = True Then
            frmMain.SlcSave()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Ctrl C Key Copy To Clipboard
        If e.KeyCode = Keys.C And booCtrlDown = True Then
            frmMain.SendWC()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Ctrl E Key Copy To Cache
        If e.KeyCode = Keys.E And booCtrlDown = True Then
            frmMain.SendSC()
            frmMain.chkSquare.CheckState = CheckState.Unchecked
        End If

        ''Step increase (ctrl + "+")
        If e.KeyCode = Keys.Add And booCtrlDown = True Then
            ''Range 2-5
            If frmMain.nudStep.Value < 5 Then
                ' The outer check keeps nudStep within 2 to 5: it only increments from 4 or less,
                ' so 5 is the highest value reachable here. A disabled counter is left alone, and
                ' DrawInstant redraws with the new step.
                If frmMain.nudStep.Enabled = True Then
                    frmMain.nudStep.Value += 1
                    MainServ.DrawInstant()
                End If
            End If
        End If

        ''Step decrase (ctrl + "-")
        If e.KeyCode = Keys.Subtract And booCtrlDown = True Then
            ''Range 2-5
            If frmMain.nudStep.Value > 2 Then
                ' Mirror of the increment: it decrements only from 3 or more, so 2 is the floor.
                If frmMain.nudStep.Enabled = True Then
                    frmMain.nudStep.Value -= 1
                    MainServ.DrawInstant()
                End If
            End If
        End If

        ' e.KeyData carries the modifier bits, so Ctrl+C arrives as C|Control and matches no case
        ' here; only unmodified keys reach these cases. That is why numpad + alone changes
        ' nudRange below, while Ctrl with numpad + changes nudStep above.
        Select Case e.KeyData

#Region "***Alpha-Numeric Keys Are Activated Here***"

            ''1 Key One To One
            Case Keys.D1 ''Normal
                frmMain.tbbOneToOne.PerformClick()

            ''F Key Show Filter Editor
            Case Keys.F ''Normal
                ' intImageMode 0 is the normal state, and only it opens the filter editor. Values
                ' 1 and 2 (normal map and bump map, per the messages) show a refusal; any other
                ' value does nothing.
                Select Case intImageMode
                    Case 0
                        frmFX.ShowDialog()
                    Case 1
                        MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", _
                                MsgBoxStyle.Exclamation, "Normal Map Is On")
                    Case 2
                        MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", _
                                MsgBoxStyle.Exclamation, "Bump Map Is On")
                End Select

            ''U Key Hide/Show Adjustment Tools
            Case Keys.U ''Normal
                ' The label text doubles as the dock state. When shown, grpFine sits at the top of
                ' the form, its width plus 65 pixels in from the right edge. When hidden, it moves
                ' up so only its bottom 20 pixels remain visible, e.g. a 200-pixel-high group goes
                ' to Y = -180. grpMapping is shown or hidden along with it.
                If frmMain.lblAdjShowHide.Text = "undock tools" Then
                    frmMain.lblAdjShowHide.Text = "dock tools"

                    frmMain.grpFine.Location = New Point(frmMain.Width - (frmMain.grpFine.Width + 65), _
                                                         0)
                    frmMain.grpMapping.Show()
                Else
                    frmMain.lblAdjShowHide.Text = "undock tools"

                    frmMain.grpFine.Location = New Point(frmMain.Width - (frmMain.grpFine.Width + 65), _
                                                         -(frmMain.grpFine.Height - 20))
                    frmMain.grpMapping.Hide()
                End If

            ''F9 Key Open Avalanche
            Case Keys.F9 ''Normal
                frmBatchConfig.ShowDialog()

            ''Z Key No Action
            Case Keys.Z ''Normal

            ''C Key Crop To New Size
            Case Keys.C ''Normal
                CropToNewSize()

            ''3 Key 3D View
            Case Keys.D3 ''Normal
                frmMain.tbb3D.PerformClick()

            ''I Key Show/Hide Instant Menu
            Case Keys.I ''Normal
                ' The menu strip and instant panel are toggled together, and only while the
                ' preview toggle button is Gold. grpMerge follows them only when the merge label
                ' is Orange, the colour IsGeneratorsOn reads as that generator being on.
                If frmMain.tbbShowHide.BackColor = Color.Gold Then
                    Try
                        If frmMain.panInstant.Visible = False Then
                            frmMain.MenuStrip1.Show()
                            frmMain.panInstant.Show()

                            If frmMain.lblMerge.BackColor = Color.Orange Then
                                frmMain.grpMerge.Show()
                            End If
                        Else
                            frmMain.MenuStrip1.Hide()
                            frmMain.panInstant.Hide()

                            If frmMain.lblMerge.BackColor = Color.Orange Then
                                frmMain.grpMerge.Hide()
                            End If
                        End If
                    Catch ex As Exception

                    Finally
                        ' Finally returns focus to the zoom track bar even if showing or hiding
                        ' failed; the method itself also ends that way for every key.
                        frmMain.Focus()
                        frmMain.trbZoomInOut.Focus()
                    End Try
                Else
                    MsgBox("Visibility status of 'Instant Bar' could be changed only when 'Tile Preview Mode' is On!", _
                           MsgBoxStyle.Information, "Tile Preview Is Off")
                End If

            ''W Key Show Manipulator
            Case Keys.W ''Normal
                frmRectFill.ShowDialog()

            ''J Key Color Preview Preciser
            Case Keys.J ''Normal
                frmMain.ColorsJToolStripMenuItem.PerformClick()

            ''X Key Load Test
            Case Keys.X ''Normal
                TestLoad()

            ''Space Key Show/Hide Src Img
            Case Keys.Space ''Normal
                frmMain.tbbShowHide.PerformClick()

            ''Q Key Mirror Image
            Case Keys.Q ''Normal
                MainServ.QuickAdd(False)

            ''G Key Hide/Show Grid
            Case Keys.G ''Normal
                ShowHideGrid()
                DrawGrid(frmMain.imgPreview)

            ''O Load Pattern Texture
            Case Keys.O ''Normal
                ImgLoad()

            ''L Key Patch
            Case Keys.L ''Normal
                SlcLoad()

            ''P Send To 'Mspaint.exe'
            Case Keys.P ''Normal
                SendToPaint()

            ''S Key Insert Image
            Case Keys.S ''Normal
                frmMain.AdobePhotoshopToolStripMenuItem.PerformClick()

            ''F8 Key Settings
            Case Keys.F8 ''Normal
                frmSettings.ShowDialog()
                ''2 Key Expand/Shrink
            Case Keys.D2 ''Normal
                ' Flips chk2x2 only while it is enabled, so the key can't change the option while
                ' the form has disabled it.
                If frmMain.chk2x2.Enabled = True Then
                    If frmMain.chk2x2.CheckState = CheckState.Checked Then
                        frmMain.chk2x2.CheckState = CheckState.Unchecked
                    Else
                        frmMain.chk2x2.CheckState = CheckState.Checked
                    End If
                End If
            ''H Key Mask Tool
            Case Keys.H ''Normal
                ' Puts the source group at the fixed position (79, 60) and makes it visible before
                ' toggling the selection display, then repaints the image so the change shows at
                ' once.
                frmMain.grpSource.Location = New Point(79, 60)
                frmMain.grpSource.Show()
                ShowHideSelection()
                frmMain.imgMain.Refresh()
            ''M Key Merge Slice
            Case Keys.M ''Normal
                MainServ.InstantMerge()

            ''Numpad + Key (Increase Texture Detail)
            Case Keys.Add ''Normal
                ' nudRange stays within 3 to 10 by the same pattern as nudStep. It increments only
                ' from 9 or less, and the Subtract case decrements only from 4 or more.
                If frmMain.nudRange.Value < 10 Then
                    If frmMain.nudRange.Enabled = True Then
                        frmMain.nudRange.Value += 1
                        MainServ.DrawInstant()
                    End If
                End If

            ''Numpad - Key (Decrease Texture Detail)
            Case Keys.Subtract ''Normal
                If frmMain.nudRange.Value > 3 Then
                    If frmMain.nudRange.Enabled = True Then
                        frmMain.nudRange.Value -= 1
                        MainServ.DrawInstant()
                    End If
                End If

            ''N Key Slice Switch
            Case Keys.N ''Normal
                MainServ.InstantOnOff()

            ''D Key Slice Diag
            Case Keys.D ''Normal
                MainServ.InstantOnOff2()

            ''F1 Key About
            Case Keys.F1 ''Normal
                frmAbout.ShowDialog()

            ''F2 Key Load Last Image In Workspace
            Case Keys.F2 ''Normal
                ReloadLast()

            ''Esc Key X Y Reset
            Case Keys.Escape ''Normal
                ResetVal()

#End Region

        End Select

        frmMain.trbZoomInOut.Focus()

    End Sub

#End Region

#Region "***Color Preview***"

    ''' <summary>
    ''' When booDynamicColor is on, reads the source pixel under the pointer once for each of seven
    ''' parts of the main form and paints them in that colour. Any failure, such as no image or the
    ''' pointer outside it, is swallowed and the colours stay as they were.
    ''' </summary>
    Private Sub DynamicColor(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If booDynamicColor = True Then
                frmMain.grpFine.BackColor = InstSlcTex.GetCurrentPixel(frmMain.imgMain.Image, e.Location)
                frmMain.grpResult.BackColor = InstSlcTex.GetCurrentPixel(frmMain.imgMain.Image, e.Location)
                frmMain.grpSource.BackColor = InstSlcTex.GetCurrentPixel(frmMain.imgMain.Image, e.Location)
                frmMain.panInstant.BackColor = InstSlcTex.GetCurrentPixel(frmMain.imgMain.Image, e.Location)
                frmMain.panQuickLaunch.BackColor = InstSlcTex.GetCurrentPixel(frmMain.imgMain.Image, e.Location)
                frmMain.MenuStrip1.BackColor = InstSlcTex.GetCurrentPixel(frmMain.imgMain.Image, e.Location)
                frmMain.txtStatusBar.BackColor = InstSlcTex.GetCurrentPixel(frmMain.imgMain.Image, e.Location)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Mouse-move dispatcher with two modes chosen by booIsInsert. In selection mode, a left drag
    ''' without Shift grows the selection and a left drag with Shift clone-paints, then the overlays
    ''' (rulers, text, selection box, pointer cross) are redrawn. In insert mode the pending image
    ''' follows the pointer. DisplayInfo runs in both modes.
    ''' </summary>
    Public Sub MouseLocChange(ByVal e As MouseEventArgs)

        ''Selection
        If booIsInsert = False Then
            Try
                ' With no source image nothing is drawn or selected. This Return leaves the whole
                ' method, so the overlay block and DisplayInfo are skipped too.
                If frmMain.imgMain.Image Is Nothing Then
                    Return

                    ''New 1.0.5.5
                Else
                    If e.Button = MouseButtons.Left And booShiftDown = False Then
                        ' Drawings made through CreateGraphics are not kept by the control.
                        ' Refresh wipes the previous frame's box and cross before new ones are
                        ' drawn.
                        frmMain.imgMain.Refresh()
                        frmMain.imgPreview.Refresh()

                        ' Real-time generation is keyed on this exact menu text. LoadImg sets the
                        ' matching "Off" text for large files, so the two strings must stay in
                        ' step.
                        If frmMain.mnuRtm.Text = "Real Time Texture Generating\On" Then
                            MainServ.DrawPattern()
                        End If



                        ' chkSquare is checked while Ctrl is held (see KeyManipulator), which
                        ' chooses a square box over a free rectangle.
                        If frmMain.chkSquare.CheckState = CheckState.Unchecked Then
                            FreehandSelect(e)
                        Else
                            SquareSelect(e)
                        End If


                        DrawSelectionAnd_WH_Values(e)

                    ElseIf e.Button = MouseButtons.Left And booShiftDown = True Then
                        ' Clone painting runs only when chkSmudge is checked; otherwise a Shift
                        ' drag leaves the image unchanged.
                        If frmMain.chkSmudge.CheckState = CheckState.Checked Then
                            PaintOnSrcImage(e)
                            frmMain.imgMain.Image = MainServ.ApplyPatch(frmMain.imgMain.Image, bmpPatch, e.X - szePatchToolSize.Width \ 2 - 4, _
                                                e.Y - szePatchToolSize.Height \ 2 - 4)
                        End If
                    End If
                End If

            Catch ex As Exception

            End Try

            Try

                ' The ruler strip is cleared on every move so the X and Y readouts drawn later
                ' don't pile up.
                frmMain.imgRulers.Refresh()

                ' During a plain left drag, the block above has already refreshed the image, so it
                ' is not refreshed twice. Shift drags and moves without the left button refresh
                ' here.
                If e.Button = MouseButtons.Left And booShiftDown = True Then
                    frmMain.imgMain.Refresh()
                ElseIf e.Button = MouseButtons.Left Then

                Else
                    frmMain.imgMain.Refresh()
                End If

                MainServ.DrawText()

                ''New 1.0.5.5
                If frmMain.pobCenter.Visible = True Then
                    ' Redraws the selection box while the centre marker is shown, since the
                    ' refresh above erased it.
                    frmMain.imgMain.CreateGraphics.DrawRectangle(frmMain.penMyPen, frmMain.intCropX, frmMain.intCropY, frmMain.intCropWidth, frmMain.intCropHeight)
                End If

                DrawPointerAnd_XY_Values(e)

            Catch ex As Exception

            End Try

            ''Insert Image
        ElseIf booIsInsert = True Then
            ' In insert mode, the pending bitmap is drawn with its top-left corner at the pointer.
            ' A 150 by 40 black caption box is drawn 41 pixels above it, and both are redrawn from
            ' scratch after each Refresh.
            frmMain.imgMain.Refresh()
            frmMain.imgMain.CreateGraphics.DrawImage(bmpInsertBitmap, e.X, e.Y, bmpInsertBitmap.Width, bmpInsertBitmap.Height)
            frmMain.imgMain.CreateGraphics.FillRectangle(Brushes.Black, e.X, e.Y - 41, 150, 40)
            frmMain.imgMain.CreateGraphics.DrawString(" Left Click To Insert Image" & vbNewLine & _
                                                      " Right Click To Cancel" & vbNewLine & _
                                                      " Undo = 'Shift + Z', Redo = 'Shift + Y'", frmMain.lblQuickLaunch.Font, Brushes.Yellow, e.X, e.Y - 41)
        End If

        DisplayInfo(e)

    End Sub

#Region "*******Insert Image*******"

    ''' <summary>
    ''' Called on a click in insert mode. Left click stamps the pending bitmap into the source
    ''' image, offset by 4 pixels, and records the result for undo. Insert mode stays on, so several
    ''' copies can be placed. Right click ends insert mode and drops the bitmap.
    ''' </summary>
    Public Sub InsertImg(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            frmMain.imgMain.Image = MainServ.ApplyPatch(frmMain.imgMain.Image, bmpInsertBitmap, e.X + 4, _
                                e.Y + 4)
            AddMainToUndo()
        ElseIf e.Button = MouseButtons.Right Then
            booIsInsert = False
            bmpInsertBitmap = Nothing
        End If
    End Sub

#End Region

#Region "*******Select Source Image Areas*******"

    ''FreeHand Select
    Private Sub FreehandSelect(ByVal e As MouseEventArgs)
        ' Normalises the drag so intCropX/Y is always the top-left corner and width and height are
        ' never negative, whichever way the pointer moved from the fixed point. E.g. fixed point
        ' (100, 100) and pointer (60, 130) give X 60, width 40, Y 100, height 30.
        If e.X < frmMain.ptrSelectionFixedPoint.X Then
            frmMain.intCropX = e.X
            frmMain.intCropWidth = frmMain.ptrSelectionFixedPoint.X - e.X
        Else
            frmMain.intCropX = frmMain.ptrSelectionFixedPoint.X
            frmMain.intCropWidth = e.X - frmMain.ptrSelectionFixedPoint.X
        End If

        If e.Y < frmMain.ptrSelectionFixedPoint.Y Then
            frmMain.intCropY = e.Y
            frmMain.intCropHeight = frmMain.ptrSelectionFixedPoint.Y - e.Y
        Else
            frmMain.intCropY = frmMain.ptrSelectionFixedPoint.Y
            frmMain.intCropHeight = e.Y - frmMain.ptrSelectionFixedPoint.Y
        End If

        ''Draws Cross And Updates XY Beam Location
        If e.Y < frmMain.ptrSelectionFixedPoint.Y And e.X < frmMain.ptrSelectionFixedPoint.X Then
            ' intBeamLocation records which quadrant the pointer is in relative to the fixed
            ' point: 0 down-right, 1 down-left, 2 up-left, 3 up-right. When the pointer is level
            ' with the fixed point on either axis, none of the four checks matches and the
            ' previous value stays. DrawPointerAnd_XY_Values uses it to orient the cross.
            intBeamLocation = 2
        End If

        If e.Y > frmMain.ptrSelectionFixedPoint.Y And e.X > frmMain.ptrSelectionFixedPoint.X Then
            intBeamLocation = 0
        End If

        If e.Y > frmMain.ptrSelectionFixedPoint.Y And e.X < frmMain.ptrSelectionFixedPoint.X Then
            intBeamLocation = 1
        End If
        If e.Y < frmMain.ptrSelectionFixedPoint.Y And e.X > frmMain.ptrSelectionFixedPoint.X Then
            intBeamLocation = 3
        End If

    End Sub

    ''Square Select
    Private Sub SquareSelect(ByVal e As MouseEventArgs)
        ' Square mode makes the box as tall as it is wide, measured from the fixed point. The
        ' comparisons are strict, so a pointer level with the fixed point on either axis matches
        ' no case and leaves the previous box. Down-right example: fixed point (50, 50) and
        ' pointer (90, 200) give a 40 by 40 box at (50, 50).
        If e.X > frmMain.ptrSelectionFixedPoint.X And e.Y > frmMain.ptrSelectionFixedPoint.Y Then
            frmMain.intCropX = frmMain.ptrSelectionFixedPoint.X
            frmMain.intCropWidth = e.X - frmMain.ptrSelectionFixedPoint.X
            frmMain.intCropY = frmMain.ptrSelectionFixedPoint.Y
            frmMain.intCropHeight = frmMain.intCropWidth

            intBeamLocation = 0
        End If

        If e.X < frmMain.ptrSelectionFixedPoint.X And e.Y > frmMain.ptrSelectionFixedPoint.Y Then
            frmMain.intCropX = e.X
            frmMain.intCropWidth = frmMain.ptrSelectionFixedPoint.X - e.X
            frmMain.intCropY = frmMain.ptrSelectionFixedPoint.Y
            frmMain.intCropHeight = frmMain.intCropWidth

            intBeamLocation = 1
        End If

        If e.X > frmMain.ptrSelectionFixedPoint.X And e.Y < frmMain.ptrSelectionFixedPoint.Y Then
            frmMain.intCropX = frmMain.ptrSelectionFixedPoint.X
            ' In the up-right quadrant the side length comes from the vertical distance. A pointer
            ' 30 pixels above the fixed point gives a 30-pixel square, however far right it is.
            frmMain.intCropWidth = frmMain.ptrSelectionFixedPoint.Y - e.Y
            frmMain.intCropY = e.Y
            frmMain.intCropHeight = frmMain.ptrSelectionFixedPoint.Y - e.Y

            intBeamLocation = 3
        End If

        If e.X < frmMain.ptrSelectionFixedPoint.X And e.Y < frmMain.ptrSelectionFixedPoint.Y Then
            frmMain.intCropX = e.X
            frmMain.intCropWidth = frmMain.ptrSelectionFixedPoint.X - e.X
            frmMain.intCropY = e.Y
            frmMain.intCropHeight = frmMain.ptrSelectionFixedPoint.Y - e.Y

            ' Up-left: the box is first sized to the pointer, then its width is forced to equal
            ' its height while the right edge stays on the fixed point. E.g. fixed (100, 100) and
            ' pointer (80, 50) give width 20, height 50 and difference 30, so the width becomes 50
            ' and X moves from 80 to 50. A wider box shrinks instead, and X moves right.
            If frmMain.intCropWidth < frmMain.intCropHeight Then
                booXorY = False
                intDifference = frmMain.intCropHeight - frmMain.intCropWidth
            Else
                If frmMain.intCropWidth > frmMain.intCropHeight Then
                    booXorY = True
                    intDifference = frmMain.intCropWidth - frmMain.intCropHeight
                End If
            End If

            If booXorY = False Then
                frmMain.intCropWidth += intDifference
                frmMain.intCropX -= intDifference
            Else
                Select Case booXorY
                    Case True
                        frmMain.intCropWidth -= intDifference
                        frmMain.intCropX += intDifference
                End Select
            End If

            intBeamLocation = 2
        End If
    End Sub

    ''Draw Selection Texts
    Private Sub DrawSelectionAnd_WH_Values(ByVal e As MouseEventArgs)

        ' Draws nothing while Shift is held, since Shift drags are clone painting and
        ' DrawPatchSelector shows the box then.
        If booShiftDown = False Then
            frmMain.imgMain.CreateGraphics.DrawRectangle(frmMain.penMyPen, frmMain.intCropX, frmMain.intCropY, frmMain.intCropWidth, frmMain.intCropHeight)
        End If

    End Sub

#End Region

#Region "*******Manual Paint On Image*******"

    ''' <summary>
    ''' Cuts a tool-sized patch from the source image around the clone origin and shapes it with
    ''' CreatePatch. The crop corner is the origin minus 12 minus half the tool size, e.g. origin
    ''' (60, 60) with a 20 by 20 tool crops from (38, 38).
    ''' </summary>
    Public Sub CreatePatchX()

        bmpPatch = MainServ.CropPatch((ptrStartCloneLoc.X - 12) - szePatchToolSize.Width \ 2, (ptrStartCloneLoc.Y - 12) - szePatchToolSize.Height \ 2, szePatchToolSize.Width, szePatchToolSize.Height, frmMain.imgMain.Image)

        Dim rctPatch As Rectangle
        rctPatch.Width = szePatchToolSize.Width
        rctPatch.Height = szePatchToolSize.Height
        rctPatch.Location = New Point(0, 0)

        If frmMain.rbtEllipse.Checked = True Then
            bmpPatch = MainServ.CreatePatch(bmpPatch, szePatchToolSize, rctPatch, True)
        End If

        If frmMain.rbtRect.Checked = True Then
            bmpPatch = MainServ.CreatePatch(bmpPatch, szePatchToolSize, rctPatch, False)
        End If

        ' The Alternate shape switches on each call. With booAlternate False it makes a rectangle
        ' and sets the flag; the next call makes an ellipse and clears it; and so on.
        If frmMain.rbtAlternate.Checked = True Then
            Select Case booAlternate

                Case False
                    bmpPatch = MainServ.CreatePatch(bmpPatch, szePatchToolSize, rctPatch, False)
                    booAlternate = True

                Case True
                    bmpPatch = MainServ.CreatePatch(bmpPatch, szePatchToolSize, rctPatch, True)
                    booAlternate = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' One clone-paint step: rebuilds the patch from the clone origin and pastes it centred on the
    ''' pointer. The paste corner is the pointer minus half the tool size minus 4, e.g. pointer
    ''' (100, 80) with a 20 by 20 tool pastes at (86, 66). With auto-apply checked, the pattern and
    ''' preview are regenerated after each step.
    ''' </summary>
    Public Sub PaintOnSrcImage(ByVal e As MouseEventArgs)
        ' An unset Point is (0, 0), so a clone origin that was never chosen, or one set exactly at
        ' (0, 0), counts as no region. Shift is then cleared, so MouseLocChange stops calling here
        ' and the message doesn't repeat on every move.
        Dim ptrDefault As Point

        ''Reset Default Patch Path
        If ptrStartCloneLoc = ptrDefault Then
            MsgBox("You must select a region first - right mouse click to select a region!", MsgBoxStyle.Information, "Select Region First")
            booShiftDown = False
            Return
        End If

        ''Crop Source Image Patch
        CreatePatchX()

        ''Apply Patch To Source Image
        frmMain.imgMain.Image = MainServ.ApplyPatch(frmMain.imgMain.Image, bmpPatch, e.X - szePatchToolSize.Width \ 2 - 4, _
                                e.Y - szePatchToolSize.Height \ 2 - 4)

        If frmMain.chkAutoApply.CheckState = CheckState.Checked Then
            MainServ.DrawPattern()
            frmMain.imgPreview.Refresh()
        End If

    End Sub

#End Region

#Region "*******Draw Pointer Text*******"

    ''' <summary>
    ''' Draws the pointer overlay: a 50 by 50 white box centred on the pointer, a cross oriented by
    ''' intBeamLocation, and the ruler readouts. With Shift held it draws the clone-tool selector
    ''' instead.
    ''' </summary>
    Public Sub DrawPointerAnd_XY_Values(ByVal e As MouseEventArgs)

        If booShiftDown = False Then
            frmMain.imgMain.CreateGraphics.DrawRectangle(Pens.White, e.X - 25, e.Y - 25, 50, 50)

            ' In every case, the two arms that point toward the selection's fixed corner start 10
            ' pixels out from the pointer, and the other two start at the pointer. E.g. case 0
            ' (drag down-right) leaves the gap in the up and left arms.
            Select Case intBeamLocation

                Case 0 ''Normal State
                    ''New
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y - 10, e.X, e.Y - intCrossSize)
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y, e.X, e.Y + intCrossSize)

                    ''New
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X - 10, e.Y, e.X - intCrossSize, e.Y)
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y, e.X + intCrossSize, e.Y)

                Case 1 ''Mirrored Vertically
                    ''New
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y - 10, e.X, e.Y - intCrossSize)
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y, e.X, e.Y + intCrossSize)
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y, e.X - intCrossSize, e.Y)

                    ''New
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X + 10, e.Y, e.X + intCrossSize, e.Y)

                Case 2 ''Mirrored Vertically & Horizontally
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y, e.X, e.Y - intCrossSize)

                    ''New
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y + 10, e.X, e.Y + intCrossSize)
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y, e.X - intCrossSize, e.Y)

                    ''New
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X + 10, e.Y, e.X + intCrossSize, e.Y)

                Case 3 ''Mirrored Horizontally
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y, e.X, e.Y - intCrossSize)

                    ''New
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y + 10, e.X, e.Y + intCrossSize)

                    ''New
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X - 10, e.Y, e.X - intCrossSize, e.Y)
                    frmMain.imgMain.CreateGraphics.DrawLine(frmMain.penRegionPen, e.X, e.Y, e.X + intCrossSize, e.Y)
            End Select

            ' Ruler values subtract 4, the same offset that SelectAllArea uses as the image
            ' origin. A pointer at control X 104 reads X:100.
            frmMain.imgRulers.CreateGraphics.DrawString("Y:", frmMain.lblQuickLaunch.Font, Brushes.White, 0, e.Y - 10)
            frmMain.imgRulers.CreateGraphics.DrawString(e.Y - 4, frmMain.lblQuickLaunch.Font, Brushes.White, 0, e.Y)

            ''Ruler Part (Displays X,Y Values Of The Pointer)
            frmMain.imgRulers.CreateGraphics.DrawString("X:" & (e.X - 4), frmMain.lblQuickLaunch.Font, Brushes.White, e.X + 2, -2)

            ' While the left button is down, the selection's current height and width are written
            ' beside the image's right and bottom edges, following the pointer.
            If e.Button = MouseButtons.Left Then
                ''New +4 (Display Height)
                frmMain.imgRulers.CreateGraphics.DrawString("H:", frmMain.lblQuickLaunch.Font, Brushes.White, frmMain.imgMain.Width + 20, e.Y - 10)
                frmMain.imgRulers.CreateGraphics.DrawString(frmMain.intCropHeight, frmMain.lblQuickLaunch.Font, Brushes.White, frmMain.imgMain.Width + 20, e.Y)

                ''New +4 (Display Width)
                frmMain.imgRulers.CreateGraphics.DrawString("W:" & frmMain.intCropWidth, frmMain.lblQuickLaunch.Font, Brushes.White, e.X + 2, frmMain.imgMain.Height + 8)
            End If

            ''Line Direction
            If frmMain.lblInstDiag.BackColor = Color.Orange Then
                frmMain.imgMain.CreateGraphics.DrawString(MainServ.LineDirection(frmMain.intCropWidth, frmMain.intCropHeight, 0, 0) & "°", frmMain.lblFont.Font, Brushes.Yellow, frmMain.intCropX, frmMain.intCropY)
            End If

        ElseIf booShiftDown = True Then

            ' In clone mode only the patch selector is drawn; the cross and ruler readouts are
            ' skipped.
            DrawPatchSelector(e)

        End If

    End Sub

    ''Patch Default
    Private Sub DrawPatchSelector(ByVal e As MouseEventArgs)
        ' Draws the selection box, a tool-sized fuchsia outline centred on the pointer, a 5-pixel
        ' aqua cross at the clone origin, and a preview of the patch.
        frmMain.imgMain.CreateGraphics.DrawRectangle(frmMain.penMyPen, frmMain.intCropX, frmMain.intCropY, frmMain.intCropWidth, frmMain.intCropHeight)
        frmMain.imgMain.CreateGraphics.DrawRectangle(Pens.Fuchsia, e.X - szePatchToolSize.Width \ 2, e.Y - szePatchToolSize.Height \ 2, szePatchToolSize.Width, szePatchToolSize.Height)

        frmMain.imgMain.CreateGraphics.DrawLine(Pens.Aqua, ptrStartCloneLoc.X, ptrStartCloneLoc.Y, ptrStartCloneLoc.X, ptrStartCloneLoc.Y - 5)
        frmMain.imgMain.CreateGraphics.DrawLine(Pens.Aqua, ptrStartCloneLoc.X, ptrStartCloneLoc.Y, ptrStartCloneLoc.X, ptrStartCloneLoc.Y + 5)
        frmMain.imgMain.CreateGraphics.DrawLine(Pens.Aqua, ptrStartCloneLoc.X, ptrStartCloneLoc.Y, ptrStartCloneLoc.X - 5, ptrStartCloneLoc.Y)
        frmMain.imgMain.CreateGraphics.DrawLine(Pens.Aqua, ptrStartCloneLoc.X, ptrStartCloneLoc.Y, ptrStartCloneLoc.X + 5, ptrStartCloneLoc.Y)

        ''Draw The Patch
        frmMain.imgMain.CreateGraphics.DrawImage(bmpPatch, e.X - szePatchToolSize.Width \ 2 - 8, _
                                e.Y - szePatchToolSize.Height \ 2 - 8)

        frmMain.imgRulers.CreateGraphics.DrawString("'Clone Region Tool' is ON!", frmMain.lblQuickLaunch.Font, Brushes.Yellow, 0, 0)

    End Sub

#End Region

#Region "*******Undo Redo System Selection*******"

    ''Save Undo Source To Memory
    Private Sub AddMainToUndo()
        ' Stores a clone of the current source image in the slot at intUndoPos and advances the
        ' position, so intUndoPos names the next slot to write. Storing a clone means later edits
        ' to the displayed image don't alter saved states. E.g. with an upper bound of 9, a save
        ' at position 10 fails the bound check. Errors are swallowed.
        Try
            Dim IntCheckPos As Integer = intUndoPos

            If IntCheckPos <= UBound(bmpUndoRedo) Then
                bmpUndoRedo(intUndoPos) = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)

                intUndoPos = intUndoPos + 1
            Else
                ' Past the last slot the buffer starts again at slot 0, which takes this image
                intUndoPos = 0
                bmpUndoRedo(intUndoPos) = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
                intUndoPos = intUndoPos + 1
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Moves through the ring that AddMainToUndo fills. True shows the slot before intUndoPos and
    ''' steps back; False shows the slot at intUndoPos and steps forward. An empty slot changes
    ''' nothing. An index out of range (True at position 0, or False past the last slot) raises and
    ''' is swallowed.
    ''' </summary>
    Public Sub UndoRedoMain(ByVal booFirstOrSecond As Boolean)
        Select Case booFirstOrSecond

            Case False ''Main Undo
                Try

                    If bmpUndoRedo(intUndoPos) Is Nothing Then

                    Else
                        ' The stored bitmap itself becomes the displayed image, so the slot and
                        ' the display share one object; bmpResizeX gets its own clone.
                        frmMain.imgMain.Image = bmpUndoRedo(intUndoPos)

                        intUndoPos = intUndoPos + 1

                        bmpResizeX = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
                    End If

                Catch ex As Exception

                End Try

            Case True ''Main Redo
                Try

                    If bmpUndoRedo(intUndoPos - 1) Is Nothing Then

                    Else
                        frmMain.imgMain.Image = bmpUndoRedo(intUndoPos - 1)

                        intUndoPos = intUndoPos - 1

                        bmpResizeX = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
                    End If

                Catch ex As Exception

                End Try

        End Select

        ' These steps run after either direction, even when nothing moved, and mark the pattern as
        ' unsaved in every case.
        If frmMain.chkAutoApply.CheckState = CheckState.Checked Then
            MainServ.DrawPattern()
            frmMain.imgPreview.Refresh()
        End If

        booIsPatternSaved = False

    End Sub

#End Region

#Region "***Image Resize***"

    ''' <summary>
    ''' Stretches the whole source to intWidth by intHeight with nearest-neighbour sampling, so each
    ''' pixel becomes a hard-edged block; e.g. 50 by 50 scaled to 200 by 200 turns each pixel into a
    ''' 4 by 4 square. It draws from a copy of the source and returns Nothing if anything fails.
    ''' </summary>
    Public Function BmpRes(ByVal bmpSource As Bitmap, ByVal intWidth As Integer, ByVal intHeight As Integer) As Bitmap
        Try
            Dim bmpCloneImage As New Bitmap(bmpSource)
            Dim bmpResized As New Bitmap(intWidth, intHeight)
            Dim grcGraphic As Graphics = Graphics.FromImage(bmpResized)

            grcGraphic.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor
            grcGraphic.DrawImage(bmpCloneImage, New Rectangle(0, 0, intWidth, intHeight), New Rectangle(0, 0, bmpCloneImage.Width, bmpCloneImage.Height), GraphicsUnit.Pixel)
            grcGraphic.Dispose()
            bmpCloneImage.Dispose()

            Return bmpResized

        Catch ex As Exception

        End Try
    End Function

#End Region

#Region "***Magnifier Class***"

    ''' <summary>
    ''' Fills the magnifier: takes a 50 by 50 sample around the pointer from a copy of the source
    ''' image, then scales it up to the magnifier's size with BmpRes. Errors, such as no image or a
    ''' closed magnifier, are swallowed and the old picture stays.
    ''' </summary>
    Public Sub MagnifyImage(ByVal e As MouseEventArgs)
        Try
            Dim rctPixelSample As New Rectangle(e.X - 25, e.Y - 25, 50, 50)
            Dim bmpBitmap As New Bitmap(frmMain.imgMain.Image, frmMain.imgMain.Image.Width, frmMain.imgMain.Image.Height)
            Dim bmpNewBitmap As New Bitmap(50, 50)
            Dim grcGraphic As Graphics = Graphics.FromImage(bmpNewBitmap)

            grcGraphic.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            ' The sample starts 25 pixels before the pointer in control coordinates and is drawn 4
            ' pixels in, which cancels the 4-pixel image offset. A pointer at control X 104 is
            ' over image pixel 100; the sample starts at 79, so that pixel lands at 100 - 79 + 4 =
            ' 25, the centre.
            grcGraphic.DrawImage(bmpBitmap, 4, 4, rctPixelSample, GraphicsUnit.Pixel)
            grcGraphic.Dispose()
            bmpBitmap.Dispose()

            ' The sample, and the picture shown before, are released once replaced
            Dim bmpSample As Bitmap = bmpNewBitmap
            ' The old background is captured before replacement and disposed only after the new
            ' one is assigned, so the control never holds a disposed image.
            Dim imgShown As Image = frmMagnifier.imgMagnifier.BackgroundImage
            bmpNewBitmap = BmpRes(bmpNewBitmap, frmMagnifier.imgMagnifier.Width, frmMagnifier.imgMagnifier.Height)
            bmpSample.Dispose()

            frmMagnifier.imgMagnifier.BackgroundImage = bmpNewBitmap
            If imgShown IsNot Nothing Then imgShown.Dispose()

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "*******Open Image File Stream*******"

    ''' <summary>
    ''' Loads an image by reading the whole file into a byte array, closing the file and decoding
    ''' from a MemoryStream, so the file isn't left open afterwards. Returns a clone. On failure it
    ''' shows a message and returns a clone of bmpImage; when bmpImage is Nothing, that Clone call
    ''' raises out to the caller.
    ''' </summary>
    Public Function ImageStremRead(ByVal strFilename As String, ByVal bmpImage As Bitmap) As Bitmap
        Try

            Dim bytData() As Byte
            Dim brsBinreader As BinaryReader
            Dim fsFilestream As System.IO.FileStream = New System.IO.FileStream(strFilename, System.IO.FileMode.Open)

            brsBinreader = New BinaryReader(fsFilestream)

            bytData = New Byte() {}
            bytData = brsBinreader.ReadBytes(fsFilestream.Length)

            brsBinreader.Close()

            Dim imageConvert As Image
            Dim MemStream As New MemoryStream(bytData)
            imageConvert = Image.FromStream(MemStream)

            If Not imageConvert Is Nothing Then
                bmpImage = DirectCast(imageConvert, Bitmap)
            End If

            ' The decoded image replaces the parameter only when it isn't Nothing. A clone is
            ' returned either way, so each call yields a new bitmap; the loaders call this twice
            ' to give the display and bmpResizeX separate objects.
            Return DirectCast(bmpImage.Clone, Bitmap)

        Catch ex As Exception
            MsgBox("Unable to access the file!" & vbNewLine & _
                 "Selected file is corrupted, missing or in unsupported file format!", _
                 MsgBoxStyle.Exclamation, "File Access Error")
            Return DirectCast(bmpImage.Clone, Bitmap)
        End Try
    End Function

#End Region

#Region "*******Save Image File Stream*******"

    ''' <summary>
    ''' Writes bmpImage to strFilename in the given format, creating or overwriting the file. Any
    ''' failure is reported with a message instead of being raised.
    ''' </summary>
    Public Sub ImageStreamWrite(ByVal strFilename As String, _
                                ByVal bmpImage As Bitmap, _
                                ByVal imfFormat As ImageFormat)
        Try

            Dim fs As System.IO.FileStream = System.IO.File.Create(strFilename)

            bmpImage.Save(fs, imfFormat)
            fs.Close()

        Catch ex As Exception
            MsgBox("Unable to process the file!", MsgBoxStyle.Exclamation, "File Processing Error")
        End Try
    End Sub

#End Region

#Region "*******File Save Types*******"

    ''' <summary>
    ''' Saves bmpCropBitmap as PNG through a save dialog and marks the pattern saved only when the
    ''' user confirms. Cancelling leaves booIsPatternSaved as it was, and any failure shows the same
    ''' nothing-to-save message.
    ''' </summary>
    Public Sub PngSave()
        Dim frmSave As New SaveFileDialog

        If bmpCropBitmap Is Nothing Then
            MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
        Else
            Try
                frmSave.Filter = "Portable Network Graphics(*.png)|*.png"
                frmSave.Title = "Save Generated Pattern"
                If frmSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    bmpCropBitmap.Save(frmSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    booIsPatternSaved = True
                End If

            Catch ex As Exception
                MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
            Finally

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Converts bmpCropBitmap to 16 bits per pixel before saving. The converted bitmap replaces the
    ''' shared one, so later previews and saves use the 16-bit version. Bmp24Save and Bmp32Save
    ''' follow the same steps at 24 and 32 bits.
    ''' </summary>
    Public Sub Bmp16Save()
        Dim frmSave As New SaveFileDialog

        If bmpCropBitmap Is Nothing Then
            MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
        Else
            Try
                frmSave.Filter = "16 bit Windows Bitmap(*.bmp)|*.bmp"
                frmSave.Title = "Save Generated Pattern"
                If frmSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    bmpCropBitmap = SetBmpBitdepth(bmpCropBitmap, 16)
                    bmpCropBitmap.Save(frmSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    booIsPatternSaved = True
                End If

            Catch ex As Exception
                MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
            Finally

            End Try
        End If
    End Sub

    ''' <summary>
    ''' This is the save that every "save the generated pattern?" prompt runs on Yes. The caller
    ''' carries on with its action afterwards, even when this dialog is cancelled.
    ''' </summary>
    Public Sub Bmp24Save()
        Dim frmSave As New SaveFileDialog

        If bmpCropBitmap Is Nothing Then
            MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
        Else
            Try
                frmSave.Filter = "24 bit Windows Bitmap(*.bmp)|*.bmp"
                frmSave.Title = "Save Generated Pattern"
                If frmSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    bmpCropBitmap = SetBmpBitdepth(bmpCropBitmap, 24)
                    bmpCropBitmap.Save(frmSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    booIsPatternSaved = True
                End If

            Catch ex As Exception
                MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
            Finally

            End Try
        End If
    End Sub

    Public Sub Bmp32Save()
        Dim frmSave As New SaveFileDialog

        If bmpCropBitmap Is Nothing Then
            MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
        Else
            Try
                frmSave.Filter = "32 bit Windows Bitmap(*.bmp)|*.bmp"
                frmSave.Title = "Save Generated Pattern"
                If frmSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    bmpCropBitmap = SetBmpBitdepth(bmpCropBitmap, 32)
                    bmpCropBitmap.Save(frmSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    booIsPatternSaved = True
                End If

            Catch ex As Exception
                MsgBox("Could not perform the requested operation! There is nothing to save!", MsgBoxStyle.Exclamation, "Nothing To Save")
            Finally

            End Try
        End If

    End Sub

#End Region

#Region "***File Manipulation Functions***"

    ''Get File Size
    Public Function GetFileSize(ByVal MyFilePath As String) As Long
        ' Returns the file length in bytes, or 0 when the file can't be read, because the function
        ' ends without a Return after the swallowed exception. Callers divide by 1,000,000, so
        ' 4,500,000 bytes reads as 4.5.
        Try
            Dim o As New System.IO.FileInfo(MyFilePath)
            Dim FileSize As Long = o.Length
            Return FileSize

        Catch ex As Exception

        End Try
    End Function

    ''File Load
    Public Sub LoadTGA(ByVal strPath As String)
        ' Loads a TGA file as the source image. It resets the generators first, keeps a clone in
        ' bmpResizeX, runs AfterLoad, clears undo, then records the path and sets the loaded
        ' flags. If the read fails, ResetVal has already run and only the message follows.
        Try
            ResetVal()

            frmMain.imgMain.Image = FR.TargaImage.LoadTargaImage(strPath)
            bmpResizeX = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)

            MainServ.AfterLoad()
            ResetUndoStorage()

            booIsSomethingLoaded = True
            strLastLoad = strPath
            frmMain.Text = "CalsaVel  " & strPath

            booIsImageLoaded = True

        Catch ex As Exception
            MsgBox("Could not perform the requested operation! Unsupported file format!", _
                                     MsgBoxStyle.Exclamation, "Corrupted Or Unsupported File")
        End Try
    End Sub

#End Region

    Public Function IsGeneratorsOn() As Boolean
        Try
            ' Each test reads (label colour = Orange) = False, so the function returns False only
            ' when none of the instant, merge and diagonal labels is Orange. An exception also
            ' yields False, the Boolean default.
            If frmMain.lblInstant.BackColor = Color.Orange = False And frmMain.lblMerge.BackColor = Color.Orange = False And frmMain.lblInstDiag.BackColor = Color.Orange = False Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception

        End Try
    End Function

#Region "*******Open Source Image*******"

    ''' <summary>
    ''' Loads a new source image while guarding unsaved work. With the pattern saved or no generator
    ''' on, it loads straight away. Otherwise Yes saves as 24-bit and then loads, No just loads, and
    ''' Cancel aborts. SlcLoad, PasteSC, PasteWC, NewImage, CropSelection and DragNdrop put the same
    ''' prompt in front of their own actions.
    ''' </summary>
    Public Sub ImgLoad()
        Select Case booIsPatternSaved

            Case False
                If IsGeneratorsOn() = False Then
                    LoadImg()
                Else
                    Select Case MsgBox("Do you want to save the generated texture pattern?", MsgBoxStyle.YesNoCancel, _
                                    "Save Pattern")
                        Case MsgBoxResult.Yes
                            Bmp24Save()
                            LoadImg()

                        Case MsgBoxResult.No
                            LoadImg()

                        Case MsgBoxResult.Cancel
                            Return

                    End Select
                End If

            Case True
                LoadImg()
        End Select
    End Sub

    ''' <summary>
    ''' Clicks the 3D and preview toggle buttons, but only while they show Gold, the colour
    ''' KeyManipulator treats as tile preview being on.
    ''' </summary>
    Public Sub ShowMenus()
        If frmMain.tbb3D.BackColor = Color.Gold Then
            frmMain.tbb3D.PerformClick()
        End If
        If frmMain.tbbShowHide.BackColor = Color.Gold Then
            frmMain.tbbShowHide.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' TGA files go through LoadTGA. Other files are checked against a 3 MB limit (decimal
    ''' megabytes) before ImageStremRead reads them. Above the limit the user must confirm,
    ''' real-time generation is switched off and a visible magnifier is disposed; below it the
    ''' magnifier is opened if hidden.
    ''' </summary>
    Private Sub LoadImg()
        ShowMenus()

        frmMain.grpSource.Show()
        Dim ofdLoad As New OpenFileDialog

        ofdLoad.Title = "Open Image"
        ofdLoad.Filter = "Image Files(*.PNG;*.BMP;*.TGA;*.TIF;*.GIF;*.JPG;*.ICO)|*.PNG;*.BMP;*.TGA;*.TIF;*.GIF;*.JPG;*.ICO|All files (*.*)|*.*"

        If ofdLoad.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Path.GetExtension(ofdLoad.FileName).ToLower = ".tga" Then

                LoadTGA(ofdLoad.FileName)

            Else
                Try

                    Dim dblFileSize As Double = GetFileSize(ofdLoad.FileName) / 1000000

                    If dblFileSize > 3 Then

                        Select Case MsgBox("Warning!" & vbNewLine & _
                                           "You're about to load file bigger than 3mb, this can make 'CalsaVel' stop working!" & vbNewLine & _
                                           "Note that real-time texture generating and Magnifier will be turned off for better performance." & vbNewLine & _
                                           "Are you sure you want to continue?", MsgBoxStyle.YesNo, "File Size Warning")

                            Case MsgBoxResult.Yes
                                ResetVal()

                                ' Two separate reads give the display and bmpResizeX distinct
                                ' bitmaps, so drawing on one does not change the other.
                                frmMain.imgMain.Image = ImageStremRead(ofdLoad.FileName, frmMain.imgMain.Image)
                                bmpResizeX = ImageStremRead(ofdLoad.FileName, bmpResizeX)

                                MainServ.AfterLoad()
                                ResetUndoStorage()

                                booIsSomethingLoaded = True
                                strLastLoad = ofdLoad.FileName
                                frmMain.mnuRtm.Text = "Real Time Texture Generating\Off"
                                If frmMagnifier.Visible = True Then
                                    frmMagnifier.Dispose()
                                End If

                                frmMain.Text = "CalsaVel  " & ofdLoad.FileName & "  " & bmpResizeX.Size.ToString

                                booIsImageLoaded = True

                            Case MsgBoxResult.No

                        End Select

                    Else
                        If frmMagnifier.Visible = False Then
                            frmMain.ShowMagnifierToolStripMenuItem.PerformClick()
                        End If

                        ResetVal()

                        frmMain.imgMain.Image = ImageStremRead(ofdLoad.FileName, frmMain.imgMain.Image)
                        bmpResizeX = ImageStremRead(ofdLoad.FileName, bmpResizeX)

                        MainServ.AfterLoad()
                        ResetUndoStorage()

                        booIsSomethingLoaded = True
                        strLastLoad = ofdLoad.FileName

                        frmMain.Text = "CalsaVel  " & ofdLoad.FileName & "  " & bmpResizeX.Size.ToString

                        booIsImageLoaded = True
                    End If
                Catch ex As Exception

                    MsgBox("Could not perform the requested operation! Unsupported file format!", _
                           MsgBoxStyle.Exclamation, "Corrupted Or Unsupported File")
                End Try
            End If
        End If

    End Sub

#End Region

#Region "***Load Pattern***"

    ''' <summary>
    ''' Puts the same unsaved-pattern prompt as ImgLoad in front of LoadSlc.
    ''' </summary>
    Public Sub SlcLoad()
        Select Case booIsPatternSaved

            Case False
                If IsGeneratorsOn() = False Then
                    LoadSlc()
                Else
                    Select Case MsgBox("Do you want to save the generated texture pattern?", _
                                       MsgBoxStyle.YesNoCancel, "Save Pattern")

                        Case MsgBoxResult.Yes
                            Bmp24Save()
                            LoadSlc()

                        Case MsgBoxResult.No
                            LoadSlc()

                        Case MsgBoxResult.Cancel
                            Return

                    End Select
                End If

            Case True
                LoadSlc()
        End Select
    End Sub

    ''' <summary>
    ''' Opens a .slc file: the generators are reset, BinSerW.Deserialize is given the file name and
    ''' ArrX, and frmAcc is then shown modally. This method doesn't set the source image itself.
    ''' </summary>
    Private Sub LoadSlc()
        ShowMenus()
        frmMain.grpSource.Show()

        Dim ofdLoad As New OpenFileDialog
        ofdLoad.Title = "Open 'CalsaVel Protected File(*.slc)'"
        ofdLoad.Filter = "CalsaVel Protected File(*.slc)|*.slc"


        If ofdLoad.ShowDialog = Windows.Forms.DialogResult.OK Then
            ResetVal()
            BinSerW.Deserialize(ofdLoad.FileName, ArrX)
            frmAcc.ShowDialog()
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Selects the whole source image starting at (4, 4), the offset the ruler readout subtracts,
    ''' then regenerates the pattern. The result group is sized to the new bmpCropBitmap plus 10
    ''' pixels wide and 20 high, e.g. a 256 by 256 result gives 266 by 276. A source image must be
    ''' loaded, since its size is read directly here.
    ''' </summary>
    Public Sub SelectAllArea()
        frmMain.intCropX = 4
        frmMain.intCropY = 4
        frmMain.intCropWidth = frmMain.imgMain.Image.Width
        frmMain.intCropHeight = frmMain.imgMain.Image.Height

        MainServ.DrawPattern()
        MainServ.AdjustMarkersPos()
        frmMain.imgResult.Image = bmpCropBitmap

        frmMain.grpResult.Size = bmpCropBitmap.Size
        frmMain.grpResult.Width += 10
        frmMain.grpResult.Height += 20

        frmMain.grpSource.Refresh()

        booIsSelectionVisible = True

        ShowHideSelection()

        ShowMenus()
    End Sub

#Region "***Paste From Cache***"

    Public Sub PasteSC()
        Select Case booIsPatternSaved

            Case False
                If IsGeneratorsOn() = False Then
                    PasteImgSC()
                Else
                    Select Case MsgBox("Do you want to save the generated texture pattern?", MsgBoxStyle.YesNoCancel, "Save Pattern")

                        Case MsgBoxResult.Yes
                            Bmp24Save()
                            PasteImgSC()

                        Case MsgBoxResult.No
                            PasteImgSC()

                        Case MsgBoxResult.Cancel
                            Return

                    End Select
                End If
            
            Case True
                PasteImgSC()
        End Select
    End Sub

    ''' <summary>
    ''' Loads the cached bitmap as the source. The display and bmpResizeX both refer to the cache
    ''' object, and the cache stays filled, so the same image can be pasted again. strLastLoad and
    ''' booIsImageLoaded are not updated here.
    ''' </summary>
    Public Sub PasteImgSC()
        ShowMenus()
        frmMain.grpSource.Show()

        Try
            If bmpCache Is Nothing Then
                MsgBox("CalsaVel Cache is empty!", MsgBoxStyle.Exclamation, "Get Image From Cache")
            Else
                ResetVal()
                frmMain.imgMain.Image = bmpCache
                bmpResizeX = bmpCache
                MainServ.AfterLoad()
                ResetUndoStorage()

                booIsSomethingLoaded = True
                frmMain.Text = "CalsaVel  Image From: CalsaVel Cache"
            End If
        Catch ex As Exception
            MsgBox("CalsaVel Cache is empty!", MsgBoxStyle.Exclamation, "Get Image From Cache")
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Resizes the cropped result to nudCropX by nudCropY and makes it the new source. Active
    ''' generator modes are switched off first and recorded in intCode, so the same mode can be
    ''' turned back on after AfterLoad. intCode stays 4 when no mode was on, and 4 matches no
    ''' restore case.
    ''' </summary>
    Public Sub CropToNewSize()
        If booIsSomethingLoaded = False Then
            MsgBox("Load image first!", MsgBoxStyle.Exclamation, "Crop And Resize")
            Return
        End If

        ' Const Any is both the "nothing to restore" code and the length of intArray, which holds
        ' the four merge box values.
        Const Any As Integer = 4

        Dim intCode As Integer = Any
        Dim intArray(Any - 1) As Integer

        Select Case intImageMode

            Case 0
                frmMain.grpSource.Show()

                ShowMenus()

                If bmpCropBitmap Is Nothing Then
                    MsgBox("There is nothing to crop, make a selection.", MsgBoxStyle.Exclamation, "Crop And Resize")
                Else
                    Try


                        ' Modes are switched off and restored here only when hybrid is off
                        ' (lblHybrid FixedSingle). The checks don't exclude each other: every
                        ' matching mode is switched off, but the last match sets intCode, so only
                        ' that mode is restored.
                        If frmMain.lblInstant.BorderStyle = Windows.Forms.BorderStyle.Fixed3D = True And frmMain.chk2x2.CheckState = CheckState.Unchecked = True And frmMain.lblHybrid.BorderStyle = Windows.Forms.BorderStyle.FixedSingle = True Then
                            MainServ.InstantOnOff()
                            intCode = 0
                        End If
                        If frmMain.lblInstant.BorderStyle = Windows.Forms.BorderStyle.Fixed3D = True And frmMain.chk2x2.CheckState = CheckState.Checked = True And frmMain.lblHybrid.BorderStyle = Windows.Forms.BorderStyle.FixedSingle = True Then
                            MainServ.InstantOnOff()
                            intCode = 1
                        End If
                        If frmMain.lblInstDiag.BorderStyle = Windows.Forms.BorderStyle.Fixed3D = True And frmMain.lblHybrid.BorderStyle = Windows.Forms.BorderStyle.FixedSingle = True Then
                            MainServ.InstantOnOff2()
                            intCode = 2
                        End If
                        If frmMain.lblMerge.BorderStyle = Windows.Forms.BorderStyle.Fixed3D = True And frmMain.lblHybrid.BorderStyle = Windows.Forms.BorderStyle.FixedSingle = True Then
                            ' The text box values are converted to Integer implicitly. Non-numeric
                            ' text raises, and the Catch shows the nothing-to-crop message.
                            intArray(0) = frmMain.txtIMX.Text
                            intArray(1) = frmMain.txtIMW.Text
                            intArray(2) = frmMain.txtIMY.Text
                            intArray(3) = frmMain.txtIMH.Text

                            MainServ.InstantMerge()
                            intCode = 3
                        End If

                        ' With hybrid mode on, none of the checks above matched, and ResetVal
                        ' turns hybrid off instead.
                        If frmMain.lblHybrid.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
                            ResetVal()
                        End If

                        ResetUndoStorage()
                        ' bmpResizeX now refers to the crop result itself before the resize. The
                        ' cache is cleared below, after which PasteSC reports it as empty.
                        bmpResizeX = bmpCropBitmap

                        HSL.BmpRes(Convert.ToInt32(frmMain.nudCropX.Value), Convert.ToInt32(frmMain.nudCropY.Value))
                        HSL.BmpRes(Convert.ToInt32(frmMain.nudCropX.Value), Convert.ToInt32(frmMain.nudCropY.Value))

                        frmMain.imgMain.Image = bmpResizeX
                        bmpCache = Nothing

                        SelectAllArea()

                        MainServ.AfterLoad()

                        Select Case intCode

                            Case 0
                                MainServ.InstantOnOff()
                            Case 1
                                MainServ.InstantOnOff()
                                frmMain.chk2x2.CheckState = CheckState.Checked
                            Case 2
                                MainServ.InstantOnOff2()
                            Case 3
                                MainServ.InstantMerge()
                                frmMain.txtIMX.Text = intArray(0)
                                frmMain.txtIMW.Text = intArray(1)
                                frmMain.txtIMY.Text = intArray(2)
                                frmMain.txtIMH.Text = intArray(3)
                        End Select

                        ' Clicks UpdateTex, the same action as F5, to refresh the tile preview
                        ' with the restored modes.
                        frmMain.UpdateTex.PerformClick()

                    Catch ex As Exception
                        MsgBox("There is nothing to crop, make a selection.", MsgBoxStyle.Exclamation, "Crop And Resize")
                    End Try
                End If

            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", _
                        MsgBoxStyle.Exclamation, "Normal Map Is On")

            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", _
                        MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub

    ''' <summary>
    ''' Cropping is allowed only in normal image mode (intImageMode 0) and goes through the same
    ''' unsaved-pattern prompt as loading.
    ''' </summary>
    Public Sub CropSelection()
        Select Case intImageMode

            Case 0
                Select Case booIsPatternSaved
                    Case False
                        If IsGeneratorsOn() = False Then
                            CropMe()
                        Else
                            Select Case MsgBox("Do you want to save the generated texture pattern?", _
                                                                MsgBoxStyle.YesNoCancel, "Save Pattern")

                                Case MsgBoxResult.Yes
                                    Bmp24Save()
                                    CropMe()

                                Case MsgBoxResult.No
                                    CropMe()

                                Case MsgBoxResult.Cancel
                                    Return

                            End Select
                        End If

                    Case True
                        CropMe()
                End Select

            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", _
                        MsgBoxStyle.Exclamation, "Normal Map Is On")

            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", _
                        MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub

    ''' <summary>
    ''' Replaces the source image with the current crop result. Undo is cleared first, and the cache
    ''' ends up empty; the display and bmpResizeX both refer to the former bmpCropBitmap object.
    ''' </summary>
    Private Sub CropMe()
        frmMain.grpSource.Show()

        ShowMenus()

        If bmpCropBitmap Is Nothing Then
            MsgBox("There is nothing to crop", MsgBoxStyle.Exclamation, "Crop")
        Else
            ResetVal()
            ResetUndoStorage()

            bmpCache = bmpCropBitmap
            frmMain.imgMain.Image = bmpCache
            bmpResizeX = bmpCache
            bmpCache = Nothing

            MainServ.AfterLoad()
        End If
    End Sub

#Region "***Paste From Clipboard***"

    Public Sub PasteWC()
        Select Case booIsPatternSaved

            Case False
                If IsGeneratorsOn() = False Then
                    PasteImgWC()
                Else
                    Select Case MsgBox("Do you want to save the generated texture pattern?", MsgBoxStyle.YesNoCancel, _
                                       "Save Pattern")

                        Case MsgBoxResult.Yes
                            Bmp24Save()
                            PasteImgWC()

                        Case MsgBoxResult.No
                            PasteImgWC()

                        Case MsgBoxResult.Cancel
                            Return

                    End Select
                End If

            Case True
                PasteImgWC()
        End Select
    End Sub

    ''' <summary>
    ''' Opens the new-image dialog behind the unsaved-pattern prompt. booCtrlDown is cleared
    ''' afterwards on every path, including Cancel, so a Ctrl press from before the dialog isn't
    ''' still counted by KeyManipulator once it closes.
    ''' </summary>
    Public Sub NewImage()
        Select Case booIsPatternSaved

            Case False
                If IsGeneratorsOn() = False Then
                    frmNew.ShowDialog()
                Else
                    Select Case MsgBox("Do you want to save the generated texture pattern?", MsgBoxStyle.YesNoCancel, _
                                       "Save Pattern")

                        Case MsgBoxResult.Yes
                            Bmp24Save()
                            frmNew.ShowDialog()

                        Case MsgBoxResult.No
                            frmNew.ShowDialog()

                        Case MsgBoxResult.Cancel
                            Return

                    End Select
                End If

            Case True
                frmNew.ShowDialog()
        End Select

        booCtrlDown = False
    End Sub

    ''' <summary>
    ''' Each GetImage call fetches the image from the clipboard again, so the display and bmpResizeX
    ''' get separate objects. An empty or non-image clipboard returns Nothing and shows the message.
    ''' </summary>
    Private Sub PasteImgWC()
        ShowMenus()
        frmMain.grpSource.Show()

        Try
            If My.Computer.Clipboard.GetImage() Is Nothing Then
                MsgBox("Windows Clipboard is empty or doesn't contain image!", MsgBoxStyle.Exclamation, "Get Image From Clipboard")
            Else
                ResetVal()
                frmMain.imgMain.Image = My.Computer.Clipboard.GetImage()
                bmpResizeX = My.Computer.Clipboard.GetImage()
                MainServ.AfterLoad()
                booIsSomethingLoaded = True
                ResetUndoStorage()

                frmMain.Text = "CalsaVel  Image From: Windows Clipboard"
            End If
        Catch ex As Exception
            MsgBox("Windows Clipboard is empty or doesn't contain image!", MsgBoxStyle.Exclamation, "Get Image From Clipboard")
        End Try
    End Sub

#End Region

#Region "***Insert Image***"

    ''' <summary>
    ''' Starts insert mode, in normal image mode only. After hiding the selection it loads the
    ''' chosen file into bmpInsertBitmap and sets booIsInsert; MouseLocChange then previews it at
    ''' the pointer and InsertImg places it. A cancelled dialog leaves booIsInsert unchanged.
    ''' </summary>
    Public Sub InsertImageFromFile()
        Select Case intImageMode
            Case 0
                SelHide()
                booIsSelectionVisible = True

                Dim ofdInsert As New OpenFileDialog

                ofdInsert.Title = "Insert Image"
                ofdInsert.Filter = "Image Files(*.PNG;*.BMP;*.TGA;*.TIF;*.GIF;*.JPG;*.ICO)|*.PNG;*.BMP;*.TGA;*.TIF;*.GIF;*.JPG;*.ICO|All files (*.*)|*.*"

                Try
                    If ofdInsert.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        If Path.GetExtension(ofdInsert.FileName).ToLower = ".tga" Then
                            bmpInsertBitmap = FR.TargaImage.LoadTargaImage(ofdInsert.FileName)
                            booIsInsert = True
                        Else
                            bmpInsertBitmap = ImageStremRead(ofdInsert.FileName, bmpInsertBitmap)
                            booIsInsert = True
                        End If
                    End If
                Catch ex As Exception
                    MsgBox("Can't open file!", MsgBoxStyle.Exclamation, "Read I/O Error")
                    booIsInsert = False
                End Try

            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", _
                        MsgBoxStyle.Exclamation, "Normal Map Is On")

            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", _
                        MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub

#End Region

    Public Sub TestLoad()
        TestImgLoad()
    End Sub

#Region "***Load Tile Preview Image Folder***"

    ''' <summary>
    ''' Loads an image for the tile preview only, not as the source. It becomes imgPreview's
    ''' background and bmpCropBitmap, so the pattern save commands write it. If the source group is
    ''' visible, the show/hide button is clicked.
    ''' </summary>
    Private Sub TestImgLoad()
        ShowMenus()
        Dim ofdLoadTest As New Windows.Forms.OpenFileDialog

        ofdLoadTest.Title = "Open Image"
        ofdLoadTest.Filter = "Image Files(*.PNG;*.BMP;*.TGA;*.TIF;*.GIF;*.JPG;*.ICO)|*.PNG;*.BMP;*.TGA;*.TIF;*.GIF;*.JPG;*.ICO|All files (*.*)|*.*"

        Dim bmpImage As Bitmap

        If ofdLoadTest.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Path.GetExtension(ofdLoadTest.FileName).ToLower = ".tga" Then
                frmMain.imgPreview.BackgroundImage = FR.TargaImage.LoadTargaImage(ofdLoadTest.FileName)
                If frmMain.grpSource.Visible = True Then
                    frmMain.tbbShowHide.PerformClick()
                End If
                bmpCropBitmap = frmMain.imgPreview.BackgroundImage
            Else
                Try


                    bmpImage = ImageStremRead(ofdLoadTest.FileName, bmpImage)

                    frmMain.imgPreview.BackgroundImage = bmpImage.Clone()
                    If frmMain.grpSource.Visible = True Then
                        frmMain.tbbShowHide.PerformClick()
                    End If
                    bmpCropBitmap = frmMain.imgPreview.BackgroundImage
                Catch ex As Exception
                    MsgBox("Could not perform the requested operation! Unsupported file format!", _
                        MsgBoxStyle.Exclamation, "Corrupted Or Unsupported File")

                End Try
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Handles a drop on the main image. Only the first dropped file is used: .slc files go through
    ''' the slice loader, .tga files through LoadTGA, and other files through the same 3 MB check as
    ''' LoadImg. The inner Try shows the full exception text and then the usual message; the outer
    ''' Try swallows anything else, including data that isn't a file list.
    ''' </summary>
    Private Sub Drag_N_DropImgLoad(ByVal e As System.Windows.Forms.DragEventArgs)
        Try

            Dim strFileDrop As String = CType(e.Data.GetData( _
                     DataFormats.FileDrop), System.Array).GetValue(0).ToString()

            If Path.GetExtension(strFileDrop).ToLower = ".slc" Then

                ResetVal()

                BinSerW.Deserialize(strFileDrop, ArrX)
                frmAcc.ShowDialog()

            ElseIf Path.GetExtension(strFileDrop).ToLower = ".tga" Then

                ResetVal()

                LoadTGA(strFileDrop)

                MainServ.AfterLoad()
                ResetUndoStorage()

                booIsSomethingLoaded = True
                strLastLoad = strFileDrop

                frmMain.mnuRtm.Text = "Real Time Texture Generating\Off"
                frmMain.Text = "CalsaVel  " & strFileDrop

                booIsImageLoaded = True

            Else
                Try

                    Dim dblFileSize As Double = GetFileSize(strFileDrop) / 1000000

                    ' Unlike LoadImg, this branch leaves the real-time generation setting and the
                    ' magnifier unchanged.
                    If dblFileSize > 3 Then
                        Select Case MsgBox("Warning!" & vbNewLine & _
                                        "You're about to load file bigger than 3mb, this can make 'CalsaVel' stop working!" & vbNewLine & _
                                        "Are you sure you want to continue?", MsgBoxStyle.YesNo, "File Size Warning")

                            Case MsgBoxResult.Yes
                                ResetVal()

                                frmMain.imgMain.Image = ImageStremRead(strFileDrop, frmMain.imgMain.Image)
                                bmpResizeX = ImageStremRead(strFileDrop, bmpResizeX)

                                MainServ.AfterLoad()
                                ResetUndoStorage()

                                strLastLoad = strFileDrop

                                frmMain.Text = "CalsaVel  " & strFileDrop

                                booIsImageLoaded = True

                            Case MsgBoxResult.No
                                ''Null
                        End Select
                    Else
                        ResetVal()

                        frmMain.imgMain.Image = ImageStremRead(strFileDrop, frmMain.imgMain.Image)
                        bmpResizeX = ImageStremRead(strFileDrop, bmpResizeX)

                        MainServ.AfterLoad()
                        ResetUndoStorage()

                        strLastLoad = strFileDrop

                        frmMain.Text = "CalsaVel  " & strFileDrop

                        booIsImageLoaded = True
                    End If

                Catch ex As Exception
                    MsgBox(ex.ToString)
                    MsgBox("Could not perform the requested operation! Unsupported file format!", MsgBoxStyle.Exclamation, _
                           "Corrupted Or Unsupported File")
                End Try
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Accepts only file lists, as a copy. Any other data leaves the effect at None, so the drop is
    ''' refused.
    ''' </summary>
    Public Sub DragEnterTestLoad(ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Handles drops on the tile preview. .slc files are refused; other files become the preview
    ''' background and bmpCropBitmap, and tile preview is switched on if its button isn't Gold.
    ''' </summary>
    Public Sub DragDropTestLoad(ByVal e As System.Windows.Forms.DragEventArgs)
        Dim strFileDrop As String = CType(e.Data.GetData( _
            DataFormats.FileDrop), System.Array).GetValue(0).ToString()

        Try
            If Path.GetExtension(strFileDrop).ToLower = ".slc" Then

                MsgBox("Unable to perform tile-test on 'Slice' protected files!", MsgBoxStyle.Exclamation, _
                       "Access Denied")

            ElseIf Path.GetExtension(strFileDrop).ToLower = ".tga" Then
                frmMain.imgPreview.BackgroundImage = FR.TargaImage.LoadTargaImage(strFileDrop)
                bmpCropBitmap = frmMain.imgPreview.BackgroundImage

                If frmMain.tbbShowHide.BackColor <> Color.Gold Then
                    frmMain.tbbShowHide.PerformClick()
                End If
            Else
                frmMain.imgPreview.BackgroundImage = ImageStremRead(strFileDrop, frmMain.imgPreview.BackgroundImage)
                bmpCropBitmap = frmMain.imgPreview.BackgroundImage

                If frmMain.tbbShowHide.BackColor <> Color.Gold Then
                    frmMain.tbbShowHide.PerformClick()
                End If
            End If
        Catch ex As Exception
            MsgBox("Could not perform the requested operation! Unsupported file format!", _
                                                    MsgBoxStyle.Exclamation, "Corrupted Or Unsupported File")
        End Try
    End Sub

#Region "***Drag ndrop***"

    ''' <summary>
    ''' Wraps Drag_N_DropImgLoad in the unsaved-pattern prompt, then stores a clone of whatever
    ''' imgMain now shows as bmpDefault and enables the mapping group. After a declined size warning
    ''' or a failed read, that clone is of the previous image.
    ''' </summary>
    Public Sub DragNdrop(ByVal e As System.Windows.Forms.DragEventArgs)
        Select Case booIsPatternSaved

            Case False
                If IsGeneratorsOn() = False Then
                    Drag_N_DropImgLoad(e)
                    frmMain.bmpDefault = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
                    frmMain.grpMapping.Enabled = True
                Else
                    Select Case MsgBox("Do you want to save the generated texture pattern?", MsgBoxStyle.YesNoCancel, _
                                       "Save Pattern")

                        Case MsgBoxResult.Yes
                            Bmp24Save()
                            Drag_N_DropImgLoad(e)
                            frmMain.bmpDefault = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
                            frmMain.grpMapping.Enabled = True

                        Case MsgBoxResult.No
                            Drag_N_DropImgLoad(e)
                            frmMain.bmpDefault = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
                            frmMain.grpMapping.Enabled = True

                        Case MsgBoxResult.Cancel
                            Return

                    End Select
                End If

            Case True
                Drag_N_DropImgLoad(e)
                frmMain.bmpDefault = DirectCast(frmMain.imgMain.Image.Clone, Bitmap)
                frmMain.grpMapping.Enabled = True
        End Select
    End Sub

    Public Sub DragNenter(ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
            ' The loaded flag is set as soon as files are dragged over, before any drop or read
            ' happens.
            booIsSomethingLoaded = True
        End If
    End Sub

#End Region

#Region "***Send To Paint***"

    ''' <summary>
    ''' Writes the result image to Paint.png in the TMP folder under strDefDir and opens it in the
    ''' system paint program at a fixed path, without waiting for it. The path is quoted so spaces
    ''' survive. A missing result image or folder ends in the nothing-to-send message.
    ''' </summary>
    Public Sub SendToPaint()
        Try
            frmMain.imgResult.Image.Save(strDefDir & "\TMP\Paint.png")
            Dim strTmp As String = strDefDir & "\TMP\Paint.png"
            Shell("C:\windows\system32\mspaint.exe """ & strTmp & """", AppWinStyle.NormalFocus, False)
        Catch ex As Exception
            MsgBox("There is nothing to sent!", MsgBoxStyle.Exclamation, "Send Error")
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Returns the generator controls to their defaults before a new image arrives. Wallpaper mode
    ''' is turned off if it is on. With hybrid on, only hybrid is turned off and the seam controls
    ''' are hidden. Otherwise each active mode is switched off and the scroll bars, counters and
    ''' options go back to their defaults.
    ''' </summary>
    Public Sub ResetVal()
        If frmMain.lblFlip.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
            MainServ.WallpaperMode()
        End If

        If frmMain.lblHybrid.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
            MainServ.TurnHybridOff()
            frmMain.lblSeamRetouch.Visible = False
            frmMain.cobSeamRetouch.Visible = False
        Else
            If frmMain.lblHybrid.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
                MainServ.HybridMode()
            End If

            If frmMain.lblInstant.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
                MainServ.InstantOnOff()
            End If
            If frmMain.lblInstDiag.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
                MainServ.InstantOnOff2()
            End If

            If frmMain.lblMerge.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
                MainServ.InstantMerge()
            End If

            ' ScrollBar.Value raises when 0 lies outside Minimum to Maximum. The swallowed
            ' exception stops the remaining bars from being reset at that point.
            Try
                frmMain.hsbY.Value = 0
                frmMain.hsbX.Value = 0
                frmMain.hsbH.Value = 0
                frmMain.hsbW.Value = 0
            Catch ex As Exception

            End Try

            ' 3 and 2 are the lowest values the numpad keys allow for nudRange and nudStep.
            frmMain.nudRange.Value = 3
            frmMain.nudStep.Value = 2
            frmMain.chkSeamRetouch.CheckState = CheckState.Checked
            frmMain.rbtHor.Checked = True
            frmMain.chk2x2.CheckState = CheckState.Unchecked
            frmMain.trbZoomInOut.Focus()
            frmMain.cobSeamRetouch.SelectedIndex = 0
        End If

    End Sub

#Region "****** OS ******"

    ''' <summary>
    ''' Stores the theme choice in booVisualStyles and sets the application's visual style state.
    ''' The messages, shown only while booActivationProcessing is True, tell the user the change
    ''' applies after a restart.
    ''' </summary>
    Public Sub EnableDisableVisualStyles(ByVal booIsVisualsEnabled As Boolean)
        Try

            Select Case booIsVisualsEnabled

                Case False


                    Application.VisualStyleState = VisualStyles.VisualStyleState.NonClientAreaEnabled
                    booVisualStyles = False

                    If booActivationProcessing = True Then
                        MsgBox("All visual themes will be disabled after program restart!", _
                                       MsgBoxStyle.Information, "Disable Visual Themes")
                    End If

                Case True
                    Application.VisualStyleState = VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
                    Application.EnableVisualStyles()

                    booVisualStyles = True


                    If booActivationProcessing = True Then
                        MsgBox("All visual themes will be enabled after program restart!", _
                               MsgBoxStyle.Information, "Enable Visual Themes")
                    End If
            End Select

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Start-up variant: makes the same state change without messages, and when themes are off it
    ''' removes the background images of the menu strip and both panels.
    ''' </summary>
    Public Sub EnableDisableVisualStylesOnLoad(ByVal booIsVisualsEnabled As Boolean)
        Try

            Select Case booIsVisualsEnabled

                Case False


                    Application.VisualStyleState = VisualStyles.VisualStyleState.NonClientAreaEnabled

                    booVisualStyles = False

                    frmMain.MenuStrip1.BackgroundImage = Nothing
                    frmMain.panInstant.BackgroundImage = Nothing
                    frmMain.panQuickLaunch.BackgroundImage = Nothing
                Case True
                    Application.VisualStyleState = VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
                    Application.EnableVisualStyles()

                    booVisualStyles = True

            End Select

        Catch ex As Exception

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Runs the active generators again on bmpCropBitmap. Instant slicing runs when its label is
    ''' Fixed3D; merge runs when its label is Fixed3D and hybrid's isn't, so with both on the merge
    ''' works on the sliced output. A new InstantSliceTexture is made on each call.
    ''' </summary>
    Public Sub RepeatMe()

        Dim InstSlc As New InstantSliceTexture

        If frmMain.lblInstant.BorderStyle = Windows.Forms.BorderStyle.Fixed3D = True Then
            bmpCropBitmap = InstSlc.GenerateTexturePattern(bmpCropBitmap)
        End If

        If frmMain.lblMerge.BorderStyle = Windows.Forms.BorderStyle.Fixed3D = True And frmMain.lblHybrid.BorderStyle = Windows.Forms.BorderStyle.Fixed3D = False Then
            bmpCropBitmap = InstSlc.InstantMerge(bmpCropBitmap)
        End If

    End Sub

    ''' <summary>
    ''' Saves the given bitmap as BMP wherever the user chooses. Cancelling does nothing, and
    ''' failures show a message.
    ''' </summary>
    Public Sub SaveSourceImageAs(ByVal bmpBitmap As Bitmap)
        Try
            Dim frmSave As New SaveFileDialog
            frmSave.Filter = "Windows Bitmap(*.bmp)|*.bmp"
            frmSave.Title = "Save Generated Pattern"

            If frmSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                bmpBitmap.Save(frmSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            End If

        Catch ex As Exception
            MsgBox("Could not perform the requested operation!", MsgBoxStyle.Exclamation, "File Write Error")
        End Try
    End Sub

#Region "***Google Search***"

    ''' <summary>
    ''' Opens a web or image search for strSearch. Only spaces become '+'; all other characters go
    ''' into the query unchanged.
    ''' </summary>
    Public Sub SearchGoogle(ByVal strSearch As String, ByVal booSearchType As Boolean)
        Select Case booSearchType
            Case False
                ' False selects the web search page and True the image search page.
                OpenWithShell("http://google.com/search?q=" & strSearch.Replace(" ", "+"))

            Case True
                OpenWithShell("http://www.google.com/images?hl=en&q=" & strSearch.Replace(" ", "+"))

        End Select

    End Sub

#End Region

End Class
