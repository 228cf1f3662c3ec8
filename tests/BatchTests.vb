Imports CalsaVel

''' <summary>
''' Runs the batch conversion end to end on PNGs made in a fresh temp folder, then checks the
''' written files, the info window's list and BatchLog.txt.
''' </summary>
Public Class BatchTests

    ''' <summary>
    ''' Creates strFolder if needed, writes one 40x30 PNG for each name and returns the full paths
    ''' in the order the names were given.
    ''' </summary>
    Private Function MakeImages(ByVal strFolder As String, ByVal ParamArray strNames() As String) As List(Of String)
        Directory.CreateDirectory(strFolder)
        Dim lstPaths As New List(Of String)
        For Each strName In strNames
            Dim bmp As New Bitmap(40, 30)
            ' Red is x*6 and green y*8, so they peak at 234 and 232 and stay within a byte; every
            ' pixel differs, so any rewrite or resize changes the file's bytes.
            For y = 0 To 29 : For x = 0 To 39 : bmp.SetPixel(x, y, Color.FromArgb(x * 6, y * 8, 90)) : Next : Next
            Dim strPath = Path.Combine(strFolder, strName)
            bmp.Save(strPath, Imaging.ImageFormat.Png)
            lstPaths.Add(strPath)
        Next
        Return lstPaths
    End Function

    'Sets up frmBatchConfig (modeless: under Mono the ShowDialog of a dialog that disposes itself
    'may not return, README) and presses Start. With booThread, Yes starts frmBatchInfo and its
    'thread, and the test waits for it; else No, and BatchProcessing runs on the UI thread, where
    'libgdiplus can't meet the windows' painting of another thread (README)
    Private Function RunBatch(ByVal lstFiles As List(Of String), ByVal actSetUp As Action(Of frmBatchConfig), Optional ByVal booThread As Boolean = True) As frmBatchInfo
        ' Set inside the first Ui.Run block and read after it returns, so the second block and the
        ' caller both see the same form.
        Dim frmInfo As frmBatchInfo = Nothing
        Ui.Run(Sub()
                   ' The My.Forms default instance, which VB makes anew once the previous one has
                   ' been disposed, so each call starts from a fresh dialog.
                   Dim cfg = Global.CalsaVel.My.MyProject.Forms.frmBatchConfig
                   cfg.Show()
                   ' The paths go straight into the list box, with no file picker in between.
                   lstFiles.ForEach(Sub(f) cfg.lstFileList.Items.Add(f))
                   actSetUp(cfg)
                   ' Both answers are queued before the click because the prompts come up while
                   ' PerformClick runs: Yes or No answers the thread question, and OK answers the
                   ' prompt after it.
                   Ui.Answers.Enqueue(If(booThread, "Yes", "No"))
                   Ui.Answers.Enqueue("OK")
                   cfg.btnStart.PerformClick()
                   If booThread Then
                       frmInfo = Global.CalsaVel.My.MyProject.Forms.frmBatchInfo
                   Else
                       ' On this path the test does Start's work itself: it drops the dialog and
                       ' fills the global file array with the paths followed by one Nothing entry.
                       cfg.Dispose()
                       strBatchFileCollection = lstFiles.Concat({Nothing}).ToArray
                       frmInfo = New frmBatchInfo
                       ' Reading Handle creates the form's window, so the run's updates to its
                       ' controls have a window to go to before it is ever shown.
                       Dim hdlInfo = frmInfo.Handle
                       Try
                           ' StartThread is called directly, so the whole run happens on this
                           ' thread and ends in the abort caught below.
                           Call New BatchProcessing(0, frmInfo).StartThread()
                       Catch ex As Threading.ThreadAbortException
                           'The run ends by aborting its own thread
                           Threading.Thread.ResetAbort()
                       End Try
                   End If
               End Sub)
        ' Join gives the run thirty seconds; a False result means it never ended, and the test
        ' fails.
        If booThread Then
            'The run's thread reports each file as it starts it; it ends after the last
            Dim thrRun = CType(GetType(frmBatchInfo).GetField("objNewThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmInfo), Threading.Thread)
            Assert.True(thrRun.Join(30000))
        End If
        ' On both paths, the abort button reading Finish is the sign that the run got past its
        ' last file.
        Ui.Run(Sub() Assert.Equal("Finish", frmInfo.btnAbort.Text))
        Return frmInfo
    End Function

    <Fact>
    Public Sub InstantTextureWithASuffixWritesNewFilesAndALog()
        Ui.MainForm()
        ' A GUID-named folder keeps each run's outputs apart, so files left by earlier runs can't
        ' satisfy the checks.
        Dim strFolder = Path.Combine(Path.GetTempPath, "calsavel-batch-" & Guid.NewGuid.ToString("N"))
        Dim lstFiles = MakeImages(strFolder, "rock.png", "sand.png")
        ' Empties the record of opened files, so the check on Ui.Opened can only see this run's
        ' log.
        File.WriteAllText(Ui.OpenedLog, "")
        Dim frmInfo = RunBatch(lstFiles, Sub(cfg)
                                             ' A suffix goes before the extension: rock.png
                                             ' becomes rock_tile.png, as checked below.
                                             cfg.rbtNewFile.Checked = True
                                             cfg.txtNewSuffix.Text = "_tile"
                                             cfg.chkOpen.Checked = False : cfg.chkShow.Checked = True
                                         End Sub)
        ' With no resize set, each output keeps the source's 40x30.
        For Each strName In {"rock_tile.png", "sand_tile.png"}
            Using bmp As New Bitmap(Path.Combine(strFolder, strName))
                Assert.Equal(New Size(40, 30), bmp.Size)
            End Using
        Next
        Ui.Run(Sub()
                   ' The list shows the folder and name joined with a backslash, whatever the
                   ' platform.
                   Assert.Contains(strFolder & "\rock_tile.png", frmInfo.lstFiles.Items.Cast(Of String))
                   frmInfo.Dispose()
               End Sub)
        Dim strLog = File.ReadAllText(strDefDir & "/BatchLog.txt")
        Assert.Contains("> Texture Generator: 'Instant Texture'", strLog)
        Assert.Contains(lstFiles(0), strLog)
        Assert.Contains(lstFiles(1), strLog)
        Assert.Contains("Create New File: File Name + _tile", strLog)
        'Show Conversion Log hands the log to the desktop's program
        Assert.Equal({strDefDir.Replace("\", "/") & "/BatchLog.txt"}, Ui.Opened(1))
    End Sub

    <Fact>
    Public Sub AFolderOutputWithResizeAndMapsAndARewriteNameTheirFiles()
        Ui.MainForm()
        Dim strFolder = Path.Combine(Path.GetTempPath, "calsavel-batch-" & Guid.NewGuid.ToString("N"))
        ' The output folder exists before the run; the batch writes into it.
        Dim strOut = Path.Combine(strFolder, "out")
        Directory.CreateDirectory(strOut)
        Dim lstFiles = MakeImages(strFolder, "wall.png")
        Dim frmInfo = RunBatch(lstFiles, Sub(cfg)
                                             cfg.chkOpen.Checked = False : cfg.chkShow.Checked = False
                                             cfg.rbtWriteIntoSpecificLocation.Checked = True
                                             'As btnBrowse leaves them when the folder is picked
                                             cfg.txtPath.Text = strOut : strBatchArgs(6) = strOut
                                             cfg.chkNewSize.Checked = True
                                             ' The 40x30 sources double to 80x60, and the maps are
                                             ' made at that size too.
                                             cfg.nudWidth.Value = 80 : cfg.nudHeight.Value = 60
                                             ' Each map is named after the full source name plus
                                             ' _N.png or _B.png: wall.png gives wall.png_N.png.
                                             cfg.chkNormal.Checked = True : cfg.chkBump.Checked = True
                                         End Sub, False)
        'The texture and its _N and _B maps, at the set size, in the folder
        For Each strName In {"wall.png", "wall.png_N.png", "wall.png_B.png"}
            Using bmp As New Bitmap(Path.Combine(strOut, strName))
                Assert.Equal(New Size(80, 60), bmp.Size)
            End Using
        Next
        Ui.Run(Sub()
                   Dim lstNames = frmInfo.lstFiles.Items.Cast(Of String).ToList
                   Assert.Contains(strOut & "\wall.png_N.png", lstNames)
                   Assert.Contains(strOut & "\wall.png_B.png", lstNames)
                   frmInfo.Dispose()
               End Sub)
        ' The log records the chosen output folder.
        Assert.Contains("Write To Specific Location: " & strOut, File.ReadAllText(strDefDir & "/BatchLog.txt"))
        'Rewrite replaces the source file with its texture
        Dim bytSource = File.ReadAllBytes(lstFiles(0))
        frmInfo = RunBatch(lstFiles, Sub(cfg)
                                         cfg.chkOpen.Checked = False : cfg.chkShow.Checked = False
                                         cfg.rbtRewriteFile.Checked = True
                                     End Sub, False)
        Ui.Run(Sub() frmInfo.Dispose())
        ' The file changes but stays 40x30 because no resize is set this time.
        Assert.NotEqual(bytSource, File.ReadAllBytes(lstFiles(0)))
        Using bmp As New Bitmap(lstFiles(0))
            Assert.Equal(New Size(40, 30), bmp.Size)
        End Using
        ' Only the top folder is searched, so the earlier outputs in out don't count, and the
        ' rewrite adds nothing beside wall.png.
        Assert.Equal({lstFiles(0)}, Directory.GetFiles(strFolder, "wall*"))
        'A Targa source is rewritten as a bitmap beside it, and the .tga is left as it was
        Dim strTga = Path.Combine(strFolder, "moss.tga")
        ' The same call at the later check rebuilds these bytes, to show the .tga was never
        ' written to.
        File.WriteAllBytes(strTga, TgaTests.Tga(24, False, True))
        frmInfo = RunBatch({strTga}.ToList, Sub(cfg)
                                                cfg.chkOpen.Checked = False : cfg.chkShow.Checked = False
                                                cfg.rbtRewriteFile.Checked = True
                                                cfg.chkNewSize.Checked = True
                                                cfg.nudWidth.Value = 80 : cfg.nudHeight.Value = 60
                                            End Sub, False)
        Ui.Run(Sub()
                   ' The bitmap takes the source's name with .bmp and is listed in place of the
                   ' .tga.
                   Assert.Contains(strFolder & "\moss.bmp", frmInfo.lstFiles.Items.Cast(Of String))
                   frmInfo.Dispose()
               End Sub)
        Assert.Equal(TgaTests.Tga(24, False, True), File.ReadAllBytes(strTga))
        Using bmp As New Bitmap(Path.Combine(strFolder, "moss.bmp"))
            Assert.Equal(New Size(80, 60), bmp.Size)
        End Using
    End Sub

End Class
