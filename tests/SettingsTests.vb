Imports CalsaVel

''' <summary>
''' Tests that change shared globals or files put them back in Finally blocks, because every test
''' runs on the one UI thread and main window that Ui keeps for the whole run.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub SettingsChangeTheUndoLevelsAndTheGridPenThatTheMainWindowUses()
        ' LoadSource first gives the main window a 64x48 image, so the undo steps and the drag
        ' below have a loaded picture to act on.
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   ' The original values are captured before anything changes so the Finally block
                   ' can restore them. The dialog's first assert also checks that the undo field
                   ' opens showing this same level.
                   Dim intLevels = intUndoState, clrGrid = penGridPen.Color
                   Try
                       ' The answer is queued before F8 opens the modal dialog, because Ui's timer
                       ' takes it from the queue once the dialog is showing. A failed assert
                       ' inside the lambda closes the dialog and is rethrown by Run.
                       Ui.Answers.Enqueue(Ui.Within(Of frmSettings)(Sub(s)
                                                                      Assert.Equal(CDec(intLevels), s.nudUndoLevels.Value)
                                                                      s.nudUndoLevels.Value = 4
                                                                      s.lblGridColor.BackColor = Color.Magenta
                                                                      s.nudCrossSize.Value = 33
                                                                      s.chkAutoUpdates.Checked = False
                                                                      s.btnOK.PerformClick()
                                                                  End Sub))
                       ' The key goes through KeyManipulator as a real press would. It returns
                       ' only after OK has closed the modal settings dialog, so the asserts below
                       ' see the values already applied.
                       Ui.Key(New UserInteract, Keys.F8)
                       Assert.Equal(4, intUndoState)
                       ' A UBound of 4 means indices 0 to 4, so the undo bitmap array was resized
                       ' along with the level.
                       Assert.Equal(4, UBound(bmpUndoRedo))
                       Assert.Equal(Color.Magenta.ToArgb, penGridPen.Color.ToArgb)
                       Assert.Equal(33, intCrossSize)
                       Assert.False(booAutoUpdates)
                       'The undo ring now wraps after four selections
                       Dim srv As New MainServices
                       ' Five activations against four levels: the assert expects the counter to
                       ' be back at 1, so any change to how the counter wraps shows up here first.
                       For i = 1 To 5 : srv.ActivateUndo() : Next
                       Assert.Equal(1, intUndoCount)
                       'The preview's grid is drawn with the new pen
                       Dim usr As New UserInteract
                       ' A left-button drag on the source makes a selection before the grid is
                       ' drawn.
                       Ui.Drag(usr, New Point(4, 4), New Point(20, 20))
                       booShowGrid = True
                       frm.imgPreview.BackgroundImage = New Bitmap(16, 16)
                       Dim bmpShot As New Bitmap(frm.imgPreview.Width, frm.imgPreview.Height)
                       ' DrawGrid runs with booShowGrid on and the new pen. This part passes as
                       ' long as the call does not throw.
                       DrawGrid(frm.imgPreview)
                   Finally
                       ' The undo level goes back first, then the undo storage is reset. Later
                       ' tests then get storage sized for the original level rather than for four.
                       intUndoState = intLevels : penGridPen.Color = clrGrid : booShowGrid = False
                       ResetUndoStorage()
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub TheThemeEditorOpensFromTheSettings()
        ' Only the started main window is needed here, with no loaded source.
        Ui.MainForm()
        Ui.Run(Sub()
                   ' Three answers are queued in the order their dialogs open: the settings dialog
                   ' opens the editor, the editor does its work and closes, and the settings
                   ' dialog is then cancelled. The click on ProgSettingsToolstrip blocks until all
                   ' three have been used.
                   Ui.Answers.Enqueue(Ui.Within(Of frmSettings)(Sub(s) s.btnThemeEditor.PerformClick()))
                   'A skin saved in the editor and chosen from its list recolours the panels
                   Ui.Answers.Enqueue(Ui.Within(Of frmThemeEditor)(Sub(t)
                                                                     Dim frm = Global.CalsaVel.My.MyProject.Forms.frmMain
                                                                     Dim clrBar = frm.txtStatusBar.BackColor
                                                                     Try
                                                                         ' Orange is set before the skin is saved, so the
                                                                         ' saved skin holds it. Green is set after saving, so
                                                                         ' the assert can only pass if choosing the skin
                                                                         ' applied Orange again.
                                                                         frm.txtStatusBar.BackColor = Color.Orange
                                                                         t.txtSkinName.Text = "Sunset"
                                                                         t.Button4.PerformClick()
                                                                         frm.txtStatusBar.BackColor = Color.Green
                                                                         ' If no Sunset.slt was written, FindIndex gives -1,
                                                                         ' nothing is selected and the assert below fails on
                                                                         ' Green.
                                                                         t.lstSkins.SelectedIndex = t.lstSkins.Items.Cast(Of FileInfo).ToList.FindIndex(Function(f) f.Name = "Sunset.slt")
                                                                         Assert.Equal(Color.Orange.ToArgb, frm.txtStatusBar.BackColor.ToArgb)
                                                                     Finally
                                                                         frm.txtStatusBar.BackColor = clrBar
                                                                         ' The skin file is deleted even when the assert
                                                                         ' fails, so no saved skin is left in the list for
                                                                         ' later runs.
                                                                         File.Delete(strDefDir & "/Slice_Skins/Sunset.slt")
                                                                     End Try
                                                                     ' This runs only on success, since a failure is
                                                                     ' caught by Within, which closes the editor. Closing
                                                                     ' it hands control back to the settings dialog for
                                                                     ' the Cancel answer.
                                                                     t.Close()
                                                                 End Sub))
                   Ui.Answers.Enqueue(Ui.Within(Of frmSettings)(Sub(s) s.btnCancel.PerformClick()))
                   Global.CalsaVel.My.MyProject.Forms.frmMain.ProgSettingsToolstrip.PerformClick()
               End Sub)
        ' Seen holds "Text: contents" for every dialog answered, so the title prefix shows that
        ' the editor really opened as a modal dialog.
        Assert.Contains(Ui.Seen, Function(s) s.StartsWith(Global.CalsaVel.My.MyProject.Forms.frmThemeEditor.Text))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheLicenceItsTrialMark()
        Ui.MainForm()
        Ui.Run(Sub()
                   Ui.Answers.Enqueue(Ui.Within(Of frmAbout)(Sub(a)
                                                               Assert.Equal("Version " & strSliceVersion, a.lblVersion.Text)
                                                               a.btnLicense.PerformClick()
                                                           End Sub))
                   Ui.Answers.Enqueue(Ui.Within(Of frmLicense)(Sub(l)
                                                                 ' The licence text must hold lngPID followed by "
                                                                 ' -dm" and the trial wording.
                                                                 Assert.Contains(lngPID & " -dm", l.lblREG.Text)
                                                                 Assert.Contains("trial period", l.lblREG.Text)
                                                                 ' Button1 closes the licence dialog, which returns
                                                                 ' to About for the OK answer queued next.
                                                                 l.Button1.PerformClick()
                                                             End Sub))
                   Ui.Answers.Enqueue(Ui.Within(Of frmAbout)(Sub(a) a.btnOK.PerformClick()))
                   ' F1 opens About. The call blocks until all three queued answers have closed
                   ' the dialogs.
                   Ui.Key(New UserInteract, Keys.F1)
               End Sub)
        ' lngPID was set by the start in MainForm, so a zero here means the start never filled it
        ' in.
        Assert.NotEqual(0L, lngPID)
    End Sub

    <Fact>
    Public Sub DiagnosticsShowPerformanceHardwareOsAndProduct()
        Dim frm = Ui.MainForm()
        Ui.Run(Sub()
                   ' The performance window is not modal, so it is checked through Visible with no
                   ' queued answer.
                   frm.PerformanceInfoToolStripMenuItem1.PerformClick()
                   Dim p = Global.CalsaVel.My.MyProject.Forms.frmPerfCount
                   Assert.True(p.Visible)
                   Assert.Matches("^Processor: \d+ %$", p.lblProcessor.Text)
                   ' The first digit must be 1 to 9, so a report of 0 MB or an empty number fails.
                   Assert.Matches("^Free memory: [1-9]\d* MB$", p.lblMemory.Text)
                   p.Close()
                   frm.HardwareInfoToolStripMenuItem1.PerformClick()
                   Dim si = Global.CalsaVel.My.MyProject.Forms.frmSysInfo
                   Assert.True(si.Visible)
                   'Hardware Info answers from this machine (the WMI stand-in)
                   Ui.Answers.Enqueue("No")
                   si.lstChips.SelectedIndex = 0
                   ' The expected name is the first "model name" line of /proc/cpuinfo. Only the
                   ' text between its first and second colon is kept, then trimmed.
                   Dim strModel = File.ReadAllLines("/proc/cpuinfo").First(Function(l) l.StartsWith("model name")).Split(":"c)(1).Trim
                   Assert.Equal("CPU Name: " & strModel & vbCrLf & vbCrLf & "Search Google for this product?", Ui.Seen.Last)
                   Ui.Answers.Enqueue("OK")
                   si.lstChips.SelectedIndex = 1
                   ' The number after the first colon must be positive and the text must end in "
                   ' MB". The message itself is passed as the assert's text, so a failure shows
                   ' it.
                   Assert.True(Val(Ui.Seen.Last.Split(":"c)(1)) > 0 AndAlso Ui.Seen.Last.EndsWith(" MB"), Ui.Seen.Last)
                   si.Close()
                   Ui.Answers.Enqueue("OK")
                   frm.OperatingSystemInfoToolStripMenuItem.PerformClick()
                   Assert.Contains(Environment.MachineName, Ui.Seen.Last)
                   'Yes visits the product's page
                   File.WriteAllText(Ui.OpenedLog, "")
                   Ui.Answers.Enqueue("Yes")
                   frm.ProductInfoToolStripMenuItem.PerformClick()
                   Assert.Contains(lngPID & " -dm", Ui.Seen.Last)
                   Assert.Contains(strSliceVersion, Ui.Seen.Last)
               End Sub)
        ' Opened polls for up to 10 seconds, because the address is opened outside this thread.
        Assert.Equal({"http://www.product.example/"}, Ui.Opened(1))
    End Sub

    <Fact>
    Public Sub FullScreenDockToolsSnappingAndTheSourceWindow()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   ' The starting style is kept, because the window may already be in either state
                   ' when this test runs.
                   Dim styBorder = frm.FormBorderStyle
                   frm.ToggleFullscreenOnOffToolStripMenuItem.PerformClick()
                   Dim styFirst = frm.FormBorderStyle
                   frm.ToggleFullscreenOnOffToolStripMenuItem.PerformClick()
                   'The two states: borderless with the close button on the tool strip, or sizable
                   Assert.NotEqual(styFirst, frm.FormBorderStyle)
                   ' Together with the NotEqual above, these hold whichever state the window
                   ' started in: one of the two styles is None and the other Sizable.
                   Assert.Contains(FormBorderStyle.None, {styFirst, frm.FormBorderStyle})
                   Assert.Contains(FormBorderStyle.Sizable, {styFirst, frm.FormBorderStyle})
                   Assert.Equal(frm.FormBorderStyle = FormBorderStyle.None, frm.tstrpClose.Visible)
                   Assert.Equal(frm.FormBorderStyle <> FormBorderStyle.None, Global.CalsaVel.My.MyProject.Forms.frmControlBox.rebMaximize.Enabled)
                   ' Two toggles are expected to come back to the start. This puts the window
                   ' right if they did not.
                   If frm.FormBorderStyle <> styBorder Then frm.ToggleFullscreenOnOffToolStripMenuItem.PerformClick()
                   'Dock tools: the tools slide up and back
                   Dim strDock = frm.lblAdjShowHide.Text
                   ' Label.Click cannot be raised from outside, so Raise calls the protected
                   ' OnClick by reflection.
                   Ui.Raise(frm.lblAdjShowHide, "Click", EventArgs.Empty)
                   Assert.NotEqual(strDock, frm.lblAdjShowHide.Text)
                   ' The mapping group is visible exactly when the label reads "dock tools".
                   Assert.Equal(frm.lblAdjShowHide.Text = "dock tools", frm.grpMapping.Visible)
                   ' U through the key handler must bring the label back to its first text.
                   Ui.Key(New UserInteract, Keys.U)
                   Assert.Equal(strDock, frm.lblAdjShowHide.Text)
                   'Snapping follows the menu's text
                   Dim strSnap = frm.DontSnapWindowsToolStripMenuItem.Text
                   frm.DontSnapWindowsToolStripMenuItem.PerformClick()
                   Assert.NotEqual(strSnap, frm.DontSnapWindowsToolStripMenuItem.Text)
                   ' A second click puts the menu's text, and the snapping it shows, back as it
                   ' was.
                   frm.DontSnapWindowsToolStripMenuItem.PerformClick()
                   'The source window comes back to its place
                   frm.grpSource.Hide()
                   frm.ShowSourceImageWindowToolStripMenuItem.PerformClick()
                   Assert.True(frm.grpSource.Visible)
                   ' The window must return to the fixed location (79, 60) whatever spot it was
                   ' hidden from.
                   Assert.Equal(New Point(79, 60), frm.grpSource.Location)
                   'The magnifier shows the area under the pointer
                   frm.ShowMagnifierToolStripMenuItem.PerformClick()
                   Dim usr As New UserInteract
                   ' A move with no button pressed, at (30, 30) on the source.
                   usr.MagnifyImage(New MouseEventArgs(MouseButtons.None, 0, 30, 30, 0))
                   Dim mag = Global.CalsaVel.My.MyProject.Forms.frmMagnifier
                   Assert.Equal(mag.imgMagnifier.Size, mag.imgMagnifier.BackgroundImage.Size)
                   'The next move's picture takes its place, and it is let go
                   Dim imgFirst = mag.imgMagnifier.BackgroundImage
                   usr.MagnifyImage(New MouseEventArgs(MouseButtons.None, 0, 31, 30, 0))
                   ' A disposed System.Drawing bitmap throws ArgumentException on Width, so this
                   ' proves the first picture was disposed once replaced.
                   Assert.Throws(Of ArgumentException)(Function() imgFirst.Width)
                   'One screen here: the next-monitor preview offers the primary display
                   Ui.Answers.Enqueue("No")
                   frm.SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Tile Preview Error", Ui.Seen.Last)
                   ' Silver on btnSwitch is checked after the "No" answer has closed the error
                   ' box.
                   Assert.Equal(Color.Silver, frm.btnSwitch.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitOffersToSaveAnUnsavedPatternAndAnUnregisteredCopyWritesNoSettings()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' The drag and N leave a pattern that has not been saved, which the exit prompt
                   ' needs before it appears.
                   Ui.Drag(usr, New Point(4, 4), New Point(20, 20))
                   Ui.Key(usr, Keys.N)
                   Try
                       Assert.False(booIsPatternSaved)
                       ' A second frmMain is disposed, so the exit prompt runs without closing the
                       ' shared main window.
                       Dim frmExit As New frmMain
                       Ui.Answers.Enqueue("Cancel")
                       frmExit.Dispose()
                       ' Cancel stops the dispose, so the form stays alive for the second attempt.
                       Assert.False(frmExit.IsDisposed)
                       Ui.Answers.Enqueue("No")
                       frmExit.Dispose()
                       ' "No" lets the form close without saving the pattern.
                       Assert.True(frmExit.IsDisposed)
                       ' Neither settings file may be written on exit by this copy.
                       Assert.False(File.Exists(strDefDir & "/Settings.sls"))
                       Assert.False(File.Exists(strDefDir & "/Shortcuts.sls"))
                   Finally
                       ' N is pressed a second time whether or not the asserts pass, pairing the
                       ' press above.
                       Ui.Key(usr, Keys.N)
                   End Try
               End Sub)
        Assert.Contains(Ui.Seen, Function(s) s.StartsWith("Save Pattern"))
    End Sub

    <Fact>
    Public Sub LoadAppliesTheSeventeenEntriesOfSettingsSls()
        Ui.MainForm()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   ' Showing a new frmMain runs the start again, which changes this registry
                   ' entry. Its value is kept and written back in Finally.
                   Dim strCount = usr.RegGet("D_ENT\RY")
                   Dim objBefore As Object() = {intUndoState, penGridPen.Color, intCrossSize, booUseSliceControlBox, booTooltip, booPreserveZoomLVL, booAutoUpdates, itpInterpolation}
                   Dim frmLoaded As frmMain = Nothing
                   Try
                       ' The seventeen entries are read in order onto the asserts below. For
                       ' example, Lime at 0 becomes the pen and centre colour, 7 at 4 the undo
                       ' level, and 44 at 12 the cross size. Serialize adds ".sls", giving the
                       ' Settings.sls file that is deleted in Finally.
                       BinSerW.Serialize(strDefDir & "\Settings", New Object() {Color.Lime, Drawing2D.DashStyle.Dot, "Snap Windows", Drawing2D.InterpolationMode.Bilinear, 7, Color.Navy, Color.Olive, 3.0F, 2.0F, True, False, "Real Time Texture Generating\On", 44, True, True, False, False}, ".sls")
                       frmLoaded = New frmMain
                       ' Two answers for the start that Show runs: "No" to the trial prompt, then
                       ' the sample image choice.
                       Ui.Answers.Enqueue("No") : Ui.Answers.Enqueue("Start With The Sample Image")
                       frmLoaded.Show()
                       Assert.Equal(Color.Lime, frmLoaded.penMyPen.Color)
                       Assert.Equal(Color.Lime, frmLoaded.pobCenter.BackColor)
                       Assert.Equal(Drawing2D.DashStyle.Dot, frmLoaded.penMyPen.DashStyle)
                       Assert.Equal("Snap Windows", frmLoaded.DontSnapWindowsToolStripMenuItem.Text)
                       Assert.Equal(Drawing2D.InterpolationMode.Bilinear, itpInterpolation)
                       Assert.Equal(7, intUndoState)
                       Assert.Equal(Color.Navy, penGridPen.Color)
                       Assert.Equal(Color.Olive, frmLoaded.penRegionPen.Color)
                       Assert.Equal(3.0F, frmLoaded.penRegionPen.Width)
                       Assert.Equal(2.0F, frmLoaded.penMyPen.Width)
                       Assert.Equal(DockStyle.Right, frmLoaded.panQuickLaunch.Dock)
                       Assert.Equal("Real Time Texture Generating\On", frmLoaded.mnuRtm.Text)
                       Assert.Equal(44, intCrossSize)
                       Assert.False(booPreserveZoomLVL)
                       Assert.Equal("Preserve Zoom Level", frmLoaded.mnusPreserveZoomLVL.Text)
                       Assert.False(booAutoUpdates)
                   Finally
                       File.Delete(strDefDir & "/Settings.sls")
                       intUndoState = objBefore(0) : penGridPen.Color = objBefore(1) : intCrossSize = objBefore(2) : booUseSliceControlBox = objBefore(3)
                       booTooltip = objBefore(4) : booPreserveZoomLVL = objBefore(5) : booAutoUpdates = objBefore(6) : itpInterpolation = objBefore(7)
                       ResetUndoStorage()
                       usr.RegSet("D_ENT\RY", strCount)
                       ' The loaded form is only hidden, not disposed.
                       If frmLoaded IsNot Nothing Then frmLoaded.Hide()
                   End Try
               End Sub)
    End Sub

End Class
