Imports CalsaVel

''' <summary>
''' Start-up tests for the trial prompt and its counter, plus a serialization round trip.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTrialPromptWelcomeAndMainWindow()
        Dim frm = Ui.MainForm()
        Ui.Run(Sub()
                   Assert.True(frm.Visible)
                   ' The start uses the sample image, which is 256x256.
                   Assert.Equal(New Size(256, 256), Ui.StartImageSize)
                   Assert.True(Ui.StartControlBoxShown)
                   Assert.True(Ui.StartMagnifierShown)
               End Sub)
        ' The trial prompt shows how many starts have been used and how many are left.
        Assert.Contains(Ui.Seen, Function(s) s.Contains("time(s).") And s.Contains("tryout(s) left to deactivation"))
        Assert.Contains(Ui.Seen, Function(s) s.StartsWith("Welcome"))
    End Sub

    <Fact>
    Public Sub DeclinedStartCountsOneMoreAndTheFifteenthEndsTheProgram()
        Ui.MainForm()
        Ui.Run(Sub()
                   Dim usr As New UserInteract
                   Dim strBefore = usr.RegGet("D_ENT\RY")
                   Try
                       ' A 13-character value. Each declined start adds one character, so the
                       ' first APy gives 14, the second 15, and the third ends the program.
                       usr.RegSet("D_ENT\RY", "g" & New String("o"c, 12))
                       Dim frm As New frmMain
                       ' Two answers per start: "No" to the trial prompt, then the sample image.
                       Ui.Answers.Enqueue("No") : Ui.Answers.Enqueue("Start With The Sample Image")
                       frm.APy()
                       Assert.Equal(14, usr.RegGet("D_ENT\RY").Length)
                       Assert.False(frm.IsDisposed)
                       Ui.Answers.Enqueue("No") : Ui.Answers.Enqueue("Start With The Sample Image")
                       frm.APy()
                       Assert.Equal(15, usr.RegGet("D_ENT\RY").Length)
                       ' Only one answer is queued, because the form is disposed after the expiry
                       ' message and the sample image question never comes.
                       Ui.Answers.Enqueue("No")
                       frm.APy()
                       Assert.True(frm.IsDisposed)
                       Assert.Contains(Ui.Seen, Function(s) s.Contains("Trial period expired!"))
                   Finally
                       usr.RegSet("D_ENT\RY", strBefore)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub SerializeRoundTripsAndDeserializeThrowsOnMissingFile()
        Dim bsw As New BinarySerializationWorkshop
        ' A unique temporary name, so repeated runs never read an old file.
        Dim strPath = Path.Combine(Path.GetTempPath, "bsw-" & Guid.NewGuid.ToString)
        Dim objIn As Object() = {Color.Red, Drawing2D.DashStyle.Dash, "text", Nothing, New Bitmap(3, 2)}
        bsw.Serialize(strPath, objIn, ".sls")
        Dim objOut(4) As Object
        bsw.Deserialize(strPath & ".sls", objOut)
        Assert.Equal(Color.Red, objOut(0))
        Assert.Equal(Drawing2D.DashStyle.Dash, objOut(1))
        Assert.Equal("text", objOut(2))
        Assert.Null(objOut(3))
        Assert.Equal(New Size(3, 2), DirectCast(objOut(4), Bitmap).Size)
        ' A missing file must raise an IOException or a subclass, not return quietly.
        Assert.ThrowsAny(Of IOException)(Sub() bsw.Deserialize(strPath & ".missing", objOut))
    End Sub

End Class
