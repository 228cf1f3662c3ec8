Imports System.IO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports System.Threading
Imports System.Media
Imports System.Management

'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN 'MAIN
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    '*****************
    'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD 'FORM_LOAD
    '*****************
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '######Delete Update Files In case they are available######
            Visible = False
            Application.VisualStyleState = VisualStyles.VisualStyleState.NoneEnabled
            'Delete the old security files from Slice ver 1.4.6 and older into new Microsoft folder
            If IO.Directory.Exists(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Microsoft.NET_INS") = True Then
                ' RenameDirectory takes only a new name, not a path, so the folder stays under
                ' Program Files and is renamed to "MSD".
                My.Computer.FileSystem.RenameDirectory(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Microsoft.NET_INS", "MSD") : Console.Beep()
                MsgBox("Security settings for versions under '1.4.7' have been successfully updated!", MsgBoxStyle.Information, "Slice Software Activation System")
            End If
            Application.VisualStyleState = VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
            Visible = True
        Catch ex As Exception
            MsgBox("Critical error has occured while updating 'Slice' security settings!" & vbNewLine & "If the problem persists, please contact us: support@mail.example  Thank You!", MsgBoxStyle.Critical, "Slice Software Activation System")
        End Try
        ' Each GoTo only jumps to the next line, so all three files are checked on their own. The
        ' relative names resolve against the current directory, which is the same folder strDefDir
        ' takes below.
        If IO.File.Exists("Slice_Updater.exe") = True Then Microsoft.VisualBasic.FileSystem.Kill("Slice_Updater.exe") Else GoTo CheckUpdtCLI
CheckUpdtCLI:
        If IO.File.Exists("SLC_UPDT.exe") = True Then Microsoft.VisualBasic.FileSystem.Kill("SLC_UPDT.exe") Else GoTo DeleteOldIco
DeleteOldIco:
        If IO.File.Exists("slc.ico") = True Then Microsoft.VisualBasic.FileSystem.Kill("slc.ico") Else GoTo InitializeAndLoadBars

        '######Initialize and Load Bars
InitializeAndLoadBars:
        InitializePhysObj()

        '######(Hide grid) Set Main Background every time when a Grid is enabled again(Show grid button is clicked)
        imgResult.BackgroundImage = imgMain.BackgroundImage
        '######Create custom 'Instant background when the form loads for the first time
        Dim frmInstant As New Windows.Forms.Form
        ' This borderless, stretched form is shown maximized to cover the screen while loading
        ' runs. It is disposed near the end of Load.
        frmInstant.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        frmInstant.BackgroundImageLayout = ImageLayout.Stretch
        frmInstant.BackgroundImage = frmRectFill.BackgroundImage
        lblAdjShowHide.BackColor = Color.FromArgb(30, 50, 50, 50)

        ' Right-aligns grpFine with a 65 pixel margin. For example, Width 1200 and grpFine.Width
        ' 300 give X = 835. LocationChanged and Resize use the same formula.
        grpFine.Location = New Point(Width - (grpFine.Width + 65), 0)
        panBackgr.Dock = DockStyle.Fill
        ' Placing controls at -200,-200 keeps them on the form but out of view. imgEX1 still
        ' supplies the starting image below.
        trbZoomInOut.Location = New Point(-200, -200)
        lblFont.Location = New Point(-200, -200)
        imgEX1.Location = New Point(-200, -200)
        imgEX2.Location = New Point(-200, -200)
        imgEX3.Location = New Point(-200, -200)
        imgMain.AllowDrop = True : imgPreview.AllowDrop = True
        ' Every settings, skin, shortcut and manual path below is built from this directory.
        strDefDir = My.Computer.FileSystem.CurrentDirectory
        frmInstant.Show() : frmInstant.WindowState = FormWindowState.Maximized
        'Check for CalsaVel updates
        APy()
        '######Show 1'st time dialog(welcome) to guide the users in using Slice
        If Not My.Computer.FileSystem.FileExists(strDefDir & "\Settings.sls") And booActivationProcessing = True Then
            frmInstant.Show() : frmInstant.WindowState = FormWindowState.Maximized
            Dim msgResult As MsgBoxResult = MsgBox("Thank you for purchasing CalsaVel!" & vbCrLf & "First time to CalsaVel? Do you want to read the user manual now?", MsgBoxStyle.YesNo, "Welcome!")
            If msgResult = MsgBoxResult.Yes Then
                If File.Exists(strDefDir & "\UserManual.pdf") Then
                    Try
                        ' Opens the PDF with its associated viewer. Any failure here shows the
                        ' same message as a missing file.
                        OpenWithShell(strDefDir & "\UserManual.pdf")
                    Catch ex As Exception
                        MsgBox("User Manual is corrupted or missing!", MsgBoxStyle.Exclamation, "Read I/O Error")
                    End Try
                Else
                    MsgBox("User Manual is corrupted or missing!", MsgBoxStyle.Exclamation, "Read I/O Error")
                End If
            End If
            frmWelcome.ShowDialog()
        Else
            If My.Computer.FileSystem.FileExists(strDefDir & "\Settings.sls") And booActivationProcessing = True Then frmWelcome.ShowDialog()
        End If
        trbZoomInOut.SendToBack()
        '######Check for write access to the drive that holds the executable file of CalsaVel... this is done in case after an extraction on a readonly device, a new settings file must be created!
        Try
            ' Creating TMP also tests that this folder can be written to, which saving
            ' Settings.sls needs later.
            My.Computer.FileSystem.CreateDirectory(strDefDir & "\TMP")
        Catch ex As Exception
            MsgBox("CalsaVel cannot operate on Read Only Memory(ROM) storage devices!" & vbNewLine & "Copy the program executable into HDD, SSD or other write enabled data storage device!" & vbNewLine & "The program will now shut down!", MsgBoxStyle.Exclamation, "Unsupported Device Error")
            Me.Dispose()
            Exit Sub
        End Try

        'Performance Improvements(for animation)
        SetStyle(ControlStyles.DoubleBuffer, True)
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' The style flags set above only take effect once UpdateStyles is called.
        UpdateStyles()

        ' penMyPen is created at intCropPenSize but then narrowed to 1. A saved o(8) may replace
        ' that width later.
        penRegionPen = New Pen(Brushes.Black, intCropPenSize) : penMyPen = New Pen(Brushes.Cyan, intCropPenSize) : penMyPen.DashStyle = DashStyle.Solid : penMyPen.Width = 1 'Set the Pens for the Grid lines to the default skin
        ' Cloning gives imgMain its own image, so later edits do not reach imgEX1.
        imgMain.Image = CType(imgEX1.Image.Clone, Image)
        imgMain.Size = New Size(imgMain.Image.Width + 10, imgMain.Image.Height + 10)
        ' For a 256x256 image, grpSource becomes 266 wide and 271 high here, then 311x306 below.
        ' grpResult.Left is taken before the +45, so it is 79+266+45 = 390.
        grpSource.Left = 79 : grpSource.Top = 60 : grpSource.Size = imgMain.Image.Size : grpSource.Width += 10 : grpSource.Height += 15
        grpResult.Left = grpSource.Right + 45 : grpResult.Top = grpSource.Top
        imgMain.Location = New Point(20, 10)
        grpSource.Width += 45 : grpSource.Height += 35
        'Show the magnifier
        Try : frmMagnifier.Show(Me) : frmMagnifier.Location = New Point(Right - (frmMagnifier.Width + 55), Top + 285) : Catch ex As Exception : End Try

        '######Resize Bitmap to fit into imgMain size
        bmpResizeX = CType(imgMain.Image, Bitmap)

        '##################################load settings file(recovered last session)
        Dim o(16) As Object
        ' o holds 17 entries, 0 to 16. If a read or cast fails partway, the assignments already
        ' made stay in place and the rest are skipped.
        Try
            'Loads a settings file whether is saved or not saved when the program is closed and the "Settings.sls" is present in 'strDefDir' specified directory!
            If My.Computer.FileSystem.FileExists(strDefDir & "\Settings.sls") Then
                ' The single colour in o(0) is shared by penMyPen and all five pob markers.
                BinSerW.Deserialize(strDefDir & "\Settings.sls", o) : penMyPen.Color = DirectCast(o(0), Color) : pobWest.BackColor = DirectCast(o(0), Color) : pobEast.BackColor = DirectCast(o(0), Color) : pobNorth.BackColor = DirectCast(o(0), Color) : pobSouth.BackColor = DirectCast(o(0), Color) : pobCenter.BackColor = DirectCast(o(0), Color)
                ' ReDim to intUndoState gives intUndoState+1 slots, so 50 gives 51. Slot 0 holds
                ' the current image, and intUndoPos 1 is the next slot to fill.
                pobWest.intOriginalID = 2 : pobEast.intOriginalID = 3 : pobNorth.intOriginalID = 0 : pobSouth.intOriginalID = 1 : penMyPen.DashStyle = CType(o(1), DashStyle) : DontSnapWindowsToolStripMenuItem.Text = CType(o(2), String) : itpInterpolation = CType(o(3), InterpolationMode) : intUndoState = CType(o(4), Integer) : ReDim bmpUndoRedo(intUndoState) : bmpUndoRedo(0) = CType(imgMain.Image.Clone, Bitmap) : intUndoPos = 1 : penGridPen.Color = DirectCast(o(5), Color) : penRegionPen.Color = DirectCast(o(6), Color) : penRegionPen.Width = CType(o(7), Single) : penMyPen.Width = CType(o(8), Single) 'o(9) is the last position of 'Legacy' Quick Launch dock toggle button = boolean
                intCrossSize = CType(o(12), Integer) : booUseSliceControlBox = CType(o(13), Boolean) : booTooltip = CType(o(14), Boolean) : booPreserveZoomLVL = CType(o(15), Boolean) : booAutoUpdates = CType(o(16), Boolean)
                Select Case booPreserveZoomLVL
                    Case False : mnusPreserveZoomLVL.Text = "Preserve Zoom Level"
                    Case True : mnusPreserveZoomLVL.Text = "Don't Preserve Zoom Level"
                End Select
                ' booTooltip was already set from o(14) above. This line also disposes ToolTip1.
                If o(14) = False Then booTooltip = False : ToolTip1.Dispose() 'Hide New Generation Tooltips in case they have been disabled in a previous session

                ' The docks are only moved when the saved flag is True. Otherwise the designer
                ' layout stays.
                If o(9) = True Then
                    panQuickLaunch.Dock = DockStyle.Right
                    lblLeftRight.Text = "<"
                End If
                If o(10) = True Then
                    panInstant.Dock = DockStyle.Bottom
                    lblUpDown.Text = "/\"
                End If
                mnuRtm.Text = CStr(o(11)) 'RTM = True when you stop window resizing. Also, the bug from the changing status of the current document's background image every time when you load your program and the image is different, has been corrected when this function is activated!
            Else
                'Do the following if the program doesn't have any setting file in 'strDefDir'.
                UsrInteract.EnableDisableVisualStyles(True)  'Enable visual styles
                ' With no settings file, these defaults apply: 50 undo levels (51 slots), and
                ' automatic updates on.
                intUndoState = 50 : ReDim bmpUndoRedo(intUndoState) : bmpUndoRedo(0) = CType(imgMain.Image.Clone, Bitmap) : intUndoPos = 1 'Set undo levels to 50 and initialize Undo/Redo variables
                booAutoUpdates = True
            End If
        Catch ex As Exception
            MsgBox("CalsaVel can't retrieve information from the resource files('Settings.sls', 'Shortcuts.sls' and 'Skin.slt')!" & vbNewLine & "This error occurs mostly when the resource files are corrupted or their version is old!", MsgBoxStyle.Exclamation, "System Read I/O Error")
        End Try
        '##############load shortcuts from the Shortcuts.sls file under the specified(strDefDir) directory.
        trbZoomInOut.Focus()
        LoadShortcuts()
        '#############load the Skin.slt file(main, source and result panels).
        imgPreview.Size = New Size(Screen.PrimaryScreen.WorkingArea.Width * 2, Screen.PrimaryScreen.WorkingArea.Height * 2) : imgPreview.Location = New Point(-300, -300) 'Resize the preview image box on Load
        If My.Computer.FileSystem.FileExists(strDefDir & "\Skin.slt") Then
            Try
                ' Skin.slt holds 7 entries. i(0) is the panel colour, i(1) to i(4) colour the
                ' instant, quick launch, menu and status bars, i(5) sets dynamic colour and i(6)
                ' sets visual styles. Any failure is ignored, and the colours applied so far stay
                ' in place.
                Dim i(6) As Object
                BinSerW.Deserialize(strDefDir & "\Skin.slt", i)
                grpBckgrRes.BackColor = DirectCast(i(0), Color) : grpMerge.BackColor = DirectCast(i(1), Color) : grpFine.BackColor = DirectCast(i(0), Color) : frmMagnifier.panTools.BackColor = DirectCast(i(0), Color) : grpResult.BackColor = DirectCast(i(0), Color)
                grpSource.BackColor = DirectCast(i(0), Color) : panInstant.BackColor = DirectCast(i(1), Color) : panQuickLaunch.BackColor = DirectCast(i(2), Color) : MenuStrip1.BackColor = DirectCast(i(3), Color) : txtStatusBar.BackColor = DirectCast(i(4), Color) : booDynamicColor = CType(i(5), Boolean)
                booVisualStyles = CType(i(6), Boolean)
                Select Case booVisualStyles
                    Case False : UsrInteract.EnableDisableVisualStylesOnLoad(False)
                    Case True : UsrInteract.EnableDisableVisualStylesOnLoad(True)
                End Select
                ' Panels without their own toolbar background all take panInstant's background
                ' image.
                panSrcImgCtrl.BackgroundImage = panInstant.BackgroundImage : grpBckgrRes.BackgroundImage = panInstant.BackgroundImage : grpFine.BackgroundImage = panInstant.BackgroundImage : lblSeamRetouch.BackgroundImage = panInstant.BackgroundImage : grpMerge.BackgroundImage = panInstant.BackgroundImage : grpControlPanel.BackgroundImage = panInstant.BackgroundImage
                DPreview3ToolStripMenuItem.Image = tbb3D.BackgroundImage : SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem.Image = btnSwitch.BackgroundImage : TilePreviewModeSpaceBarToolStripMenuItem.Image = tbbShowHide.BackgroundImage : OnlineHelpToolStripMenuItem.Image = frmControlBox.btnSlice.BackgroundImage : CheckForUpdatesToolStripMenuItem.Image = frmUpdate.Icon.ToBitmap : clipinsert.Image = winclip.Image : cacheinsert.Image = dwcache.Image
                GeneratedPatternHorizontalToolStripMenuItem.Image = HorizontalToolStripMenuItem.Image : GeneratedPatternVerticalToolStripMenuItem.Image = VerticalToolStripMenuItem.Image : ImageFileToolStripMenuItem.Image = ImageToolStripMenuItem.Image : SaveCalsaVelProtectedFilesclToolStrip.Image = CalsaVelProtectedFilesclToolStripMenuItem.Image : RectangleFilledWithTextureToolStripMenu.Image = TestTexturePatternXToolStripMenuItem.Image : FAQFrequentlyAskedQuestionsToolStripMenuItem.Image = frmControlBox.btnSlice.BackgroundImage : AdobePhotoshopToolStripMenuItem.Image = panSendToPS.BackgroundImage : MSPaintToolStripMenuItem.Image = panSendToPaint.BackgroundImage
                frmMagnifier.panTools.BackgroundImage = panInstant.BackgroundImage : Refresh() : frmMagnifier.Refresh() 'Reset background image(if no custom tollbar background is selected) and refresh buttons
            Catch ex As Exception
            End Try
        End If
        If MainServ.IsReachEdRunning() = True Then rbtSend.Show()
        frmInstant.Dispose() : panLocation.Visible = False
        Try : cobSeamRetouch.Text = "Both" : Catch ex As Exception : End Try 'Disable the Window Fading BUG(some times, rarely, the window is semi-transparent when testing CalsaVel after loading the settings file) by making the program to change the dropdown of the combobox(used for MDI preview) before it is completely initialized. Don't worry, the text will automatically revert to 'Both'.
        ' In a single-line If, the Else covers both statements after it. So AdjustControlBox only
        ' runs when the classic control box is used.
        Try : If booUseSliceControlBox = True Then frmControlBox.Show(Me) Else ControlBox = True : AdjustControlBox(frmControlBox) 'So you've disabled the dockable superbar? I will display the classic CloseButton/CommandButtons
        Catch ex As Exception : End Try
        grpControlPanel.BackColor = panInstant.BackColor
        ' Integer division centres the panel. For example, Width 1200 and panel width 400 give
        ' Left = 600 - 200 = 400.
        grpControlPanel.Left = Me.Width \ 2 - grpControlPanel.Width \ 2
        rbtFlat.Checked = True 'Simulate a true Radio Button click on the default case of resize algorithm
        ' Each booNewClick flag is checked in turn, so several start-up actions can run one after
        ' another once loading is done.
        If booNewClick(0) = True Then NewToolStripMenuItem.PerformClick()
        If booNewClick(1) = True Then UsrInteract.TestLoad()
        If booNewClick(2) = True Then UsrInteract.ImgLoad()
        If booNewClick(3) = True Then UsrInteract.SlcLoad()
        If booNewClick(4) = True Then frmBatchConfig.ShowDialog()
        If booNewClick(5) = True Then CheckForUpdatesToolStripMenuItem.PerformClick()
        ' The automatic update check runs last, after all settings have been applied.
        MainServ.AutomaticUpdate()
    End Sub

    '*****************
    'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED 'FORM_LOCATION_CHANGED
    '*****************
    Private Sub frmMain_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged
        ' Errors from AdjustControlBox are ignored, so a move never stops on them.
        Try : AdjustControlBox(frmControlBox) : Catch ex As Exception : End Try
        Select Case Me.WindowState
            Case FormWindowState.Normal
                ' Snapping follows the menu text. It only happens while the text is exactly "Don't
                ' Snap Windows", which is the value saved in o(2).
                Try : If DontSnapWindowsToolStripMenuItem.Text = "Don't Snap Windows" Then frmMagnifier.Location = New Point(Me.Left + Me.Width, Me.Top)
                Catch ex As Exception
                End Try
            Case FormWindowState.Maximized
                Try : frmMagnifier.Location = New Point(Me.Right - (frmMagnifier.Width + 55), Me.Top + 285)
                Catch ex As Exception : End Try
        End Select
        ' Repositioning is skipped while grpFine.Top is -500 or tbbShowHide is Gold. Here Top is
        ' reset to 0, whereas Resize keeps the current Top.
        If grpFine.Top <> -500 And tbbShowHide.BackColor <> Color.Gold Then grpFine.Location = New Point(Width - (grpFine.Width + 65), 0)
    End Sub

    '*******************************************************
    'FORM_Lost_Focus 'FORM_Lost_Focus 'FORM_Lost_Focus
    '*******************************************************
    Private Sub frmMain_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus '*This prevents keyboard lock-down(Ctrl_Down/Shift_Down lock when the mouse is hovered outside the form and a shortcut that is dependent on key press is pressed..)*'
        booCtrlDown = False : booShiftDown = False
    End Sub

    '*******************************************************
    'FORM_Mouse_Down 'FORM_Mouse_Down 'FORM_Mouse_Down
    '*******************************************************
    Private Sub frmMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' The start point is in screen coordinates, from MousePosition. Buttons other than the
        ' left one do nothing.
        If e.Button = Windows.Forms.MouseButtons.Left Then booFrmMouseDown = True : Cursor = Cursors.NoMove2D : initX = MousePosition.X : initY = MousePosition.Y Else GoTo 696969
696969:
    End Sub

    '*******************************************************
    'FORM_Mouse_Up            'FORM_Mouse_Up          'FORM_Mouse_Up
    '*******************************************************
    Private Sub frmMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        booFrmMouseDown = False
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' finX and finY add up the drag offset over all drags. For example, pressing at X 500
            ' and releasing at X 450 adds 50, so positive values mean the mouse moved left or up.
            finX += initX - MousePosition.X : finY += initY - MousePosition.Y
        Else
            ' A right click toggles the grid by clicking btnGrid.
            If e.Button = Windows.Forms.MouseButtons.Right Then btnGrid.PerformClick() : Exit Sub
        End If
    End Sub


    '*******************************************************
    'FORM_Mouse_Move          'FORM_Mouse_Move        'FORM_Mouse_Move
    '*******************************************************
    Private Sub frmMain_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Render runs on every mouse move. Focus passes through trbZoomInOut and ends on
        ' nudDistance.
        Render()
        trbZoomInOut.Focus()
        If booFrmMouseDown = True Then Cursor = Cursors.NoMove2D Else Cursor = Cursors.Hand
        nudDistance.Focus()
    End Sub

    '******************************************************************
    'Do the window resize algorithm when not using the tollbar and only (with or without mouse draging). 
    'When dragging the title bar, resizing the form is done by the panel with a low anchor('panBackgr')
    '******************************************************************
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any width or height under 300 is set to 400, so 250 becomes 400. Setting it raises
        ' Resize again, but the new value passes the check.
        If Me.Width < 300 Then Me.Width = 400
        If Me.Height < 300 Then Me.Height = 400
        Try
            AdjustControlBox(frmControlBox)
            Select Case WindowState
                ' The maximize button text shows " ] [ " when maximized and " [ ] " in normal
                ' state.
                Case FormWindowState.Maximized : frmControlBox.rebMaximize.Text = " ] [ "
                Case FormWindowState.Normal : frmControlBox.rebMaximize.Text = " [ ] "
            End Select
        Catch ex As Exception
        End Try
        If WindowState = FormWindowState.Normal AndAlso tbbShowHide.BackColor <> Color.Gold Then
            Try
                grpFine.Location = New Point(Width - (grpFine.Width + 65), grpFine.Top) : lblAdjShowHide.Text = "dock tools"
                If DontSnapWindowsToolStripMenuItem.Text = "Don't Snap Windows" Then frmMagnifier.Location = New Point(Me.Left + Me.Width, Me.Top)
            Catch ex As Exception
            End Try
        End If
        Try : grpControlPanel.Left = Me.Width \ 2 - grpControlPanel.Width \ 2 : Catch ex As Exception : End Try
        ' This runs on every resize, whatever the window state.
        grpMapping.Show() : lblAdjShowHide.Text = "dock tools"
    End Sub

End Class
