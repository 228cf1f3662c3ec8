' Menu, toolbar and quick-launch handlers for the main form, most of which hand off to MainServ
' and UsrInteract or open a dialog form. Most image-changing handlers branch on intImageMode. Only
' mode 0 runs the operation; modes 1 and 2 show a refusal message naming the Normal Map or Bump
' Map mode, and any other value does nothing. Several toggles keep their on/off state only in a
' menu item's Text, and other handlers compare that Text with literal strings, so the wording must
' stay the same everywhere. Some handlers also write shared form fields before or instead of
' calling helpers: intButtonIndex, bmpInsertBitmap, booIsInsert, bmpCropBitmap and
' booPreserveZoomLVL.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Imports System.Threading.Thread
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each quick-launch panel handler from 2 to 9 has the same shape. It stores its own index in
    ''' intButtonIndex, then passes the mouse event, that index and its own panel first to QuckClick
    ''' and then to QuickRemove. Any helper that reads intButtonIndex therefore sees the index of
    ''' the panel just clicked.
    ''' </summary>
    Private Sub panQL_2_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_2.MouseClick
        intButtonIndex = 2
        Call MainServ.QuckClick(e, 2, panQL_2)
        Call MainServ.QuickRemove(panQL_2, e, 2)
    End Sub
    Private Sub panQL_3_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_3.MouseClick
        intButtonIndex = 3
        Call MainServ.QuckClick(e, 3, panQL_3)
        Call MainServ.QuickRemove(panQL_3, e, 3)
    End Sub
    Private Sub panQL_4_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_4.MouseClick
        intButtonIndex = 4
        Call MainServ.QuckClick(e, 4, panQL_4)
        Call MainServ.QuickRemove(panQL_4, e, 4)
    End Sub
    Private Sub panQL_5_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_5.MouseClick
        intButtonIndex = 5
        Call MainServ.QuckClick(e, 5, panQL_5)
        Call MainServ.QuickRemove(panQL_5, e, 5)
    End Sub
    Private Sub panQL_6_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_6.MouseClick
        intButtonIndex = 6
        Call MainServ.QuckClick(e, 6, panQL_6)
        Call MainServ.QuickRemove(panQL_6, e, 6)
    End Sub
    Private Sub panQL_7_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_7.MouseClick
        intButtonIndex = 7
        Call MainServ.QuckClick(e, 7, panQL_7)
        Call MainServ.QuickRemove(panQL_7, e, 7)
    End Sub
    Private Sub panQL_8_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_8.MouseClick
        intButtonIndex = 8
        Call MainServ.QuckClick(e, 8, panQL_8)
        Call MainServ.QuickRemove(panQL_8, e, 8)
    End Sub
    Private Sub panQL_9_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panQL_9.MouseClick
        intButtonIndex = 9
        Call MainServ.QuckClick(e, 9, panQL_9)
        Call MainServ.QuickRemove(panQL_9, e, 9)
    End Sub
    ''' <summary>
    ''' Minimizing only changes the window state; nothing is saved or disposed.
    ''' </summary>
    Private Sub tstrpMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstrpMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    ''' <summary>
    ''' Disposing the form takes it off screen. ExitToolStripMenuItem_Click below does the same.
    ''' </summary>
    Private Sub tstrpClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstrpClose.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The menu text itself is the on/off state. Clicking swaps between the two exact strings, and
    ''' if the Text holds anything else, neither case matches and the click changes nothing.
    ''' </summary>
    Private Sub mnuRtm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRtm.Click
        Select Case mnuRtm.Text
            Case "Real Time Texture Generating\On"
                mnuRtm.Text = "Real Time Texture Generating\Off"
            Case "Real Time Texture Generating\Off"
                mnuRtm.Text = "Real Time Texture Generating\On"
        End Select
    End Sub
    ''' <summary>
    ''' The magnifier is shown with this form as owner, then placed from the main form's bounds. For
    ''' example, with Me.Right = 1200 and a magnifier 200 wide, X = 1200 - 255 = 945, and Y is 285
    ''' below the form's top. Any exception while showing or placing it is swallowed, so a failure
    ''' leaves no message.
    ''' </summary>
    Private Sub ShowMagnifierToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowMagnifierToolStripMenuItem.Click
        Try
            frmMagnifier.Show(Me)
            frmMagnifier.Location = New Point(Me.Right - (frmMagnifier.Width + 55), Me.Top + 285)
        Catch ex As Exception
            'Relax
        End Try
    End Sub
    Private Sub MSPaintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSPaintToolStripMenuItem.Click
        UsrInteract.SendToPaint()
    End Sub
    Private Sub WindowsClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsClipboardToolStripMenuItem.Click
        SendWC()
    End Sub
    ''' <summary>
    ''' This toggle has no backing field. grpSource_LocationChanged reads the Text directly: the
    ''' "Don't Snap Windows" wording means snapping is on. Both strings must stay in step with that
    ''' check.
    ''' </summary>
    Private Sub DontSnapWindowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DontSnapWindowsToolStripMenuItem.Click
        If DontSnapWindowsToolStripMenuItem.Text = "Don't Snap Windows" Then
            DontSnapWindowsToolStripMenuItem.Text = "Snap Windows"
        Else
            DontSnapWindowsToolStripMenuItem.Text = "Don't Snap Windows"
        End If
    End Sub
    ''' <summary>
    ''' The source window is shown first, but only when neither tbb3D nor tbbShowHide has a Gold
    ''' back colour. Then the selection is toggled and imgMain is repainted so the change shows at
    ''' once.
    ''' </summary>
    Private Sub HideSelectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideSelectionToolStripMenuItem.Click
        If tbb3D.BackColor <> Color.Gold And tbbShowHide.BackColor <> Color.Gold Then grpSource.Show()
        Call UsrInteract.ShowHideSelection()
        imgMain.Refresh()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Resizing is allowed only in mode 0. The source window is brought up first so the dialog
    ''' works against a visible source, and after the modal dialog closes the menus are shown again.
    ''' </summary>
    Private Sub ResizeImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResizeImageToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                grpSource.Show()
                frmResize.ShowDialog()
                UsrInteract.ShowMenus()
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub winclip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles winclip.Click
        UsrInteract.PasteWC()
    End Sub
    Private Sub dwcache_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dwcache.Click
        UsrInteract.PasteSC()
    End Sub
    Private Sub CropSelectedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CropSelectedToolStripMenuItem.Click
        UsrInteract.CropSelection()
    End Sub
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Call UsrInteract.SelectAllArea()
    End Sub
    Private Sub PNGToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNGToolStripMenuItem.Click
        frmSaveAsBitmap.ShowDialog(Me)
    End Sub
    Private Sub BitPortableNetworkGraphicspngToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BitPortableNetworkGraphicspngToolStripMenuItem.Click
        UsrInteract.PngSave()
    End Sub
    ''' <summary>
    ''' SlcSave and SlcLoad are the paired save and load for the program's own protected file
    ''' format. Saving goes through a form-level routine, while loading goes through UsrInteract.
    ''' </summary>
    Private Sub SaveCalsaVelProtectedFilesclToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCalsaVelProtectedFilesclToolStrip.Click
        Call SlcSave()
    End Sub
    Private Sub ImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageToolStripMenuItem.Click
        UsrInteract.ImgLoad()
    End Sub
    Private Sub CalsaVelProtectedFilesclToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalsaVelProtectedFilesclToolStripMenuItem.Click
        UsrInteract.SlcLoad()
    End Sub
    ''' <summary>
    ''' Flipping left to right is allowed only in mode 0. The source window is shown so the result
    ''' of the flip is visible.
    ''' </summary>
    Private Sub HorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                grpSource.Show()
                ' A fresh copy: libgdiplus does not mirror a bitmap that has been drawn
                imgMain.Image = imgMain.Image.Clone : imgMain.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
                ' Setting imgMain.Image to the new copy and calling Refresh forces an immediate
                ' repaint with the flipped bitmap.
                imgMain.Refresh()
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub VerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                ' This follows the same mode-0-only pattern as the horizontal flip.
                grpSource.Show()
                ' Rotate180FlipX gives the same result as RotateNoneFlipY, a top-to-bottom mirror.
                ' RotateFlip changes the bitmap in place, a fresh copy, since libgdiplus does not
                ' mirror a bitmap that has been drawn.
                imgMain.Image = imgMain.Image.Clone : imgMain.Image.RotateFlip(RotateFlipType.Rotate180FlipX)
                imgMain.Refresh()
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select

    End Sub
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        UndoState()
    End Sub
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        RedoState()
    End Sub
    Private Sub ProgSettingsToolstrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgSettingsToolstrip.Click
        frmSettings.ShowDialog()
    End Sub
    Private Sub CalsaVelClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalsaVelClipboardToolStripMenuItem.Click
        Call SendSC()
    End Sub
    Private Sub ShowGridToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowGridToolStripMenuItem.Click
        ShowHideGrid()
    End Sub
    ''' <summary>
    ''' The visible Text and booPreserveZoomLVL are switched together, so the field always matches
    ''' the wording. "Don't Preserve Zoom Level" is shown while preserving is on (True).
    ''' </summary>
    Private Sub mnusPreserveZoomLVL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusPreserveZoomLVL.Click
        If mnusPreserveZoomLVL.Text = "Don't Preserve Zoom Level" Then
            mnusPreserveZoomLVL.Text = "Preserve Zoom Level"
            booPreserveZoomLVL = False
        Else
            mnusPreserveZoomLVL.Text = "Don't Preserve Zoom Level"
            booPreserveZoomLVL = True
        End If
    End Sub
    ''' <summary>
    ''' PerformClick routes this menu entry through the toolbar button's own Click handler, so both
    ''' entry points share one code path and one toggle state.
    ''' </summary>
    Private Sub TilePreviewModeSpaceBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TilePreviewModeSpaceBarToolStripMenuItem.Click
        tbbShowHide.PerformClick()
    End Sub
    ''' <summary>
    ''' The DirectCast requires imgMain.Image to be a Bitmap, or Nothing, for the call to go ahead.
    ''' </summary>
    Private Sub SaveSourceImageAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSourceImageAsToolStripMenuItem.Click
        UsrInteract.SaveSourceImageAs(DirectCast(imgMain.Image, Bitmap))
    End Sub
    ''' <summary>
    ''' In mode 0 any selection is hidden before an insert starts. An empty clipboard exits early
    ''' and leaves booIsInsert as it was.
    ''' </summary>
    Private Sub clipinsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clipinsert.Click
        Select Case intImageMode
            Case 0
                Call UsrInteract.SelHide()
                If My.Computer.Clipboard.GetImage Is Nothing Then
                    MsgBox("There is no data to insert!", MsgBoxStyle.Exclamation, "Get Image From Clipboard")
                    Exit Sub
                Else
                    Try
                        ' The clipboard is read a second time here. The cast throws if that image
                        ' is not a Bitmap, and the Catch then reports nothing to insert and clears
                        ' booIsInsert, so the flag is True only once a bitmap has been taken.
                        bmpInsertBitmap = DirectCast(My.Computer.Clipboard.GetImage, Bitmap)
                        booIsInsert = True
                    Catch ex As Exception
                        MsgBox("There is nothing to insert!", MsgBoxStyle.Exclamation, "Clipboard Is Empty")
                        booIsInsert = False
                    End Try
                End If
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    ''' <summary>
    ''' This follows the same flow as the clipboard insert, but the source is bmpCache, and a
    ''' Nothing cache exits early without touching booIsInsert.
    ''' </summary>
    Private Sub cacheinsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cacheinsert.Click
        Select Case intImageMode
            Case 0
                Call UsrInteract.SelHide()
                If bmpCache Is Nothing Then
                    MsgBox("There is no data to insert!", MsgBoxStyle.Exclamation, "CalsaVel Cache Is Empty")
                    Exit Sub
                Else
                    Try
                        ' This is a reference assignment, so bmpInsertBitmap and bmpCache point at
                        ' the same Bitmap object. Anything drawn into one shows in the other.
                        bmpInsertBitmap = bmpCache
                        booIsInsert = True
                    Catch ex As Exception
                        MsgBox("There is nothing to insert!", MsgBoxStyle.Exclamation, "CalsaVel Cache Is Empty")
                        booIsInsert = False
                    End Try
                End If
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub ImageFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageFileToolStripMenuItem.Click
        UsrInteract.InsertImageFromFile()
    End Sub
    ''' <summary>
    ''' Each purge menu entry passes its own code to PurgeMe, and only in mode 0: 0 for the system
    ''' clipboard entry, 1 for the cache, 2 for the generated pattern, 3 for undo storage, 4 for
    ''' source-image undo storage and 5 for all of them.
    ''' </summary>
    Private Sub WindowsClipboardToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsClipboardToolStripMenuItem3.Click
        Select Case intImageMode
            Case 0
                MainServ.PurgeMe(0)
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub CalsaVelCacheToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalsaVelCacheToolStripMenuItem1.Click
        Select Case intImageMode
            Case 0
                MainServ.PurgeMe(1)
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub GeneratedTexturePatternToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneratedTexturePatternToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                MainServ.PurgeMe(2)
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub UndoStorageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoStorageToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                MainServ.PurgeMe(3)
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub SourceImageUndoStorageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SourceImageUndoStorageToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                MainServ.PurgeMe(4)
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub AllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                MainServ.PurgeMe(5)
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    ''' <summary>
    ''' RotateMe takes False for the source image and True for the generated pattern, again only in
    ''' mode 0.
    ''' </summary>
    Private Sub SourceImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SourceImageToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                MainServ.RotateMe(False)
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub GeneratedPatternToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneratedPatternToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                MainServ.RotateMe(True)
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub BatchProcessingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BatchProcessingToolStripMenuItem.Click
        frmBatchConfig.ShowDialog()
    End Sub
    Private Sub tstrpFullscreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstrpFullscreen.Click
        Call MainServ.FullScreenMode()
    End Sub
    Private Sub TutorialsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TutorialsToolStripMenuItem.Click
        Try
            OpenWithShell("http://www.texture-tools.example/tutorials.html")
        Catch ex As Exception
            MsgBox("System cannot establish communication with 'Texture Tools' server!", MsgBoxStyle.Exclamation, "Network Connection Failed")
        End Try
    End Sub
    Private Sub FAQFrequentlyAskedQuestionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FAQFrequentlyAskedQuestionsToolStripMenuItem.Click
        Try
            OpenWithShell("http://www.texture-tools.example/faq.html")
        Catch ex As Exception
            MsgBox("System cannot establish communication with 'Texture Tools' server!", MsgBoxStyle.Exclamation, "Network Connection Failed")
        End Try
    End Sub
    ''' <summary>
    ''' Updates are offered only when booIsRegistered is True. Otherwise a trial-mode message is
    ''' shown and MainServ is not called.
    ''' </summary>
    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        If booIsRegistered = True Then
            MainServ.UpdateMe(True)
        Else
            MsgBox("This service is unavailable in trial mode!", MsgBoxStyle.Exclamation, "Slice Update")
        End If
    End Sub
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        UsrInteract.NewImage()
    End Sub
    Private Sub GeneratedPatternHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneratedPatternHorizontalToolStripMenuItem.Click
        Try
            Select Case intImageMode
                Case 0
                    ' If no pattern has been generated, bmpCropBitmap is Nothing, and the
                    ' exception lands in the Catch below as the "No Pattern" message. RotateFlip
                    ' changes a fresh copy (libgdiplus does not mirror a bitmap that has been
                    ' drawn), so both views are given the new bitmap and repainted.
                    bmpCropBitmap = bmpCropBitmap.Clone : bmpCropBitmap.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    ' Both the preview background and imgResult are given the same new bitmap
                    ' object, so the two views stay identical. Both are repainted straight away.
                    imgPreview.BackgroundImage = bmpCropBitmap
                    imgResult.Image = bmpCropBitmap : imgResult.Refresh()
                    imgPreview.Refresh()
                    ' A Gold tbb3D marks the 3D view as active. In that case btnRefresh is clicked
                    ' so the 3D view is rebuilt from the flipped pattern; otherwise the source
                    ' window is simply shown.
                    If tbb3D.BackColor = Color.Gold Then
                        btnRefresh.PerformClick()
                    Else
                        grpSource.Show()
                    End If
                Case 1
                    MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
                Case 2
                    MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
            End Select
        Catch ex As Exception
            MsgBox("There is nothing to transform! Generate texture pattern first!", MsgBoxStyle.Exclamation, "No Pattern")
        End Try
    End Sub
    Private Sub GeneratedPatternVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneratedPatternVerticalToolStripMenuItem.Click
        Try
            Select Case intImageMode
                Case 0
                    ' Same top-to-bottom mirror as the source image flip, applied to the generated
                    ' pattern.
                    ' A fresh copy: libgdiplus does not mirror a bitmap that has been drawn
                    bmpCropBitmap = bmpCropBitmap.Clone : bmpCropBitmap.RotateFlip(RotateFlipType.Rotate180FlipX)
                    ' As in the horizontal case, the preview and result views share one bitmap and
                    ' are both repainted. The 3D view is refreshed only when tbb3D is Gold.
                    imgPreview.BackgroundImage = bmpCropBitmap
                    imgResult.Image = bmpCropBitmap : imgResult.Refresh()
                    imgPreview.Refresh()
                    If tbb3D.BackColor = Color.Gold Then
                        btnRefresh.PerformClick()
                    Else
                        grpSource.Show()
                    End If
                Case 1
                    MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
                Case 2
                    MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
            End Select
        Catch ex As Exception
            MsgBox("There is nothing to transform! Generate texture pattern first!", MsgBoxStyle.Exclamation, "No Pattern")
        End Try
    End Sub
    ''' <summary>
    ''' This toggles the background-resize panel and booResizeBckgr together. Opening the panel
    ''' seeds the width and height boxes from the current imgPreview size. NumericUpDown throws if
    ''' that size lies outside the boxes' Minimum or Maximum.
    ''' </summary>
    Private Sub ResizeBackgroundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResizeBackgroundToolStripMenuItem.Click
        UsrInteract.ShowMenus()
        If grpBckgrRes.Visible = False Then
            grpBckgrRes.Visible = True
            nudBckgrWidth.Value = imgPreview.Width
            nudBckgrHeight.Value = imgPreview.Height
            booResizeBckgr = True
            ' The panel sits 60 pixels right of the quick-launch strip and ends 10 pixels above
            ' the status bar. For example, with txtStatusBar.Top = 700 and a panel height of 120,
            ' its top is 570.
            grpBckgrRes.Location = New Point(panQuickLaunch.Left + 60, txtStatusBar.Top - (grpBckgrRes.Height + 10))
        Else
            booResizeBckgr = False
            grpBckgrRes.Visible = False
        End If
        ' In both branches keyboard focus goes back to the zoom slider.
        trbZoomInOut.Focus()
    End Sub
    Private Sub FiltersFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltersFToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                frmFX.ShowDialog()
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    ''' <summary>
    ''' In mode 0 the source window and menus are shown, and AfterLoad runs with its errors ignored.
    ''' Only after that is the colour working copy taken.
    ''' </summary>
    Private Sub ColorsJToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorsJToolStripMenuItem.Click
        Select Case intImageMode
            Case 0
                grpSource.Show()
                UsrInteract.ShowMenus()
                Try
                    MainServ.AfterLoad()
                Catch ex As Exception
                    'Relax
                End Try
                Try
                    ' A new Bitmap is built at the image's own size, then cloned into bmpTmpColor.
                    ' The temporary one is disposed only after the clone exists, so bmpTmpColor
                    ' does not depend on bmpBac. If imgMain.Image is Nothing or the copy fails,
                    ' the full exception text is shown and frmColors is not opened.
                    Dim bmpBac As New Bitmap(imgMain.Image, imgMain.Image.Width, imgMain.Image.Height)
                    bmpTmpColor = DirectCast(bmpBac.Clone, Bitmap)
                    bmpBac.Dispose()
                    ' frmColors is shown without blocking, owned by this form, so the main window
                    ' stays usable while it is open.
                    frmColors.Show(Me)
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Case 1
                MsgBox("Unable to complete the requested operation - source image is in 'Normal Map' mode!", MsgBoxStyle.Exclamation, "Normal Map Is On")
            Case 2
                MsgBox("Unable to complete the requested operation - source image is in 'Bump Map' mode!", MsgBoxStyle.Exclamation, "Bump Map Is On")
        End Select
    End Sub
    Private Sub ReloadLastImageF2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadLastImageF2ToolStripMenuItem.Click
        ReloadLast()
    End Sub
    Private Sub QuickLaunchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuickLaunchToolStripMenuItem.Click
        MainServ.QuickAdd(False)
    End Sub
    Private Sub RectangleFilledWithTextureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleFilledWithTextureToolStripMenu.Click
        frmRectFill.ShowDialog()
    End Sub
    ''' <summary>
    ''' Setting a fixed location raises grpSource_LocationChanged. When snapping is on, that handler
    ''' also moves grpResult next to the source window.
    ''' </summary>
    Private Sub ShowSourceImageWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowSourceImageWindowToolStripMenuItem.Click
        grpSource.Show()
        grpSource.Location = New Point(79, 60)
    End Sub
    Private Sub TestTexturePatternXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestTexturePatternXToolStripMenuItem.Click
        UsrInteract.TestLoad()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog()
    End Sub
    ''' <summary>
    ''' The manual is looked up as UserManual.pdf inside strDefDir. A missing file and a failed
    ''' shell launch give the same message.
    ''' </summary>
    Private Sub UserManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserManualToolStripMenuItem.Click
        If File.Exists(strDefDir & "\UserManual.pdf") = True Then
            Try
                OpenWithShell(strDefDir & "\UserManual.pdf")
            Catch ex As Exception
                MsgBox("User Manual is corrupted or missing!", MsgBoxStyle.Exclamation, "Read I/O Error")
            End Try
        Else
            MsgBox("User Manual is corrupted or missing!", MsgBoxStyle.Exclamation, "Read I/O Error")
        End If
    End Sub
    ''' <summary>
    ''' This entry and tstrpFullscreen both call the same FullScreenMode, so either one toggles the
    ''' same state.
    ''' </summary>
    Private Sub ToggleFullscreenOnOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleFullscreenOnOffToolStripMenuItem.Click
        MainServ.FullScreenMode()
    End Sub
    ''' <summary>
    ''' Snapping is on while the menu reads "Don't Snap Windows". The result window is then kept
    ''' flush against the source window's right edge, with matching tops. For example, grpSource at
    ''' Left 79 and Width 400 puts grpResult at Left 479. Errors during the move are ignored.
    ''' </summary>
    Private Sub grpSource_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpSource.LocationChanged
        Try
            If DontSnapWindowsToolStripMenuItem.Text = "Don't Snap Windows" Then
                grpResult.Left = grpSource.Right
                grpResult.Top = grpSource.Top
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
