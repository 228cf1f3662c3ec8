Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one long-lived UI thread, as the program runs on one, and answers the
''' modal dialogs (MsgBox, ShowDialog) that the code under test opens.
''' </summary>
Public Module Ui
    Private ReadOnly qWork As New BlockingCollection(Of Action)
    Private thrUi As Thread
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
            'Once the runner has written its summary the process ends at once: Mono's WinForms
            'finalizers and X11 driver can throw or hang at shutdown (run-tests.sh reads the summary)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Process.GetCurrentProcess.Kill()
        End If
        Dim exOut As Exception = Nothing
        Dim evtDone As New ManualResetEventSlim
        qWork.Add(Sub()
                      Try
                          actWork()
                      Catch ex As Exception
                          exOut = ex
                      Finally
                          evtDone.Set()
                      End Try
                  End Sub)
        If Not evtDone.Wait(120000) Then Throw New TimeoutException("UI work did not finish")
        If exOut IsNot Nothing Then Throw New Exception("UI work failed", exOut)
    End Sub

    Private Sub Loop_()
        Directory.CreateDirectory(DefDir)
        Directory.SetCurrentDirectory(DefDir)
        Dim tmrAnswer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmrAnswer.Tick, AddressOf Answer
        tmrAnswer.Start()
        For Each actWork In qWork.GetConsumingEnumerable
            actWork()
            Application.DoEvents()
        Next
    End Sub

    'Presses the next answer's button in the topmost modal dialog
    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not frm.Modal OrElse Not frm.Visible Then Continue For
            Dim objAnswer As Object = Nothing
            If Not Answers.TryDequeue(objAnswer) Then Return
            SyncLock Seen
                'A message box draws its text itself: Mono keeps it in msgbox_text
                Dim fldText = frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Seen.Add(frm.Text & ": " & If(fldText IsNot Nothing, CStr(fldText.GetValue(frm)), String.Join(" ", AllControls(frm).OfType(Of Label).Select(Function(l) l.Text))))
            End SyncLock
            If TypeOf objAnswer Is Action(Of Form) Then
                DirectCast(objAnswer, Action(Of Form))(frm)
            Else
                Dim btn = AllControls(frm).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = CStr(objAnswer))
                btn.PerformClick()
            End If
            Return
        Next
    End Sub

    Public Function AllControls(ByVal ctlParent As Control) As IEnumerable(Of Control)
        Return ctlParent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    'The program's own main window, started as My.Application starts it, behind the trial prompt
    Private frmStarted As CalsaVel.frmMain
    Public StartImageSize As Size
    Public Function MainForm() As CalsaVel.frmMain
        If frmStarted Is Nothing Then
            Run(Sub()
                    Answers.Enqueue("No")
                    Answers.Enqueue("Start With The Sample Image")
                    frmStarted = CalsaVel.My.MyProject.Forms.frmMain
                    frmStarted.Show()
                    Application.DoEvents()
                    StartImageSize = frmStarted.imgMain.Image.Size
                End Sub)
        End If
        Return frmStarted
    End Function
End Module
