''' <summary>
''' Each button calls its own save method on one UserInteract instance shared by all three handlers,
''' then disposes the form, so one click ends the dialog.
''' </summary>
Public Class frmSaveAsBitmap
    Dim UsrInteract As New UserInteract
    Private Sub btn24bitbmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn24bitbmp.Click
        UsrInteract.Bmp24Save()
        ' The save call returns before this line runs, so the dialog closes only after saving
        ' finishes.
        Me.Dispose()
    End Sub
    Private Sub btn16bitbmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn16bitbmp.Click
        UsrInteract.Bmp16Save()
        Me.Dispose()
    End Sub
    Private Sub btn32bitbmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn32bitbmp.Click
        UsrInteract.Bmp32Save()
        Me.Dispose()
    End Sub
End Class
