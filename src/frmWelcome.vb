''' <summary>
''' First dialog of a session: each choice sets one of frmMain.booNewClick(0) to (5), which Load
''' then acts on.
''' </summary>
Public Class frmWelcome

    ''' <summary>
    ''' Marks the chosen index and closes; btnClose closes without marking any flag.
    ''' </summary>
    Private Sub Choose(ByVal intChoice As Integer)
        frmMain.booNewClick(intChoice) = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each button has a fixed index (New 0, Test 1, Open 2, Slc 3, Batch 4, Update 5), so
    ''' renumbering one means changing whatever reads booNewClick to match.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Choose(0)
    End Sub
    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        Choose(1)
    End Sub
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Choose(2)
    End Sub
    Private Sub btnSlc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlc.Click
        Choose(3)
    End Sub
    Private Sub btnBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatch.Click
        Choose(4)
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Choose(5)
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
