Imports CalsaVel

Public Class BatchTests

    Private Function MakeImages(ByVal strFolder As String, ByVal ParamArray strNames() As String) As List(Of String)
        Directory.CreateDirectory(strFolder)
        Dim lstPaths As New List(Of String)
        For Each strName In strNames
            Dim bmp As New Bitmap(40, 30)
            For y = 0 To 29 : For x = 0 To 39 : bmp.SetPixel(x, y, Color.FromArgb(x * 6, y * 8, 90)) : Next : Next
            Dim strPath = Path.Combine(strFolder, strName)
            bmp.Save(strPath, Imaging.ImageFormat.Png)
            lstPaths.Add(strPath)
        Next
        Return lstPaths
    End Function

    'Starts the run from frmBatchConfig as F9 opens it, and waits for frmBatchInfo to finish
    Private Function RunBatch(ByVal lstFiles As List(Of String), ByVal actSetUp As Action(Of frmBatchConfig)) As frmBatchInfo
        Dim frmInfo As frmBatchInfo = Nothing
        Ui.Run(Sub()
                   Ui.Answers.Enqueue(Ui.Within(Of frmBatchConfig)(Sub(cfg)
                                                                     lstFiles.ForEach(Sub(f) cfg.lstFileList.Items.Add(f))
                                                                     actSetUp(cfg)
                                                                     cfg.btnStart.PerformClick()
                                                                 End Sub))
                   Ui.Answers.Enqueue("Yes")
                   Ui.Key(New UserInteract, Keys.F9)
                   frmInfo = Global.CalsaVel.My.MyProject.Forms.frmBatchInfo
                   Ui.Answers.Enqueue("OK")
                   'The run's thread reports each file as it starts it; it ends after the last
                   Dim thrRun = CType(GetType(frmBatchInfo).GetField("objNewThread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmInfo), Threading.Thread)
                   Dim datEnd = Now.AddSeconds(30)
                   Do While thrRun.IsAlive And Now < datEnd
                       Application.DoEvents() : Threading.Thread.Sleep(20)
                   Loop
                   Assert.False(thrRun.IsAlive)
                   Assert.Equal("Finish", frmInfo.btnAbort.Text)
               End Sub)
        Return frmInfo
    End Function

    <Fact>
    Public Sub InstantTextureWithASuffixWritesNewFilesAndALog()
        Ui.MainForm()
        Dim strFolder = Path.Combine(Path.GetTempPath, "calsavel-batch-" & Guid.NewGuid.ToString("N"))
        Dim lstFiles = MakeImages(strFolder, "rock.png", "sand.png")
        Dim frmInfo = RunBatch(lstFiles, Sub(cfg)
                                             cfg.rbtNewFile.Checked = True
                                             cfg.txtNewSuffix.Text = "_tile"
                                             cfg.chkOpen.Checked = False : cfg.chkShow.Checked = False
                                         End Sub)
        For Each strName In {"rock_tile.png", "sand_tile.png"}
            Using bmp As New Bitmap(Path.Combine(strFolder, strName))
                Assert.Equal(New Size(40, 30), bmp.Size)
            End Using
        Next
        Ui.Run(Sub()
                   Assert.Contains(strFolder & "\rock_tile.png", frmInfo.lstFiles.Items.Cast(Of String))
                   frmInfo.Dispose()
               End Sub)
        Dim strLog = File.ReadAllText(strDefDir & "/BatchLog.txt")
        Assert.Contains("> Texture Generator: 'Instant Texture'", strLog)
        Assert.Contains(lstFiles(0), strLog)
        Assert.Contains(lstFiles(1), strLog)
        Assert.Contains("Create New File: File Name + _tile", strLog)
    End Sub

End Class
