Imports CalsaVel

''' <summary>
''' The tests fill the quick launch slots, shortcuts and send targets, then check what reaches disk,
''' objPath, the dialogs and outside processes.
''' </summary>
Public Class SendTests

    <Fact>
    Public Sub AQuickLaunchSlotLoadsItsImageAndAMiddleClickEmptiesIt()
        Dim frm = Ui.LoadSource()
        ' A blank 12 by 9 bitmap is saved at a temporary path, so loading it can be recognised by
        ' its size.
        Dim strPng = Ui.TempFile(".png")
        Dim bmp As New Bitmap(12, 9)
        bmp.Save(strPng, Imaging.ImageFormat.Png)
        Ui.Run(Sub()
                   ' objPath is shared state. A copy is taken here and put back in Finally.
                   Dim objSaved = objPath.Clone
                   Try
                       ' Slot n keeps its path at index n and its image at n + 10, as the pairs
                       ' 3/13, 5/15 and 0/10 show.
                       objPath(3) = strPng : objPath(13) = New Bitmap(4, 4)
                       frm.panQL_3.BackgroundImage = CType(objPath(13), Bitmap)
                       ' With the pattern flag off, a left click is expected to load the slot's
                       ' path as the source image.
                       booIsPattern(3) = False
                       Ui.Raise(frm.panQL_3, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
                       Assert.Equal(New Size(12, 9), frm.imgMain.Image.Size)
                       ' intButtonIndex names the slot that the middle click empties, clearing
                       ' both its panel image and index 13.
                       intButtonIndex = 3
                       Ui.Raise(frm.panQL_3, "MouseClick", New MouseEventArgs(MouseButtons.Middle, 1, 2, 2, 0))
                       Assert.Null(frm.panQL_3.BackgroundImage)
                       Assert.Null(objPath(13))
                       'Q puts the pattern in the first free slot
                       Dim usr As New UserInteract
                       Ui.Drag(usr, New Point(4, 4), New Point(10, 10))
                       ' The first panel without a background image is the one Q is expected to
                       ' fill.
                       Dim pan = {frm.panQL_0, frm.panQL_1, frm.panQL_2, frm.panQL_3}.First(Function(p) p.BackgroundImage Is Nothing)
                       Ui.Key(usr, Keys.Q)
                       Assert.Same(bmpCropBitmap, pan.BackgroundImage)
                       pan.BackgroundImage = Nothing
                       'A file browsed for a slot and given up leaves the slot as it was; Add stores both
                       intButtonIndex = 5 : objPath(5) = Nothing : objPath(15) = Nothing
                       Dim qb As New frmQuickBrowser
                       qb.Show()
                       ' Ui.FileAnswer answers the browse dialog with the saved file. Button2 then
                       ' gives up, so index 15 stays Nothing.
                       Ui.Answers.Enqueue(Ui.FileAnswer(strPng))
                       qb.tbbBrowse.PerformClick()
                       qb.Button2.PerformClick()
                       Assert.Null(objPath(15))
                       qb = New frmQuickBrowser
                       qb.Show()
                       Ui.Answers.Enqueue(Ui.FileAnswer(strPng))
                       qb.tbbBrowse.PerformClick()
                       ' Button1 stores the path at index 5 and a 12 by 9 bitmap at index 15.
                       qb.Button1.PerformClick()
                       Assert.Equal(strPng, objPath(5))
                       Assert.Equal(New Size(12, 9), CType(objPath(15), Bitmap).Size)
                       frm.panQL_5.BackgroundImage = Nothing : booIsPattern(5) = False
                   Finally
                       objPath = objSaved
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SavedShortcutsKeepOnlyPrograms()
        Dim objSaved = objPath.Clone
        Try
            ' objPath gets 21 entries, indexes 0 to 20.
            objPath = New Object(20) {}
            objPath(0) = "/opt/tools/paint.exe" : objPath(10) = "icon"
            objPath(1) = "/tmp/picture.png" : objPath(11) = "image"
            ' SaveShortcuts writes Shortcuts.sls. Reading it back shows the 0/10 pair kept and the
            ' 1/11 pair emptied.
            SaveShortcuts()
            Dim objRead(20) As Object
            BinSerW.Deserialize(strDefDir & "/Shortcuts.sls", objRead)
            Assert.Equal("/opt/tools/paint.exe", objRead(0))
            Assert.Equal("icon", objRead(10))
            Assert.Null(objRead(1))
            Assert.Null(objRead(11))
        Finally
            objPath = objSaved
            ' The written file is deleted so later tests do not read these shortcuts.
            File.Delete(strDefDir & "/Shortcuts.sls")
        End Try
    End Sub

    <Fact>
    Public Sub SendToPhotoshopHandsItTheWrittenPattern()
        Dim frm = Ui.LoadSource()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Ui.Drag(usr, New Point(4, 4), New Point(20, 14))
                   ' The editor class records each file it opens. The list is cleared so only this
                   ' send is compared.
                   Photoshop.ApplicationClass.OpenedFiles.Clear()
                   Ui.Key(usr, Keys.S)
                   ' The path is compared as a string, so its backslashes must match exactly what
                   ' the send passes.
                   Dim strPs = strDefDir & "\TMP\TMP_PS.png"
                   Assert.Equal({strPs}, Photoshop.ApplicationClass.OpenedFiles)
                   ' The Using block releases the sent file once its size has been read. From
                   ' (4,4) to (20,14) gives 16 by 10.
                   Using bmpSent As New Bitmap(strDefDir & "/TMP/TMP_PS.png")
                       Assert.Equal(New Size(16, 10), bmpSent.Size)
                   End Using
                   'MS Paint lives at a Windows path: the code's own message
                   Ui.Answers.Enqueue("OK")
                   Ui.Key(usr, Keys.P)
                   Assert.StartsWith("Send Error", Ui.Seen.Last)
               End Sub)
    End Sub

    <Fact>
    Public Sub ActivationRefusesEveryCodeAndWritesNothing()
        Ui.MainForm()
        Ui.Run(Sub()
                   ' Ui.Within queues an action that runs inside the frmAct dialog when it opens.
                   ' The OK reply after it closes the resulting message.
                   Ui.Answers.Enqueue(Ui.Within(Of frmAct)(Sub(a)
                                                             a.txtCode.Text = "not a number"
                                                             a.tbbActivate.PerformClick()
                                                         End Sub))
                   Ui.Answers.Enqueue("OK")
                   Global.CalsaVel.My.MyProject.Forms.frmAct.ShowDialog()
                   Assert.Contains("Invalid Activation Code!", Ui.Seen.Last)
                   Ui.Answers.Enqueue(Ui.Within(Of frmAct)(Sub(a)
                                                             ' The dialog is expected to show lngPID as the ID.
                                                             Assert.Equal(CStr(lngPID), a.txtID.Text)
                                                             a.txtCode.Text = "123456789"
                                                             a.tbbActivate.PerformClick()
                                                         End Sub))
                   Ui.Answers.Enqueue("OK")
                   Global.CalsaVel.My.MyProject.Forms.frmAct.ShowDialog()
                   Assert.Contains("Activation Failed!", Ui.Seen.Last)
                   ' The empty registry read, the absent file and the cleared flag together show
                   ' that the failed activation recorded nothing.
                   Assert.Throws(Of NullReferenceException)(Function() New UserInteract().RegGet("D_ENTRY\KEY"))
                   Assert.False(File.Exists(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "/MSD/MS_ILL.sys"))
                   Assert.False(booIsRegistered)
                   'Updates are for registered copies only
                   Ui.Answers.Enqueue("OK")
                   Global.CalsaVel.My.MyProject.Forms.frmMain.CheckForUpdatesToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Slice Update: This service is unavailable in trial mode!", Ui.Seen.Last)
               End Sub)
    End Sub

    <Fact>
    Public Sub WebSearchHandsTheBrowserBothAddressesOfTheTypedWords()
        Dim frm = Ui.MainForm()
        ' The log is emptied first, so Ui.Opened(2) returns only this test's two addresses.
        File.WriteAllText(Ui.OpenedLog, "")
        Ui.Run(Sub()
                   frm.SearchWebForImagesToolStripMenuItem.PerformClick()
                   Dim web = Global.CalsaVel.My.MyProject.Forms.frmWebSearch
                   web.txtGoogleIt.Text = "brick wall"
                   web.rbtSearch.Checked = True
                   Ui.Raise(web.btnGo, "Click", EventArgs.Empty)
                   web.rbtImages.Checked = True
                   Ui.Raise(web.btnGo, "Click", EventArgs.Empty)
                   web.Close()
               End Sub)
        ' The addresses are sorted by length so the order of the two clicks does not matter. The
        ' space in the typed words becomes a plus sign.
        Assert.Equal({"http://google.com/search?q=brick+wall", "http://www.google.com/images?hl=en&q=brick+wall"}, Ui.Opened(2).OrderBy(Function(l) l.Length))
    End Sub

    <Fact>
    Public Sub SendToReachEdHandsTheStandInTheTextureOnItsRequestAndTheProgramEnds()
        Dim frm = Ui.LoadSource()
        'The stand-in runs as a process named ReachEd and asks by making Temp/Del
        Dim prcReachEd = Process.Start(New ProcessStartInfo("ReachEd", """" & strDefDir & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Each read waits up to 20 seconds and gives "(nothing)" on a timeout, so a silent process
        ' fails an assertion instead of blocking the test.
        Dim ReadLine = Function()
                           Dim tskLine = prcReachEd.StandardOutput.ReadLineAsync
                           Return If(tskLine.Wait(20000), tskLine.Result, "(nothing)")
                       End Function
        Try
            Dim datEnd = Now.AddSeconds(20)
            ' Checks every 100 ms, for up to 20 seconds, until the process has made Temp/Del.
            Do Until Directory.Exists(strDefDir & "/Temp/Del") Or Now > datEnd : Threading.Thread.Sleep(100) : Loop
            'The program as My.Application runs it, its main window in its main loop, in a domain of
            'its own: there the windows, and the window that Mono posts a quit to, are the program's
            Dim domProgram = AppDomain.CreateDomain("program", Nothing, New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(GetType(SendTests).Assembly.Location)})
            ' Domains share no fields, so the results come back through SetData and GetData.
            Ui.Run(Sub() domProgram.DoCallBack(AddressOf RunTheProgramAndSend))
            ' "ended" is true only if the main loop stopped before the 40-second timer fired.
            Assert.True(CBool(domProgram.GetData("ended")), "the program's main loop goes on after the send")
            Assert.Contains("Data Transfer: Invalid Texture Name!", CStr(domProgram.GetData("seen")))
            Assert.Equal("ReachEd stand-in: waiting for a texture in " & strDefDir, ReadLine())
            ' The name typed as "brick wall" is expected to arrive as 'brickwall', along with the
            ' 16 by 10 pattern.
            Assert.Equal("ReachEd stand-in: received texture 'brickwall' of {Width=16, Height=10}", ReadLine())
        Finally
            'The TMP folder that the closing program removed
            Directory.CreateDirectory(strDefDir & "/TMP")
            ' The process is killed whatever the outcome, so no copy is left running.
            prcReachEd.Kill()
        End Try
        ' The test domain's own form must still be open after the program in the other domain
        ' closes.
        Ui.Run(Sub() Assert.False(frm.IsDisposed))
    End Sub

    'In the program's domain: the main loop, which answers the dialogs; the send comes once the
    'main window's own Load is over, and a loop that the send leaves running is ended after 40 s
    Private Shared Sub RunTheProgramAndSend()
        ' In this domain, My.Forms returns this domain's own frmMain.
        Dim frmProgram = Global.CalsaVel.My.MyProject.Forms.frmMain
        Dim ctxProgram = Global.CalsaVel.My.MyProject.Application.ApplicationContext
        ' BeginInvoke postpones the drag and the send until Load has returned and the message loop
        ' is running.
        AddHandler frmProgram.Load, Sub() frmProgram.BeginInvoke(New Action(Sub()
                                                                                Ui.Drag(New UserInteract, New Point(4, 4), New Point(20, 14))
                                                                                Ui.Raise(frmProgram.rbtSend, "Click", EventArgs.Empty)
                                                                            End Sub))
        ' The replies are queued in the order the dialogs appear: "No", the sample-image choice,
        ' the send dialog's script, then "OK".
        Ui.Answers.Enqueue("No") : Ui.Answers.Enqueue("Start With The Sample Image")
        Ui.Answers.Enqueue(Ui.Within(Of frmSendToReachEd)(Sub(snd)
                                                              'An emptied name is the mistake the dialog checks for
                                                              snd.txtFileName.Text = "x" : snd.txtFileName.Text = ""
                                                              ' The first click with an empty name is expected to
                                                              ' show the invalid-name message, and the second
                                                              ' click sends with the typed name.
                                                              Ui.Raise(snd.ReachEdButton1, "Click", EventArgs.Empty)
                                                              snd.txtFileName.Text = "brick wall"
                                                              Ui.Raise(snd.ReachEdButton1, "Click", EventArgs.Empty)
                                                          End Sub))
        Ui.Answers.Enqueue("OK")
        ' Every 50 ms the timer calls Ui.Answer on the UI thread, which answers whatever dialog is
        ' open while modal loops hold the thread.
        Dim tmrAnswer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmrAnswer.Tick, AddressOf Ui.Answer
        tmrAnswer.Start()
        Dim booTimedOut As Boolean
        Dim tmrLimit As New System.Windows.Forms.Timer With {.Interval = 40000}
        ' The 40-second guard marks the timeout, clears MainForm and ends the thread's loop, so
        ' Application.Run returns.
        AddHandler tmrLimit.Tick, Sub()
                                      booTimedOut = True
                                      ctxProgram.MainForm = Nothing
                                      ctxProgram.ExitThread()
                                  End Sub
        tmrLimit.Start()
        ' MainForm is set just before Run, so closing that form is what ends the loop normally.
        ctxProgram.MainForm = frmProgram
        Application.Run(ctxProgram)
        AppDomain.CurrentDomain.SetData("ended", Not booTimedOut)
        ' Ui.Seen is joined with " | " into one string that the test domain can search.
        AppDomain.CurrentDomain.SetData("seen", String.Join(" | ", Ui.Seen))
    End Sub

End Class
