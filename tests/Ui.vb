Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one long-lived UI thread, as the program runs on one, and answers the
''' modal dialogs (MsgBox, ShowDialog) that the code under test opens.
''' </summary>
Public Module Ui
    Private thrUi As Thread
    'Work is posted through this control to the UI thread's message loop
    Private ctlHost As Control
    Private ReadOnly evtReady As New ManualResetEventSlim
    'Button texts to press in the next dialogs, in order; a form's own answer may be a Sub
    Public ReadOnly Answers As New ConcurrentQueue(Of Object)
    'Texts of every dialog answered
    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly DefDir As String = Path.Combine(Path.GetTempPath, "calsavel-tests-" & Process.GetCurrentProcess.Id)

    Public Sub Run(ByVal actWork As Action)
        If thrUi Is Nothing Then
            thrUi = New Thread(AddressOf Loop_)
            thrUi.SetApartmentState(ApartmentState.STA)
            thrUi.IsBackground = True
            thrUi.Start()
            evtReady.Wait()
            'Once the runner has written its summary the process ends at once: Mono's WinForms
            'finalizers and X11 driver can throw or hang at shutdown (run-tests.sh reads the summary)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Process.GetCurrentProcess.Kill()
        End If
        Dim exOut As Exception = Nothing
        Dim evtDone As New ManualResetEventSlim
        ctlHost.BeginInvoke(New Action(Sub()
                                           Try
                                               actWork()
                                           Catch ex As Exception
                                               exOut = ex
                                           Finally
                                               evtDone.Set()
                                           End Try
                                       End Sub))
        If Not evtDone.Wait(60000) Then Throw New TimeoutException("UI work did not finish; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Text & If(f.Modal, "*", ""))) & "; last answered: " & String.Join(" | ", Seen.Skip(Math.Max(0, Seen.Count - 4))))
        If exOut Is Nothing Then exOut = exDialog : exDialog = Nothing
        If exOut IsNot Nothing Then Throw New Exception("UI work failed", exOut)
    End Sub

    Private Sub Loop_()
        Directory.CreateDirectory(DefDir)
        Directory.SetCurrentDirectory(DefDir)
        Dim tmrAnswer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmrAnswer.Tick, AddressOf Answer
        tmrAnswer.Start()
        ctlHost = New Control
        ctlHost.CreateControl()
        evtReady.Set()
        'A message loop as the program's own, so Application.Idle comes as it does there
        Application.Run()
    End Sub

    'Presses the next answer's button in the topmost modal dialog (a timer on each thread with windows)
    Public Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        'The topmost dialog is the last one opened
        For Each frm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).Reverse.Take(1)
            Dim objAnswer As Object = Nothing
            If Not Answers.TryDequeue(objAnswer) Then Return
            SyncLock Seen
                'A message box draws its text itself: Mono keeps it in msgbox_text
                Dim fldText = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Seen.Add(frm.Text & ": " & If(fldText IsNot Nothing, CStr(fldText.GetValue(frm)), String.Join(" ", AllControls(frm).OfType(Of Label).Select(Function(l) l.Text))))
            End SyncLock
            'Answered after this Tick returns: the answer may open the next dialog, and Mono's
            'timer does not tick again inside its own handler
            Dim frmAnswered = frm
            frm.BeginInvoke(New Action(Sub()
                                           If TypeOf objAnswer Is Action(Of Form) Then
                                               DirectCast(objAnswer, Action(Of Form))(frmAnswered)
                                           Else
                                               AllControls(frmAnswered).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = CStr(objAnswer)).PerformClick()
                                           End If
                                       End Sub))
            Return
        Next
    End Sub

    Public Function AllControls(ByVal ctlParent As Control) As IEnumerable(Of Control)
        Return ctlParent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    'The program's own main window, started as My.Application starts it, behind the trial prompt
    Private frmStarted As CalsaVel.frmMain
    'What the main window showed right after the start
    Public StartImageSize As Size, StartControlBoxShown, StartMagnifierShown As Boolean
    Public Function MainForm() As CalsaVel.frmMain
        If frmStarted Is Nothing Then
            Run(Sub()
                    Answers.Enqueue("No")
                    Answers.Enqueue("Start With The Sample Image")
                    frmStarted = CalsaVel.My.MyProject.Forms.frmMain
                    frmStarted.Show()
                    Application.DoEvents()
                    StartImageSize = frmStarted.imgMain.Image.Size
                    StartControlBoxShown = CalsaVel.My.MyProject.Forms.frmControlBox.Visible
                    StartMagnifierShown = CalsaVel.My.MyProject.Forms.frmMagnifier.Visible
                End Sub)
        End If
        Return frmStarted
    End Function

    'A 64x48 source with a horizontal and vertical gradient, loaded as the program loads one,
    'with every generator off
    Public Function LoadSource() As CalsaVel.frmMain
        Dim frm = MainForm()
        Run(Sub()
                Dim srv As New CalsaVel.MainServices
                'Out of the tile and 3D previews, and every generator off
                Call New CalsaVel.UserInteract().ShowMenus()
                srv.TurnHybridOff()
                If frm.lblFlip.BorderStyle = BorderStyle.Fixed3D Then srv.WallpaperMode()
                Dim bmp As New Bitmap(64, 48)
                For y = 0 To 47 : For x = 0 To 63 : bmp.SetPixel(x, y, Color.FromArgb(x * 4, y * 5, 100)) : Next : Next
                frm.imgMain.Image = bmp
                CalsaVel.bmpResizeX = bmp.Clone
                CalsaVel.booIsSomethingLoaded = True
                CalsaVel.ResetUndoStorage()
                srv.AfterLoad()
                'As the message loop would before the user's next step
                Application.RaiseIdle(EventArgs.Empty)
            End Sub)
        Return frm
    End Function

    'A left-button drag on the source image, as the mouse events give it
    Public Sub Drag(ByVal usr As CalsaVel.UserInteract, ByVal ptrFrom As Point, ByVal ptrTo As Point)
        usr.Mouse_Down(New MouseEventArgs(MouseButtons.Left, 1, ptrFrom.X, ptrFrom.Y, 0))
        usr.MouseLocChange(New MouseEventArgs(MouseButtons.Left, 1, ptrTo.X, ptrTo.Y, 0))
        usr.Mouse_Up(New MouseEventArgs(MouseButtons.Left, 1, ptrTo.X, ptrTo.Y, 0))
    End Sub

    'Key presses in order; a key after Ctrl or Shift comes with that modifier, as KeyDown gives it
    Public Sub Key(ByVal usr As CalsaVel.UserInteract, ByVal ParamArray keyList() As Keys)
        Dim keyMods As Keys = Keys.None
        For Each k In keyList
            usr.KeyManipulator(New KeyEventArgs(k Or keyMods))
            If k = Keys.ControlKey Then keyMods = keyMods Or Keys.Control
            If k = Keys.ShiftKey Then keyMods = keyMods Or Keys.Shift
        Next
        CalsaVel.booCtrlDown = False : CalsaVel.booShiftDown = False
    End Sub

    Public Function Crop(ByVal frm As CalsaVel.frmMain) As Rectangle
        Return New Rectangle(frm.intCropX, frm.intCropY, frm.intCropWidth, frm.intCropHeight)
    End Function

    'An answer that works in a dialog of the program: a failure is kept for Run to throw, and
    'the dialog is closed so that the work can end
    Private exDialog As Exception
    Public Function Within(Of T As Form)(ByVal actAnswer As Action(Of T)) As Action(Of Form)
        Return Sub(frm)
                   Try
                       actAnswer(CType(frm, T))
                   Catch ex As Exception
                       exDialog = ex
                       frm.Close()
                   End Try
               End Sub
    End Function

    'A new file name in the temporary folder
    Public Function TempFile(ByVal strExt As String) As String
        Return Path.Combine(Path.GetTempPath, "calsavel-" & Guid.NewGuid.ToString("N") & strExt)
    End Function

    'Answers a file dialog (Mono's own form) with a path. Mono's file view makes thumbnails of
    'the folder's images on a thread that holds a lock while it waits for this thread, and Save
    'waits for that lock: the maker is told to stop, and the name given once it has let go
    Public Function FileAnswer(ByVal strPath As String) As Action(Of Form)
        Return Sub(frm)
                   Dim flgField = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   Dim objMaker = AllControls(frm).OfType(Of ListView).Select(Function(v) v.GetType.GetField("thumbCreator", flgField)?.GetValue(v)).FirstOrDefault(Function(o) o IsNot Nothing)
                   If objMaker IsNot Nothing Then
                       objMaker.GetType.GetField("stopped", flgField).SetValue(objMaker, True)
                       Dim objLock = objMaker.GetType.GetField("lockobject", flgField).GetValue(objMaker)
                       If Not Monitor.TryEnter(objLock) Then frm.BeginInvoke(New Action(Sub() FileAnswer(strPath)(frm))) : Return
                       Monitor.Exit(objLock)
                   End If
                   AllControls(frm).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strPath
                   AllControls(frm).OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function

    'The browser stand-in's record of the addresses and files it was asked to open
    Public ReadOnly OpenedLog As String = Environment.GetEnvironmentVariable("CALSAVEL_OPENED")

    'The record, once it holds intCount entries or 10 s have gone (the stand-in runs on its own)
    Public Function Opened(ByVal intCount As Integer) As String()
        Dim datEnd = Now.AddSeconds(10)
        While File.ReadAllLines(OpenedLog).Length < intCount AndAlso Now < datEnd : Threading.Thread.Sleep(100) : End While
        Return File.ReadAllLines(OpenedLog)
    End Function

    'Raises a control's protected event as a real click or move would
    Public Sub Raise(ByVal ctl As Control, ByVal strEvent As String, ByVal e As EventArgs)
        ctl.GetType.GetMethod("On" & strEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {e})
    End Sub
End Module
