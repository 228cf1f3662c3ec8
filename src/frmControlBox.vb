''' <summary>
''' The floating control bar beside the main window: each control does what frmMain's control
''' of the same purpose does.
''' </summary>
Public Class frmControlBox
    Dim MainServ As New MainServices

    Private Sub rebMaximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rebMaximize.Click
        ' Toggles between maximized and normal; frmMain's Resize then updates this button's text.
        If frmMain.WindowState = FormWindowState.Maximized Then
            frmMain.WindowState = FormWindowState.Normal
        Else
            frmMain.WindowState = FormWindowState.Maximized
        End If
    End Sub

    'Tile preview mode also docks and undocks this bar
    Private Sub rebDockUndock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rebDockUndock.Click
        ' PerformClick runs frmMain's own Click handler, so both bars share one code path.
        frmMain.tbbShowHide.PerformClick()
    End Sub

    Private Sub btnSlice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlice.Click
        ' The same PerformClick route as above runs frmMain's UpdateTex handler.
        frmMain.UpdateTex.PerformClick()
    End Sub

    Private Sub lblHybrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHybrid.Click
        ' Hybrid and wallpaper modes go through this form's own MainServices instance.
        MainServ.HybridMode()
    End Sub

    Private Sub lblFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFlip.Click
        MainServ.WallpaperMode()
    End Sub

    Private Sub chkWallX_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWallX.CheckedChanged
        ' Each check box copies its state to the frmMain box of the same name, so the setting
        ' takes effect there; here changes only flow from this bar to frmMain.
        frmMain.chkWallX.CheckState = chkWallX.CheckState
    End Sub

    Private Sub chkWallY_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWallY.CheckedChanged
        frmMain.chkWallY.CheckState = chkWallY.CheckState
    End Sub

    Private Sub chkMoveResize_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMoveResize.CheckedChanged
        frmMain.chkMoveResize.CheckState = chkMoveResize.CheckState
    End Sub

End Class
