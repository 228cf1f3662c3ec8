''' <summary>
''' Sends the text box contents to UserInteract.SearchGoogle as either an image search or a plain
''' search, and returns keyboard focus to the text box after each action so the user can keep
''' typing.
''' </summary>
Public Class frmWebSearch

    ' event handler on btnGo
    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' A new UserInteract is created on each click, so no state carries over between searches.
        Dim theGoogleWS As New UserInteract
        ' Any state other than rbtImages checked, including rbtSearch checked, runs a plain search
        ' with False.
        If rbtImages.Checked = False Then
            theGoogleWS.SearchGoogle(txtGoogleIt.Text, False)
        ElseIf rbtImages.Checked = True Then
            theGoogleWS.SearchGoogle(txtGoogleIt.Text, True)
        End If
        txtGoogleIt.Select()
    End Sub

    Private Sub frmWebSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The Go button shows the form's own icon as its picture.
        btnGo.Image = Me.Icon.ToBitmap
        txtGoogleIt.Select()
    End Sub

    Private Sub btnWarning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarning.Click
        MsgBox("PLEASE NOTE THAT MOST OF THE PICTURES DOWNLOADED FROM THE WEB ARE COPYRIGHTED!" & vbCrLf & vbCrLf & "Always read carefully copyright and trademark notices from the websites before start downloading images!", MsgBoxStyle.Information, "Warning!")
        txtGoogleIt.Select()
    End Sub

    Private Sub txtGoogleIt_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGoogleIt.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter goes through the same click handler, so typing and clicking search the same
            ' way.
            btnGo.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Switching between the two search types puts focus back in the text box.
    ''' </summary>
    Private Sub rbtImages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtImages.CheckedChanged
        txtGoogleIt.Select()
    End Sub

    Private Sub rbtSearch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtSearch.CheckedChanged
        txtGoogleIt.Select()
    End Sub
End Class
