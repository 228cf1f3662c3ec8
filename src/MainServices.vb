' Drives the main window of an image-tiling tool: it loads a source image, cuts the user's crop
' rectangle from it and turns that crop into a repeatable pattern, and it also handles
' quick-launch slots, full-screen and generator toggles, undo and cache purges, update checks over
' FTP and handing a file to Photoshop. Generator modes are not held in variables but in the look
' of labels on frmMain: a label with BorderStyle Fixed3D (and an Orange or Gold back colour) is
' on, FixedSingle is off, and DrawPattern reads those styles to choose its transforms. Most
' toggles end in DrawInstant, which calls DrawPattern to rebuild bmpCropBitmap and then sizes the
' result group around it. AfterLoad must run after any new source image so the source and result
' groups are laid out again. State is shared through variables such as bmpCropBitmap,
' booIsSomethingLoaded, booIsPatternSaved, objPath and the undo counters, which these methods read
' and overwrite in turn.
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.DirectX
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System
Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Forms are reached through their VB default instances (frmMain, frmControlBox, frmQuickBrowser
''' and others), so every method acts on the one open main window rather than on a form passed in.
''' </summary>
Public Class MainServices

    ''' <summary>
    ''' Generator objects are created with the instance and reused on every redraw: DrawPattern runs
    ''' the crop through BatchTex and InstSlc, and CreatePatch uses FilGen for the dodge offset.
    ''' </summary>
    Dim InstSlc As New InstantSliceTexture
    Dim BatchTex As New BatchInstantTexture
    Dim FilGen As New FilterGen
    ''' <summary>
    ''' Scratch buffer for the three per-channel offsets that CreatePatch hands to
    ''' FilGen.OffsetMatrix; it is overwritten on each dodge pass.
    ''' </summary>
    Dim sngRGB(2) As Single
    ''' <summary>
    ''' Built together with the instance but not started; ThreadedUpdate runs on it once
    ''' AutomaticUpdate starts it.
    ''' </summary>
    Dim objUpdateThread As New Thread(AddressOf ThreadedUpdate)
    ''' <summary>
    ''' Set by SendToPS and kept in fields, so the opened application and document stay referenced
    ''' after that call returns.
    ''' </summary>
    Dim PhotoshopApp As Photoshop.Application
    Dim photoshopDoc As Photoshop.Document
    Dim curLayer As Photoshop.ArtLayer

    ''' <summary>
    ''' Counts processes named "ReachEd"; the result is True only when exactly one is running, so
    ''' none and two or more both give False.
    ''' </summary>
    Public Function IsReachEdRunning() As Boolean
        Dim prcBase() As Process
        prcBase = Process.GetProcessesByName("ReachEd")
        Dim intProcesses As Integer = prcBase.Length

        If intProcesses = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Handles a click on quick-launch slot intSubscript. A left click on an empty panel opens the
    ''' browser. On a file slot (booIsPattern False) it either starts an .exe or loads the file as
    ''' the new source image. On a pattern slot it loads the stored bitmap through QuickLoad. A
    ''' right click always opens the browser. Every exception, including an out-of-range subscript,
    ''' is swallowed by the outer Try.
    ''' </summary>
    Public Sub QuckClick(ByVal e As System.Windows.Forms.MouseEventArgs, ByVal intSubscript As Integer, ByVal panQL As Panel)

        Try
            ' Middle-button clicks match neither case here; QuickRemove handles those.
            Select Case e.Button
                Case MouseButtons.Left
                    Select Case booIsPattern(intSubscript)
                        Case False
                            If panQL.BackgroundImage Is Nothing Then
                                frmQuickBrowser.ShowDialog()
                            Else
                                Try
                                    ' The extension is lower-cased, so ".EXE" also starts the program.
                                    If LCase(System.IO.Path.GetExtension(objPath(intSubscript))) = ".exe" Then
                                        Process.Start(objPath(intSubscript))
                                        frmMain.WindowState = FormWindowState.Minimized
                                        ' The status text only warns; the clipboard is still set
                                        ' from imgResult on the next line.
                                        If bmpCropBitmap Is Nothing Then
                                            frmMain.txtStatusBar.Text = "There is nothing to send! Windows clipboard is empty!"
                                        End If
                                        My.Computer.Clipboard.SetImage(frmMain.imgResult.Image)
                                    End If
                                Catch ex As Exception
                                    MsgBox("Cannot find the target! File is corrupted or missing", vbExclamation, "Link Error")
                                End Try
                                ' The extension test is repeated outside the inner Try, so a
                                ' non-program file loads even though the inner block did nothing.
                                ' The path is read twice, once for the displayed image and once
                                ' for bmpResizeX.
                                If LCase(System.IO.Path.GetExtension(objPath(intSubscript))) <> ".exe" Then
                                    frmMain.grpSource.Show()
                                    ' Marking the source as loaded stops the generator toggles
                                    ' from swapping in their sample images later.
                                    booIsSomethingLoaded = True
                                    Dim objStream As New UserInteract
                                    frmMain.imgMain.Image = objStream.ImageStremRead(objPath(intSubscript), frmMain.imgMain.Image)
                                    bmpResizeX = objStream.ImageStremRead(objPath(intSubscript), bmpResizeX)
                                    Call AfterLoad()
                                    frmMain.Text = "CalsaVel  " & objPath(intSubscript)
                                End If
                            End If
                        Case True
                            If panQL.BackgroundImage Is Nothing Then
                                frmQuickBrowser.ShowDialog()
                            Else
                                QuickLoad(intSubscript)
                                frmMain.Text = "CalsaVel  Image From: Quick Launch Bar"
                            End If
                    End Select
                Case MouseButtons.Right
                    frmQuickBrowser.ShowDialog()
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the middle button removes an entry. objObject is typed Object, so backgroundimage is
    ''' resolved late, at run time, and works on any control that has that property.
    ''' </summary>
    Public Sub QuickRemove(ByVal objObject As Object, ByVal e As System.Windows.Forms.MouseEventArgs, ByVal intSubscript As Integer)
        Select Case e.Button
            Case MouseButtons.Middle
                objObject.backgroundimage = Nothing
                ' For subscript 0 the path in slot 10 is cleared. For any other subscript the slot
                ' index is intButtonIndex + 10, so an intButtonIndex of 3 clears slot 13.
                If intSubscript < 1 Then
                    objPath(10) = Nothing
                Else
                    objPath(intButtonIndex + 10) = Nothing
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Puts a bitmap into the first empty panel of panQL_0 to panQL_9, checked in that order, and
    ''' flags that slot as a pattern so QuckClick later loads it through QuickLoad instead of as a
    ''' file. booIsSourceImage True stores the current source image and False the generated pattern.
    ''' When all ten panels are filled nothing is stored, and the user is told how to free one.
    ''' </summary>
    Public Sub QuickAdd(ByVal booIsSourceImage As Boolean)
        If frmMain.panQL_0.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    ' If bmpCropBitmap is Nothing, the panel stays empty while booIsPattern(0) is
                    ' still set, so the next call picks the same panel again.
                    frmMain.panQL_0.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_0.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(0) = True
        ElseIf frmMain.panQL_1.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    frmMain.panQL_1.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_1.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(1) = True
        ElseIf frmMain.panQL_2.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    frmMain.panQL_2.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_2.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(2) = True
        ElseIf frmMain.panQL_3.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    frmMain.panQL_3.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_3.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(3) = True
        ElseIf frmMain.panQL_4.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    frmMain.panQL_4.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_4.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(4) = True
        ElseIf frmMain.panQL_5.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    frmMain.panQL_5.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_5.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(5) = True
        ElseIf frmMain.panQL_6.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    frmMain.panQL_6.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_6.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(6) = True
        ElseIf frmMain.panQL_7.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    frmMain.panQL_7.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_7.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(7) = True
        ElseIf frmMain.panQL_8.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    frmMain.panQL_8.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_8.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(8) = True
        ElseIf frmMain.panQL_9.BackgroundImage Is Nothing Then
            Select Case booIsSourceImage
                Case False
                    frmMain.panQL_9.BackgroundImage = bmpCropBitmap
                Case True
                    frmMain.panQL_9.BackgroundImage = frmMain.imgMain.Image
            End Select
            booIsPattern(9) = True
        Else
            MsgBox("Quick launch bar is full!" & vbNewLine & "Click with middle mouse button on an item to remove it.", vbInformation, "Quick Bar Info")
        End If
    End Sub

    ''' <summary>
    ''' Guards a pattern-slot load. When the current pattern is unsaved, the user may save it first
    ''' (Yes), discard it (No) or abort (Cancel, nothing loads). The saved flag is Boolean, so the
    ''' ElseIf branch is simply the else case.
    ''' </summary>
    Public Sub QuickLoad(ByVal intSubscriptX As Integer)
        If booIsPatternSaved = False Then
            Select Case MsgBox("Do you want to save the generated texture pattern?", vbYesNoCancel, "Save Pattern")
                Case MsgBoxResult.Yes
                    Dim objSave As New UserInteract
                    Call objSave.Bmp24Save()
                    Call QuickLaunchLoad(intSubscriptX)
                Case MsgBoxResult.No
                    Call QuickLaunchLoad(intSubscriptX)
                Case MsgBoxResult.Cancel
            End Select
        ElseIf booIsPatternSaved = True Then
            Call QuickLaunchLoad(intSubscriptX)
        End If
    End Sub

    ''' <summary>
    ''' Copies the image of slot intSubscript into both the displayed source and bmpResizeX, then
    ''' resets undo and lays out again through AfterLoad. A subscript outside 0 to 9 matches no
    ''' case, yet the remaining steps still run on the image already shown.
    ''' </summary>
    Private Sub QuickLaunchLoad(ByVal intSubscript As Integer)
        Try
            Select Case intSubscript
                Case 0
                    frmMain.imgMain.Image = frmMain.panQL_0.BackgroundImage
                    bmpResizeX = frmMain.panQL_0.BackgroundImage
                Case 1
                    frmMain.imgMain.Image = frmMain.panQL_1.BackgroundImage
                    bmpResizeX = frmMain.panQL_1.BackgroundImage
                Case 2
                    frmMain.imgMain.Image = frmMain.panQL_2.BackgroundImage
                    bmpResizeX = frmMain.panQL_2.BackgroundImage
                Case 3
                    frmMain.imgMain.Image = frmMain.panQL_3.BackgroundImage
                    bmpResizeX = frmMain.panQL_3.BackgroundImage
                Case 4
                    frmMain.imgMain.Image = frmMain.panQL_4.BackgroundImage
                    bmpResizeX = frmMain.panQL_4.BackgroundImage
                Case 5
                    frmMain.imgMain.Image = frmMain.panQL_5.BackgroundImage
                    bmpResizeX = frmMain.panQL_5.BackgroundImage
                Case 6
                    frmMain.imgMain.Image = frmMain.panQL_6.BackgroundImage
                    bmpResizeX = frmMain.panQL_6.BackgroundImage
                Case 7
                    frmMain.imgMain.Image = frmMain.panQL_7.BackgroundImage
                    bmpResizeX = frmMain.panQL_7.BackgroundImage
                Case 8
                    frmMain.imgMain.Image = frmMain.panQL_8.BackgroundImage
                    bmpResizeX = frmMain.panQL_8.BackgroundImage
                Case 9
                    frmMain.imgMain.Image = frmMain.panQL_9.BackgroundImage
                    bmpResizeX = frmMain.panQL_9.BackgroundImage
            End Select
            frmMain.grpSource.Show()
            Call ResetUndoStorage()
            booIsSomethingLoaded = True
            Call AfterLoad()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Switches between a borderless maximised window and a sizable maximised one. The strip's own
    ''' minimise, close and full-screen buttons are shown only while the window is borderless and
    ''' has no title bar, and the control box's maximise button is usable only in the sizable state.
    ''' </summary>
    Public Sub FullScreenMode()
        ' A grpFine top of -500 marks the fine panel as parked out of view. It is noted here and
        ' applied again after the window change, so the panel is still parked afterwards.
        Dim booIsFineReduced As Boolean = False
        If frmMain.grpFine.Top = -500 Then
            booIsFineReduced = True
        End If
        If frmMain.FormBorderStyle = FormBorderStyle.None Then
            frmMain.FormBorderStyle = FormBorderStyle.Sizable
            frmMain.WindowState = FormWindowState.Normal
            frmMain.WindowState = FormWindowState.Maximized
            frmMain.tstrpMinimize.Visible = False
            frmMain.tstrpClose.Visible = False
            frmMain.tstrpFullscreen.Visible = False
            frmControlBox.rebMaximize.Enabled = True
        Else
            frmMain.FormBorderStyle = FormBorderStyle.None
            frmMain.WindowState = FormWindowState.Normal
            frmMain.WindowState = FormWindowState.Maximized
            frmMain.tstrpMinimize.Visible = True
            frmMain.tstrpClose.Visible = True
            frmMain.tstrpFullscreen.Visible = True
            frmControlBox.rebMaximize.Enabled = False
        End If
        If booIsFineReduced Then frmMain.grpFine.Top = -500
    End Sub

    ''' <summary>
    ''' Hybrid mode is on while lblHybrid is Fixed3D. In that state the Instant, Diagonal and Merge
    ''' toggles skip switching each other off, so several generators can be active at once. Turning
    ''' hybrid off calls TurnHybridOff, which clears all three and redraws, so this method may
    ''' redraw twice.
    ''' </summary>
    Public Sub HybridMode()
        If frmMain.lblHybrid.BorderStyle = BorderStyle.FixedSingle Then
            frmMain.grpSource.Text = "Source Image [ now using: 'hybrid texture generating mode' ]"
            frmMain.lblHybrid.BorderStyle = BorderStyle.Fixed3D
            frmMain.lblHybrid.BackColor = Color.Gold
            frmMain.lblHybrid.ForeColor = Color.White

            ' The control-box label copies the main label's colours, so both windows show the same
            ' state.
            frmControlBox.lblHybrid.BorderStyle = BorderStyle.Fixed3D
            frmControlBox.lblHybrid.BackColor = Color.Gold
            frmControlBox.lblHybrid.ForeColor = Color.White
        Else
            frmMain.grpSource.Text = "Source Image [ now using: 'default texture generator(selection tool)' ]"
            frmMain.lblHybrid.BorderStyle = BorderStyle.FixedSingle
            frmMain.lblHybrid.BackColor = Color.Transparent
            frmMain.lblHybrid.ForeColor = Color.Black
            Call TurnHybridOff()

            frmControlBox.lblHybrid.BorderStyle = BorderStyle.FixedSingle
            frmControlBox.lblHybrid.BackColor = Color.Transparent
            frmControlBox.lblHybrid.ForeColor = Color.FromArgb(255, 192, 192, 255)
        End If
        Call DrawInstant()
    End Sub

    ''' <summary>
    ''' Toggles the wallpaper mirror step that DrawPattern applies last, and enables the X and Y
    ''' check boxes on both forms while it is on. Switching on appends " + Wallpaper Mode" to the
    ''' current caption; switching off leaves the caption as it is until another toggle rewrites it.
    ''' </summary>
    Public Sub WallpaperMode()
        If frmMain.lblFlip.BorderStyle = BorderStyle.FixedSingle Then
            frmMain.grpSource.Text += " + Wallpaper Mode"
            frmMain.lblFlip.BorderStyle = BorderStyle.Fixed3D
            frmMain.lblFlip.BackColor = Color.Gold
            frmMain.lblFlip.ForeColor = Color.White

            frmMain.chkWallX.Enabled = True
            frmMain.chkWallY.Enabled = True

            frmControlBox.lblFlip.BorderStyle = BorderStyle.Fixed3D
            frmControlBox.lblFlip.BackColor = Color.Gold
            frmControlBox.lblFlip.ForeColor = Color.White

            frmControlBox.chkWallX.Enabled = True
            frmControlBox.chkWallY.Enabled = True
        Else
            frmMain.lblFlip.BorderStyle = BorderStyle.FixedSingle
            frmMain.lblFlip.BackColor = Color.Transparent
            frmMain.lblFlip.ForeColor = Color.Black

            frmMain.chkWallX.Enabled = False
            frmMain.chkWallY.Enabled = False

            frmControlBox.lblFlip.BorderStyle = BorderStyle.FixedSingle
            frmControlBox.lblFlip.BackColor = Color.Transparent
            frmControlBox.lblFlip.ForeColor = Color.FromArgb(255, 192, 192, 255)

            frmControlBox.chkWallX.Enabled = False
            frmControlBox.chkWallY.Enabled = False
        End If
        Call DrawInstant()
    End Sub

    ''' <summary>
    ''' Toggles the Instant generator. Outside hybrid mode it first switches off an active Diagonal
    ''' or Merge generator by calling that toggle, which then runs its off branch, so only one of
    ''' the three stays on. The caption mentions 2x2 when chk2x2 is ticked, and hybrid mode
    ''' overrides both captions. With no user image loaded, the matching sample image (imgEX2 on,
    ''' imgEX1 off) replaces the source.
    ''' </summary>
    Public Sub InstantOnOff()
        If frmMain.lblInstDiag.BorderStyle = BorderStyle.Fixed3D And frmMain.lblHybrid.BorderStyle <> BorderStyle.Fixed3D Then
            Call InstantOnOff2()
        End If
        If frmMain.lblMerge.BorderStyle = BorderStyle.Fixed3D And frmMain.lblHybrid.BorderStyle <> BorderStyle.Fixed3D Then
            Call InstantMerge()
        End If

        If frmMain.lblInstant.BorderStyle = BorderStyle.FixedSingle Then

            If frmMain.chk2x2.Checked = True Then
                frmMain.grpSource.Text = "Source Image [ now using: 'instant texture generator with 2x2' ]"
            End If
            If frmMain.chk2x2.Checked = False Then
                frmMain.grpSource.Text = "Source Image [ now using: 'instant texture generator' ]"
            End If
            If frmMain.lblHybrid.BorderStyle = BorderStyle.Fixed3D Then
                frmMain.grpSource.Text = "Source Image [ now using: 'hybrid texture generating mode' ]"
            End If

            frmMain.chk2x2.Enabled = True
            frmMain.lblInstant.BorderStyle = BorderStyle.Fixed3D
            frmMain.lblInstant.BackColor = Color.Orange
            frmMain.lblInstant.ForeColor = Color.White
            frmMain.lblSeamRetouch.Visible = True
            frmMain.cobSeamRetouch.Visible = True

            If Not booIsSomethingLoaded = True Then
                frmMain.imgMain.Image = frmMain.imgEX2.Image
                AfterLoad()
            End If
        Else
            frmMain.grpSource.Text = "Source Image [ now using: 'default texture generator(selection tool)' ]"

            If frmMain.lblHybrid.BorderStyle = BorderStyle.Fixed3D Then
                frmMain.grpSource.Text = "Source Image [ now using: 'hybrid texture generating mode' ]"
            End If

            frmMain.chk2x2.Enabled = False
            frmMain.lblInstant.BorderStyle = BorderStyle.FixedSingle
            frmMain.lblInstant.BackColor = Color.Transparent
            frmMain.lblInstant.ForeColor = Color.Black
            ' The seam retouch controls stay visible while Diagonal, which also shows them, is
            ' still on.
            If frmMain.lblInstDiag.BorderStyle = BorderStyle.FixedSingle Then
                frmMain.lblSeamRetouch.Visible = False
                frmMain.cobSeamRetouch.Visible = False
            End If
            ' Leaving Instant also unticks 2x2, so the next switch-on starts without the 2x2
            ' passes.
            frmMain.chk2x2.CheckState = CheckState.Unchecked
            If Not booIsSomethingLoaded = True Then
                frmMain.imgMain.Image = frmMain.imgEX1.Image
                AfterLoad()
            End If
        End If
        Call DrawInstant()
    End Sub

    ''' <summary>
    ''' Resets every generator label to off, hides the merge group and the seam retouch controls,
    ''' unticks 2x2 and restores the default caption, leaving only the selection-tool generator.
    ''' Wallpaper mode is not touched.
    ''' </summary>
    Public Sub TurnHybridOff()
        frmMain.lblHybrid.BorderStyle = BorderStyle.FixedSingle
        frmMain.lblHybrid.BackColor = Color.Transparent
        frmMain.lblHybrid.ForeColor = Color.Black

        frmMain.lblMerge.BorderStyle = BorderStyle.FixedSingle
        frmMain.lblMerge.BackColor = Color.Transparent
        frmMain.lblMerge.ForeColor = Color.Black
        frmMain.grpMerge.Visible = False

        frmMain.lblInstDiag.BorderStyle = BorderStyle.FixedSingle
        frmMain.lblInstDiag.BackColor = Color.Transparent
        frmMain.lblInstDiag.ForeColor = Color.Black

        frmMain.chk2x2.Enabled = False
        frmMain.lblInstant.BorderStyle = BorderStyle.FixedSingle
        frmMain.lblInstant.BackColor = Color.Transparent
        frmMain.lblInstant.ForeColor = Color.Black
        frmMain.chk2x2.CheckState = CheckState.Unchecked
        frmMain.lblSeamRetouch.Visible = False
        frmMain.cobSeamRetouch.Visible = False
        If Not booIsSomethingLoaded = True Then
            frmMain.imgMain.Image = frmMain.imgEX1.Image
            AfterLoad()
        End If
        frmMain.grpSource.Text = "Source Image [ now using: 'default texture generator(selection tool)' ]"
        Call DrawInstant()
    End Sub

    ''' <summary>
    ''' Diagonal toggle, built like InstantOnOff. It unticks chk2x2 first in both directions, and
    ''' when switched on with nothing loaded it shows imgEX3 as the sample.
    ''' </summary>
    Public Sub InstantOnOff2()
        frmMain.chk2x2.CheckState = CheckState.Unchecked
        If frmMain.lblInstant.BorderStyle = BorderStyle.Fixed3D And frmMain.lblHybrid.BorderStyle <> BorderStyle.Fixed3D Then
            Call InstantOnOff()
        End If
        If frmMain.lblMerge.BorderStyle = BorderStyle.Fixed3D And frmMain.lblHybrid.BorderStyle <> BorderStyle.Fixed3D Then
            Call InstantMerge()
        End If
        If frmMain.lblInstDiag.BorderStyle = BorderStyle.FixedSingle Then
            frmMain.grpSource.Text = "Source Image [ now using: 'instant diagonal generator' ]"
            If frmMain.lblHybrid.BorderStyle = BorderStyle.Fixed3D Then
                frmMain.grpSource.Text = "Source Image [ now using: 'hybrid texture generating mode' ]"
            End If
            frmMain.lblInstDiag.BorderStyle = BorderStyle.Fixed3D
            frmMain.lblInstDiag.BackColor = Color.Orange
            frmMain.lblInstDiag.ForeColor = Color.White
            frmMain.lblSeamRetouch.Visible = True
            frmMain.cobSeamRetouch.Visible = True

            If Not booIsSomethingLoaded = True Then
                frmMain.imgMain.Image = frmMain.imgEX3.Image
                AfterLoad()
            End If
        Else
            frmMain.grpSource.Text = "Source Image [ now using: 'default texture generator(selection tool)' ]"
            If frmMain.lblHybrid.BorderStyle = BorderStyle.Fixed3D Then
                frmMain.grpSource.Text = "Source Image [ now using: 'hybrid texture generating mode' ]"
            End If
            frmMain.lblInstDiag.BorderStyle = BorderStyle.FixedSingle
            frmMain.lblInstDiag.BackColor = Color.Transparent
            frmMain.lblInstDiag.ForeColor = Color.Black
            If frmMain.lblInstant.BorderStyle = BorderStyle.FixedSingle Then
                frmMain.lblSeamRetouch.Visible = False
                frmMain.cobSeamRetouch.Visible = False
            End If
            If Not booIsSomethingLoaded = True Then
                frmMain.imgMain.Image = frmMain.imgEX1.Image
                AfterLoad()
            End If
        End If
        Call DrawInstant()
    End Sub

    ''' <summary>
    ''' Merge toggle, built like the other two. When switched on it also shows grpMerge next to the
    ''' generator controls.
    ''' </summary>
    Public Sub InstantMerge()
        If frmMain.lblInstant.BorderStyle = BorderStyle.Fixed3D And frmMain.lblHybrid.BorderStyle <> BorderStyle.Fixed3D Then
            Call InstantOnOff()
        End If
        If frmMain.lblInstDiag.BorderStyle = BorderStyle.Fixed3D And frmMain.lblHybrid.BorderStyle <> BorderStyle.Fixed3D Then
            Call InstantOnOff2()
        End If

        If frmMain.lblMerge.BorderStyle <> BorderStyle.Fixed3D Then
            If Not booIsSomethingLoaded = True Then
                frmMain.imgMain.Image = frmMain.imgEX4.Image
                AfterLoad()
            End If
            frmMain.grpSource.Text = "Source Image [ now using: 'instant merge generator' ]"
            If frmMain.lblHybrid.BorderStyle = BorderStyle.Fixed3D Then
                frmMain.grpSource.Text = "Source Image [ now using: 'hybrid texture generating mode' ]"
            End If
            frmMain.lblMerge.BorderStyle = BorderStyle.Fixed3D
            frmMain.lblMerge.BackColor = Color.Orange
            frmMain.lblMerge.ForeColor = Color.White
            ' grpMerge goes to (376, 54) when lblUpDown reads "\/"; otherwise it sits directly
            ' above panInstant, so a panInstant.Top of 600 and a 150-high group put it at y 450.
            If frmMain.lblUpDown.Text = "\/" Then
                frmMain.grpMerge.Location = New Point(376, 54)
            Else
                frmMain.grpMerge.Location = New Point(376, frmMain.panInstant.Top - frmMain.grpMerge.Height)
            End If
            frmMain.grpMerge.Visible = True
        Else
            frmMain.grpSource.Text = "Source Image [ now using: 'default texture generator(selection tool)' ]"
            If frmMain.lblHybrid.BorderStyle = BorderStyle.Fixed3D Then
                frmMain.grpSource.Text = "Source Image [ now using: 'hybrid texture generating mode' ]"
            End If
            frmMain.lblMerge.BorderStyle = BorderStyle.FixedSingle
            frmMain.lblMerge.BackColor = Color.Transparent
            frmMain.lblMerge.ForeColor = Color.Black
            frmMain.grpMerge.Visible = False
        End If
        Call DrawInstant()
    End Sub

    ''' <summary>
    ''' Rebuilds the pattern and fits grpResult around it, so a 128 by 96 pattern gives a 138 by 116
    ''' group. A "grid off" button caption is reset to "grid on" first, and btnRefresh is clicked as
    ''' well while the 3D button is Gold. Errors such as a missing pattern are ignored.
    ''' </summary>
    Public Sub DrawInstant()
        Try
            If frmMain.btnRefresh.Text = "grid off" Then
                frmMain.btnRefresh.Text = "grid on"
            End If
            Call DrawPattern()
            frmMain.imgResult.Image = bmpCropBitmap
            frmMain.grpResult.Size = bmpCropBitmap.Size
            frmMain.grpResult.Width += 10
            frmMain.grpResult.Height += 20
            If frmMain.tbb3D.BackColor = Color.Gold Then
                frmMain.btnRefresh.PerformClick()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the source and result groups for the image now in imgMain. It then rebuilds the
    ''' patch through CreatePatchX, marks the pattern saved, keeps a clone of the image in
    ''' bmpDefault and resets to the one-to-one view. Any failure, such as imgMain holding no image,
    ''' ends in the unreadable-file message.
    ''' </summary>
    Public Sub AfterLoad()

        Try
            ' Worked layout for a 256 by 256 image: imgMain becomes 266 square, and grpSource at
            ' (79, 60) first gets 266 by 271, so grpResult.Left = 79 + 266 + 45 = 390. The later
            ' +45 and +35 make grpSource 311 by 306, whose right edge is also 390, so the two
            ' groups meet exactly.
            frmMain.imgMain.Size = New Size(frmMain.imgMain.Image.Width + 10, frmMain.imgMain.Image.Height + 10)
            frmMain.grpSource.Left = 79
            frmMain.grpSource.Top = 60
            frmMain.grpSource.Size = frmMain.imgMain.Image.Size
            frmMain.grpSource.Width += 10
            frmMain.grpSource.Height += 15
            frmMain.grpResult.Left = frmMain.grpSource.Right + 45
            frmMain.grpResult.Top = frmMain.grpSource.Top
            frmMain.imgMain.Location = New Point(20, 10)
            frmMain.grpSource.Width += 45
            frmMain.grpSource.Height += 35
            Dim objPattern As New UserInteract
            Call objPattern.CreatePatchX()
            booIsPatternSaved = True
            frmMain.bmpDefault = frmMain.imgMain.Image.Clone()
            frmMain.grpMapping.Enabled = True
            intImageMode = 0
            frmMain.tbbOneToOne.PerformClick()
        Catch ex As Exception
            MsgBox("Could not complete the requested operation! Selected file is corrupted, empty, or in unsupported file format!", vbExclamation, "Read I\O Error")
        End Try
        Try
            ' The temporary uTMP.rcd file is deleted after every load attempt; the error raised
            ' for a missing file is ignored.
            Kill(strDefDir & "\uTMP.rcd")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns a copy of bmpImage scaled to szeSize whose alpha channel comes from a white-centred
    ''' path gradient over recMyRect, drawn as a rectangle (booFillMethod False) or an ellipse
    ''' (True). With chkFuzzy ticked the edge colour is black, so opacity falls from 255 at the
    ''' centre to 0 at the shape's edge; otherwise the shape is solid white and fully opaque. Pixels
    ''' outside the shape keep alpha 0. When chkDodge is ticked, an equal brightness offset is then
    ''' applied to all three colour channels.
    ''' </summary>
    Public Function CreatePatch(ByVal bmpImage As Bitmap, ByVal szeSize As Size, ByVal recMyRect As Rectangle, ByVal booFillMethod As Boolean) As System.Drawing.Bitmap
        '_____________blending alpha channel
        Dim bmpBase As New Bitmap(szeSize.Width, szeSize.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim gphBMPZ As Graphics = Graphics.FromImage(bmpBase)
        gphBMPZ.InterpolationMode = InterpolationMode.HighQualityBicubic
        gphBMPZ.DrawImage(bmpImage, New Rectangle(0, 0, bmpBase.Width, bmpBase.Height), 0, 0, bmpImage.Width, bmpImage.Height, GraphicsUnit.Pixel)
        gphBMPZ.Dispose()
        Dim bmpGraduation As New Bitmap(szeSize.Width, szeSize.Height, Imaging.PixelFormat.Format32bppArgb)
        gphBMPZ = Graphics.FromImage(bmpGraduation)
        Dim pthG As New Drawing2D.GraphicsPath
        Select Case booFillMethod
            Case False
                pthG.AddRectangle(recMyRect)
            Case True
                pthG.AddEllipse(recMyRect)
        End Select
        
        Dim pbg As New Drawing2D.PathGradientBrush(pthG)
        pbg.CenterColor = Color.White
        If frmMain.chkFuzzy.CheckState = CheckState.Checked Then
            pbg.SurroundColors = New Color() {Color.Black}
        Else
            pbg.SurroundColors = New Color() {Color.White}
        End If
        Select Case booFillMethod
            Case False
                gphBMPZ.FillRectangle(pbg, recMyRect)
            Case True
                gphBMPZ.FillEllipse(pbg, recMyRect)
        End Select
        gphBMPZ.Dispose()
        pbg.Dispose()
        ' Row and column run over the whole bitmap from the locked area's Scan0, so they address
        ' bitmap pixel (x, y) only when recMyRect starts at 0,0 and covers szeSize.
        Dim bmddBase As Imaging.BitmapData = bmpBase.LockBits(recMyRect, Imaging.ImageLockMode.WriteOnly, bmpBase.PixelFormat)
        Dim bmddGraduation As Imaging.BitmapData = bmpGraduation.LockBits(recMyRect, Imaging.ImageLockMode.ReadOnly, bmpGraduation.PixelFormat)
        For lngVertical As Integer = 0 To bmpBase.Height - 1
            For lngHorizontal As Integer = 0 To bmpBase.Width - 1
                ' In 32bpp ARGB memory each pixel is stored as blue, green, red, alpha, so offset
                ' +3 is the base's alpha byte and offset +0 is the mask's blue byte. Because the
                ' mask is grey, its blue byte equals its brightness.
                Runtime.InteropServices.Marshal.WriteByte(bmddBase.Scan0, bmddBase.Stride * lngVertical + 4 * lngHorizontal + 3, Runtime.InteropServices.Marshal.ReadByte(bmddGraduation.Scan0, bmddGraduation.Stride * lngVertical + 4 * lngHorizontal))
            Next lngHorizontal
        Next lngVertical
        bmpBase.UnlockBits(bmddBase)
        bmpGraduation.UnlockBits(bmddGraduation)
        bmpGraduation.Dispose()
        If frmMain.chkDodge.CheckState = CheckState.Checked Then
            ' The offset is the exposure value's distance from half its maximum, divided by 100.
            ' With a maximum of 200 and a value of 130, each channel gets (130 - 100) / 100 = 0.3,
            ' and a value of 100 gives 0. The \ operator is integer division, so an odd maximum of
            ' 201 also gives a half of 100.
            sngRGB(0) = frmMain.nudExposure.Value - (frmMain.nudExposure.Maximum \ 2)
            sngRGB(0) /= 100
            sngRGB(1) = frmMain.nudExposure.Value - (frmMain.nudExposure.Maximum \ 2)
            sngRGB(1) /= 100
            sngRGB(2) = frmMain.nudExposure.Value - (frmMain.nudExposure.Maximum \ 2)
            sngRGB(2) /= 100
            Call FilGen.OffsetMatrix(bmpBase, sngRGB(0), sngRGB(1), sngRGB(2))
        End If
        Return bmpBase
    End Function

    ''' <summary>
    ''' Returns a new intCrpW by intCrpH bitmap holding the source region at (intCrpX, intCrpY),
    ''' drawn with the interpolation in itpInterpolation; the result is also stored in bmpPatch. Any
    ''' part of the region lying outside the source stays transparent.
    ''' </summary>
    Public Function CropPatch(ByVal intCrpX As Integer, ByVal intCrpY As Integer, ByVal intCrpW As Integer, ByVal intCrpH As Integer, ByVal bmpSource As Bitmap) As Bitmap
        Dim rectX As New Rectangle(intCrpX, intCrpY, intCrpW, intCrpH)
        Dim bmpX As New Bitmap(bmpSource, bmpSource.Width, bmpSource.Height)
        bmpPatch = New Bitmap(intCrpW, intCrpH)
        Dim gphX As Graphics = Graphics.FromImage(bmpPatch)
        gphX.InterpolationMode = itpInterpolation
        gphX.PixelOffsetMode = PixelOffsetMode.HighQuality
        gphX.CompositingQuality = CompositingQuality.HighQuality
        gphX.DrawImage(bmpX, 0, 0, rectX, GraphicsUnit.Pixel)
        gphX.Dispose()
        bmpX.Dispose()
        Return bmpPatch
    End Function

    ''' <summary>
    ''' Draws bmpPatch onto bmpSource in place, 8 pixels up and left of the given point, so (100,
    ''' 50) puts its corner at (92, 42), and returns the same bitmap. No return type is declared, so
    ''' the result is an Object, and after the error message the function returns Nothing.
    ''' Graphics.FromImage fails on indexed-colour bitmaps, which is the case the message names.
    ''' </summary>
    Public Function ApplyPatch(ByVal bmpSource As Bitmap, ByVal bmpPatch As Bitmap, ByVal intX As Integer, ByVal intY As Integer)
        Try
            Dim grpX As Graphics = Graphics.FromImage(bmpSource)
            grpX.DrawImage(bmpPatch, intX - 8, intY - 8, bmpPatch.Width, bmpPatch.Height)
            grpX.Dispose()
            Return bmpSource
        Catch ex As Exception
            MsgBox("Unable to complete requested operation!", vbCritical, "Unsupported Pixel Format")
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds bmpCropBitmap from the crop rectangle and runs the active generators on it in a
    ''' fixed order: Instant (preceded by the two 2x2 passes when ticked), then Diagonal (horizontal
    ''' or vertical by rbtHor), then Merge, then the wallpaper mirror. In hybrid mode several of
    ''' these can run, each on the previous output. The new pattern is marked unsaved and pushed to
    ''' the preview, zoomed when booPreserveZoomLVL is set, and also to the separate preview window
    ''' while btnSwitch is Gold. Any exception silently stops the remaining steps.
    ''' </summary>
    Public Sub DrawPattern()
        Try
            ' The stored crop origin sits 4 pixels right of and below the image pixel it selects,
            ' the same shift DrawP removes in its x and y labels, so an intCropX of 24 starts the
            ' crop at column 20.
            Dim rectCrop As New Rectangle(frmMain.intCropX - 4, frmMain.intCropY - 4, frmMain.intCropWidth, frmMain.intCropHeight)
            Dim bmpBase As New Bitmap(frmMain.imgMain.Image, frmMain.imgMain.Image.Width, frmMain.imgMain.Image.Height)
            bmpCropBitmap = New Bitmap(frmMain.intCropWidth, frmMain.intCropHeight)
            Dim gphGraph As Graphics = Graphics.FromImage(bmpCropBitmap)
            gphGraph.PixelOffsetMode = PixelOffsetMode.HighQuality
            gphGraph.CompositingQuality = CompositingQuality.HighQuality
            gphGraph.DrawImage(bmpBase, 0, 0, rectCrop, GraphicsUnit.Pixel)
            gphGraph.Dispose()
            bmpBase.Dispose()
            Select Case frmMain.lblInstant.BorderStyle
                Case BorderStyle.Fixed3D
                    If frmMain.chk2x2.CheckState = CheckState.Checked Then
                        bmpCropBitmap = BatchTex.Draw2x2_TB(bmpCropBitmap)
                        bmpCropBitmap = BatchTex.Draw2x2_LR(bmpCropBitmap)
                        bmpCropBitmap = InstSlc.GenerateTexturePattern(bmpCropBitmap)
                    Else
                        bmpCropBitmap = InstSlc.GenerateTexturePattern(bmpCropBitmap)
                    End If
            End Select
            Select Case frmMain.lblInstDiag.BorderStyle
                Case BorderStyle.Fixed3D
                    If frmMain.rbtHor.Checked = True Then
                        bmpCropBitmap = InstSlc.InstantDiagonal_hor(bmpCropBitmap)
                    Else
                        bmpCropBitmap = InstSlc.InstantDiagonal_vert(bmpCropBitmap)
                    End If
            End Select
            Select Case frmMain.lblMerge.BorderStyle
                Case BorderStyle.Fixed3D
                    bmpCropBitmap = InstSlc.InstantMerge(bmpCropBitmap)
            End Select
            If frmMain.lblFlip.BorderStyle = BorderStyle.Fixed3D Then
                bmpCropBitmap = WallpaperDraw(frmMain.chkWallX.Checked, frmMain.chkWallY.Checked).Clone
            End If

            ' Every regeneration marks the pattern unsaved, which is what makes QuickLoad ask
            ' before replacing it.
            booIsPatternSaved = False
            Select Case booPreserveZoomLVL
                Case False
                    frmMain.imgPreview.BackgroundImage = bmpCropBitmap
                Case True
                    Call ZoomInOut(frmMain.imgPreview, frmMain.trbZoomInOut.Value)
            End Select
            If frmMain.btnSwitch.BackColor = Color.Gold Then
                frmSeparatePreview.imgPreview.BackgroundImage = bmpCropBitmap
                frmSeparatePreview.imgPreview.Refresh()
            End If


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors copies of bmpCropBitmap with RotateFlip, a fresh copy for each mirror (libgdiplus
    ''' does not mirror a bitmap that has been drawn). DrawPattern replaces bmpCropBitmap with a
    ''' clone of the result. When neither flag is set, no case matches and Nothing is returned.
    ''' </summary>
    Public Function WallpaperDraw(ByVal booX As Boolean, ByVal booY As Boolean) As Bitmap
        Try
            ' Select Case True takes the first case whose expression is True. VB's And evaluates
            ' both operands, which does no harm here because they are plain Booleans.
            Select Case True
                ' With both flags set, four quadrants are drawn: top-left the original, top-right
                ' mirrored left to right, bottom-right mirrored both ways (the horizontal mirror
                ' turned by Rotate180FlipX, which equals a vertical flip), and bottom-left
                ' mirrored vertically only. Each copy matches its neighbour along their shared
                ' edge, and a 100 by 80 crop gives 200 by 160.
                Case booX And booY
                    Dim bmpImage As Bitmap = bmpCropBitmap
                    Dim bmpMerged As New Bitmap(bmpCropBitmap.Width * 2, bmpCropBitmap.Height * 2)
                    Dim grpMerged As Graphics = Graphics.FromImage(bmpMerged)
                    grpMerged.DrawImage(bmpImage, 0, 0, bmpImage.Width, bmpImage.Height)
                    bmpImage = bmpImage.Clone : bmpImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    grpMerged.DrawImage(bmpImage, bmpImage.Width, 0, bmpImage.Width, bmpImage.Height)
                    bmpImage = bmpImage.Clone : bmpImage.RotateFlip(RotateFlipType.Rotate180FlipX)
                    grpMerged.DrawImage(bmpImage, bmpImage.Width, bmpImage.Height, bmpImage.Width, bmpImage.Height)
                    bmpImage = bmpImage.Clone : bmpImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    grpMerged.DrawImage(bmpImage, 0, bmpImage.Height, bmpImage.Width, bmpImage.Height)
                    grpMerged.Dispose()

                    Return bmpMerged
                ' X alone places the original and its left-to-right mirror side by side, doubling
                ' only the width, so 100 by 80 becomes 200 by 80.
                Case booX And Not booY
                    Dim bmpImage As Bitmap = bmpCropBitmap
                    Dim bmpMerged As New Bitmap(bmpCropBitmap.Width * 2, bmpCropBitmap.Height)
                    Dim grpMerged As Graphics = Graphics.FromImage(bmpMerged)
                    grpMerged.DrawImage(bmpImage, 0, 0, bmpImage.Width, bmpImage.Height)
                    bmpImage = bmpImage.Clone : bmpImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    grpMerged.DrawImage(bmpImage, bmpImage.Width, 0, bmpImage.Width, bmpImage.Height)
                    grpMerged.Dispose()
                    Return bmpMerged
                Case Not booX And booY
                    Dim bmpImage As Bitmap = bmpCropBitmap
                    ' The source on top and its vertical mirror beneath it.
                    Dim bmpMerged As New Bitmap(bmpCropBitmap.Width, bmpCropBitmap.Height * 2)
                    Dim grpMerged As Graphics = Graphics.FromImage(bmpMerged)
                    grpMerged.DrawImage(bmpImage, 0, 0, bmpImage.Width, bmpImage.Height)
                    bmpImage = bmpImage.Clone : bmpImage.RotateFlip(RotateFlipType.Rotate180FlipX)
                    grpMerged.DrawImage(bmpImage, 0, bmpImage.Height, bmpImage.Width, bmpImage.Height)
                    grpMerged.Dispose()
                    Return bmpMerged
            End Select
        Catch ex As Exception
            MsgBox("")
        End Try
    End Function

    ''' <summary>
    ''' Repaints the preview and ruler controls, then writes the crop size and position onto the
    ''' rulers and draws the crop outline onto imgMain with CreateGraphics. The controls do not keep
    ''' drawing made that way and lose it at their next repaint, which is why the Refresh calls come
    ''' first and why this must run again after any repaint. Any drawing failure shows the storage
    ''' error message.
    ''' </summary>
    Public Sub DrawP()
        Try
            frmMain.imgPreview.Refresh()
            frmMain.imgRulers.Refresh()
            ' Height is written beside the image's right edge, level with the crop top; width goes
            ' under the image at the crop's left, y at the left margin and x along the top. The
            ' Integer values go through implicit conversion to String.
            frmMain.imgRulers.CreateGraphics().DrawString("H:", frmMain.lblQuickLaunch.Font, Brushes.Yellow, frmMain.imgMain.Width + 20, frmMain.intCropY + 10)
            frmMain.imgRulers.CreateGraphics().DrawString(frmMain.intCropHeight, frmMain.lblQuickLaunch.Font, Brushes.Yellow, frmMain.imgMain.Width + 20, frmMain.intCropY + 20)
            frmMain.imgRulers.CreateGraphics().DrawString("W:" & frmMain.intCropWidth, frmMain.lblQuickLaunch.Font, Brushes.Yellow, frmMain.intCropX + 2, frmMain.imgMain.Height + 8)
            frmMain.imgRulers.CreateGraphics().DrawString("y:", frmMain.lblQuickLaunch.Font, Brushes.Yellow, 0, frmMain.intCropY + 10)
            frmMain.imgRulers.CreateGraphics().DrawString(frmMain.intCropY - 4, frmMain.lblQuickLaunch.Font, Brushes.Yellow, 0, frmMain.intCropY + 20)
            ' The & operator binds more loosely than -, so intCropX - 4 is worked out before
            ' joining, and an intCropX of 24 prints "x:20".
            frmMain.imgRulers.CreateGraphics().DrawString("x:" & frmMain.intCropX - 4, frmMain.lblQuickLaunch.Font, Brushes.Yellow, frmMain.intCropX + 2, -2)
            frmMain.imgMain.CreateGraphics.DrawRectangle(frmMain.penMyPen, frmMain.intCropX, frmMain.intCropY, frmMain.intCropWidth, frmMain.intCropHeight)
        Catch ex As Exception
            MsgBox("Not enough storage available to complete the requested operation!", vbExclamation, "System 2D Drawing Error")
        End Try
    End Sub

    ''' <summary>
    ''' Places the centre handle and the four edge handles around the crop in the coordinates of
    ''' imgMain's container, then redraws the outline and regenerates the pattern. For a crop at
    ''' (24, 24) sized 100 by 60 with imgMain at (20, 10), the centre is (24+50+14, 24+30+2) = (88,
    ''' 56), north (92, 30), south (92, 94), west (41, 60) and east (145, 60). The \ operator drops
    ''' the half, so odd sizes shift the handles by a pixel.
    ''' </summary>
    Public Sub AdjustMarkersPos()
        Try
            frmMain.pobCenter.Location = New Point(frmMain.intCropX + frmMain.intCropWidth \ 2 + (frmMain.imgMain.Left - 6), frmMain.intCropY + frmMain.intCropHeight \ 2 + (frmMain.imgMain.Top - 8))
            frmMain.pobNorth.Location = New Point(frmMain.pobCenter.Location.X + 4, frmMain.pobCenter.Location.Y - (frmMain.intCropHeight \ 2 - 4))
            frmMain.pobSouth.Location = New Point(frmMain.pobCenter.Location.X + 4, frmMain.pobCenter.Location.Y + (frmMain.intCropHeight \ 2 + 8))
            frmMain.pobWest.Location = New Point(frmMain.pobCenter.Location.X - (frmMain.intCropWidth \ 2 - 3), frmMain.pobCenter.Location.Y + 4)
            frmMain.pobEast.Location = New Point(frmMain.pobCenter.Location.X + (frmMain.intCropWidth \ 2 + 7), frmMain.pobCenter.Location.Y + 4)
            frmMain.imgMain.Refresh()
            frmMain.imgMain.CreateGraphics().DrawRectangle(frmMain.penMyPen, frmMain.intCropX, frmMain.intCropY, frmMain.intCropWidth, frmMain.intCropHeight)
            Call ApplyChanges()
            Call DrawPattern()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves an undo step into a ring of intUndoState slots. The counter advances 1, 2 and so on up
    ''' to intUndoState and then wraps to 1, so with 5 slots the sixth save overwrites slot 1.
    ''' StopUndo then receives the range from the slot after the one just saved to the last slot,
    ''' for example 4 to 5 after saving slot 3.
    ''' </summary>
    Public Sub ActivateUndo()
        If intUndoCount < intUndoState Then
            intUndoCount += 1
            Call SaveUndo(intUndoCount)
        Else
            intUndoCount = 1
            Call SaveUndo(intUndoCount)
        End If
        Call StopUndo(intUndoCount + 1, intUndoState)
    End Sub

    ''' <summary>
    ''' Shows bmpCropBitmap in the result box and sizes grpResult 10 wider and 20 taller than it. If
    ''' that fails, for example with no pattern (the result image has already been cleared by then),
    ''' the TMP folder under strDefDir is deleted and recreated empty, and errors there are ignored.
    ''' </summary>
    Public Sub ApplyChanges()
        Try
            frmMain.imgResult.Image = bmpCropBitmap
            frmMain.grpResult.Size = bmpCropBitmap.Size
            frmMain.grpResult.Width += 10
            frmMain.grpResult.Height += 20
        Catch ex As Exception
            Try
                My.Computer.FileSystem.DeleteDirectory(strDefDir & "\TMP", FileIO.DeleteDirectoryOption.DeleteAllContents)
                My.Computer.FileSystem.CreateDirectory(strDefDir & "\TMP")
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Writes a hint onto the sample image only while no user image is loaded. The hint follows the
    ''' first generator whose label is Orange, checked in the order Instant, Diagonal, Merge, and
    ''' otherwise names the default generator. Because it is drawn with CreateGraphics, it vanishes
    ''' at the next repaint.
    ''' </summary>
    Public Sub DrawText()
        If Not booIsSomethingLoaded = True Then
            If frmMain.lblInstant.BackColor = Color.Orange Then
                frmMain.imgMain.CreateGraphics.DrawString("               ! sample image !" & vbNewLine & vbNewLine & vbNewLine & "HINT: For images like this use 'Instant Texture'" & vbNewLine & "            texture generator!", frmMain.lblFont.Font, Brushes.White, 5, 50)
            ElseIf frmMain.lblInstDiag.BackColor = Color.Orange Then
                frmMain.imgMain.CreateGraphics.DrawString("               ! sample image !" & vbNewLine & vbNewLine & vbNewLine & "HINT: With 'Instant Diagonal' texture generator" & vbNewLine & "           you may use images like this!", frmMain.lblFont.Font, Brushes.White, 5, 50)
            ElseIf frmMain.lblMerge.BackColor = Color.Orange Then
                frmMain.imgMain.CreateGraphics.DrawString("               ! sample image !" & vbNewLine & vbNewLine & vbNewLine & "HINT: With 'Instant Merge' texture generator" & vbNewLine & "           you may use images like this!", frmMain.lblFont.Font, Brushes.White, 5, 50)
            Else
                frmMain.imgMain.CreateGraphics.DrawString("               ! sample image !" & vbNewLine & vbNewLine & vbNewLine & "HINT: For images like this use 'Default'(current)" & vbNewLine & "            texture generator!", frmMain.lblFont.Font, Brushes.White, 5, 50)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Background update check run by objUpdateThread, and only when booIsRegistered is set. The
    ''' FTP account comes from the UpdateCheckFtpUser and UpdateCheckFtpPassword application
    ''' settings, the version file is downloaded into the TMP folder, and a newer version triggers a
    ''' notice. Every error is ignored, and the thread ends itself with Thread.Abort on both paths.
    ''' </summary>
    Private Sub ThreadedUpdate()
        If booIsRegistered = True Then
            Try
                Dim objFtpBase As New Brarora.FTP_CON.FTPclient("ftp.texture-updates.example", Configuration.ConfigurationManager.AppSettings("UpdateCheckFtpUser"), Configuration.ConfigurationManager.AppSettings("UpdateCheckFtpPassword"))
                objFtpBase.Download("/Slice_Update/UPDT.txt", strDefDir & "\TMP\UPDT.txt", True)
                ' Only the Version side trims the text, so a trailing newline in the file still
                ' parses, while the inequality test compares the raw text. Text that Version
                ' cannot parse throws and lands in the silent catch.
                Dim strDesciriptor As String = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllText(strDefDir & "\TMP\UPDT.txt")
                ' Versions are compared part by part, so "1.10" is newer than "1.9". The inequality
                ' test adds nothing beyond the greater-than test.
                Select Case Not strDesciriptor = strSliceVersion And New Version(strDesciriptor.Trim) > New Version(strSliceVersion)
                    Case True
                        MsgBox("SLICE UPDATE NOTIFICATION: New Update " & strDesciriptor & " Available  " & vbNewLine & vbNewLine & "To install update go to:" & vbNewLine & "Help > Check For Updates, a message box will appear, click 'Yes' ", MsgBoxStyle.Information, "")
                End Select
            Catch ex As Exception
            End Try
        Else
            Thread.CurrentThread.Abort()
        End If
        Thread.CurrentThread.Abort()
    End Sub

    ''' <summary>
    ''' A Thread can be started only once, so a second call on the same instance with booAutoUpdates
    ''' set throws ThreadStateException.
    ''' </summary>
    Public Sub AutomaticUpdate()
        If booAutoUpdates Then
            objUpdateThread.Start()
        End If
    End Sub

    ''' <summary>
    ''' Foreground version of the update check, run on the caller's thread. If the server has a
    ''' newer version, the user is asked whether to install it, and Yes continues in UpdateMe2. An
    ''' equal or older version reports that there are no updates only when booManualTrigger is True,
    ''' so a call with False stays quiet. Any failure, from the download to an unparsable version,
    ''' shows the connection error message.
    ''' </summary>
    Public Sub UpdateMe(ByVal booManualTrigger As Boolean)
        Try
            Dim objFtpBase As New Brarora.FTP_CON.FTPclient("ftp.texture-updates.example", Configuration.ConfigurationManager.AppSettings("UpdateCheckFtpUser"), Configuration.ConfigurationManager.AppSettings("UpdateCheckFtpPassword"))
            objFtpBase.Download("/Slice_Update/UPDT.txt", strDefDir & "\TMP\UPDT.txt", True)
            Dim strDesciriptor As String = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllText(strDefDir & "\TMP\UPDT.txt")
            Select Case Not strDesciriptor = strSliceVersion And New Version(strDesciriptor.Trim) > New Version(strSliceVersion)
                Case True
                    Select Case MsgBox("New Update Available. Install update '" & strDesciriptor & "' now?", vbYesNo, "Slice Update")
                        Case MsgBoxResult.Yes
                            Call UpdateMe2()
                        Case MsgBoxResult.No
                            Exit Sub
                    End Select
                Case Else
                    If booManualTrigger = True Then
                        MsgBox("There are no new updates for this product!" & vbNewLine & "Product Version: " & strSliceVersion & vbNewLine & "Product ID: " & lngPID & vbNewLine & "User: " & My.User.Name, MsgBoxStyle.Information, "Slice Update")
                    End If
            End Select
        Catch ex As Exception
            MsgBox("Update Error! Check your internet connection!", vbExclamation, "Slice Update")
        End Try
    End Sub

    ''' <summary>
    ''' Records the current version through BinSerW under UPDT_INFO with the ".sls" extension. It
    ''' then clears every kind of stored data, as PurgeMe option 5 does, before opening frmUpdate
    ''' modally. If the version cannot be written, everything else is skipped and the failure
    ''' message is shown.
    ''' </summary>
    Private Sub UpdateMe2()
        Try
            BinSerW.Serialize(strDefDir & "\UPDT_INFO", strSliceVersion, ".sls")
            Try
                ' Assigning Nothing to an Integer sets it to 0, so the next ActivateUndo saves
                ' into slot 1.
                intUndoCount = Nothing
                My.Computer.FileSystem.DeleteDirectory(strDefDir & "\TMP", FileIO.DeleteDirectoryOption.DeleteAllContents)
                My.Computer.FileSystem.CreateDirectory(strDefDir & "\TMP")
                bmpUndoRedo = Nothing
                intUndoPos = 1
                ' ReDim with intUndoState as the upper bound gives intUndoState + 1 slots,
                ' numbered 0 to intUndoState; slot 0 then holds a clone of the current image.
                ReDim bmpUndoRedo(intUndoState)
                bmpUndoRedo(0) = frmMain.imgMain.Image.Clone
            Catch ex As Exception
            End Try
            Call AfterLoad()
            bmpCache = Nothing
            My.Computer.Clipboard.Clear()
            bmpCropBitmap = Nothing
            frmMain.imgResult.Image = Nothing
            booIsPatternSaved = True
            frmUpdate.ShowDialog()
        Catch ex As Exception
            MsgBox("Slice update failed!", vbExclamation, "Slice Update")
        End Try
    End Sub

    ''' <summary>
    ''' booRotate has no declared type, so it is an Object compared against False and True. False
    ''' turns the source image 90 degrees clockwise in place, so a 300 by 200 image becomes 200 by
    ''' 300; it then resets the disk and memory undo stores and lays out again through AfterLoad.
    ''' True turns only the pattern and resizes grpResult to fit it. With no pattern, or no source
    ''' image, the resulting exception shows the "nothing to rotate" message.
    ''' </summary>
    Public Sub RotateMe(ByVal booRotate)
        Try

            Select Case booRotate
                Case False
                    frmMain.imgMain.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    frmMain.imgMain.Refresh()
                    Try
                        intUndoCount = Nothing
                        My.Computer.FileSystem.DeleteDirectory(strDefDir & "\TMP", FileIO.DeleteDirectoryOption.DeleteAllContents)
                        My.Computer.FileSystem.CreateDirectory(strDefDir & "\TMP")
                        bmpUndoRedo = Nothing
                        intUndoPos = 1
                        ReDim bmpUndoRedo(intUndoState)
                        bmpUndoRedo(0) = frmMain.imgMain.Image.Clone
                    Catch ex As Exception
                    End Try
                    Call AfterLoad()
                    booIsPatternSaved = True
                Case True
                    bmpCropBitmap.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    frmMain.imgResult.Image = bmpCropBitmap
                    frmMain.imgPreview.BackgroundImage = bmpCropBitmap
                    frmMain.imgResult.Refresh()
                    frmMain.imgPreview.Refresh()

                    frmMain.grpResult.Size = bmpCropBitmap.Size
                    frmMain.grpResult.Width += 10
                    frmMain.grpResult.Height += 20
                    If frmMain.tbb3D.BackColor = Color.Gold Then
                        frmMain.btnRefresh.PerformClick()
                    End If
            End Select
        Catch ex As Exception
            MsgBox("There is nothing to rotate!", vbExclamation, "No Pattern")
        End Try
    End Sub

    ''' <summary>
    ''' After a Yes, clears one kind of stored data: 0 the clipboard, 1 bmpCache, 2 the generated
    ''' pattern, 3 the on-disk undo folder and its counter, 4 the in-memory undo array, and 5 all of
    ''' these plus an AfterLoad re-layout. A No answer or any other code does nothing.
    ''' </summary>
    Public Sub PurgeMe(ByVal intPurge As Integer)
        Select Case MsgBox("Are you sure you want to terminate selected data?", vbYesNo, "Confirm Purge")
            Case MsgBoxResult.Yes
                Select Case intPurge
                    Case 0
                        My.Computer.Clipboard.Clear()
                    Case 1
                        bmpCache = Nothing
                    Case 2
                        bmpCropBitmap = Nothing
                        frmMain.imgResult.Image = Nothing
                        ' With no pattern left, the saved flag is set so QuickLoad will not ask to
                        ' save before loading.
                        booIsPatternSaved = True
                    Case 3
                        Try
                            intUndoCount = Nothing
                            My.Computer.FileSystem.DeleteDirectory(strDefDir & "\TMP", FileIO.DeleteDirectoryOption.DeleteAllContents)
                            My.Computer.FileSystem.CreateDirectory(strDefDir & "\TMP")
                        Catch ex As Exception
                        End Try
                    Case 4
                        Try
                            bmpUndoRedo = Nothing
                            intUndoPos = 1
                            ReDim bmpUndoRedo(intUndoState)
                            bmpUndoRedo(0) = frmMain.imgMain.Image.Clone
                        Catch ex As Exception
                        End Try
                    Case 5
                        Try
                            intUndoCount = Nothing
                            My.Computer.FileSystem.DeleteDirectory(strDefDir & "\TMP", FileIO.DeleteDirectoryOption.DeleteAllContents)
                            My.Computer.FileSystem.CreateDirectory(strDefDir & "\TMP")
                            bmpUndoRedo = Nothing
                            intUndoPos = 1
                            ReDim bmpUndoRedo(intUndoState)
                            bmpUndoRedo(0) = frmMain.imgMain.Image.Clone
                        Catch ex As Exception
                        End Try
                        Call AfterLoad()
                        bmpCache = Nothing
                        My.Computer.Clipboard.Clear()
                        bmpCropBitmap = Nothing
                        frmMain.imgResult.Image = Nothing
                        booIsPatternSaved = True
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Returns one part of a file path chosen by intAction. For "C:\img\wall.png", actions 0 to 4
    ''' give "C:\img\", "wall", ".png", "wall.png" and "C:\img\wall". A path without an extension,
    ''' or an action outside 0 to 4, yields an empty string.
    ''' </summary>
    Public Function ExtractFromPath(ByVal strFileName As String, ByVal intAction As Integer) As String
        Dim strBase As String = ""
        If Path.HasExtension(strFileName) Then
            Select Case intAction
                Case 0
                    strBase = Path.GetDirectoryName(strFileName) & "\"
                Case 1
                    strBase = Path.GetFileNameWithoutExtension(strFileName)
                Case 2
                    strBase = Path.GetExtension(strFileName)
                Case 3
                    strBase = Path.GetFileName(strFileName)
                Case 4
                    strBase = Path.GetDirectoryName(strFileName) & "\" & Path.GetFileNameWithoutExtension(strFileName)
            End Select
        ElseIf Not Path.HasExtension(strFileName) Then
            strBase = ""
        End If
        Return strBase
    End Function

    ''' <summary>
    ''' Maps a dotted extension to a GDI+ image format. Only all-lower, all-upper and
    ''' leading-capital spellings match, so ".Png" works but ".pNg" does not. Anything unmatched,
    ''' including an extension without its dot, shows a warning and returns Wmf.
    ''' </summary>
    Public Function ReturnImageFormat(ByVal strExtension As String) As System.Drawing.Imaging.ImageFormat
        Select Case strExtension
            Case ".bmp"
                Return Imaging.ImageFormat.Bmp
            Case ".png"
                Return Imaging.ImageFormat.Png
            Case ".jpg"
                Return Imaging.ImageFormat.Jpeg
            Case ".jpeg"
                Return Imaging.ImageFormat.Jpeg
            Case ".tif"
                Return Imaging.ImageFormat.Tiff
            Case ".tiff"
                Return Imaging.ImageFormat.Tiff
            Case ".gif"
                Return Imaging.ImageFormat.Gif
            Case ".ico"
                Return Imaging.ImageFormat.Icon
            Case ".wmf"
                Return Imaging.ImageFormat.Wmf
            Case ".BMP"
                Return Imaging.ImageFormat.Bmp
            Case ".PNG"
                Return Imaging.ImageFormat.Png
            Case ".JPG"
                Return Imaging.ImageFormat.Jpeg
            Case ".JPEG"
                Return Imaging.ImageFormat.Jpeg
            Case ".TIF"
                Return Imaging.ImageFormat.Tiff
            Case ".TIFF"
                Return Imaging.ImageFormat.Tiff
            Case ".GIF"
                Return Imaging.ImageFormat.Gif
            Case ".ICO"
                Return Imaging.ImageFormat.Icon
            Case ".WMF"
                Return Imaging.ImageFormat.Wmf
            Case ".Bmp" : Return Imaging.ImageFormat.Bmp
            Case ".Png" : Return Imaging.ImageFormat.Png
            Case ".Jpg" : Return Imaging.ImageFormat.Jpeg
            Case ".Jpeg" : Return Imaging.ImageFormat.Jpeg
            Case ".Tif" : Return Imaging.ImageFormat.Tiff
            Case ".Tiff" : Return Imaging.ImageFormat.Tiff
            Case ".Gif" : Return Imaging.ImageFormat.Gif
            Case ".Ico" : Return Imaging.ImageFormat.Icon
            Case ".Wmf" : Return Imaging.ImageFormat.Wmf
            Case Else
                MsgBox("Unknown File Format!" & vbNewLine & "The return format will be: ""Wmf(Windows Metafile Image Format)"" ", vbExclamation, "Read I/O Error")
                Return Imaging.ImageFormat.Wmf
        End Select
    End Function

    ''' <summary>
    ''' Returns the direction from the first point to the second in degrees, from 0 to 360, with
    ''' screen y growing downward: right is about 0, up 90, left 180 and down 270. The factor
    ''' 57.29578 is 180/π and turns Atan's radians into degrees. Trace: from (0,0) to (10,-10) the
    ''' first branch gives 90 + (-45) = 45, and to (10,10) the second branch gives 270 + 45 = 315.
    ''' </summary>
    Public Function LineDirection(ByVal sngFrom_X As Single, ByVal sngFrom_Y As Single, ByVal sngTo_X As Single, ByVal sngTo_Y As Single) As Single
        ' Equal y values would divide by zero, so the target is moved up by 0.00001, which sends a
        ' purely horizontal line through the first branch. sngTo_Y is passed ByVal, so the
        ' caller's value is unchanged.
        If sngFrom_Y = sngTo_Y Then
            sngTo_Y = sngFrom_Y - 0.00001F
        End If
        If sngTo_Y < sngFrom_Y Then
            Return 90 + (Math.Atan((sngTo_X - sngFrom_X) / (sngTo_Y - sngFrom_Y)) * 57.29578F)
        Else
            Return 180 + 90 + (Math.Atan((sngTo_X - sngFrom_X) / (sngTo_Y - sngFrom_Y)) * 57.29578F)
        End If
    End Function

    ''' <summary>
    ''' Creates an application object through the Photoshop COM automation library, suppresses its
    ''' dialogs so the open runs without prompts, and opens strPath, keeping the application and
    ''' document in the class fields. Any failure, including an absent library or a file that will
    ''' not open, shows the same installation message.
    ''' </summary>
    Public Sub SendToPS(ByVal strPath As String)
        Try
            PhotoshopApp = New Photoshop.ApplicationClass
            PhotoshopApp.DisplayDialogs = Photoshop.PsDialogModes.psDisplayNoDialogs
            PhotoshopApp.PlaybackDisplayDialogs = Photoshop.PsDialogModes.psDisplayNoDialogs
            photoshopDoc = PhotoshopApp.Open(strPath)
        Catch ex As Exception
            MsgBox("Unable to complete the requested operation! Make sure that 'Adobe Photoshop object Library' is properly installed on your PC", vbExclamation, "File Transfer Error")
        End Try
    End Sub

End Class
